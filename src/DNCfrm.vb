Public Class DNCfrm
    Private Sub DNCfrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = LangClass1.GetLangValue("DayNightName")
        TimeGroup.Text = LangClass1.GetLangValue("SBTime")
        SaveGroup.Text = LangClass1.GetLangValue("Save")
        FolderLbl.Text = LangClass1.GetLangValue("NewFolder")
        OpenFolderBt.Text = LangClass1.GetLangValue("OpenFolder")
        SaveBt.Text = LangClass1.GetLangValue("Save")
        For I As Integer = 0 To 59 : MinBox.Items.Add(Strings.Right("00" & I, 2)) : Next
    End Sub

    Private Sub OpenFolderBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFolderBt.Click
        If FB1.ShowDialog = Windows.Forms.DialogResult.OK Then SavePath.Text = FB1.SelectedPath
    End Sub

    ''' <summary>
    ''' Loads the light tables from Data\DBC, holds every band at the chosen time, then saves and
    ''' packs them as the Sky Box editor does (into a new subfolder when one is named).
    ''' </summary>
    Private Sub SaveBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveBt.Click
        Dim SaveFolder As String = CapIt(SavePath.Text) & FolderName.Text
        Me.Enabled = False
        Stats(LangClass1.GetLangValue("Saving"))
        StartUp(System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\Data\DBC", New TreeView, True)
        HoldTime(ConvertFromTime(HourBox, MinBox, AmPmBox))
        IntSave(SavePath.Text, FolderName.Text)
        Dim PatchFile As String = CapIt(SaveFolder) & "patch-" & FindAnyPatch(SaveFolder) & ".mpq"
        MakeMpq(SaveFolder)
        TagMpq(PatchFile)
        Me.Enabled = True
        YourDone()
    End Sub

    ''' <summary>
    ''' Leaves every band one time/colour pair: the one in effect at TheTime, the latest at or
    ''' before it, or the day's last one when TheTime comes before them all (a day is 2880).
    ''' </summary>
    Public Sub HoldTime(ByVal TheTime As UInt32)
        Dim Pick As Integer
        Dim Best, tKey As Double
        For I As Integer = 1 To UBound(LightInt)
            Pick = -1
            Best = Double.MinValue
            For J As Integer = 0 To CInt(LightInt(I, 2)) - 1
                tKey = CDbl(LightInt(I, 3 + J))
                If tKey > TheTime Then tKey -= 2880
                If tKey > Best Then Best = tKey : Pick = J
            Next
            If Pick >= 0 Then
                LightInt(I, 3) = LightInt(I, 3 + Pick)
                LightInt(I, 20) = LightInt(I, 20 + Pick)
                LightInt(I, 2) = 1
            End If
        Next
    End Sub
End Class
