''' <summary>
''' Edits the animation entries of a model file. The load button gets a path, and LoadModel reads it
''' into a new M2Class, rejecting it if it has no animations. It then lists one line per entry and
''' selects the first. Selecting an entry copies its fields into the boxes, and the save button
''' parses the boxes back into that entry and writes the model. ACM2 holds the open model between
''' these steps.
''' </summary>
Public Class ACfrm
    ''' <summary>
    ''' Replaced on each load and set to Nothing when the file has no animations, so saving does
    ''' nothing until a usable model is open.
    ''' </summary>
    Dim ACM2 As M2Class

    Private Sub ACfrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadNames()
        ' The combo item at position i carries i after " -- ", and save reads that number back as
        ' the animation id, so an item's position is its id.
        For i = 0 To UBound(ACNames)
            AnimIdCombo.Items.Add(ACNames(i) & " -- " & i)
        Next
        ' Four looping choices, values 0 to 3, each shown as its label " -- " value.
        For i = 0 To 3
            LoopCombo.Items.Add(LookUpId(i, LoopLookUp) & " -- " & i)
        Next
    End Sub

    Private Sub LoadBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadBt.Click
        ' LoadModel runs only when OpenFile returns True, with the path left in TextBox1.
        If CDClass1.OpenFile(TextBox1, "m2") Then LoadModel(TextBox1.Text)
    End Sub

    Public Sub LoadModel(ByVal tFile As String)
        ' Cleared before reading, so a rejected file leaves no entries from the previous model.
        AnimList.Items.Clear()
        ACM2 = New M2Class
        ACM2.FileLoc = tFile
        ' SaveM2Data is called with the same three flags on save.
        ACM2.PopulateM2Data(True, False, False)
        If ACM2.M2File.Header.nAnimations.Value = 0 Then
            ThrowError(LangClass1.GetLangValue("ACNoAnimations"), False, NullEX)
            ACM2 = Nothing
            Exit Sub
        End If
        ' List position equals the Animation array index, which the selection and save handlers
        ' rely on.
        For i = 0 To UBound(ACM2.M2File.Animation)
            AnimList.Items.Add(AnimName(i))
        Next
        ' Setting the index raises SelectedIndexChanged, which fills the boxes for entry 0.
        AnimList.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' "name -- index" for entry i, the name looked up from its animation id.
    ''' </summary>
    Private Function AnimName(ByVal i As Integer) As String
        ' The number shown is the entry's index, not its id, while the name comes from the id.
        Return LookUpId(ACM2.M2File.Animation(i).AnimationID.Value, Join(ACNames, ",")) & " -- " & i
    End Function

    Private Sub AnimList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnimList.SelectedIndexChanged
        ' -1 means nothing is selected, so no entry is read.
        If AnimList.SelectedIndex < 0 Then Exit Sub
        With ACM2.M2File.Animation(AnimList.SelectedIndex)
            ' Unlike the list line, this text ends in the id itself, e.g. id 5 shows "name -- 5",
            ' which save splits back out.
            AnimIdCombo.Text = LookUpId(.AnimationID.Value, Join(ACNames, ",")) & " -- " & .AnimationID.Value
            StartTxt.Text = .StartTimestamp.Value
            EndTxt.Text = .EndTimestamp.Value
            MoveSpeedTxt.Text = .Movingspeed.Value
            PlaySpeedTxt.Text = .PlaybackSpeed.Value
            LoopCombo.Text = LookUpId(.NonLooping.Value, LoopLookUp) & " -- " & .NonLooping.Value
        End With
    End Sub

    ''' <summary>
    ''' Writes the fields into the selected entry and saves the model in place. The id and looping
    ''' value are the numbers after " -- " in their boxes.
    ''' </summary>
    Private Sub SaveBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveBt.Click
        If ACM2 Is Nothing Then Exit Sub
        Me.Enabled = False
        ' Taken before the Try so the list line can be rebuilt after saving; with nothing
        ' selected, -1 fails inside the Try and ends in the error message.
        Dim i As Integer = AnimList.SelectedIndex
        ' A box that is not a number, or a choice without " -- ", ends in the error message and
        ' leaves the form usable.
        Try
            With ACM2.M2File.Animation(i)
                ' Element 1 of the split is the text after " -- ", e.g. "name -- 5" gives 5.
                .AnimationID.Value = CType(Split(AnimIdCombo.Text, " -- ")(1), UInt32)
                .StartTimestamp.Value = CType(StartTxt.Text, UInt32)
                .EndTimestamp.Value = CType(EndTxt.Text, UInt32)
                ' Moving speed is the only box parsed as Single; the rest become UInt32.
                .Movingspeed.Value = CType(MoveSpeedTxt.Text, Single)
                .PlaybackSpeed.Value = CType(PlaySpeedTxt.Text, UInt32)
                .NonLooping.Value = CType(Split(LoopCombo.Text, " -- ")(1), UInt32)
            End With
            ACM2.SaveM2Data(True, False, False)
        Catch ex As Exception
            Me.Enabled = True
            ThrowError(LangClass1.GetLangValue("Unknown1"), False, ex)
            Exit Sub
        End Try
        ' Rebuilt only after a successful save, because the new id can change the name shown.
        AnimList.Items(i) = AnimName(i)
        Me.Enabled = True
        YourDone()
    End Sub
End Class
