''' <summary>
''' Mount Swap, Enlarge Your World and Spell Swapper on tables that Setup extracted from a made-up
''' game Data folder.
''' </summary>
Public Class DBCToolsTests
    ''' <summary>
    ''' Puts the tables in a game Data folder's enUS\patch-enUS.mpq and runs Setup's extraction.
    ''' </summary>
    Shared Sub SetUp(ByVal ParamArray Tables() As String)
        ' The game Data folder is made inside a fresh program folder, so each test starts with its
        ' own copies.
        Dim Game As String = Path.Combine(NewGlobalPath(), "Game", "Data")
        Directory.CreateDirectory(Path.Combine(Game, "enUS"))
        For Each Table In Tables
            ' Each table goes under DBFilesClient\ with its own file name, the path used when the
            ' tables are read back from archives below.
            MPQAddFile(Path.Combine(Game, "enUS", "patch-enUS.mpq"), Table, "DBFilesClient\" & Path.GetFileName(Table))
        Next
        ' After the extraction, the tables are found under GlobalPath\Data\DBC, as the Enlarge
        ' Your World test reads them there.
        SetupClass1.ExtractSetupFiles(Game)
    End Sub

    Shared Function FromArchive(ByVal Mpq As String, ByVal Table As String) As Byte()
        Dim Target As String = Path.GetTempFileName()
        ' Only the temporary name is wanted; the file itself is removed before extraction writes
        ' to that path.
        File.Delete(Target)
        MPQExtractFile(Mpq, "DBFilesClient\" & Table, Target)
        Return File.ReadAllBytes(Target)
    End Function

    ''' <summary>Copies field Field of record ToRec over the same field of record FromRec (0-based).</summary>
    Shared Sub CopyField(ByVal b() As Byte, ByVal FromRec As Integer, ByVal ToRec As Integer, ByVal Field As Integer)
        ' Records start at byte 20 and the record size is the int at byte 12. For example, with an
        ' 84-byte record, field 6 of record 1 (bytes 128–131) is copied to field 6 of record 0
        ' (bytes 44–47).
        Dim RecordSize As Integer = BitConverter.ToInt32(b, 12)
        Array.Copy(b, 20 + ToRec * RecordSize + Field * 4, b, 20 + FromRec * RecordSize + Field * 4, 4)
    End Sub

    Shared Function Display(ByVal Id As Integer, ByVal Model As Integer, ByVal Scale As Single, ByVal ParamArray Textures() As String) As Object()
        ' That is 21 four-byte fields, 84 bytes per record, with the scale in field 4 (byte 16)
        ' and the three texture names in fields 6–8.
        Return New Object() {Id, Model, 0, 0, Scale, 255, Textures(0), Textures(1), Textures(2), 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12}
    End Function

    Shared Function Displays(ByVal Dir As String) As Byte()
        Return MakeDBC(Path.Combine(Dir, "CreatureDisplayInfo.dbc"), Display(10, 1, 1.0F, "HorseBrown", "", "HorseSaddle"), Display(11, 2, 1.5F, "WolfGrey", "WolfEyes", ""), Display(12, 1, 0.5F, "HorseBlack", "", ""))
    End Function

    <Fact>
    Sub MountSwapGivesTheFirstDisplayTheSecondsModelAndTexturesAndASecondSwapBuildsOnIt()
        Dim Dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N"))).FullName
        ' Expected starts as the bytes of the table as written and is then changed to match each
        ' operation.
        Dim Expected() As Byte = Displays(Dir)
        MakeDBC(Path.Combine(Dir, "CreatureModelData.dbc"), New Object() {1, 0, "Creature\Horse\Horse.mdx"}, New Object() {2, 0, "Creature\Wolf\Wolf.mdx"})
        SetUp(Path.Combine(Dir, "CreatureDisplayInfo.dbc"), Path.Combine(Dir, "CreatureModelData.dbc"))
        MSClass1.LoadMounts()
        ' The short name comes from the model file name. Each texture path is the model's folder
        ' plus the name and ".blp". UBound 1 means the wolf's two non-empty textures give two
        ' BLPs.
        Assert.Equal("Wolf", MSClass1.Mounts(1).ShortName)
        Assert.Equal("Creature\Wolf\WolfEyes.blp", MSClass1.Mounts(1).BLPs(1).Path)
        Assert.Equal(1, UBound(MSClass1.Mounts(1).BLPs))

        Dim Mpq As String = Path.Combine(Dir, "out.mpq")
        MSClass1.SwapMount(0, 1, Mpq)
        ' The swap changes the model and the three textures (fields 1, 6, 7 and 8); the scale and
        ' all other fields stay.
        For Each f In {1, 6, 7, 8} : CopyField(Expected, 0, 1, f) : Next
        Assert.Equal(Expected, FromArchive(Mpq, "CreatureDisplayInfo.dbc"))
        ' The second swap writes the same archive, and its expected bytes include the first swap.
        ' Record 2 takes record 0's fields, which are already the wolf's, so mount 2 becomes
        ' "Wolf" in memory too.
        MSClass1.SwapMount(2, 0, Mpq)
        For Each f In {1, 6, 7, 8} : CopyField(Expected, 2, 0, f) : Next
        Assert.Equal(Expected, FromArchive(Mpq, "CreatureDisplayInfo.dbc"))
        Assert.Equal("Wolf", MSClass1.Mounts(2).ShortName)
    End Sub

    <Fact>
    Sub EnlargeYourWorldDoublesEveryScaleInTheArchiveOnly()
        Dim Dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N"))).FullName
        Dim Expected() As Byte = Displays(Dir)
        SetUp(Path.Combine(Dir, "CreatureDisplayInfo.dbc"))
        Dim Original() As Byte = File.ReadAllBytes(GlobalPath & "/Data/DBC/CreatureDisplayInfo.dbc")

        EWClass1.EnlargeWorld(2, Path.Combine(Dir, "out.mpq"))
        For Rec = 0 To 2
            ' The scale float sits at byte 16 of each 84-byte record; 1.0, 1.5 and 0.5 become 2.0,
            ' 3.0 and 1.0.
            BitConverter.GetBytes(BitConverter.ToSingle(Expected, 20 + Rec * 84 + 16) * 2).CopyTo(Expected, 20 + Rec * 84 + 16)
        Next
        Assert.Equal(Expected, FromArchive(Path.Combine(Dir, "out.mpq"), "CreatureDisplayInfo.dbc"))
        ' The extracted table on disk must be unchanged; only the archive copy is scaled.
        Assert.Equal(Original, File.ReadAllBytes(GlobalPath & "/Data/DBC/CreatureDisplayInfo.dbc"))
    End Sub

    Shared Function Spell(ByVal Id As Integer, ByVal Fields As Integer) As Object()
        Dim r(Fields - 1) As Object
        ' Every field is Id*1000+i, so each value is unique; field 131 of spell 34 is 34131.
        For i = 0 To Fields - 1 : r(i) = Id * 1000 + i : Next
        r(0) = Id
        Return r
    End Function

    <Fact>
    Sub SpellSwapGivesTheFirstSpellTheSecondsVisualAndAnUnknownIdChangesNothing()
        Dim Dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N"))).FullName
        Dim Expected() As Byte = MakeDBC(Path.Combine(Dir, "Spell.dbc"), Spell(12, 234), Spell(34, 234), Spell(56, 234))
        SetUp(Path.Combine(Dir, "Spell.dbc"))
        Dim Mpq As String = Path.Combine(Dir, "out.mpq")
        LoadSpellDBC()
        CopyFiles()
        ' Field 131 (0-based) is VisField 132 (1-based) for a 234-field table, so spell 12's
        ' visual becomes 34131.
        SwapValues("12", "34")
        ' Id 99 is not in the table, so this call writes nothing.
        SwapValues("56", "99")
        MakeSpellSwapMpq(Mpq)
        ' The table must still match after TagMpq has run on the archive.
        TagMpq(Mpq)
        CopyField(Expected, 0, 1, 131)
        Assert.Equal(Expected, FromArchive(Mpq, "Spell.dbc"))
    End Sub

    <Fact>
    Sub SpellSwapRefusesASpellTableOfUnknownLayout()
        Dim Dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N"))).FullName
        ' A 5-field table matches none of the known field counts.
        MakeDBC(Path.Combine(Dir, "Spell.dbc"), Spell(12, 5))
        SetUp(Path.Combine(Dir, "Spell.dbc"))
        ' Old messages are cleared so the one check below sees only this load's error.
        CloseMessages()
        LoadSpellDBC()
        Assert.Equal(-1, VisField)
        ' Only the one layout message appears, because LoadSpellDBC stops before it reads the ids.
        Assert.Equal({LangClass1.GetLangValue("SpellMess1")}, Messages)
    End Sub
End Class
