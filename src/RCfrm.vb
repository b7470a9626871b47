''' <summary>
''' A form that builds an archive changing one race and sex into another. On load it sets its
''' captions, loads the race data, fills both race lists and selects the first sex in each box. The
''' list button builds the path list from the game Data folder, and Save builds the archive with
''' ChangeRace and then tags it. Both of these disable the form while they run and enable it again
''' on success and in the error handler.
''' </summary>
Public Class RCfrm

    ''' <summary>
    ''' Races come from Data\Race\races.txt; the path list and the archive use the game's Data folder
    ''' stored by Setup.
    ''' </summary>
    Private Sub RCfrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        localize()
        RCclass.LoadRaceData()
        RCclass.LoadList(FromRace, ToRace)
        ' Starting both sex boxes on their first entry keeps FromSex.Text and ToSex.Text from
        ' being empty when Save passes them.
        FromSex.SelectedIndex = 0
        ToSex.SelectedIndex = 0
    End Sub
    Public Sub localize()
        Me.Text = LangClass1.GetLangValue("RaceChangerName")
        FromGroup.Text = LangClass1.GetLangValue("RCFrom")
        ToGroup.Text = LangClass1.GetLangValue("RCTo")
        HelmFix.Text = LangClass1.GetLangValue("RCHelmFix")
        ListBt.Text = LangClass1.GetLangValue("RCCreate")
        SaveAsBt.Text = LangClass1.GetLangValue("SaveAs")
        MakeBt.Text = LangClass1.GetLangValue("Save")
    End Sub

    Private Sub ListBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBt.Click
        If IsSkipped() Then Exit Sub
        ' A list already made is built again only if the user confirms.
        If IO.File.Exists(GlobalPath & "\Data\Race\paths.txt") Then
            If MsgBox(LangClass1.GetLangValue("RCError2"), MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        End If
        Try
            Me.Enabled = False
            ' The form is disabled for the whole build; the catch below enables it again, so a
            ' failure cannot leave it locked.
            RCclass.GetListFile(GetValue("DataPath", False))
            Me.Enabled = True
            YourDone()
        Catch ex As Exception
            Me.Enabled = True
            ThrowError(LangClass1.GetLangValue("Unknown1"), False, ex)
        End Try
    End Sub

    Private Sub SaveAsBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsBt.Click
        CDClass1.SaveFile(SavePath, "mpq")
    End Sub

    Private Sub MakeBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MakeBt.Click
        ' An empty save path is refused, so Save As must have chosen a file first. NullEX stands
        ' in for an exception when there is none.
        If Len(SavePath.Text) = 0 Then
            ThrowError(LangClass1.GetLangValue("NoFile"), False, NullEX)
            Exit Sub
        End If
        Try
            Me.Enabled = False
            ' The races are passed as list indices and the sexes as their shown text; the helm fix
            ' goes in as the checkbox state.
            RCclass.ChangeRace(SavePath.Text, GetValue("DataPath", False), FromRace.SelectedIndex, FromSex.Text, ToRace.SelectedIndex, ToSex.Text, HelmFix.Checked)
            ' The archive is tagged only after ChangeRace has written it.
            StormMain.TagMpq(SavePath.Text)
            Me.Enabled = True
            YourDone()
        Catch ex As Exception
            Me.Enabled = True
            ThrowError(LangClass1.GetLangValue("Unknown1"), False, ex)
        End Try
    End Sub
End Class
