''' <summary>
''' Lets the user search the NPC list, pick a line, and see baked texture names for the display ids
''' in that line's second and third comma fields (male, then female). It then saves both textures as
''' BLP files through ExtractFiles. On load the form stays disabled while the DBC tables load,
''' because texture lookups need them.
''' </summary>
Public Class BakedNpcFrm

    Private Sub SearchClick()
        SearchforNpc(ResultList, SearchTxT.Text)
    End Sub


    Private Sub BakedNpcFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim TempText As String

        ' The form is shown before it is disabled so the loading caption is visible while
        ' LoadDBCFiles blocks.
        Show()
        Enabled = False
        TempText = Text
        Text = GetLangValue("Loading")
        Stats(GetLangValue("Loading"))

        LoadDBCFiles()

        Stats(GetLangValue("Loaded"))
        Text = TempText
        Enabled = True
        DataPath.Text = GetValue("DataPath", False)
    End Sub

    Private Sub ResultList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResultList.SelectedIndexChanged
        Dim tTempArray() As String
        ' Needs at least three fields. For "123,456,0", the male box shows the texture for display
        ' 456 and the female box shows "N/A".
        tTempArray = Split(ResultList.Text, ",")
        If UBound(tTempArray) < 2 Then Exit Sub

        If Integer.Parse(tTempArray(1)) = 0 Then
            MaleBlp.Text = "N/A"
        Else
            MaleBlp.Text = BakedNpcClass1.FindNpcTexture(CInt(tTempArray(1)))
        End If

        If Integer.Parse(tTempArray(2)) = 0 Then
            FemaleBlp.Text = "N/A"
        Else
            FemaleBlp.Text = BakedNpcClass1.FindNpcTexture(CInt(tTempArray(2)))
        End If
    End Sub

    Private Sub SearchBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchBt.Click
        SearchClick()
    End Sub

    Private Sub SearchTxT_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SearchTxT.KeyPress
        ' Asc gives 13 for Enter, which matches Keys.Enter.
        If Asc(e.KeyChar) = Keys.Enter Then SearchClick()
    End Sub

    Private Sub MaleBlp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MaleBlp.KeyPress
        ' Marking every key as handled stops typing, so the box can only be filled by selection.
        e.Handled = True
    End Sub

    Private Sub FemaleBlp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FemaleBlp.KeyPress
        e.Handled = True
    End Sub

    Private Sub OpenFolderBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFolderBt.Click
        Dim tResult As Integer
        tResult = FB1.ShowDialog
        If tResult = Windows.Forms.DialogResult.OK Then
            DataPath.Text = FB1.SelectedPath
        End If
    End Sub

    Private Sub SaveBlp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveBlp.Click
        ' Or evaluates every length check; any empty field stops the save.
        If Len(DataPath.Text) = 0 Or Len(MaleBlp.Text) = 0 Or Len(FemaleBlp.Text) = 0 Then
            ThrowError("Check Your Fields", False, NullEX)
            Exit Sub
        End If

        If SaveFile(BlpPath, "blp") Then
            ' A length above 3 skips the three-character "N/A", so only real texture names are
            ' extracted.
            If Len(MaleBlp.Text) > 3 Then ExtractFiles(MaleBlp.Text, DataPath.Text, BlpPath.Text, "Male")
            If Len(FemaleBlp.Text) > 3 Then ExtractFiles(FemaleBlp.Text, DataPath.Text, BlpPath.Text, "Female")
            YourDone()
        End If
    End Sub
End Class
