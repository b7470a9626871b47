''' <summary>
''' Loads a binary file whose first four characters, read in reverse, must spell widb. A
''' colon-separated layout file supplies each record's field type codes, labels and a companion
''' comma-separated file, and the results go into shared arrays and two list boxes; SaveChanges
''' writes edited integer fields back in place. LoadWDBInfo must run first, because it sets
''' GoodFields, DataString and the WDB table of values and byte offsets that SaveChanges relies on.
''' The caller fills SaveVar with one entry per GoodFields row. ExitLoop, DoingWork and WDBLoaded
''' are shared flags that IntVar resets, and the loading loops poll ExitLoop so a load can be
''' abandoned.
''' </summary>
Module WDBClass1
    ''' <summary>
    ''' For each record (rows up to index 100000) and each 1-based type-code position, slot 1 holds
    ''' the value read as text and slot 2 the byte offset where it was read.
    ''' </summary>
    Public WDB(,,) As String
    ''' <summary>
    ''' Index of the last record loaded, one less than the record count; it is -1 when no record was
    ''' read.
    ''' </summary>
    Public WDBCount As Integer
    ''' <summary>
    ''' Rows of the companion comma-separated file (up to index 100000), with one column per
    ''' GoodFields row.
    ''' </summary>
    Public CVS(,) As String
    Public WDBLayout() As String
    ''' <summary>
    ''' One row per field: column 1 is its position in DataString, column 2 its display name, and
    ''' column 3 its companion-file setting, where -1 means the column is not copied into CVS.
    ''' </summary>
    Public GoodFields(,) As String
    Public SaveVar() As String
    ''' <summary>
    ''' Type codes, one character per field: i, u and b read a 32-bit integer, f a single, s a
    ''' string and 8 one character.
    ''' </summary>
    Public DataString As String
    Public LoadFile As String
    Public ExitLoop As Boolean
    Public DoingWork As Boolean
    Public FirstClick As Boolean
    Public WDBLoaded As Boolean

    Public Sub LoadWDBInfo(ByVal tFile As String, ByVal MainList As System.Windows.Forms.ListBox, ByVal OtherList As System.Windows.Forms.ListBox, ByVal LockForm As System.Windows.Forms.Form)
        GlobalFunctions.Stats(LangClass1.GetLangValue("Loading"))
        DoingWork = True
        WDBLoaded = True

        Dim r As System.IO.BinaryReader
        Dim fs As System.IO.FileStream
        Dim w As System.IO.BinaryWriter

        Dim a As String
        Dim b As String
        Dim c As String
        Dim d As String
        Dim LayoutFile As String
        Dim WDBDir As String

        Dim arr() As String
        Dim readstring, getstring As String
        Dim marker, marker2, marker3 As Integer
        Dim thisItem As String
        Dim thisItem2 As String

        ' Saved so that every exit path can restore the title.
        Dim OldTitle As String = LockForm.Text
        LockForm.Text = LangClass1.GetLangValue("Loading")
        LockForm.Enabled = False

        WDBDir = GlobalFunctions.GlobalPath & "\Data\WDB\"

        LayoutFile = WDBDir & "Data.txt"
        fs = New System.IO.FileStream(tFile, System.IO.FileMode.Open, System.IO.FileAccess.ReadWrite)
        r = New System.IO.BinaryReader(fs)
        w = New System.IO.BinaryWriter(fs)

        Try
            Dim sr As New System.IO.StreamReader(LayoutFile)
            marker = 0
            ' The array grows by one after each line, so its last slot stays Nothing; Left turns
            ' that into an empty string that matches no branch below.
            ReDim WDBLayout(marker)
            While sr.EndOfStream = False
                ' Exit Sub inside the Try still runs the Finally, which closes the file and resets
                ' the flags.
                If ExitLoop = True Then Exit Sub
                ' Lets pending UI events run during the load so that ExitLoop can change between
                ' lines.
                Application.DoEvents()

                thisItem = sr.ReadLine
                WDBLayout(marker) = thisItem
                marker += 1
                ReDim Preserve WDBLayout(marker)
            End While
            sr.Close()

            ' The characters are combined in reverse, so a file starting with BDIW gives WIDB,
            ' which passes the case-insensitive check.
            fs.Position = 0
            a = CStr(r.ReadChar)
            b = CStr(r.ReadChar)
            c = CStr(r.ReadChar)
            d = CStr(r.ReadChar)
            getstring = d & c & b & a

            If StrComp(LCase(getstring), "widb") <> 0 Then
                GlobalFunctions.ThrowError(LangClass1.GetLangValue("GeneralMess17"), False, GlobalFunctions.NullEX)
                fs.Close()
                DoingWork = False
                WDBLoaded = False
                LockForm.Text = OldTitle
                LockForm.Enabled = True
                Exit Sub
            End If

            For marker = 0 To UBound(WDBLayout)
                If ExitLoop = True Then Exit Sub
                thisItem = LCase(Left(WDBLayout(marker), 4))

                ' This is the layout line for the signature: the signature, then field positions,
                ' with the type-code string last. The ReDim clears GoodFields, so this line must
                ' come before its name and info lines. Example: widb:1:3:iis gives two rows with
                ' positions 1 and 3, and DataString becomes iis.
                If String.Compare(thisItem, LCase(getstring)) = 0 Then
                    arr = Split(WDBLayout(marker), ":")
                    ReDim GoodFields(UBound(arr) - 2, 4)
                    ReDim CVS(100000, UBound(arr) - 2)
                    ReDim SaveVar(UBound(arr) - 2)
                    DataString = arr(UBound(arr))

                    marker2 = 0
                    ' Set Fields
                    For marker3 = 1 To UBound(arr) - 1
                        GoodFields(marker2, 1) = arr(marker3)
                        marker2 += 1
                    Next
                End If

                ' A name:<signature>:<names> line fills the display names in row order.
                If String.Compare(thisItem, "name") = 0 Then
                    arr = Split(WDBLayout(marker), ":")
                    thisItem2 = LCase(arr(1))
                    If String.Compare(thisItem2, LCase(getstring)) = 0 Then
                        ' Setup Names
                        marker2 = 0
                        For marker3 = 2 To UBound(arr)
                            GoodFields(marker2, 2) = arr(marker3)
                            marker2 += 1
                        Next
                    End If
                End If

                If String.Compare(thisItem, "info") = 0 Then
                    arr = Split(WDBLayout(marker), ":")
                    thisItem2 = LCase(arr(1))
                    If String.Compare(thisItem2, LCase(getstring)) = 0 Then
                        ' Setup Fields
                        marker2 = 0
                        LoadFile = arr(2)
                        ' Set Fields
                        For marker3 = 3 To UBound(arr)
                            GoodFields(marker2, 3) = arr(marker3)
                            marker2 += 1
                        Next
                    End If
                End If
            Next

            readstring = IO.Path.GetDirectoryName(LayoutFile) & "\" & LoadFile
            sr = New System.IO.StreamReader(readstring)
            marker = 0
            OtherList.Items.Clear()
            While sr.EndOfStream = False
                If ExitLoop = True Then Exit Sub
                Application.DoEvents()
                readstring = sr.ReadLine
                arr = Split(readstring, ",")
                readstring = ""
                For marker2 = 0 To UBound(GoodFields)
                    ' Integer.Parse throws on an empty or non-numeric setting, and the Catch
                    ' reports it. A kept column takes the CSV value at the row's own index, not at
                    ' the setting's value.
                    If Integer.Parse(GoodFields(marker2, 3)) <> -1 Then
                        CVS(marker, marker2) = arr(marker2)
                    End If
                Next
                ' Each entry is the first column, then " -- ", then the row index, e.g. 12 -- 0.
                readstring = readstring & CVS(marker, 0) & " -- " & marker
                OtherList.Items.Add(readstring)
                marker += 1
            End While
            sr.Close()

            ' Records begin at byte 20, after the header.
            fs.Position = 20
            ReDim WDB(100000, Len(DataString), 2)
            marker = 0
            MainList.Items.Clear()
            ' The loop stops once 12 or fewer bytes remain, so a short tail is never read as a
            ' record.
            While fs.Position + 12 < fs.Length
                If ExitLoop = True Then Exit Sub
                Application.DoEvents()
                readstring = ""
                For marker2 = 1 To Len(DataString)
                    ' When fewer than 4 bytes remain, the record's remaining fields are not read
                    ' and stay empty.
                    If fs.Position + 4 > fs.Length Then Exit For
                    Application.DoEvents()
                    ' Takes character marker2 of DataString, so field positions are 1-based. Codes
                    ' outside the cases below read nothing and store nothing.
                    getstring = Right(Left(DataString, marker2), 1)
                    Select Case LCase(getstring)
                        Case "i"
                            WDB(marker, marker2, 2) = CStr(fs.Position)
                            WDB(marker, marker2, 1) = CStr(r.ReadInt32)
                        Case "u"
                            WDB(marker, marker2, 2) = CStr(fs.Position)
                            WDB(marker, marker2, 1) = CStr(r.ReadInt32)
                        Case "s"
                            WDB(marker, marker2, 2) = CStr(fs.Position)
                            WDB(marker, marker2, 1) = GlobalFunctions.GetString(fs, CInt(fs.Position))
                            ' Steps back one byte after GetString, before the next field is read.
                            fs.Position -= 1
                        Case "b"
                            WDB(marker, marker2, 2) = CStr(fs.Position)
                            WDB(marker, marker2, 1) = CStr(r.ReadInt32)
                        Case "f"
                            WDB(marker, marker2, 2) = CStr(fs.Position)
                            WDB(marker, marker2, 1) = CStr(r.ReadSingle)
                        Case "8"
                            WDB(marker, marker2, 2) = CStr(fs.Position)
                            WDB(marker, marker2, 1) = CStr(r.ReadChar)
                    End Select
                    ' The list label is the value at the first GoodFields position, which is
                    ' compared after implicit conversion to Integer.
                    If marker2 = GoodFields(0, 1) Then
                        readstring = WDB(marker, marker2, 1) & " -- " & marker
                    End If
                Next marker2
                ' Field 2 must be numeric, because its value counts the bytes after its own 4-byte
                ' slot. Example: the value 100 read at offset 28 puts the next record at 28 + 100
                ' + 4 = 132.
                Dim NextRecord As Integer = Integer.Parse(WDB(marker, 2, 1)) + Integer.Parse(WDB(marker, 2, 2)) + 4
                fs.Position = NextRecord
                MainList.Items.Add(readstring)
                marker += 1
            End While
            ' With three records, marker ends at 3 and WDBCount is set to 2.
            WDBCount = marker - 1
            fs.Close()
            DoingWork = False
            LockForm.Text = OldTitle
            LockForm.Enabled = True
            GlobalFunctions.Stats("Done Loading WDB")
        Catch ex As System.Exception
            ' The Finally still runs after this and restores the form.
            GlobalFunctions.ThrowError(LangClass1.GetLangValue("Unknown1"), False, ex)
        Finally
            fs.Close()
            ' A load cut short by ExitLoop or an error leaves nothing loaded and the form usable.
            If DoingWork Then
                DoingWork = False
                WDBLoaded = False
                LockForm.Text = OldTitle
                LockForm.Enabled = True
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Writes SaveVar back into the file at the offsets LoadWDBInfo recorded for record WdbNumber,
    ''' so the file must be the one that was loaded and unchanged since. Row 0, the label field, is
    ''' skipped.
    ''' </summary>
    Public Sub SaveChanges(ByVal tFile As String, ByVal WdbNumber As Integer)
        Dim r As System.IO.BinaryReader
        Dim fs As System.IO.FileStream
        Dim w As System.IO.BinaryWriter

        Dim readstring As String
        Try
            fs = New System.IO.FileStream(tFile, System.IO.FileMode.Open, System.IO.FileAccess.ReadWrite)
            r = New System.IO.BinaryReader(fs)
            w = New System.IO.BinaryWriter(fs)

            For marker As Integer = 1 To UBound(GoodFields)
                Dim FieldSlot As Integer = CInt(GoodFields(marker, 1))
                Dim thisPosition As Integer = CInt(WDB(WdbNumber, FieldSlot, 2))
                readstring = Right(Left(DataString, FieldSlot), 1)

                ' Only i fields are written, as 4-byte integers that overwrite the old value in
                ' place. Any other type reports an error and leaves that field as it is.
                Select Case LCase(readstring)
                    Case "i"
                        fs.Position = thisPosition
                        ' A non-integer SaveVar entry throws here; the Catch stops the loop at
                        ' that row, and fields already written stay written.
                        Dim TempInteger As Integer = Integer.Parse(SaveVar(marker))
                        w.Write(TempInteger)
                    Case Else
                        GlobalFunctions.ThrowError(LangClass1.GetLangValue("GeneralMess18"), True, GlobalFunctions.NullEX)
                End Select
            Next
            fs.Close()
        Catch ex As System.IO.IOException
            GlobalFunctions.ThrowError("File Error!", False, ex)
        Catch ex As System.Exception
            GlobalFunctions.ThrowError(LangClass1.GetLangValue("Unknown1"), False, ex)
        Finally
            If Not fs Is Nothing Then fs.Close()
        End Try
    End Sub
    ''' <summary>
    ''' ExitLoop must be false before a load, or LoadWDBInfo stops at its first check.
    ''' </summary>
    Public Sub IntVar()
        FirstClick = True
        ExitLoop = False
        DoingWork = False
        WDBLoaded = False
    End Sub

    ''' <summary>
    ''' Copies fields 1, 4 and the last field of each non-empty line of a fixed comma-separated file
    ''' into a fixed output file through WriteToFile2, then calls YourDone. A non-empty line with
    ''' fewer than five fields raises an index error, which propagates after the reader is closed.
    ''' </summary>
    Public Sub gogogo()
        Dim sr As New System.IO.StreamReader("E:\Documents and Settings\EvdaRia\Desktop\items.csv")
        Try
            While sr.EndOfStream = False
                Application.DoEvents()
                Dim readstring As String = sr.ReadLine
                Dim arr() As String = Split(readstring, ",")
                If Len(readstring) > 0 Then
                    GlobalFunctions.WriteToFile2(arr(1) & "," & arr(4) & "," & arr(UBound(arr)), "E:\Documents and Settings\EvdaRia\Desktop\go.txt")
                End If
            End While
        Finally
            sr.Close()
        End Try
        GlobalFunctions.YourDone()
    End Sub
End Module
