''' <summary>
''' Merges two or more archives into one target. The add button collects source paths in SourceList,
''' and Save As sets the target path. Combining then walks the sources in list order, copying each
''' listed file through temporary work files under Data\Work. The target is tagged once after every
''' source has been copied.
''' </summary>
Public Class MPQCombine

    Private Sub MPQCombine_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        localize()
    End Sub
    Public Sub localize()
        Me.Text = LangClass1.GetLangValue("MPQCombineName")
        AddBt.Text = LangClass1.GetLangValue("SBAdd")
        SaveAsBt.Text = LangClass1.GetLangValue("SaveAs")
        CombineBt.Text = LangClass1.GetLangValue("Save")
    End Sub

    Private Sub AddBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddBt.Click
        If CDClass1.OpenFile(SourcePath, "mpq") Then SourceList.Items.Add(SourcePath.Text)
    End Sub

    Private Sub SaveAsBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsBt.Click
        CDClass1.SaveFile(SavePath, "mpq")
    End Sub

    ''' <summary>
    ''' Every file in each source's (listfile) goes into the target under its own name, in list
    ''' order. MPQAddFile keeps a name already in the target, so the first archive holding it wins.
    ''' </summary>
    Private Sub CombineBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CombineBt.Click
        ' The same list and work file are reused for every source and entry; deleting them after
        ' each use gives each extract a fresh file.
        Dim WorkList As String = GlobalPath & "\Data\Work\combine.txt"
        Dim WorkFile As String = GlobalPath & "\Data\Work\combine.tmp"
        ' Fewer than two sources or an empty target path stops with a message before the form is
        ' disabled.
        If SourceList.Items.Count < 2 Or Len(SavePath.Text) = 0 Then
            ThrowError(LangClass1.GetLangValue("MCNoFiles"), False, NullEX)
            Exit Sub
        End If
        Me.Enabled = False
        For i As Integer = 0 To SourceList.Items.Count - 1
            MPQExtractFile(SourceList.Items(i), "(listfile)", WorkList)
            ' Each line of the extracted (listfile) is used as a file name inside that source.
            For Each tName As String In IO.File.ReadAllLines(WorkList)
                MPQExtractFile(SourceList.Items(i), tName, WorkFile)
                MPQAddFile(SavePath.Text, WorkFile, tName)
                IO.File.Delete(WorkFile)
            Next
            IO.File.Delete(WorkList)
            ' Progress moves once per source, e.g. 1 of 3 after the first archive.
            ProgressIt(i + 1, SourceList.Items.Count)
        Next
        ' Tagged once, after all sources have been added.
        TagMpq(SavePath.Text)
        Me.Enabled = True
        YourDone()
    End Sub
End Class
