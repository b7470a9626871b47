''' <summary>
''' Lets the user pick an .m2 file and loads the chosen path into the ModelViewer1 control.
''' </summary>
Public Class _3DRenderFrm

    Private Sub LoadBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadBt.Click

        If CDClass1.OpenFile(TextBox1, "m2") = True Then
            ModelViewer1.LoadM2File(TextBox1.Text, False)
        End If

    End Sub

End Class
