''' <summary>
''' Model Finder, MPQ Searcher, Baked NPC, Item MPQ Creator and Zone Name Changer on the shipped
''' lists and small tables written here; plus the DBC readers and writer they rest on.
''' </summary>
Public Class FindersTests
    ''' <summary>A record of Count fields: the values given, then zeros.</summary>
    Shared Function Rec(ByVal Count As Integer, ByVal ParamArray Values() As Object) As Object()
        ' For example, Rec(4, 7) gives {7, 0, 0, 0}.
        Return Values.Concat(Enumerable.Repeat(Of Object)(0, Count - Values.Length)).ToArray
    End Function

    Shared Function FromMpq(ByVal Mpq As String, ByVal Name As String) As String
        Dim Target As String = Path.GetTempFileName()
        ' The temporary file is removed so only its path is used as the extraction target.
        File.Delete(Target)
        MPQExtractFile(Mpq, Name, Target)
        Return Target
    End Function

    Shared Sub ItemDisplayInfo(ByVal Root As String)
        ' Two 23-field rows, display IDs 1542 and 1685, with the model name in field 1 and the
        ' texture name in field 3.
        MakeDBC(Path.Combine(Root, "Data", "Batch", "ItemDisplayInfo.dbc"), Rec(23, 1542, "Sword_1H_Short_A_01.mdx", "", "Sword_1H_Short_A_01Blue", ""), Rec(23, 1685, "Shield_Buckler_A_01.mdx", "", "Shield_Buckler_A_01Brown", ""))
    End Sub

    <Fact>
    Sub ModelFinderListsMatchingItemsAndGivesTheChosenOnesModelPath()
        ItemDisplayInfo(NewGlobalPath())
        Dim f As New MFfrm
        f.Show()
        ' The search is matched against "worn buckler" whatever the case, and the number after "
        ' -- " comes from the item list.
        f.Modeltxt.Text = "BUCKLER"
        f.FindBt.PerformClick()
        Assert.Equal("worn buckler -- 2", f.ListBox1.Items.Cast(Of String).Single)
        f.ListBox1.SelectedIndex = 0
        ' The model path is the shield folder plus the model name, with ".mdx" turned into ".M2".
        Assert.Equal("Item\ObjectComponents\shield\Shield_Buckler_A_01.M2", f.ModelPathTxt.Text)
        f.Close()
    End Sub

    <Fact>
    Sub MPQSearcherListsTheArchivesNamesMatchingTheSearch()
        Dim Root As String = NewGlobalPath()
        Dim Mpq As String = Path.Combine(Root, "x.mpq")
        ' MES.txt only provides file content; the archive names are what the search looks at.
        MPQAddFile(Mpq, Path.Combine(Root, "Data", "Ads", "MES.txt"), "Item\ObjectComponents\Weapon\Axe_2H_A_01.m2")
        MPQAddFile(Mpq, Path.Combine(Root, "Data", "Ads", "MES.txt"), "World\Generic\Tree.m2")
        ' As the Open button does once an archive is chosen.
        MPQExtractFile(Mpq, "(listfile)", GlobalPath & "\Data\Search\ListFile.txt")
        Dim List As New ListBox
        ' Names come back in lower case, and only the axe path contains "weapon\axe".
        SearchListFile(List, "weapon\AXE")
        Assert.Equal("item\objectcomponents\weapon\axe_2h_a_01.m2", List.Items.Cast(Of String).Single)
    End Sub

    <Fact>
    Sub BakedNpcFindsAnNpcsBakedTextureAndExtractsItFromTheGameArchives()
        Dim Root As String = NewGlobalPath()
        ' Field 3 links each display ID to its extra row, 40 or 41.
        MakeDBC(Path.Combine(Root, "Data", "DBC", "CreatureDisplayInfo.dbc"), Rec(21, 1459, 0, 0, 40, 1.0F), Rec(21, 1629, 0, 0, 41, 1.0F))
        ' Each row is 20 fields (the ID, then zeros) followed by the texture name as field 20.
        Dim Extra = Function(Id As Integer) Rec(20, Id).Concat({"CreatureDisplayExtra-000" & Id & ".blp"}).ToArray
        MakeDBC(Path.Combine(Root, "Data", "DBC", "CreatureDisplayInfoExtra.dbc"), Extra(40), Extra(41))
        Dim Game As String = Directory.CreateDirectory(Path.Combine(Root, "Game", "Data")).FullName
        ' Only common.mpq is created, holding the texture for extra row 41.
        MPQAddFile(Path.Combine(Game, "common.mpq"), Path.Combine(Root, "Data", "Ads", "MES.txt"), "Textures\BakedNpcTextures\CreatureDisplayExtra-00041.blp")
        Dim f As New BakedNpcFrm
        f.Show()
        f.SearchTxT.Text = "farley"
        f.SearchBt.PerformClick()
        f.ResultList.SelectedIndex = 0
        ' The first result uses display 1629, whose extra row 41 names this texture.
        Assert.Equal("CreatureDisplayExtra-00041.blp", f.MaleBlp.Text)
        ' With no female texture, the box shows "N/A" rather than staying empty.
        Assert.Equal("N/A", f.FemaleBlp.Text)
        ' As Save does once the target is chosen; expansion.mpq and patch.mpq are missing here.
        ExtractFiles(f.MaleBlp.Text, Game, Path.Combine(Root, "npc.blp"), "Male")
        ' The output name gets the sex and the archive it came from inserted: npc.blp becomes
        ' npcMale-common.blp.
        Assert.Equal(File.ReadAllText(Path.Combine(Root, "Data", "Ads", "MES.txt")), File.ReadAllText(Path.Combine(Root, "npcMale-common.blp")))
        ' No file is made for an archive that does not exist.
        Assert.False(File.Exists(Path.Combine(Root, "npcMale-patch.blp")))
        ' A display ID with no row has no texture.
        f.ResultList.SelectedIndex = f.ResultList.Items.Add("Nobody,999,0")
        Assert.Equal("", f.MaleBlp.Text)
        f.Close()
    End Sub

    <Fact>
    Sub ItemMPQCreatorBuildsTheItemListOnceAndPacksAnItemsModelAndTexture()
        Dim Root As String = NewGlobalPath()
        ItemDisplayInfo(Root)
        CloseMessages()
        Dim f As New MPQCfrm
        f.Show()
        ' Loading builds the item list, which produces the first done message.
        f.LoadBtb.PerformClick()
        ' A rebuild writes the list afresh.
        MPQCClass1.MakePathFile()
        Dim Lines() As String = File.ReadAllLines(Path.Combine(Root, "Data", "Batch", "Items-Path1.txt"))
        ' The large axe's display ID has no row, so it is not listed.
        Assert.Equal(2, Lines.Length)
        ' Each line is "name:model path:texture path", with ".mdx" turned into ".m2" and ".blp"
        ' added to the texture name.
        Assert.Equal("worn buckler:Item\ObjectComponents\shield\Shield_Buckler_A_01.m2:Item\ObjectComponents\shield\Shield_Buckler_A_01Brown.blp", Lines(1))
        File.WriteAllText(Path.Combine(Root, "m.m2"), "model")
        File.WriteAllText(Path.Combine(Root, "t.blp"), "texture")
        f.M2Path.Text = Path.Combine(Root, "m.m2")
        f.BLPPath.Text = Path.Combine(Root, "t.blp")
        ' Refused with no item chosen, then with no archive path for the archive named after the item.
        f.MPQPath.Text = Path.Combine(Root, "item.mpq")
        ' No item is selected yet, so this click gives the first "Please Check Fields".
        f.MakeMPQbtb.PerformClick()
        f.ItemsList.SelectedItem = "worn buckler -- 1"
        f.CheckBox1.Checked = True
        f.MPQPath.Text = ""
        ' With the checkbox on and no archive path, the second refusal is shown.
        f.MakeMPQbtb.PerformClick()
        f.CheckBox1.Checked = False
        f.MPQPath.Text = Path.Combine(Root, "item.mpq")
        ' With the checkbox off and a path set, the archive is built.
        f.MakeMPQbtb.PerformClick()
        ' Names inside the archive are stored in lower case.
        Assert.Equal("model", File.ReadAllText(FromMpq(f.MPQPath.Text, "item\objectcomponents\shield\shield_buckler_a_01.m2")))
        Assert.Equal("texture", File.ReadAllText(FromMpq(f.MPQPath.Text, "item\objectcomponents\shield\shield_buckler_a_01brown.blp")))
        ' The order of the messages is load done, two refusals, then build done.
        Assert.Equal({LangClass1.GetLangValue("YourDone"), "Please Check Fields", "Please Check Fields", LangClass1.GetLangValue("YourDone")}, Messages)
        f.Close()
    End Sub

    <Fact>
    Sub ItemSearchStepsThroughMatchesThenSaysThereAreNoMore()
        NewGlobalPath()
        CloseMessages()
        Dim f As New MPQCfrm
        f.Show()
        ' The list is sorted: large axe, worn buckler, worn shortsword.
        f.ItemsList.Items.AddRange({"worn shortsword -- 0", "large axe -- 1", "worn buckler -- 2"})
        f.SearchFrom.Text = "worn"
        f.SearchBT.PerformClick()
        Assert.Equal(1, f.ItemsList.SelectedIndex)
        f.SearchBT.PerformClick()
        Assert.Equal(2, f.ItemsList.SelectedIndex)
        f.SearchBT.PerformClick()
        ' With no further match, the selection stays on the last one and only the "no more"
        ' message is shown.
        Assert.Equal(2, f.ItemsList.SelectedIndex)
        Assert.Equal(LangClass1.GetLangValue("GeneralMess23"), Messages.Single)
        f.Close()
    End Sub

    <Fact>
    Sub ZoneNameChangerSavesTheLastNameGivenToEachZoneIntoAnArchive()
        Dim Root As String = NewGlobalPath()
        Dim Table As String = Path.Combine(Root, "Data", "DBC", "AreaTable.dbc")
        Dim Zone = Function(Id As Integer, Name As String, Parent As Integer) Rec(35, Rec(11, Id).Concat({Name, Parent}).ToArray)
        MakeDBC(Table, Zone(12, "Elwynn Forest", 5), Zone(87, "Goldshire", 6))
        ' The pending changes are cleared so nothing from another test is saved here.
        ZoneNameClass1.Todo = {}
        Dim f As New ZoneNameFrm
        f.Show()
        ' A save before any change packs the table as it is.
        ZoneNameClass1.SaveStack(Path.Combine(Root, "same.mpq"))
        Assert.Equal(File.ReadAllBytes(Table), File.ReadAllBytes(FromMpq(Path.Combine(Root, "same.mpq"), "dbfilesclient\areatable.dbc")))
        ' "GOLD" still matches after the first rename because both new names start with "Gold";
        ' the second name replaces the first.
        For Each NewName In {"Gold Town", "Goldbrook"}
            f.SearchTxT.Text = "GOLD"
            f.SearchBT.PerformClick()
            f.MainList.SelectedIndex = 0
            f.ChangeText.Text = NewName
            f.ChangeBt.PerformClick()
        Next
        ' The middle number is the byte offset of the name field, record 1's field 11: 20 + 1×140
        ' + 11×4 = 204, with 35 four-byte fields giving 140 bytes per record.
        Assert.Equal("Goldbrook," & (20 + 140 + 11 * 4) & ",1", f.MainList.Items.Cast(Of String).Single)
        Dim Mpq As String = Path.Combine(Root, "zone.mpq")
        ZoneNameClass1.SaveStack(Mpq)
        Table = FromMpq(Mpq, "dbfilesclient\areatable.dbc")
        ' The type list reads the name as field 11 and the parent as field 12.
        Dim Saved = LoadIntoArray(Table, "int,int,int,int,int,int,int,int,int,int,int,string,int")
        Assert.Equal({"Elwynn Forest", "5", "Goldbrook", "6"}, {Saved(0, 11), Saved(0, 12), Saved(1, 11), Saved(1, 12)})
        ' This is 35 bytes: the leading empty string (1), "Elwynn Forest" with its terminator
        ' (14), and two 10-byte entries, the size of either new name with its terminator.
        Assert.Equal(1 + 14 + 10 + 10, GetDBCHeader(Table).StringBlockSize)
        f.Close()
    End Sub

    <Fact>
    Sub DBCReadersKeepFieldsAlignedAfterAStringAndTheWriterWritesInPlace()
        Dim Table As String = Path.GetTempFileName()
        ' Each record is four 4-byte fields, 16 bytes, so two records put the string block at 20 +
        ' 32 = 52.
        MakeDBC(Table, New Object() {7, "Alpha", 3, 1.5F}, New Object() {8, "", 4, 2.5F})
        Dim Rows = LoadIntoArray(Table, "int,string,int,float")
        ' The empty string reads as "", and the float is formatted as "2.5".
        Assert.Equal({"Alpha", "3", "", "4", "2.5"}, {Rows(0, 1), Rows(0, 2), Rows(1, 1), Rows(1, 2), Rows(1, 3)})
        Dim Header As DBCVars.DBCHeader = GetDBCHeader(Table)
        Assert.Equal(52, Header.StringBlockOffset)
        ' Record 2, field 3 (both 1-based) is the int 4, which is overwritten in place.
        WriteDBCValue(Header, Table, 2, 3, "int", "99")
        Assert.Equal("99", ReadDBCValue(Header, Table, 2, 3, "int"))
        ' The string field keeps its value after the write beside it.
        Assert.Equal("Alpha", ReadDBCValue(Header, Table, 1, 2, "string"))
        Dim Cells = LoadIntoArray2(Table, "int,string,int")
        ' For record 1, field 2 (0-based), the first entry is the byte offset 20 + 1×16 + 2×4 = 44
        ' and the second is the value 99.
        Assert.Equal({"44", "99"}, {Cells(1, 2, 1), Cells(1, 2, 2)})
    End Sub
End Class
