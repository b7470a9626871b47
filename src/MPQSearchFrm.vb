Public Class MPQSearchFrm

   ''' <summary>
   ''' Search and result display stay disabled until an archive has been opened.
   ''' </summary>
   Dim MPQOpened As Boolean 'Marks if an mpq is open

#Region "Control Events"

   Private Sub OpenBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenBt.Click
      If CDClass1.OpenFile(TextBox1, "mpq") = True Then
         'Code needed to extract the file
         ' Set only when the list file was extracted, so a file that is no archive turns the search
         ' off instead of searching the last archive's names.
         MPQOpened = StormMain.MPQExtractFile(TextBox1.Text, "(listfile)", GlobalFunctions.GlobalPath & "\Data\Search\ListFile.txt")
      End If
   End Sub

#End Region

#Region "Form Events"

   Private Sub MPQSearchFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      MPQOpened = False
   End Sub

#End Region

#Region "Control events"

   Private Sub SearchTxT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchTxT.Click
      ' Only the exact placeholder text is cleared, so text the user typed survives later clicks.
      If SearchTxT.Text = "Search String" Then
         SearchTxT.Text = ""
      End If
   End Sub

   Private Sub ResultList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResultList.SelectedIndexChanged
      If MPQOpened Then
         TextBox3.Text = ResultList.Text
      End If
   End Sub

   Private Sub TextBox3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
      ' Typed characters are swallowed so the chosen name can't be edited by hand.
      e.Handled = True
   End Sub

#End Region

#Region "Search Code"
   Private Sub SearchBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchBt.Click
      SearchSub()
   End Sub

   Private Sub SearchSub()
      'Code needed to call on the search function from the module
      If MPQOpened Then
         MPQSearchClass1.SearchListFile(ResultList, SearchTxT.Text)
      End If
   End Sub

   Private Sub SearchTxT_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SearchTxT.KeyPress
      ' Enter runs the same search as the button.
      If Asc(e.KeyChar) = Keys.Enter Then
         SearchSub()
      End If
   End Sub


#End Region


End Class
