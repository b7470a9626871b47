''' <summary>
''' Lets the user pick an .m2 file, parses it into the shared MyM2File and shows it as a tree,
''' resizing the group box and tree view with the window. LoadNames runs on form load. FileLoaded is
''' set only after parsing and tree filling return.
''' </summary>
Public Class M2TFrm
    Public FileLoaded As Boolean

    Private Sub M2TFrm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadNames()
    End Sub

    Private Sub M2TFrm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Fixed margins keep the tree inside the group box: the group uses 10 and 30, the view 20
        ' and 40.
        MainGroup.Width = Me.Width - MainGroup.Left - 10
        MainGroup.Height = Me.Height - MainGroup.Top - 30

        MainView.Width = Me.Width - MainView.Left - 20
        MainView.Height = Me.Height - MainView.Top - 40
    End Sub

    Private Sub LoadClick()
        If OpenFile(TextBox1, "m2") Then
            MyM2File = New M2Class
            MyM2File.FileLoc = TextBox1.Text

            ' The one checkbox feeds all three flags, so extra parsing is all on or all off.
            MyM2File.PopulateM2Data(ExtraDataBox.Checked, ExtraDataBox.Checked, ExtraDataBox.Checked)

            PopulateM2Tree(MainView, MyM2File)
            FileLoaded = True

            YourDone()
        End If
    End Sub

    Private Sub LoadBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadBt.Click
        LoadClick()
    End Sub
End Class
