''' <summary>
''' Walks the user through a fixed order of steps. Loading the spell table sets IsLoaded and unlocks
''' the second group box; a successful SaveAs then sets IsSaved and unlocks the third group box and
''' the save and random buttons. Each later handler checks these two flags, so a handler clicked out
''' of order does none of its work.
''' </summary>
Public Class SpellSwapFrm
    Dim IsLoaded As Boolean
    Dim IsSaved As Boolean
    Private Sub LoadDBC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadDBC.Click
        GroupBox1.Enabled = False
        LoadSpellDBC()
        ' A VisField of -1 after LoadSpellDBC marks a failed load, so only the first group box
        ' comes back and IsLoaded stays False.
        If VisField = -1 Then
            GroupBox1.Enabled = True
        Else
            GroupBox1.Enabled = True
            GroupBox2.Enabled = True
            CopyFiles()
            IsLoaded = True
        End If
    End Sub

    Private Sub SaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAs.Click
        If IsLoaded = True Then
            ' IsSaved becomes True only when SaveFile reports success, so cancelling leaves the
            ' later buttons locked.
            If SaveFile(SaveAsTxt, "mpq") = True Then
                IsSaved = True
                GroupBox3.Enabled = True
                MainSave.Enabled = True
                RandomBTB.Enabled = True
            End If
        End If
    End Sub

    Private Sub MainSwap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainSwap.Click
        If IsSaved = True Then
            SwapValues(TextBox2.Text, TextBox3.Text)
        End If
        YourDone()
    End Sub

    Private Sub MainSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainSave.Click
        If IsSaved = True Then
            ' The form stays disabled while the archive is built and tagged, and is re-enabled
            ' below whether or not anything ran.
            Me.Enabled = False
            MakeSpellSwapMpq(SaveAsTxt.Text)
            TagMpq(SaveAsTxt.Text)
        End If
        Me.Enabled = True
        YourDone()
    End Sub

    Private Sub SpellSwapFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The random button stays hidden unless IsSecretVersion is set.
        If IsSecretVersion = True Then
            RandomBTB.Visible = True
        End If
    End Sub

    Private Sub RandomBTB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RandomBTB.Click
        If IsSaved = True Then
            Me.Enabled = False
            RandomizeValues()
            MakeSpellSwapMpq(SaveAsTxt.Text)
        End If
        Me.Enabled = True
        YourDone()
    End Sub

    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click
        Diagnostics.Process.Start("http://thottbot.com/")
    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click
        Diagnostics.Process.Start("http://www.wowhead.com/?spells")
    End Sub
End Class
