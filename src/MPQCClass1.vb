''' <summary>
''' Builds a text list of item model and texture paths from two inputs. LoadItemInfo copies each
''' record of ItemDisplayInfo.dbc into MyWDB and then runs LoadModelData, which reads items.txt.
''' Each line of items.txt is matched to a MyWDB row by display ID through FindIndex.
''' AddModelToStack then appends an entry to one of the MyItems arrays, chosen by the line's sub ID.
''' MakePathFile writes the weapon and shield entries out as lines. MyWDB and MyItems are
''' module-wide, so FindIndex and AddModelToStack depend on MyWDB having been loaded first.
''' </summary>
Module MPQCClass1
    Public MyItems As ItemCol
    Public MyWDB() As WDBInfo
    'Loads data in ItemDisplayInfo.dbc and converts to path text file
    Public Sub MakePathFile()
        Dim i As Integer
        Dim tStr As String
        Dim tName As String
        tName = GlobalFunctions.GlobalPath & "\data\batch\Items-Path1.txt"
        ' LoadItemInfo also runs LoadModelData, so MyItems is filled before the loops below read
        ' it; it starts empty so a rebuild does not list every item twice.
        MyItems = New ItemCol
        LoadItemInfo()


        If IO.File.Exists(tName) = True Then
            IO.File.Delete(tName)
        End If

        ' Only Weapon and Shield entries are written, each as "name:model:blp", for example
        ' "axe:Item\ObjectComponents\weapon\axe_01.m2:Item\ObjectComponents\weapon\axe_01.blp".
        ' Ammo, Head and Shoulder entries are built but not listed here.
        For i = 0 To UBound(MyItems.Weapon)
            tStr = MyItems.Weapon(i).Name
            tStr = tStr & ":" & MyItems.Weapon(i).Model
            tStr = tStr & ":" & MyItems.Weapon(i).BLP
            WriteToFile2(tStr, tName)
        Next i

        For i = 0 To UBound(MyItems.Shield)
            tStr = MyItems.Shield(i).Name
            tStr = tStr & ":" & MyItems.Shield(i).Model
            tStr = tStr & ":" & MyItems.Shield(i).BLP
            WriteToFile2(tStr, tName)
        Next i
    End Sub
    'Loads item display info
    Public Sub LoadItemInfo()
        Dim tHeader As DBCVars.DBCHeader, tFileName As String, tCount As Integer, i As Integer

        tFileName = GlobalPath & "\data\batch\ItemDisplayInfo.dbc"

        tHeader = GetDBCHeader(tFileName)
        tCount = 0
        ' DBC records are counted from 1 while MyWDB is indexed from 0, so record i lands in
        ' MyWDB(i - 1). Columns 1 to 5 hold the display ID, the left and right models, and the
        ' left and right textures.
        For i = 1 To tHeader.Records
            ' The array grows by one slot per record, keeping earlier rows.
            ReDim Preserve MyWDB(tCount)
            ' Lets the window keep handling events while a long file loads.
            Application.DoEvents()
            MyWDB(tCount).DisplayID = ReadDBCValue(tHeader, tFileName, i, 1, "int")
            MyWDB(tCount).ModelLeft = ReadDBCValue(tHeader, tFileName, i, 2, "string")
            MyWDB(tCount).ModelRight = ReadDBCValue(tHeader, tFileName, i, 3, "string")
            MyWDB(tCount).TextureLeft = ReadDBCValue(tHeader, tFileName, i, 4, "string")
            MyWDB(tCount).TextureRight = ReadDBCValue(tHeader, tFileName, i, 5, "string")
            tCount += 1
        Next i

        Call LoadModelData()
    End Sub
    'Gets model data from WDB file
    Public Sub LoadModelData()

        Dim FS As IO.StreamReader, tStr As String, tArray() As String
        FS = New IO.StreamReader(GlobalFunctions.GlobalPath & "\Data\Batch\items.txt")

        Try
            Do Until FS.EndOfStream
                Application.DoEvents()
                ' The whole line is lowercased, so item names reach the output in lower case.
                tStr = LCase(FS.ReadLine)
                ' Expects "displayID,subID,name", for example "1234,24,arrow", which goes to Ammo.
                ' Text after a third comma is dropped, and a line with fewer fields is skipped.
                tArray = Split(tStr, ",")
                If UBound(tArray) >= 2 Then Call AddModelToStack(CInt(tArray(0)), CInt(tArray(1)), tArray(2))
            Loop
        Finally
            FS.Close()
        End Try
    End Sub
    'Adds actual file info
    Public Sub AddModelToStack(ByVal tDisplayID As Integer, ByVal tSubId As Integer, ByVal tName As String)
        ' Every model and texture path built below starts with this prefix followed by a category
        ' folder.
        Dim tBasePath As String = "Item\ObjectComponents\", i As Integer, tIndex As Integer

        ' FindIndex returns -1 when no row matches, so an unknown display ID adds no item.
        tIndex = FindIndex(tDisplayID)

        'Make sure that the model exists on the left
        If tIndex = -1 Then Exit Sub
        ' Only the left model and left texture are used to build paths, so a row with no left
        ' model adds nothing.
        If Len(MyWDB(tIndex).ModelLeft) = 0 Then Exit Sub

        ' Sub ID 24 selects Ammo, 1 Head, 14 Shield and 3 Shoulder, and any other value selects
        ' Weapon. For example, sub ID 14 with ModelLeft "buckler_a.mdx" and TextureLeft
        ' "buckler_a" gives Model "Item\ObjectComponents\shield\buckler_a.m2" and BLP
        ' "Item\ObjectComponents\shield\buckler_a.blp".
        Select Case tSubId
            Case 24 'Ammo
                ' An array that has not been grown yet is Nothing, so the first entry goes to
                ' index 0; later entries go one past the current last index.
                If MyItems.Ammo Is Nothing Then
                    i = 0
                Else
                    i = UBound(MyItems.Ammo) + 1
                End If

                ReDim Preserve MyItems.Ammo(i)
                MyItems.Ammo(i).Name = tName
                MyItems.Ammo(i).DisplayID = tDisplayID
                MyItems.Ammo(i).BLP = tBasePath & "ammo\" & MyWDB(tIndex).TextureLeft & ".blp"
                MyItems.Ammo(i).Model = tBasePath & "ammo\" & Replace(MyWDB(tIndex).ModelLeft, ".mdx", ".m2")

            Case 1 'head
                If MyItems.Head Is Nothing Then
                    i = 0
                Else
                    i = UBound(MyItems.Head) + 1
                End If

                ReDim Preserve MyItems.Head(i)
                MyItems.Head(i).Name = tName
                MyItems.Head(i).DisplayID = tDisplayID
                MyItems.Head(i).BLP = tBasePath & "head\" & MyWDB(tIndex).TextureLeft & ".blp"
                MyItems.Head(i).Model = tBasePath & "head\" & Replace(MyWDB(tIndex).ModelLeft, ".mdx", ".m2")
            Case 14 'shield
                If MyItems.Shield Is Nothing Then
                    i = 0
                Else
                    i = UBound(MyItems.Shield) + 1
                End If

                ReDim Preserve MyItems.Shield(i)
                MyItems.Shield(i).Name = tName
                MyItems.Shield(i).DisplayID = tDisplayID
                MyItems.Shield(i).BLP = tBasePath & "shield\" & MyWDB(tIndex).TextureLeft & ".blp"
                MyItems.Shield(i).Model = tBasePath & "shield\" & Replace(MyWDB(tIndex).ModelLeft, ".mdx", ".m2")
            Case 3 'shoulder
                If MyItems.Shoulder Is Nothing Then
                    i = 0
                Else
                    i = UBound(MyItems.Shoulder) + 1
                End If

                ReDim Preserve MyItems.Shoulder(i)
                MyItems.Shoulder(i).Name = tName
                MyItems.Shoulder(i).DisplayID = tDisplayID
                MyItems.Shoulder(i).BLP = tBasePath & "shoulder\" & MyWDB(tIndex).TextureLeft & ".blp"
                MyItems.Shoulder(i).Model = tBasePath & "shoulder\" & Replace(MyWDB(tIndex).ModelLeft, ".mdx", ".m2")
            Case Else 'Weapon
                If MyItems.Weapon Is Nothing Then
                    i = 0
                Else
                    i = UBound(MyItems.Weapon) + 1
                End If

                ReDim Preserve MyItems.Weapon(i)
                MyItems.Weapon(i).Name = tName
                MyItems.Weapon(i).DisplayID = tDisplayID
                MyItems.Weapon(i).BLP = tBasePath & "weapon\" & MyWDB(tIndex).TextureLeft & ".blp"
                MyItems.Weapon(i).Model = tBasePath & "weapon\" & Replace(MyWDB(tIndex).ModelLeft, ".mdx", ".m2")

        End Select
    End Sub
    'Searches by DISPLAYID
    Public Function FindIndex(ByVal tFind As Integer) As Integer
        Dim i As Integer
        ' This is a linear search from the start, so when display IDs repeat, the first matching
        ' row wins.
        For i = 0 To UBound(MyWDB)
            If MyWDB(i).DisplayID = tFind Then
                Return i
            End If
        Next i
        Return -1
    End Function
End Module
