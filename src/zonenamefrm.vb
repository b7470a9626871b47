Public Class ZoneNameFrm
    ''' <summary>
    ''' An empty search box leaves MainList as it is rather than clearing it.
    ''' </summary>
    Private Sub SearchForZoneButton()

        '============================================================
        'Description	: Searches out areatable.dbc and returns it
        'Date Added		: Sunday, July 26, 2009
        'Date Revised	: Never
        '============================================================

        'Simple IF compare.
        If Len(SearchTxT.Text) > 0 Then
            ZoneNameClass1.SearchForZone(SearchTxT.Text, MainList)
        End If

    End Sub


    ''' <summary>
    ''' Zone data is loaded once here, before any search can run.
    ''' </summary>
    Private Sub ZoneNameFrm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '============================================================
        'Description	: Loads zone data to the searcher
        'Date Added		: Sunday, July 26, 2009
        'Date Revised	: Never
        '============================================================

        ZoneNameClass1.LoadZoneData()
        
    End Sub

    Private Sub ChangeClick()

        '============================================================
        'Description	: Requests to change a zone, whether by enter
        '                 or by mouse click.
        'Date Added		: Sunday, July 26, 2009
        'Date Revised	: Never
        '============================================================

        If Len(MainList.Text) > 0 Then
            'Chop Up The Text We Want
            Dim SplitData() As String = Split(MainList.Text, ",")
            'Add a new stack object to change
            ZoneNameClass1.AddTodoStack(CInt(SplitData(1)), ChangeText.Text)
            'Change The Text
            ZoneNameClass1.AreaTableData(CInt(SplitData(2)), 11, 2) = ChangeText.Text
        Else
            'No changes need to be made at all, just return.
            Exit Sub
        End If

        'Change this to the new zone instantly.
        SearchTxT.Text = ChangeText.Text

        'Re-search for the changed object
        SearchForZoneButton()

    End Sub

    Private Sub ChangeBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeBt.Click

        ChangeClick()

    End Sub

    Private Sub SaveBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveBt.Click
        
        '============================================================
        'Description	: Saves the new areatable.dbc
        'Date Added		: Sunday, July 26, 2009
        'Date Revised	: Never
        '============================================================

        If CDClass1.SaveFile(SavePath, "mpq") Then
            'Save the stack and tag the mpq
            Call ZoneNameClass1.SaveStack(SavePath.Text)
            ' Tagging runs only after SaveFile returns True and the stack has been written to the
            ' same path.
            Call StormMain.TagMpq(SavePath.Text)
        End If

    End Sub

    ''' <summary>
    ''' Field 0 of the selected entry is copied into ChangeText so the user edits the current name.
    ''' </summary>
    Private Sub MainList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainList.SelectedIndexChanged

        '============================================================
        'Description	: Shows the current zone name into the changer
        'Date Added		: Sunday, July 26, 2009
        'Date Revised	: Never
        '============================================================

        'First Check If We Have Anything In The List Before We Crash.
        If IsNothing(MainList.Text) Then Exit Sub

        'Chop Up The Text We Want
        Dim SplitData() As String = Split(MainList.Text, ",")

        'Change The Text Box
        ChangeText.Text = SplitData(0)

    End Sub

    Private Sub SearchBT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchBT.Click

        '============================================================
        'Description	: Calls the Search Function
        'Date Added		: Sunday, July 26, 2009
        'Date Revised	: Never
        '============================================================

        SearchForZoneButton()

    End Sub

    Private Sub ChangeText_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ChangeText.KeyPress
        
        '============================================================
        'Description	: Detects if enter is pressed to activate the 
        '                 change command.
        'Date Added		: Sunday, July 26, 2009
        'Date Revised	: Never
        '============================================================

        If Asc(e.KeyChar) = Keys.Enter Then
            ' Pressing Enter takes the same path as the Change button.
            ChangeClick()
        End If
    End Sub

    Private Sub SearchTxT_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SearchTxT.KeyPress

        '============================================================
        'Description	: Detects if enter is pressed to activate the 
        '                 search command.
        'Date Added		: Sunday, July 26, 2009
        'Date Revised	: Never
        '============================================================

        If Asc(e.KeyChar) = Keys.Enter Then
            ' Pressing Enter takes the same path as the Search button.
            SearchForZoneButton()
        End If

    End Sub

End Class
