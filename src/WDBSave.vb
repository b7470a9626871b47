' Stores saved entries, each a name, an item id and an original id, as DATA elements under MAIN in
' Data\WDB\Saved.xml below GlobalFunctions.GlobalPath. LoadAndPopulate reads the entries into the
' shared AllSavedDBC array and lists them in a ListBox. SaveDBCValue rewrites the whole file and
' adds an entry only when its item id is new. Both routines use the same element and attribute
' names, so a change to one must be matched in the other.
Imports System.Xml
Imports System.IO

Module WDBSave
    Public AllSavedDBC() As DBCInfo

#Region "Data File - Settings.xml"
    Public Sub LoadAndPopulate(ByVal myList As ListBox)
        Dim XMLP As New XmlDocument
        Dim xmlNodes As XmlNodeList = XMLP.SelectNodes("/MAIN/DATA")
        Dim I As Integer
        Dim XMLName As String
        Dim XMLItemId As String
        Dim XMLOrginalID As String
        Dim sFile As String = GlobalFunctions.GlobalPath & "\Data\WDB\Saved.xml"
        ' A missing file leaves both the ListBox and AllSavedDBC unchanged.
        If File.Exists(sFile) = False Then Exit Sub

        XMLP.Load(sFile)

        myList.Items.Clear()

        I = 0
        For Each MyNode As XmlNode In xmlNodes
            ' Grows the array by one per node and keeps earlier entries; if there are no nodes,
            ' the array keeps its previous contents.
            ReDim Preserve AllSavedDBC(I)
            ' If a DATA node lacks any of the three attributes, GetNamedItem returns Nothing and
            ' this line throws; CInt below throws on a non-numeric id.
            XMLName = MyNode.Attributes.GetNamedItem("Name").Value
            XMLItemId = MyNode.Attributes.GetNamedItem("ItemId").Value
            XMLOrginalID = MyNode.Attributes.GetNamedItem("OrginalID").Value

            AllSavedDBC(I).Name = XMLName
            AllSavedDBC(I).ItemId = CInt(XMLItemId)
            AllSavedDBC(I).OrginalID = CInt(XMLOrginalID)
            ' For example, a first node named Sword shows as "Sword -- 0" and is stored in
            ' AllSavedDBC(0).
            myList.Items.Add(XMLName & " -- " & I)

            I += 1
        Next
    End Sub

    Public Sub SaveDBCValue(ByVal rName As String, ByVal rItemId As String, ByVal rOrginalID As String)
        Dim XMLP As New XmlDocument
        Dim xmlNodes As XmlNodeList = XMLP.SelectNodes("/MAIN/DATA")

        Dim sFile As String = GlobalFunctions.GlobalPath & "\Data\WDB\Saved.xml"
        Dim XMLName As String
        Dim XMLItemId As String
        Dim XMLOrginaID As String
        Dim Exists As Boolean

        ' The file must be read before the writer is created, because XmlTextWriter truncates the
        ' file when it opens it.
        If File.Exists(sFile) = True Then XMLP.Load(sFile) Else Exists = False
        Dim writer As New XmlTextWriter(sFile, Nothing)
        writer.Formatting = Formatting.Indented
        writer.WriteStartDocument()

        writer.WriteComment("Comments: Torroto DBC Settings")

        writer.WriteStartElement("MAIN")

        Exists = False

        For Each MyNode As XmlNode In xmlNodes
            XMLName = MyNode.Attributes.GetNamedItem("Name").Value
            XMLItemId = MyNode.Attributes.GetNamedItem("ItemId").Value
            XMLOrginaID = MyNode.Attributes.GetNamedItem("OrginalID").Value


            writer.WriteStartElement("DATA")

            writer.WriteAttributeString("Name", XMLName)
            writer.WriteAttributeString("ItemId", XMLItemId)
            writer.WriteAttributeString("OrginalID", XMLOrginaID)

            writer.WriteEndElement()

            ' Matches on ItemId alone and ignores case; on a match the stored entry stays as it
            ' is, and the new name and original id are dropped.
            If StrComp(LCase(XMLItemId), LCase(rItemId)) = 0 Then Exists = True

        Next

        If Exists = False Then
            writer.WriteStartElement("DATA")

            writer.WriteAttributeString("Name", rName)
            writer.WriteAttributeString("ItemId", rItemId)
            writer.WriteAttributeString("OrginalID", rOrginalID)

            writer.WriteEndElement()
        End If


        writer.WriteEndElement()


        writer.WriteEndDocument()
        writer.Flush()
        ' Close releases the file so that later loads and saves can open it.
        writer.Close()

    End Sub

#End Region
End Module
