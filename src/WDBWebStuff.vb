' Fetches a character profile as XML through GlobalFunctions.GetHtml and records the item id in
' each of 20 equipment slots in the shared ChrData table. It then lists each slot label with its
' id in a ListBox. Labels must be set first, which LoadChrData does itself by calling SetStartVar.
Imports System.Xml

Module WDBWebStuff
    ''' <summary>
    ''' The row is the slot number, 0 to 19; column 1 holds the localized slot label and column 2
    ''' holds the item id or Nothing.
    ''' </summary>
    Public ChrData(19, 2) As Object ' [ID/szName, ItemId]

    Public Sub LoadChrData(ByVal tURL As String, ByVal tArmoryList As ListBox)
        SetStartVar()
        Dim sHtml As String = GlobalFunctions.GetHtml(tURL)

        ' When GetHtml returns the text "-1", the load ends and the list stays unchanged, although
        ' the labels have already been refreshed.
        If StrComp(sHtml, "-1") = 0 Then Exit Sub
        Dim XMLP As New XmlDocument
        ' With no resolver, external references in the document such as DTDs are not fetched.
        XMLP.XmlResolver = Nothing
        XMLP.LoadXml(sHtml)

        Dim xmlNodes As XmlNodeList = XMLP.SelectNodes("/page/characterInfo/characterTab/items/item")
        Dim I, itemId, itemSlot As Integer

        ' Slots absent from this profile are left empty.
        For I = 0 To UBound(ChrData)
            ChrData(I, 2) = Nothing
        Next
        For Each MyNode As XmlNode In xmlNodes
            ' A node that lacks id or slot, or holds a non-numeric value, throws here; when two
            ' items share a slot, the last one wins.
            itemId = CInt(MyNode.Attributes.GetNamedItem("id").Value)
            itemSlot = CInt(MyNode.Attributes.GetNamedItem("slot").Value)

            ' Slot -1 is stored in row 19, the CommonAmmo row; any slot outside -1 to 19 throws an
            ' index error.
            If itemSlot = -1 Then itemSlot = 19
            ChrData(itemSlot, 2) = itemId
        Next

        tArmoryList.Items.Clear()
        For I = 0 To UBound(ChrData)
            ' UBound returns the first dimension's bound, 19, so all 20 rows are listed. An item
            ' with id 12345 in slot 0 shows as the CommonHead label followed by " -- 12345"; an
            ' empty slot shows its label followed by " -- ".
            tArmoryList.Items.Add(ChrData(I, 1) & " -- " & ChrData(I, 2))
        Next
    End Sub

    Public Sub SetStartVar()
        ' The labels come from LangClass1 keys, so the list follows the current language; the row
        ' order here fixes which slot number goes with which label.
        ChrData(0, 1) = LangClass1.GetLangValue("CommonHead")
        ChrData(1, 1) = LangClass1.GetLangValue("CommonNeck")
        ChrData(2, 1) = LangClass1.GetLangValue("CommonShoulders")
        ChrData(3, 1) = LangClass1.GetLangValue("CommonShirt")
        ChrData(4, 1) = LangClass1.GetLangValue("CommonChest")
        ChrData(5, 1) = LangClass1.GetLangValue("CommonBelt")
        ChrData(6, 1) = LangClass1.GetLangValue("CommonPants")
        ChrData(7, 1) = LangClass1.GetLangValue("CommonFeet")
        ChrData(8, 1) = LangClass1.GetLangValue("CommonWrist")
        ChrData(9, 1) = LangClass1.GetLangValue("CommonHands")
        ChrData(10, 1) = LangClass1.GetLangValue("CommonRing1")
        ChrData(11, 1) = LangClass1.GetLangValue("CommonRing2")
        ChrData(12, 1) = LangClass1.GetLangValue("CommonTrinkit1")
        ChrData(13, 1) = LangClass1.GetLangValue("CommonTrinkit2")
        ChrData(14, 1) = LangClass1.GetLangValue("CommonBack")
        ChrData(15, 1) = LangClass1.GetLangValue("CommonMainhand")
        ChrData(16, 1) = LangClass1.GetLangValue("CommonOffhand")
        ChrData(17, 1) = LangClass1.GetLangValue("CommonRanged")
        ChrData(18, 1) = LangClass1.GetLangValue("CommonTabared")
        ChrData(19, 1) = LangClass1.GetLangValue("CommonAmmo")
    End Sub

End Module
