' First-run form that asks for the data folder and checks that it holds a localized patch archive.
' Saving extracts the needed table files, records the setup in saved settings and opens
' ProjectMain; skipping stores the "Skiped" state and opens ProjectMain without extracting.
' DoneMyStuff tracks whether setup finished or was skipped, and while it is False, disposing the
' form ends the whole application.
Option Explicit On
Public Class SetUpFrm

    Dim DoneMyStuff As Boolean
    Private Sub SetUp_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        If Not DoneMyStuff Then End

    End Sub
    Private Sub localize()
        Group1.Text = GetLangValue("MSGroup1")
        Group2.Text = GetLangValue("Save")
        SaveBT.Text = GetLangValue("Save")
        OpenBt.Text = GetLangValue("Load")
        MpqLbl.Text = GetValue("DataPath", False)
    End Sub
    ''' <summary>
    ''' When CheckIfNeedUp returns False, DoneMyStuff starts True, so closing the form does not end
    ''' the program.
    ''' </summary>
    Private Sub SetUp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If CheckIfNeedUp() Then
            DoneMyStuff = False
        Else
            DoneMyStuff = True
        End If
        localize()
    End Sub

    Private Sub OpenBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenBt.Click
        Dim TDR As DialogResult
        Dim tToCheck As String
        TDR = FB1.ShowDialog
        If TDR = DialogResult.OK Then
            MpqLbl.Text = FB1.SelectedPath
            ' The folder is accepted only when CapIt's result, lowered, ends in the five
            ' characters "data\"; otherwise the label is cleared, and SaveBT_Click then refuses
            ' the empty path.
            tToCheck = Microsoft.VisualBasic.Right(LCase(CapIt(MpqLbl.Text)), 5)
            If StrComp(tToCheck, "data\") <> 0 Then
                ThrowError(GetLangValue("MPQFolder"), False, NullEX)
                MpqLbl.Text = ""
            End If
        End If
    End Sub

    Private Sub SaveBT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveBT.Click
        Try
            If Len(MpqLbl.Text) = 0 Then
                ThrowError(GetLangValue("MPQFolder"), False, NullEX)
                Exit Sub
            End If

            ' FindLocal returns an empty string when no listed locale folder holds its patch
            ' archive.
            If Len(FindLocal(MpqLbl.Text)) = 0 Then
                ThrowError(GetLangValue("WroungLang"), False, NullEX)
                Exit Sub
            End If
            ' The form stays disabled during extraction and is re-enabled on both the success path
            ' and in the Catch.
            Me.Enabled = False
            ExtractSetupFiles(MpqLbl.Text)
            If Not CheckAllFile() Then
                ThrowError("Error Extracting Data", True, NullEX)
            End If
            ' The data path and setup state are written only after extraction and the file check
            ' have run.
            Call SaveValues("DataPath", MpqLbl.Text, False)
            Call SaveValues("IsSetup", "Setup", False)
            DoneMyStuff = True
            IsItSkiped = False
            ProjectMain.Show()
            Me.Enabled = True
            Me.Hide()
        Catch ex As Exception
            Me.Enabled = True
            ThrowError(GetLangValue("WroungLang"), False, NullEX)
        End Try
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        Dim tAsk As Integer
        tAsk = MsgBox(GetLangValue("SureSkip"), MsgBoxStyle.YesNo + MsgBoxStyle.ApplicationModal, "")
        If tAsk = MsgBoxResult.Yes Then
            SaveValues("IsSetup", "Skiped", False)
            IsItSkiped = True
            DoneMyStuff = True
            ProjectMain.Show()
            Me.Hide()
        End If
    End Sub
End Class
