''' <summary>
''' Borderless about window that hides when the form or Label1 is clicked; on load it makes the
''' background image colour at pixel (1,1) transparent, so that colour shows through.
''' </summary>
Public Class About

    Private Sub About_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        Me.Hide()
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        Me.Hide()
    End Sub

    Private Sub About_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ControlBox = False
        Dim ourBitMap As Bitmap = Me.BackgroundImage
        ourBitMap.MakeTransparent(ourBitMap.GetPixel(1, 1))
        Me.TransparencyKey = ourBitMap.GetPixel(1, 1)
    End Sub

End Class
