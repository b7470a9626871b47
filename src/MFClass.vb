' Loads two lookup tables from the batch data folder and answers item-model queries against them:
' a display table parsed from ItemDisplayInfo.dbc using a column-type list, and an item table read
' line by line from items.txt. LoadFindModelIntoArray must run before FindModel or FindModelPath,
' because both walk the module-level arrays it fills. FindModel fills a ListBox with matching
' model names tagged with their row index. FindModelPath turns a display id and slot number into a
' path under Item\ObjectComponents.
Imports System.IO

Module MFClass
    Public ItemDisplayData(,) As String
    Public ItemInfoArray(,) As String

    Public Sub LoadFindModelIntoArray()
        Dim temp, tempstr() As String
        Dim x, i As Integer

        ItemDisplayData = LoadIntoArray(GlobalPath & "\data\Batch\ItemDisplayInfo.dbc", "int,string,string,string,string,string,int,int,int,int,int,int,int,int,string,string,string,string,string,string,string,string,int")

        ' ReDim takes an upper bound, so the count is reduced by one; a count of 500 gives rows 0
        ' to 499.
        x = CountLines(GlobalPath & "\Data\Batch\items.txt") - 1
        ReDim ItemInfoArray(x, 4)
        Dim reader As New StreamReader(GlobalPath & "\Data\Batch\items.txt")

        Try
            i = 0
            While reader.EndOfStream = False
                ' DoEvents lets the window keep repainting while a long file is read.
                System.Windows.Forms.Application.DoEvents()
                ' Each line is lowercased and split on commas; fields 0, 1 and 2 go to columns 1,
                ' 2 and 3, and the form later uses column 1 as the display id and column 2 as the
                ' slot.
                temp = LCase(reader.ReadLine)
                tempstr = Split(temp, ",")
                ItemInfoArray(i, 1) = tempstr(0)
                ItemInfoArray(i, 2) = tempstr(1)
                ItemInfoArray(i, 3) = tempstr(2)
                i += 1
            End While
        Finally
            reader.Close()
        End Try

    End Sub

    Public Function FindModel(ByVal tname As String, ByVal PopulateList As ListBox) As String
        Dim z As Integer
        Dim ModelName As String
        PopulateList.Items.Clear()

        For z = 0 To UBound(ItemInfoArray)
            ModelName = ItemInfoArray(z, 3)
            ' This is a case-insensitive substring match; each hit is listed as "name -- row" so
            ' the form can split the row number back out.
            If InStr(LCase(ModelName), LCase(tname)) <> 0 Then
                PopulateList.Items.Add(ItemInfoArray(z, 3) & " -- " & z)
            End If
        Next z
        Return ""
    End Function

    Public Function FindModelPath(ByVal tModelId As Integer, ByVal tItemSlot As Integer) As String
        Dim BasePath, SlotFolder As String
        Dim z As Integer
        For z = 0 To UBound(ItemDisplayData)

            ' The first row whose column 0 equals the id wins; any slot other than 24, 1, 14 or 3
            ' falls back to the weapon folder, and "mdx" in the file name becomes "M2".
            If tModelId = Integer.Parse(ItemDisplayData(z, 0)) Then
                BasePath = "Item\ObjectComponents\"
                Select Case tItemSlot
                    Case 24 : SlotFolder = "ammo\"
                    Case 1 : SlotFolder = "head\"
                    Case 14 : SlotFolder = "shield\"
                    Case 3 : SlotFolder = "shoulder\"
                    Case Else : SlotFolder = "weapon\"
                End Select
                If Len(ItemDisplayData(z, 1)) > 0 Then
                    Return BasePath & SlotFolder & Replace(ItemDisplayData(z, 1), "mdx", "M2")
                Else
                    Return "No Model for This"
                End If

            End If
        Next z
        ' An empty string means no row had that id, which is distinct from the text returned for a
        ' row with an empty model column.
        Return ""
    End Function

End Module
