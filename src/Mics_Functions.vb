''' <summary>
''' Turns comma-separated name strings into lookups: animation names from a CSV file into ACNames,
''' bone names from BoneLookupString into BoneName, and single entries picked by position. Both
''' string lookups show "?" entries as "Unknown". LookUpBone refills BoneName itself on each call,
''' so it needs no earlier setup.
''' </summary>
Module Mics_Functions
    Public BoneName() As String
    Public ACNames() As String

    ''' <summary>
    ''' ACNames grows by one slot per line, so entry n is the second field of line n, counting from
    ''' zero; a line "4,Walk,x" would yield "Walk".
    ''' </summary>
    Public Sub LoadNames()
        Dim tFilePath As String
        tFilePath = GlobalFunctions.GlobalPath & "\data\Advance\AnimationData.csv"

        Dim ColumData As String()
        Dim sr As System.IO.StreamReader = New System.IO.StreamReader(tFilePath)
        Dim LineCounter As Integer
        Dim LineRead As String

        Try
            LineCounter = 0
            Do While (Not sr.EndOfStream)
                Application.DoEvents()


                LineRead = sr.ReadLine()
                ColumData = Split(LineRead, ",")

                ReDim Preserve ACNames(LineCounter)
                ACNames(LineCounter) = ColumData(1)

                LineCounter += 1


            Loop
        Finally
            sr.Close()
        End Try
    End Sub

    Public Sub LoadBoneLookUp(ByVal tMax As Integer)
        Dim DefaultValue As String
        DefaultValue = "Unknown"
        Dim BoneList As String
        BoneList = PublicStuctures.BoneLookupString
        BoneList = Replace(BoneList, "?", DefaultValue)
        BoneName = Split(BoneList, ",")
        ' BoneLookupString splits into 27 entries (0 to 26). With tMax 50 the array grows to 51
        ' slots and slots 27 to 50 start empty, so the loop fills them with "Unknown"; a tMax
        ' below 26 drops the later names.
        ReDim Preserve BoneName(tMax)
        For i = 0 To tMax
            If Len(BoneName(i)) = 0 Then BoneName(i) = DefaultValue
        Next
    End Sub

    Public Function LookUpBone(ByVal SearchM2 As M2Class, ByVal BoneIndex As Integer)
        Dim tSlot As Integer
        tSlot = 0
        Call LoadBoneLookUp(50)
        Dim sBone As Int16Stuct
        For Each sBone In SearchM2.M2File.BlockF
            ' The result is the name at the position of the first BlockF entry whose value equals
            ' BoneIndex, not the name at BoneIndex itself.
            If sBone.Value = BoneIndex Then Return BoneName(tSlot)
            tSlot += 1
        Next
        Return "N/A"
    End Function

    Public Function LookUpId(ByVal tIndex As Integer, ByVal tString As String) As String
        Dim NotFound As String = "Unknown"
        tString = Replace(tString, "?", NotFound)
        Dim ColumData As String() = Split(tString, ",")
        Dim ReturnValue As String
        Try
            ' An index outside the list, negative or too large, raises and falls back to
            ' "Unknown"; index 2 of LoopLookUp is "?" and also returns "Unknown".
            ReturnValue = ColumData(tIndex)
        Catch ex As Exception
            ReturnValue = NotFound
        End Try
        Return ReturnValue
    End Function

    ''' <summary>
    ''' Selects the next item of List that contains the text of SearchBox, ignoring case.
    ''' </summary>
    Public Sub SearchList(ByVal SearchBox As TextBox, ByVal List As ListBox)
        If Len(SearchBox.Text) > 0 Then
            Dim FoundIt As Integer = -1
            ' A search from a matching selection resumes after it, so repeated searches step
            ' through the matches.
            If InStr(LCase(List.Text), LCase(SearchBox.Text)) Then
                FoundIt = List.SelectedIndex
            End If
            For n = FoundIt + 1 To List.Items.Count - 1
                If InStr(LCase(List.Items(n)), LCase(SearchBox.Text)) Then
                    List.SelectedIndex = n
                    Return
                End If
            Next
            ' Matches above the current selection are not searched again, so reaching the end
            ' shows the not-found message.
            MsgBox(LangClass1.GetLangValue("GeneralMess23"))
        End If
    End Sub
End Module
