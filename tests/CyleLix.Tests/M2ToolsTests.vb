''' <summary>
''' The Advance Apps model tools. Each Load button first asks for a file in a dialog; the tests start
''' just after it: they load the model as the button does and set the flag it sets.
''' </summary>
Public Class M2ToolsTests
    ''' <summary>
    ''' NewGlobalPath is called only to set up the program's folders; the model goes to a separate
    ''' temp file that MakeM2 builds with the given animation ids.
    ''' </summary>
    Private Function NewModel(ByVal ParamArray AnimationIds() As Integer) As String
        NewGlobalPath()
        Dim FileName As String = Path.GetTempFileName()
        MakeM2(FileName, AnimationIds)
        Return FileName
    End Function

    Private Sub SetLoaded(ByVal f As Form, ByVal Field As String)
        ' GetField returns Nothing for a name the form lacks, and SetValue then throws, so the
        ' name must match the form's private field exactly.
        f.GetType.GetField(Field, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(f, True)
    End Sub

    Private Function Reload(ByVal FileName As String) As M2FileData
        Dim Model As New M2Class With {.FileLoc = FileName}
        ' A fresh M2Class reads the file again, so the checks see what was written and not what
        ' the form holds.
        Model.PopulateM2Data(False, False, False)
        Return Model.M2File
    End Function

    <Fact>
    Sub SwapperMakesFromPlayWhatToPlays()
        Dim FileName As String = NewModel(4, 5, 300)
        Dim Before() As Byte = File.ReadAllBytes(FileName)
        ' The Int32 at offset 32 is used as the start of the animation records, which lie 68 bytes
        ' apart. The test plants 200 and 7.0 at bytes 4 and 12 of the second record (id 5) so that
        ' its copied bytes can be recognised.
        Dim Walk As Integer = BitConverter.ToInt32(Before, 32)
        BitConverter.GetBytes(200).CopyTo(Before, Walk + 68 + 4)
        BitConverter.GetBytes(7.0F).CopyTo(Before, Walk + 68 + 12)
        File.WriteAllBytes(FileName, Before)
        Dim f As New AnimationSwapperFrm
        f.Show()
        AnimationSwapperClass1.LoadMySwapFile(FileName)
        AnimationSwapperClass1.LoadAllInfo()
        AnimationSwapperClass1.PopulateSwapList(f.FromList, f.ToList)
        SetLoaded(f, "IsFileLoaded")
        ' ToList is expected sorted by text, and id 300, which has no name, shows as Unknown.
        Assert.Equal({"Run -- 5", "Unknown -- 300", "Walk -- 4"}, f.ToList.Items.Cast(Of String))
        f.SwapBt.PerformClick() ' nothing chosen yet: nothing is swapped
        f.FromList.SelectedItem = "Walk -- 4"
        f.ToList.SelectedItem = "Run -- 5"
        CloseMessages()
        f.SwapBt.PerformClick()
        f.Close()
        Dim After() As Byte = File.ReadAllBytes(FileName)
        For i As Integer = 0 To Before.Length - 1
            ' Swapping Walk for Run is expected to copy bytes 4 to 15 of the Run record over the
            ' same bytes of the Walk record and leave every other byte alone, the id included. The
            ' earlier click with nothing chosen must not change anything either.
            Assert.Equal(If(i >= Walk + 4 AndAlso i < Walk + 16, Before(i + 68), Before(i)), After(i))
        Next
    End Sub

    <Fact>
    Sub SwapperSearchStepsThroughMatchesThenSaysNoMore()
        NewGlobalPath()
        Dim f As New AnimationSwapperFrm
        f.Show()
        f.ToList.Items.AddRange({"Walk -- 4", "Run -- 5", "Walkbackwards -- 13"})
        f.SearchTo.Text = "WALK"
        ' The matches are expected at 1 and 2, so the list holds Run first rather than in the
        ' order the items were added. The search ignores case, since WALK finds both.
        f.SearchToSub()
        Assert.Equal(1, f.ToList.SelectedIndex)
        f.SearchToSub()
        Assert.Equal(2, f.ToList.SelectedIndex)
        CloseMessages()
        f.SearchToSub()
        f.Close()
        Assert.Equal(2, f.ToList.SelectedIndex)
        Assert.Equal({"No more matches found."}, Messages)
    End Sub

    <Fact>
    Sub AnimationEditorSavesAnEditedEntry()
        Dim FileName As String = NewModel(0, 4)
        Dim f As New ACfrm
        f.Show()
        f.LoadModel(FileName)
        ' AnimList numbers entries by position (Walk, id 4, is entry 1), while AnimIdCombo shows
        ' the id itself; after the save the entry keeps its position number under its new name.
        Assert.Equal({"Stand -- 0", "Walk -- 1"}, f.AnimList.Items.Cast(Of String))
        Assert.Equal("Unknown -- 2", f.LoopCombo.Items(2))
        f.AnimList.SelectedIndex = 1
        Assert.Equal("Walk -- 4", f.AnimIdCombo.Text)
        f.AnimIdCombo.Text = "Run -- 5"
        f.MoveSpeedTxt.Text = "7.25"
        ' The LoopCombo index is stored as the NonLooping value, so index 3 saves as 3.
        f.LoopCombo.SelectedIndex = 3
        CloseMessages()
        f.SaveBt.PerformClick()
        Assert.Equal("Run -- 1", f.AnimList.Items(1))
        f.Close()
        Dim Saved As M2FileData = Reload(FileName)
        Assert.Equal({0UI, 5UI}, Saved.Animation.Select(Function(a) a.AnimationID.Value))
        Assert.Equal(7.25F, Saved.Animation(1).Movingspeed.Value)
        Assert.Equal(3UI, Saved.Animation(1).NonLooping.Value)
    End Sub

    <Fact>
    Sub ParticleEditorSavesChangedValues()
        Dim FileName As String = NewModel()
        Dim f As New PEFrm
        f.Show()
        PEClass1.LoadMyParticalM2(FileName)
        SetLoaded(f, "IsLoaded")
        PEClass1.PopulateParticalList(f.ParticalCombo)
        Assert.Equal("3.25", f.IntDataValueTxt.Text)
        f.ParmList.SelectedIndex = 9 ' MakeM2's ten blocks share one value, and the last one saved wins
        f.IntDataValueTxt.Text = "4.5"
        ' SaveSmallBt stores the single block value, and SaveBt then writes the flags, emitter
        ' type and colour; both edits are expected in the file.
        f.SaveSmallBt.PerformClick()
        f.Flagstxt.Text = "9"
        f.Emittertxt.Text = "2"
        f.Colors2r.Text = "99"
        CloseMessages()
        f.SaveBt.PerformClick()
        f.Close()
        Dim Saved As M2ParticleStruct = Reload(FileName).Particles(0)
        Assert.Equal(9, Saved.Flags.Value)
        Assert.Equal(2S, Saved.EmitterType.Value)
        Assert.Equal(CByte(99), Saved.ARGB(1).R.Value)
        Assert.Equal(4.5F, Saved.AnimationBlock(9).ValueData(0, 0).Value)
    End Sub

    <Fact>
    Sub AttachmentEditorSavesASwitchedOffSlot()
        Dim FileName As String = NewModel()
        Dim f As New AEFrm
        f.Show()
        AEClass1.LoadMyAttachmentM2(FileName)
        AEClass1.LoadUpM2()
        SetLoaded(f, "IsFileLoaded")
        ' Slot 0 is in use in the built model and slot 1 is greyed out; clearing slot 0 is
        ' expected to save -1 in its lookup entry.
        Assert.True(MyCheckBoxs(0).Checked)
        Assert.False(MyCheckBoxs(1).Enabled)
        MyCheckBoxs(0).Checked = False
        CloseMessages()
        f.SaveBT.PerformClick()
        f.Close()
        Assert.Equal(-1S, Reload(FileName).AttachmentLookup(0).Value)
    End Sub

    <Fact>
    Sub DataViewerShowsAModelsTree()
        Dim FileName As String = NewModel(5)
        Dim f As New M2TFrm
        f.Show()
        ' PopulateM2Tree is handed MyM2File, so the global is set first. The expected texts name
        ' id 5 Run, number the animation node by its position 0 and show NonLooping 0 as
        ' LoopSameAnimation.
        MyM2File = New M2Class With {.FileLoc = FileName}
        MyM2File.PopulateM2Data(True, True, True)
        PopulateM2Tree(f.MainView, MyM2File)
        Dim Root As TreeNode = f.MainView.Nodes(0)
        f.Close()
        Assert.Equal(Path.GetFileName(FileName) & " -- Test", Root.Text)
        Assert.Equal("Animation 0 -- Run", Root.Nodes(1).Nodes(0).Text)
        Assert.StartsWith("NonLooping:  0 - LoopSameAnimation", Root.Nodes(1).Nodes(0).Nodes(4).Text)
        Assert.Equal("Stand -- 0", Root.Nodes(3).Nodes(0).Text)
        Assert.Contains("3.25", Root.Nodes(2).Nodes(0).Nodes(15).Nodes(0).Nodes.Cast(Of TreeNode).Last.Nodes(0).Text)
    End Sub
End Class
