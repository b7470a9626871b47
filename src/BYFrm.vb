''' <summary>
''' Takes two model paths, checks that both files exist, and passes them to SwapBones. The two load
''' buttons fill the From and To boxes. The form stays disabled while SwapBones runs and is
''' re-enabled whether it finishes or throws.
''' </summary>
Public Class BYFrm

    Private Sub BYFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = GetLangValue("BoneYardName")
        FromGroup.Text = GetLangValue("BYFrom")
        ToGroup.Text = GetLangValue("BYTo")
        FromBt.Text = GetLangValue("Load")
        ToBt.Text = GetLangValue("Load")
        SwapBt.Text = GetLangValue("BYSwap")
    End Sub

    Private Sub FromBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FromBt.Click
        OpenFile(FromBox, "m2")
    End Sub

    Private Sub ToBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToBt.Click
        OpenFile(ToBox, "m2")
    End Sub

    Private Sub SwapBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SwapBt.Click
        ' The From path is checked first; the first missing file is named in the message and
        ' nothing is swapped.
        For Each tFile As String In New String() {FromBox.Text, ToBox.Text}
            If Not IO.File.Exists(tFile) Then
                ThrowError(GetLangValue("GeneralMess13") & " " & tFile, False, NullEX)
                Exit Sub
            End If
        Next
        Me.Enabled = False
        Try
            SwapBones(FromBox.Text, ToBox.Text)
            YourDone()
        Catch ex As Exception
            ThrowError(GetLangValue("Unknown1"), False, ex)
        End Try
        ' Reached both after success and after the caught error.
        Me.Enabled = True
    End Sub
End Class
