''' <summary>
''' Drives the model finder window: on load it disables itself while LoadFindModelIntoArray fills
''' the lookup arrays, then lets the user search model names from Modeltxt with Enter or the Find
''' button. Matches appear in ListBox1 as "name -- row" entries. Selecting one splits off the row
''' number, reads that row's display id and slot from ItemInfoArray, and shows the resolved path in
''' ModelPathTxt, which ignores typed keys.
''' </summary>
Public Class MFfrm

    Private Sub MFfrm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim tempTitle As String
        tempTitle = Text
        Me.Show()
        Me.Enabled = False
        Text = "Loading Please Wait"

        LoadFindModelIntoArray()
        Text = LangClass1.GetLangValue("MFinderName") & " " & Text
        Stats(LangClass1.GetLangValue("Loaded"))
        Me.Enabled = True
        Text = tempTitle
    End Sub

    Public Sub FindText()
        If Len(Modeltxt.Text) > 0 Then
            ' FindModel always returns an empty string, so each search also clears the path box.
            ModelPathTxt.Text = FindModel(Modeltxt.Text, ListBox1)
        End If
    End Sub


    Private Sub FindBt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FindBt.Click
        Try
            FindText()
        Catch ex As Exception
            ThrowError(LangClass1.GetLangValue("Unknown1"), False, ex)
        End Try
    End Sub

    Private Sub Modeltxt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Modeltxt.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            FindText()
        End If
    End Sub

    Private Sub Modeltxt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Modeltxt.TextChanged

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim tempstring() As String
        tempstring = Split(ListBox1.Text, " -- ")
        ' An entry without " -- " splits into a single part, so no lookup is made.
        If UBound(tempstring) < 1 Then Exit Sub
        ModelPathTxt.Text = FindModelPath(ItemInfoArray(tempstring(1), 1), ItemInfoArray(tempstring(1), 2))
    End Sub

    Private Sub ModelPathTxt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ModelPathTxt.KeyPress
        e.Handled = True
    End Sub
End Class
