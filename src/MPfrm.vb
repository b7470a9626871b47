''' <summary>
''' Reads one bone number and an X, Y, Z position from a model file into four boxes through
''' ReadM2File. Saving writes them back with SaveToM2File. Both steps end in the error message on
''' any exception.
''' </summary>
Public Class MPfrm

    Private Sub MPfrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = GetLangValue("MountPointName")
        LoadBt.Text = GetLangValue("Load")
        SaveBt.Text = GetLangValue("Save")
        BoneLbl.Text = GetLangValue("MPBone")
    End Sub

    Private Sub LoadBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadBt.Click
        ' Read only when OpenFile returns True with the path in FileBox.
        If OpenFile(FileBox, "m2") Then
            Try
                ReadM2File(FileBox.Text, BoneBox, XBox, YBox, ZBox)
            Catch ex As Exception
                ThrowError(GetLangValue("Unknown1"), False, ex)
            End Try
        End If
    End Sub

    Private Sub SaveBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveBt.Click
        ' A "??" box does not convert, so it ends in the error message instead of a save.
        Try
            ' The bone is parsed with CInt and the coordinates with CSng before the call, so a
            ' failing box means nothing is written.
            SaveToM2File(FileBox.Text, CInt(BoneBox.Text), CSng(XBox.Text), CSng(YBox.Text), CSng(ZBox.Text))
            YourDone()
        Catch ex As Exception
            ThrowError(GetLangValue("Unknown1"), False, ex)
        End Try
    End Sub
End Class
