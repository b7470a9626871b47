Module ZoneNameClass1

    Public AreaTableData(,,) As String
    Public AreaTableHeader As DBCVars.DBCHeader


    ''' <summary>
    ''' Starts empty rather than Nothing, so UBound gives -1, the loop is skipped, and the first
    ''' entry lands at index 0.
    ''' </summary>
    Public Todo As ZoneName() = {}


    Sub AddTodoStack(ByVal Offset As Integer, ByVal Text As String)
        Dim UB As Integer
        Dim Counter As Integer
        If Todo Is Nothing Then
            ReDim Todo(0)
            Todo(0).Offset = Offset
            Todo(0).Name = Text
        Else
            UB = UBound(Todo)
            For Counter = 0 To UB
                ' A repeated offset overwrites the queued name, so a field queued twice keeps only
                ' its latest text.
                If Offset = Todo(Counter).Offset Then
                    Todo(Counter).Name = Text
                    Exit Sub
                End If
            Next
            ReDim Preserve Todo(UB + 1)
            Todo(UB + 1).Offset = Offset
            Todo(UB + 1).Name = Text
        End If
    End Sub

    Structure ZoneName
        Dim Offset As Integer
        Dim Name As String
    End Structure

    Sub SaveStack(ByVal MPQPath As String)
        Dim MainPath, WorkPath As String
        Dim Counter, UB As Integer
        WorkPath = GlobalPath & "\data\Work\AreaTable.dbc"
        MainPath = GlobalPath & "\data\DBC\AreaTable.dbc"

        ' Each save starts from a fresh copy of the untouched table, so edits from earlier saves
        ' do not pile up.
        If IO.File.Exists(WorkPath) Then IO.File.Delete(WorkPath)
        IO.File.Copy(MainPath, WorkPath)
        UB = UBound(Todo)
        For Counter = 0 To UB
            SaveNewValue(WorkPath, Todo(Counter).Offset, Todo(Counter).Name)
        Next
        MPQAddFile(MPQPath, WorkPath, "DBFilesClient\AreaTable.dbc")

    End Sub


    Sub LoadZoneData()
        Dim DBCPath As String
        DBCPath = GlobalPath & "\data\DBC\AreaTable.dbc"
        AreaTableData = LoadIntoArray2(DBCPath, "int,int,int,int,int,int,int,int,int,int,int,string,int,int,int,int,int,int,int,int,int,int,int,int,int,int,int,int,int,int,int,int,int,float,float")
    End Sub

    Sub SearchForZone(ByVal SearchFor As String, ByVal ResultList As ListBox)
        Dim UB, Counter As Integer
        UB = UBound(AreaTableData)
        ResultList.Items.Clear()
        For Counter = 0 To UB
            ' InStr returns 0 when the text is absent, making this a case-insensitive substring
            ' test, and an empty search matches every row. Hits are listed as slot 2, slot 1 and
            ' the row index.
            If InStr(LCase(AreaTableData(Counter, 11, 2)), LCase(SearchFor)) Then
                ResultList.Items.Add(AreaTableData(Counter, 11, 2) & "," & AreaTableData(Counter, 11, 1) & "," & Counter)
            End If
        Next
    End Sub

    Sub SaveNewValue(ByVal WorkFile As String, ByVal tOffset As Integer, ByVal tText As String)
        ' The header is read again on each call because every earlier call grew the string block
        ' and rewrote its size.
        AreaTableHeader = GetDBCHeader(WorkFile)

        Dim Blank As Byte
        Dim MyReader As IO.BinaryReader
        Dim MyWriter As IO.BinaryWriter
        Dim NewStringBlockSize As Integer
        Dim NewStringOffset As Integer
        Dim FileEnd As Integer

        Dim myFileStream As New System.IO.FileStream(WorkFile, IO.FileMode.Open, IO.FileAccess.ReadWrite)

        Try
            MyReader = New System.IO.BinaryReader(myFileStream)
            MyWriter = New System.IO.BinaryWriter(myFileStream)

            Blank = 0

            FileEnd = myFileStream.Length

            NewStringBlockSize = AreaTableHeader.StringBlockSize + Len(tText) + 1 ' 1 separator after each string
            ' The text is appended at the file end, so its offset is counted from the block start.
            ' For example, a block starting at 1000 in a 1500-byte file gives 500.
            NewStringOffset = FileEnd - AreaTableHeader.StringBlockOffset

            ' The block size field sits at byte 16, while tOffset is an absolute file position.
            myFileStream.Position = 16
            MyWriter.Write(NewStringBlockSize)
            myFileStream.Position = tOffset
            MyWriter.Write(NewStringOffset)
            myFileStream.Position = FileEnd

            WriteString(tText, MyWriter)
            MyWriter.Write(Blank)
        Finally
            myFileStream.Close()
        End Try

    End Sub

    Sub WriteString(ByVal tText As String, ByVal MyWriter As IO.BinaryWriter)
        Dim Index As Int32
        Dim ChrWorking As String
        Dim ByteGot As Byte
        ' Each character becomes one byte from Asc, with no terminator.
        For Index = 0 To tText.Length - 1
            ChrWorking = tText.Substring(Index, 1)
            ByteGot = Asc(ChrWorking)
            MyWriter.Write(ByteGot)
        Next
    End Sub

End Module
