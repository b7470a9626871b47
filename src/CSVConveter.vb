''' <summary>
''' Passes three paths to ConvertCVS: the source CSV from CSVTxt, the output from SaveTxt and the
''' template from TemplateTxt. The open and save buttons only fill the two path boxes through the
''' file dialogs. The convert button disables the form, shows a status message and deletes any old
''' output file. It re-enables the form on both the success and the error path.
''' </summary>
Public Class CSVConveter

    Private Sub CSVConveter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Text = LangClass1.GetLangValue("CSVName")
        Group1.Text = LangClass1.GetLangValue("CSVGroup1")
        Group2.Text = LangClass1.GetLangValue("CSVGroup2")
        Group3.Text = LangClass1.GetLangValue("CSVGroup3")
        OpenBt.Text = LangClass1.GetLangValue("Load")
        SaveBt.Text = LangClass1.GetLangValue("SaveAs")
        ConvertBt.Text = LangClass1.GetLangValue("CSVConvert")
    End Sub

    Private Sub OpenBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenBt.Click
        OpenFile(CSVTxt, "csv")
    End Sub

    Private Sub SaveBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveBt.Click
        ' Only sets the output path; nothing is written until convert is pressed.
        SaveFile(SaveTxt, "txt")
    End Sub

    Private Sub ConvertBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvertBt.Click
        Me.Enabled = False
        Stats(LangClass1.GetLangValue("Converting"))
        Try
            ' ConvertCVS appends its lines, so the file chosen to write starts empty.
            If IO.File.Exists(SaveTxt.Text) Then IO.File.Delete(SaveTxt.Text)
            ConvertCVS(CSVTxt.Text, SaveTxt.Text, TemplateTxt.Text)
            ' Re-enabled before YourDone so the form is usable once the completion step runs.
            Me.Enabled = True
            YourDone()
        Catch ex As Exception
            ' Any failure, including an output file that cannot be deleted, re-enables the form
            ' before the message.
            Me.Enabled = True
            ThrowError(LangClass1.GetLangValue("Unknown1"), False, ex)
        End Try
    End Sub
End Class
