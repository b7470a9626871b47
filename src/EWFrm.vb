''' <summary>
''' Checks that the factor is numeric, asks for an archive path, and passes both to
''' EWClass1.EnlargeWorld.
''' </summary>
Public Class EWFrm
    Private Sub EWFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = LangClass1.GetLangValue("EWName")
        Label1.Text = LangClass1.GetLangValue("EWFactor")
        SaveBt.Text = LangClass1.GetLangValue("SaveAs")
    End Sub

    Private Sub SaveBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveBt.Click
        ' Tested before the save dialog, so a bad factor never reaches EnlargeWorld.
        If Not IsNumeric(FactorTxt.Text) Then
            MsgBox(LangClass1.GetLangValue("EWMess1"))
            Exit Sub
        End If
        If CDClass1.SaveFile(SavePath, "mpq") Then
            Me.Enabled = False
            ' A factor of 2 turns a display scale of 1.5 into 3.
            EWClass1.EnlargeWorld(CSng(FactorTxt.Text), SavePath.Text)
            Me.Enabled = True
            YourDone()
        End If
    End Sub
End Class
