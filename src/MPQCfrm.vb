''' <summary>
''' Builds or loads a list of items, lets the user pick one, and packs a model and its textures into
''' an MPQ archive using the paths stored for that item. Each list entry has the form "name --
''' index", and the index selects the record in MPQCClass2.RealInfo whose model and BLP paths become
''' the in-archive names. IsLoaded is the shared state: it becomes True only after
''' MPQCClass2.PopulateList has filled ItemsList. Selecting an item and building an archive both
''' check IsLoaded first, so a list must be loaded before any archive is built. The list can be
''' loaded at startup if the default list file exists, by creating it, or by loading a named list.
''' </summary>
Public Class MPQCfrm

    ''' <summary>
    ''' Set to True after PopulateList fills ItemsList. It is public, so code outside this form can
    ''' read or change it.
    ''' </summary>
    Public IsLoaded As Boolean

    Private Sub MPQCfrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        localize()
        ' The form height is set to the bottom edge of whichever list box is in use plus 30, e.g.
        ' ListBox.Top 200 and Height 150 give a height of 380.
        If GlobalFunctions.IsSecretVersion Then
            CheckBox1.Visible = True
            Me.Height = LoadListBox.Height + LoadListBox.Top + 30
        Else
            Me.Height = ListBox.Height + ListBox.Top + 30
        End If
        Dim PathFile As String = GlobalFunctions.GlobalPath + "\data\batch\Items-Path1.txt"
        ' The file name is set before PopulateList runs so that the default list is the one read.
        ' The existence check uses the same name under data\batch.
        MPQCClass2.ItemsFileName = "Items-Path1.txt"
        If IO.File.Exists(PathFile) Then
            ' This overwrites the caption that localize just set.
            LoadBtb.Text = "List Already Created"
            MPQCClass2.PopulateList(ItemsList)
            IsLoaded = True
        Else
            IsLoaded = False
        End If
    End Sub
    Public Sub localize()
        LoadBtb.Text = LangClass1.GetLangValue("RCCreate")
        Open1.Text = LangClass1.GetLangValue("Load")
        Open2.Text = LangClass1.GetLangValue("Load")
        Savebtb.Text = LangClass1.GetLangValue("SaveAs")
        SearchBT.Text = LangClass1.GetLangValue("Search")
        MakeMPQbtb.Text = LangClass1.GetLangValue("Save")
    End Sub
    Private Sub LoadBtb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadBtb.Click
        Dim OldTitle As String = Me.Text
        Try
            ' An existing list is rebuilt only after the user confirms. Otherwise the build starts
            ' at once.
            If IsLoaded Then
                Dim MsgY As MsgBoxResult = MsgBox(LangClass1.GetLangValue("RCError2"), MsgBoxStyle.YesNo)
                If MsgY = MsgBoxResult.Yes Then
                    Me.Enabled = False
                    Me.Text = "Creating Please wait"
                    MakeListStuff()
                End If
            Else
                Me.Enabled = False
                Me.Text = "Creating Please wait"
                MakeListStuff()
            End If
        Catch ex As Exception
            GlobalFunctions.ThrowError(LangClass1.GetLangValue("Unknown1"), False, ex)
            ' These restore the form if the build throws. The lines after End Try then restore it
            ' again, and they also cover the No answer.
            Me.Enabled = True
            Me.Text = OldTitle
        End Try
        Me.Enabled = True
        Me.Text = OldTitle
    End Sub
    Private Sub MakeListStuff()
        ' MakePathFile runs before PopulateList, so the list is read from the freshly written path
        ' file. IsLoaded is set only if both calls return, and any exception goes to the caller's
        ' Catch.
        MPQCClass1.MakePathFile()
        MPQCClass2.PopulateList(ItemsList)
        IsLoaded = True
        GlobalFunctions.YourDone()
    End Sub
    Private Sub ItemsList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemsList.SelectedIndexChanged
        If IsLoaded Then
            ' The part after " -- " is parsed as the RealInfo index, e.g. "Sword -- 42" gives
            ' Temp(1) = "42". Each entry must contain the separator followed by a number.
            Dim Temp As String() = Split(ItemsList.Text, " -- ")
            Info1.Text = "Name: " & MPQCClass2.RealInfo(CInt(Temp(1))).Name
            Info2.Text = "Model: " & MPQCClass2.RealInfo(CInt(Temp(1))).Model
            ' The Tags keep the bare paths, without the label prefix, for MakeMPQbtb_Click to use
            ' as names inside the archive.
            Info2.Tag = MPQCClass2.RealInfo(CInt(Temp(1))).Model
            Info3.Text = "BLP: " & MPQCClass2.RealInfo(CInt(Temp(1))).BLP
            Info3.Tag = MPQCClass2.RealInfo(CInt(Temp(1))).BLP
        End If
    End Sub
    Public Sub SearchToSub()
        If Len(SearchFrom.Text) > 0 Then
            Dim RunFrom As Integer = -1
            ' If the current selection already matches, the search resumes after it. Otherwise it
            ' starts at the top. InStr returns 0 when there is no match, which counts as False.
            If InStr(LCase(ItemsList.Text), LCase(SearchFrom.Text)) Then RunFrom = ItemsList.SelectedIndex
            ' The search does not wrap around. For items "Axe", "Sword A" and "Sword B" with
            ' "Sword B" selected, searching "sword" loops from 3 to 2, finds nothing and shows the
            ' message.
            For I As Integer = RunFrom + 1 To ItemsList.Items.Count - 1
                If InStr(LCase(ItemsList.Items(I)), LCase(SearchFrom.Text)) Then
                    ItemsList.SelectedIndex = I
                    Exit Sub
                End If
            Next
            MsgBox(LangClass1.GetLangValue("GeneralMess23"), MsgBoxStyle.OkOnly, "")
        End If
    End Sub
    Private Sub SearchFrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SearchFrom.KeyPress
        ' Keys.Enter has the value 13, the carriage-return character code.
        If Asc(e.KeyChar) = Keys.Enter Then
            SearchToSub()
        End If
    End Sub

    Private Sub SearchBT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchBT.Click
        SearchToSub()
    End Sub

    Private Sub MakeMPQbtb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MakeMPQbtb.Click
        Dim ItemDir As String
        ' In this mode the archive is named after the item, in the folder of MPQPath. For example,
        ' "C:\out\x.mpq" with item "Sword -- 42" gives "C:\out\Sword.mpq".
        If CheckBox1.Checked And Len(MPQPath.Text) > 0 Then
            Dim Temp As String = ItemsList.Text
            Dim Itemname As String() = Split(Temp, " -- ")
            ItemDir = IO.Path.GetDirectoryName(MPQPath.Text) & "\" & Itemname(0) & ".mpq"
        Else
            ItemDir = MPQPath.Text
        End If
        If IsLoaded Then
            ' Only the archive, model and main texture paths and a chosen item are required; extra
            ' texture fields are not checked here.
            If Len(ItemDir) = 0 Or Len(M2Path.Text) = 0 Or Len(BLPPath.Text) = 0 Or Len(CStr(Info2.Tag)) = 0 Then
                Call GlobalFunctions.ThrowError("Please Check Fields", False, GlobalFunctions.NullEX)
                Exit Sub
            End If
            If IO.File.Exists(ItemDir) Then
                ' Yes keeps the existing archive, so the new files are added into it. No deletes
                ' the archive first. Cancel stops before anything is written.
                Dim Answer As MsgBoxResult = MsgBox("File Exists! Do you want to OverWrite?" & vbCrLf & "Yes will Merge Files" & vbCrLf & "No will Delete Files", MsgBoxStyle.YesNoCancel, "")
                If Answer = MsgBoxResult.Yes Then
                    'Nutin
                ElseIf Answer = MsgBoxResult.No Then
                    IO.File.Delete(ItemDir)
                ElseIf Answer = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End If
            StormMain.MPQAddFile(ItemDir, M2Path.Text, CStr(Info2.Tag))
            ' With RootBox checked, the main texture goes to the archive root under its own file
            ' name. Otherwise it goes to the item's BLP path.
            If RootBox.Checked Then
                StormMain.MPQAddFile(ItemDir, BLPPath.Text, IO.Path.GetFileName(BLPPath.Text))
            Else
                StormMain.MPQAddFile(ItemDir, BLPPath.Text, CStr(Info3.Tag))
            End If
            ' Each optional texture is stored under the name the user typed beside it.
            If BLPBox1.Checked Then
                StormMain.MPQAddFile(ItemDir, FileBLP1.Text, SaveAsBLP1.Text)
            End If
            If BLPBox2.Checked Then
                StormMain.MPQAddFile(ItemDir, FileBLP2.Text, SaveAsBLP2.Text)
            End If
            If BLPBox3.Checked Then
                StormMain.MPQAddFile(ItemDir, FileBLP3.Text, SaveAsBLP3.Text)
            End If
            If BLPBox4.Checked Then
                StormMain.MPQAddFile(ItemDir, FileBLP4.Text, SaveAsBLP4.Text)
            End If
            ' TagMpq and the completion message run only when the per-item naming mode is off.
            If Not CheckBox1.Checked Then
                StormMain.TagMpq(ItemDir)
                GlobalFunctions.YourDone()
            End If
        Else
            GlobalFunctions.ThrowError("Please Create List First", False, GlobalFunctions.NullEX)
        End If
    End Sub

    Private Sub Open1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Open1.Click
        Dim myFD As New OpenFileDialog
        myFD.Title = LangClass1.GetLangValue("FDTitle")
        ' The dialog opens in the folder of the current path, if one is set. FilterIndex 2
        ' preselects the "All" filter.
        If Len(M2Path.Text) > 0 Then myFD.InitialDirectory = IO.Path.GetDirectoryName(M2Path.Text)
        myFD.Filter = "Model " & _
            LangClass1.GetLangValue("Files") & " (*.m2)|*.m2|All " & _
            LangClass1.GetLangValue("Files") & " (*.*)|*.*"
        myFD.FilterIndex = 2
        myFD.RestoreDirectory = True
        If myFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The file is checked again after the dialog closes, and only an existing file
            ' replaces the path.
            If Not IO.File.Exists(myFD.FileName) Then
                GlobalFunctions.ThrowError(LangClass1.GetLangValue("NoFile"), False, GlobalFunctions.NullEX)
            Else
                M2Path.Text = myFD.FileName
            End If
        End If
    End Sub

    Private Sub Open2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Open2.Click
        Dim myFD As New OpenFileDialog
        myFD.Title = LangClass1.GetLangValue("FDTitle")
        ' The BLP dialog behaves like the model dialog but fills BLPPath.
        If Len(BLPPath.Text) > 0 Then myFD.InitialDirectory = IO.Path.GetDirectoryName(BLPPath.Text)
        myFD.Filter = "BLP " & _
            LangClass1.GetLangValue("Files") & " (*.blp)|*.blp|All " & _
            LangClass1.GetLangValue("Files") & " (*.*)|*.*"
        myFD.FilterIndex = 2
        myFD.RestoreDirectory = True
        If myFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If Not IO.File.Exists(myFD.FileName) Then
                GlobalFunctions.ThrowError(LangClass1.GetLangValue("NoFile"), False, GlobalFunctions.NullEX)
            Else
                BLPPath.Text = myFD.FileName
            End If
        End If
    End Sub

    Private Sub Savebtb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Savebtb.Click
        Dim myFD As New SaveFileDialog
        myFD.Title = LangClass1.GetLangValue("FDTitle")
        ' Only the folder of the current archive path is reused as the starting point, and the
        ' chosen name is stored without further checks.
        If Len(MPQPath.Text) > 0 Then myFD.InitialDirectory = IO.Path.GetDirectoryName(MPQPath.Text)
        myFD.Filter = "MPQ " & LangClass1.GetLangValue("Files") & " (*.MPQ)|*.MPQ"
        myFD.FilterIndex = 2
        myFD.RestoreDirectory = True
        If myFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
            MPQPath.Text = myFD.FileName
        End If
    End Sub

    Private Sub OpenBLP1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenBLP1.Click
        ' Each extra-texture button passes its own text box to CDClass1.OpenFile together with the
        ' "blp" extension.
        CDClass1.OpenFile(FileBLP1, "blp")
    End Sub
    Private Sub OpenBLP2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenBLP2.Click
        CDClass1.OpenFile(FileBLP2, "blp")
    End Sub
    Private Sub OpenBLP3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenBLP3.Click
        CDClass1.OpenFile(FileBLP3, "blp")
    End Sub
    Private Sub OpenBLP4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenBLP4.Click
        CDClass1.OpenFile(FileBLP4, "blp")
    End Sub

    Private Sub LoadListbtb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadListbtb.Click
        ' Loads the chosen list without rebuilding it.
        MPQCClass2.ItemsFileName = ListCombo.Text
        MPQCClass2.PopulateList(ItemsList)
        IsLoaded = True
    End Sub

    Private Sub ListCombo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ListCombo.KeyPress
    End Sub
End Class
