''' <summary>
''' Fills the combo box with the available languages, preselecting the current one, and on save
''' switches to the chosen language, restoring the previous one if its data fails to load, or
''' otherwise showing a message and ending the program.
''' </summary>
Public Class SettingsFrm

   Private Sub SettingsFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      localize()
      Dim Langs() As String

      Langs = LangClass1.GetLangs()
      Dim i As Integer
      For i = 0 To UBound(Langs)
         MainCombo.Items.Add(Langs(i))
         ' Both names are lowered, so the match ignores case.
         If StrComp(LCase(LangClass1.CurrentLang.LangName), LCase(Langs(i))) = 0 Then
            MainCombo.SelectedIndex = i
         End If
      Next
   End Sub

   Public Sub localize()
      Text = LangClass1.GetLangValue("LSTitle")
      SaveBt.Text = LangClass1.GetLangValue("Save")
   End Sub

   ''' <summary>
   ''' Every key press is swallowed, so the language is chosen from the list rather than typed.
   ''' </summary>
   Private Sub MainCombo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MainCombo.KeyPress
      e.Handled = True
   End Sub

   Private Sub SaveBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveBt.Click
      Dim LangHold As String
      ' The previous name is kept so a failed load can fall back to it.
      LangHold = LangClass1.CurrentLang.LangName
      LangClass1.SetLang(MainCombo.Text)
      LangClass1.GetLangs()
      If LangClass1.LoadLangData() = False Then
         LangClass1.SetLang(LangHold)
         LangClass1.LoadLangData()
         MsgBox(LangClass1.GetLangValue("WroungLang"))
      Else
         MsgBox(LangClass1.GetLangValue("LSMessage"), vbOKOnly, "")
         End
      End If
   End Sub

End Class
