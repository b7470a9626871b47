''' <summary>
''' A form for editing records of a WDB cache file. Loading a file fills the shared WDB table and
''' the record and CSV lists. Choosing a record fills the grid with one row per GoodFields row, and
''' choosing a CSV row overwrites the grid cells that have a CSV column. Save copies the grid into
''' SaveVar and writes it with SaveChanges, records the old and new ID in Saved.xml, reloads the
''' file and selects the same record again. Closing during a load sets ExitLoop so the loop stops.
''' </summary>
Public Class WDBfrm

    Private Sub WDBfrm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        IntVar()
        Text = LangClass1.GetLangValue("WDBName")
        LoadBt.Text = LangClass1.GetLangValue("Load")
        ArmoryBt.Text = LangClass1.GetLangValue("Load")
        SaveBt.Text = LangClass1.GetLangValue("Save")
        Group1.Text = LangClass1.GetLangValue("WDBGroup1")
        Group2.Text = LangClass1.GetLangValue("WDBGroup2")
        Group3.Text = LangClass1.GetLangValue("WDBGroup3")
        Group4.Text = LangClass1.GetLangValue("WDBGroup4")
        Group5.Text = LangClass1.GetLangValue("WDBGroup5")
        LoadAndPopulate(SavedList)
    End Sub

    Private Sub LoadBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadBt.Click
        ' The file is read only if the dialog returned a file.
        If OpenFile(FileTxt, "wdb") Then LoadWDBInfo(FileTxt.Text, MainList, OtherList, Me)
    End Sub

    Private Sub MainList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainList.SelectedIndexChanged
        FieldGrid.Rows.Clear()
        If MainList.SelectedIndex < 0 Then Exit Sub
        ' Grid row i always stands for GoodFields row i. Column 2 of that row is the label and
        ' column 1 is the WDB field index; OtherList and SaveBt both rely on this alignment.
        For i As Integer = 0 To UBound(GoodFields)
            FieldGrid.Rows.Add(GoodFields(i, 2), WDB(MainList.SelectedIndex, GoodFields(i, 1), 1))
        Next
        ' The first field labels the record; SaveChanges never writes it.
        FieldGrid.Rows(0).ReadOnly = True
    End Sub

    Private Sub OtherList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OtherList.SelectedIndexChanged
        ' The chosen CSV row fills the fields whose info value is not -1.
        If FieldGrid.Rows.Count = 0 Or OtherList.SelectedIndex < 0 Then Exit Sub
        ' The loop starts at 1, so the read-only label row 0 is never overwritten.
        For i As Integer = 1 To UBound(GoodFields)
            ' CVS column i is taken to line up with grid row i.
            If CInt(GoodFields(i, 3)) <> -1 Then FieldGrid.Rows(i).Cells(1).Value = CVS(OtherList.SelectedIndex, i)
        Next
    End Sub

    Private Sub SaveBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveBt.Click
        Dim Record As Integer = MainList.SelectedIndex
        If WDBLoaded = False Or Record < 0 Then Exit Sub
        For i As Integer = 0 To UBound(GoodFields)
            ' Every cell is copied, including row 0, in the same order as GoodFields.
            SaveVar(i) = FieldGrid.Rows(i).Cells(1).Value
        Next
        SaveChanges(FileTxt.Text, Record)
        ' Saved.xml keeps the record's name, the ID it has now and the ID it had.
        If IsNumeric(SaveVar(1)) Then SaveDBCValue(SaveVar(0), SaveVar(1), WDB(Record, GoodFields(1, 1), 1))
        ' The old ID in the line above has to be read from WDB before LoadWDBInfo refills WDB from
        ' the file just written.
        LoadAndPopulate(SavedList)
        LoadWDBInfo(FileTxt.Text, MainList, OtherList, Me)
        ' Selecting the record again fires SelectedIndexChanged, which rebuilds the grid from the
        ' reloaded data.
        MainList.SelectedIndex = Record
    End Sub

    Private Sub ArmoryBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArmoryBt.Click
        Try
            ' A failed character lookup is reported through ThrowError instead of ending the
            ' handler with an exception.
            LoadChrData(ArmoryTxt.Text, ArmoryList)
        Catch ex As Exception
            ThrowError(LangClass1.GetLangValue("Unknown1"), False, ex)
        End Try
    End Sub

    Private Sub WDBfrm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A load still running stops at its next ExitLoop check.
        If DoingWork Then ExitLoop = True
    End Sub
End Class
