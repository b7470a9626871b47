' Builds a patch archive that puts one race and sex's model files onto another's paths, using a
' race table from races.txt and a path index built from the game archives' listfiles. LoadRaceData
' fills the shared Races array, which the other three methods index, so it must run first.
' GetListFile scans the "(listfile)" of patch.MPQ and common.MPQ and writes matching paths to
' paths.txt, each tagged "&&P" or "&&C" for its archive. ChangeRace reads that file, so
' GetListFile must have run first.
Imports MTV3D65
Module RCclass
    ''' <summary>
    ''' One entry per line of races.txt, in file order; LoadList adds display names in the same
    ''' order, so a combo box's SelectedIndex is the same position here.
    ''' </summary>
    Public Races() As RaceData
    ''' <summary>
    ''' The output archive gets the To race's files stored under the From race's paths; HelmFix adds
    ''' the To race's head item files, renamed with the From code.
    ''' </summary>
    Sub ChangeRace(ByVal SavePath As String, ByVal DataPath As String, ByVal FromRaceIndex As Integer, ByVal FromSex As String, ByVal ToRaceIndex As Integer, ByVal ToSex As String, ByVal HelmFix As Boolean)
        Dim ToBase As String, FromBase As String, tmpHD As String, tmpName As String, Line() As String, tmpExtract As String, LineIndex As Integer
        Dim MainPath As String, SubMPQ As String, FromPath As String, ToPath As String, Line2() As String, tmpLine As String, TotalCount As Integer
        Dim FS As IO.StreamReader, LineCount As Integer, tmpPath As String
        ' Starts from a fresh archive so entries from an earlier run don't remain.
        If IO.File.Exists(SavePath) = True Then IO.File.Delete(SavePath)
        ' The code is ShortPath plus the sex's first letter, e.g. ShortPath "Hu" with FromSex
        ' "Female" gives "HuF", the same ShortPath & "M"/"F" form GetListFile searches head items
        ' with.
        FromPath = Races(FromRaceIndex).ShortPath & Left$(FromSex, 1)
        ToPath = Races(ToRaceIndex).ShortPath & Left$(ToSex, 1)
        ' ToBase is lowercased for the InStr match; FromBase keeps its case because it is only
        ' inserted into new names.
        ToBase = LCase$(Races(ToRaceIndex).DataPath & ToSex & "\" & Races(ToRaceIndex).InternalName & ToSex)
        FromBase = Races(FromRaceIndex).DataPath & FromSex & "\" & Races(FromRaceIndex).InternalName & FromSex
        TotalCount = 0
        ReDim Line(TotalCount)
        FS = New IO.StreamReader(GlobalPath & "\Data\Race\paths.txt")
        Do Until FS.EndOfStream = True
            Application.DoEvents()
            tmpLine = FS.ReadLine
            ' Both sides are lowercased, so the Binary compare acts as a case-insensitive
            ' substring search.
            If InStr(LCase$(tmpLine), LCase$(ToBase), CompareMethod.Binary) <> 0 Then
                ReDim Preserve Line(TotalCount)
                Line(TotalCount) = tmpLine
                TotalCount = TotalCount + 1
            End If
        Loop
        FS.Close()
        If HelmFix = True Then
            FS = New IO.StreamReader(GlobalPath & "\Data\Race\paths.txt")
            Do Until FS.EndOfStream = True
                Application.DoEvents()
                tmpLine = FS.ReadLine
                tmpHD = "Item\ObjectComponents\HEAD"
                ' A head item line must contain both the To code and the HEAD folder; these lines
                ' are appended after the body files.
                If InStr(LCase$(tmpLine), LCase$(ToPath), CompareMethod.Binary) > 0 And InStr(LCase$(tmpLine), LCase$(tmpHD), CompareMethod.Binary) > 0 Then
                    ReDim Preserve Line(TotalCount)
                    Line(TotalCount) = tmpLine
                    TotalCount = TotalCount + 1
                End If
            Loop
            FS.Close()
        End If
        MainPath = DataPath & "\patch.MPQ"
        SubMPQ = DataPath & "\common.MPQ"
        tmpPath = GlobalPath & "\Data\Work\"
        ' The number of matched lines: the loop's end and the total for progress estimation.
        LineCount = TotalCount
        ' TotalCount is reused as the progress counter.
        TotalCount = 0
        ' If nothing matched, Line keeps its single empty slot but LineCount is 0, so the loop is
        ' skipped.
        For LineIndex = 0 To LineCount - 1
            StartTimeCount()
            ' Line2(0) is the archive path and Line2(1) the tag GetListFile appended; it is
            ' lowercased so "P" selects patch.MPQ and "C" selects common.MPQ.
            Line2 = Split(Line(LineIndex), "&&")
            Select Case LCase$(Line2(1))
                Case "p"
                    Application.DoEvents()
                    MPQExtractFile(MainPath, Line2(0), tmpPath & IO.Path.GetFileName(Line2(0)))
                Case "c"
                    Application.DoEvents()
                    MPQExtractFile(SubMPQ, Line2(0), tmpPath & IO.Path.GetFileName(Line2(0)))
            End Select
            ' The path is lowercased, then every occurrence of ToBase is replaced by FromBase;
            ' Text compare makes this case-insensitive, so the new name is lowercase apart from
            ' FromBase.
            tmpExtract = Replace$(LCase$(Line2(0)), ToBase, FromBase, 1, -1, CompareMethod.Text)
            ' The second LCase also lowercases the inserted FromBase, then the To code is replaced
            ' by the From code, e.g. "HuF" in a head item name becomes "HuM" if FromPath is "HuM".
            If HelmFix = True Then tmpExtract = Replace$(LCase$(tmpExtract), ToPath, FromPath, 1, -1, CompareMethod.Text)
            tmpName = tmpPath & IO.Path.GetFileName(Line2(0))
            ' tmpExtract is the name inside the new archive; the temp file is deleted right after,
            ' so the Work folder holds one extracted file at a time.
            MPQAddFile(SavePath, tmpName, tmpExtract)
            IO.File.Delete(tmpName)
            EstimateTime(TotalCount, LineCount, False)
            TotalCount += 1
        Next
        Stats(LangClass1.GetLangValue("GeneralStat6"))
    End Sub
    Sub LoadRaceData()
        Dim FS As IO.StreamReader, tmpLine As String, T() As String, counter As Integer, TotalLines As Integer
        ' The array is sized from the line count up front; each line needs at least four " - "
        ' separated fields, or T(3) is out of range.
        TotalLines = CountLines(GlobalPath & "\Data\Race\races.txt")
        FS = New IO.StreamReader(GlobalPath & "\Data\Race\races.txt")
        ReDim Races(TotalLines - 1)
        counter = 0
        Do Until FS.EndOfStream = True
            Application.DoEvents()
            tmpLine = FS.ReadLine
            T = Split(tmpLine, " - ")
            ' Underscores in the first field become spaces for display.
            Races(counter).DisplayName = Replace$(T(0), "_", " ")
            Races(counter).InternalName = T(1)
            Races(counter).DataPath = T(2)
            Races(counter).ShortPath = T(3)
            counter += 1
        Loop
        FS.Close()
    End Sub
    Sub LoadList(ByVal FromCmb As ComboBox, ByVal ToCmb As ComboBox)
        Dim i As Integer
        For i = 0 To UBound(Races)
            FromCmb.Items.Add(Races(i).DisplayName)
            ToCmb.Items.Add(Races(i).DisplayName)
        Next
        ' Needs at least one race, because selecting index 0 on an empty ComboBox throws.
        FromCmb.SelectedIndex = 0
        ToCmb.SelectedIndex = 0
    End Sub
    Sub GetListFile(ByVal DataPath As String)
        ' Race(0) and Sex(0) start with one slot, which the first ReDim Preserve below fills.
        Dim MainPath As String, SubMPQ As String, SaveFile As String, Race(0) As String, Sex(0) As String, tmpPath As String, tmpLine As String, bb As Integer, hh As Integer, fc As Integer, SubPath As Boolean
        Dim TotalCount As Integer, TotalCount2 As Integer, ShortPath As String, FS As IO.StreamReader, Target1 As String, Target2 As String, yy As Integer, T1 As Integer, TotalLines As Integer
        Stats(LangClass1.GetLangValue("Converting"))
        DataPath = CapIt(DataPath)
        MainPath = DataPath & "patch.MPQ"
        SubMPQ = DataPath & "common.MPQ"
        tmpPath = GlobalPath & "\Data\Work\"
        SaveFile = GlobalPath & "\Data\Race\paths.txt"
        Target1 = tmpPath & "\list1.txt"
        Target2 = tmpPath & "\list2.txt"
        ' paths.txt and the temporary listfiles are rebuilt from scratch on each run.
        If IO.File.Exists(SaveFile) = True Then IO.File.Delete(SaveFile)
        If IO.File.Exists(Target1) = True Then IO.File.Delete(Target1)
        If IO.File.Exists(Target2) = True Then IO.File.Delete(Target2)
        ' SubPath is set False just above, so the listfile extraction always runs.
        SubPath = False
        If SubPath = False Then '//Disable MPQ Extract if is sub path is false
            MPQExtractFile(MainPath, "(listfile)", tmpPath & "list1.txt")
            MPQExtractFile(SubMPQ, "(listfile)", tmpPath & "list2.txt")
        End If
        TotalCount = 0 : TotalCount2 = 0 '/ TotalCount = Race count , TotalCount2 = Sex count
        ShortPath = ""
        For bb = 0 To UBound(Races)
            ReDim Preserve Race(TotalCount)
            Race(TotalCount) = Races(bb).DataPath
            TotalCount += 1
            'SetPath
            ShortPath = Races(bb).ShortPath
            ' Races whose ShortPath is "00" get no head item codes; each other race adds two, e.g.
            ' "Hu" gives "HuM" and "HuF".
            If StrComp(ShortPath, "00", CompareMethod.Binary) <> 0 Then
                ReDim Preserve Sex(TotalCount2)
                Sex(TotalCount2) = ShortPath & "M"
                TotalCount2 += 1
                ReDim Preserve Sex(TotalCount2)
                Sex(TotalCount2) = ShortPath & "F"
                TotalCount2 += 1
            End If
        Next
        '/ FOR Special search
        Dim temp1 As String, temp2 As String
        ' fc is not reset between the two files, so this combined count lets progress run across
        ' both passes.
        TotalLines = CountLines2(Target1) + CountLines2(Target2)
        fc = 0
        FS = New IO.StreamReader(Target1) '//Read Body and line
        Do Until FS.EndOfStream = True
            StartTimeCount()
            Application.DoEvents()
            tmpLine = FS.ReadLine
            'SearchFor Body '/
            For bb = 0 To UBound(Race)
                temp1 = ".wav"
                ' Lowercasing both sides makes InStr case-insensitive, and .wav files are
                ' excluded. Exit For stops at the first matching race, so this loop writes a line
                ' at most once.
                If InStr(LCase$(tmpLine), LCase$(Race(bb)), CompareMethod.Binary) > 0 And InStr(LCase$(tmpLine), LCase$(temp1), CompareMethod.Binary) = 0 Then
                    WriteToFile2(tmpLine & "&&P", SaveFile)
                    Exit For
                End If
            Next
            For hh = 0 To UBound(Sex)
                temp1 = "Item\ObjectComponents\HEAD"
                temp2 = ".wav"
                ' This head item test is independent of the body loop above, so a line passing
                ' both tests is written twice.
                If InStr(LCase$(tmpLine), LCase$(Sex(hh)), CompareMethod.Binary) > 0 And InStr(LCase$(tmpLine), LCase$(temp1), CompareMethod.Binary) > 0 And InStr(LCase$(tmpLine), LCase$(temp2), CompareMethod.Binary) = 0 Then
                    WriteToFile2(tmpLine & "&&P", SaveFile)
                    Exit For
                End If
            Next
            EstimateTime(fc, TotalLines, False)
            fc += 1
        Loop
        FS.Close()
        FS = New IO.StreamReader(Target2)
        Do Until FS.EndOfStream = True
            StartTimeCount()
            Application.DoEvents()
            tmpLine = FS.ReadLine
            'SearchFor Body '/
            For yy = 0 To UBound(Race)
                temp1 = ".wav"
                If InStr(LCase$(tmpLine), LCase$(Race(yy)), CompareMethod.Binary) > 0 And InStr(LCase$(tmpLine), LCase$(temp1), CompareMethod.Binary) = 0 Then
                    ' Same tests as for the first file, but tagged "&&C" so ChangeRace extracts
                    ' the file from common.MPQ.
                    WriteToFile2(tmpLine & "&&C", SaveFile)
                    Exit For
                End If
            Next
            For T1 = 0 To UBound(Sex)
                temp1 = "Item\ObjectComponents\HEAD"
                temp2 = ".wav"
                If InStr(LCase$(tmpLine), LCase$(Sex(T1)), CompareMethod.Binary) > 0 And InStr(LCase$(tmpLine), LCase$(temp1), CompareMethod.Binary) > 0 And InStr(LCase$(tmpLine), LCase$(temp2), CompareMethod.Binary) = 0 Then
                    WriteToFile2(tmpLine & "&&C", SaveFile)
                    Exit For
                End If
            Next
            EstimateTime(fc, TotalLines, False)
            fc += 1
        Loop
        FS.Close()
        ' The temporary listfiles are removed, so only paths.txt remains.
        If IO.File.Exists(Target1) = True Then IO.File.Delete(Target1)
        If IO.File.Exists(Target2) = True Then IO.File.Delete(Target2)
        Stats(LangClass1.GetLangValue("GeneralStat7"))
    End Sub
End Module
