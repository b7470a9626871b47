''' <summary>
''' Holds the archive helpers MakeMpq, ReadMpq and Ascii, which MPQCombineTests also uses, and tests
''' the StormMain archive calls and the setup step. The tests check that files round-trip byte for
''' byte, that extraction reports False for a missing archive or name, and that TagMpq stores
''' Data\Ads\MES.txt as (MES). They also check that setup pulls its tables from the locale archive,
''' or answers with a message when no accepted locale is found.
''' </summary>
Public Class MpqTests
    ''' <summary>
    ''' Adds each name with its text (or bytes) to the archive through StormMain.MPQAddFile.
    ''' </summary>
    Public Shared Sub MakeMpq(ByVal Mpq As String, ByVal ParamArray NamesAndData() As Object)
        Dim Work As String = Path.Combine(Path.GetTempPath(), "mpqin-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Path.GetDirectoryName(Mpq))
        Directory.CreateDirectory(Work)
        ' Arguments come in name, data pairs; an odd count makes NamesAndData(i + 1) run past the
        ' end and throw.
        For i As Integer = 0 To NamesAndData.Length - 1 Step 2
            ' Each entry gets its own file in a folder named with a fresh GUID, so files from
            ' different calls don't clash.
            Dim f As String = Path.Combine(Work, "F" & i & ".bin")
            ' A String is written as ASCII; any other value goes to WriteAllBytes as it is, so it
            ' must be a Byte array.
            File.WriteAllBytes(f, If(TypeOf NamesAndData(i + 1) Is String, Text.Encoding.ASCII.GetBytes(NamesAndData(i + 1)), NamesAndData(i + 1)))
            Assert.Equal(0, StormMain.MPQAddFile(Mpq, f, NamesAndData(i)))
        Next
    End Sub

    ''' <summary>
    ''' The file's bytes through StormMain.MPQExtractFile, or Nothing when it is not in the archive.
    ''' </summary>
    Public Shared Function ReadMpq(ByVal Mpq As String, ByVal Name As String) As Byte()
        ' The output path is new on each call and not created beforehand, so whether it exists
        ' afterwards shows whether anything was extracted.
        Dim f As String = Path.Combine(Path.GetTempPath(), "mpqout-" & Guid.NewGuid.ToString("N"))
        StormMain.MPQExtractFile(Mpq, Name, f)
        Return If(File.Exists(f), File.ReadAllBytes(f), Nothing)
    End Function

    Public Shared Function Ascii(ByVal s As String) As Byte()
        Return Text.Encoding.ASCII.GetBytes(s)
    End Function

    <Fact>
    Sub AddsFilesGetsThemBackByteForByteAndTags()
        NewGlobalPath()
        Dim Mpq As String = Path.Combine(GlobalPath, "Out", "test.mpq")
        Dim Model() As Byte = Enumerable.Range(0, 5000).Select(Function(i) CByte(i * 7 Mod 256)).ToArray
        MakeMpq(Mpq, "World\Thing\A.m2", Model, "DBFilesClient\B.dbc", "table")
        Assert.Equal(Model, ReadMpq(Mpq, "World\Thing\A.m2"))
        Assert.Equal(Ascii("table"), ReadMpq(Mpq, "DBFilesClient\B.dbc"))
        Dim Out As String = Path.Combine(GlobalPath, "Out", "x")
        Assert.False(StormMain.MPQExtractFile(Path.Combine(GlobalPath, "Out", "none.mpq"), "DBFilesClient\B.dbc", Out))
        Assert.False(StormMain.MPQExtractFile(Mpq, "DBFilesClient\None.dbc", Out))
        StormMain.TagMpq(Mpq)
        Assert.Equal(File.ReadAllBytes(Path.Combine(GlobalPath, "Data", "Ads", "MES.txt")), ReadMpq(Mpq, "(MES)"))
    End Sub

    <Fact>
    Sub SetupExtractsTheTablesFromTheLocaleArchive()
        NewGlobalPath()
        Dim GameData As String = Path.Combine(GlobalPath, "Game", "Data")
        For Each t As String In {"ItemDisplayInfo", "Light", "LightIntBand", "LightParams", "Map", "CreatureDisplayInfo", "CreatureDisplayInfoExtra", "AreaTable", "CreatureModelData", "Spell", "SpellVisual"}
            MakeMpq(Path.Combine(GameData, "deDE", "patch-deDE.mpq"), "DBFilesClient\" & t & ".dbc", t)
        Next
        ' Each table's content is its own name, so the reads below show where setup put it:
        ' CreatureDisplayInfo in Mount and ItemDisplayInfo in Batch.
        Assert.False(SetupClass1.CheckAllFile())
        SetupClass1.ExtractSetupFiles(GameData)
        Assert.True(SetupClass1.CheckAllFile())
        Assert.Equal("CreatureDisplayInfo", File.ReadAllText(Path.Combine(GlobalPath, "Data", "Mount", "CreatureDisplayInfo.dbc")))
        Assert.Equal("ItemDisplayInfo", File.ReadAllText(Path.Combine(GlobalPath, "Data", "Batch", "ItemDisplayInfo.dbc")))
    End Sub

    <Fact>
    Sub SetupWithNoLocaleArchiveSaysSoExtractsNothingAndStaysUsable()
        NewGlobalPath()
        Dim GameData As String = Path.Combine(GlobalPath, "Game", "Data")
        ' The only archive is under an xxXX folder, and the form is expected to answer with the
        ' WroungLang message.
        MakeMpq(Path.Combine(GameData, "xxXX", "patch-xxXX.mpq"), "DBFilesClient\Map.dbc", "Map")
        Dim f As New SetUpFrm
        f.MpqLbl.Text = GameData
        CloseMessages()
        ' Not shown: a shown SetUpFrm ends the program when disposed before setup is done.
        GetType(SetUpFrm).GetMethod("SaveBT_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.SaveBT, EventArgs.Empty})
        Assert.Equal({LangClass1.GetLangValue("WroungLang")}, Messages)
        Assert.False(File.Exists(Path.Combine(GlobalPath, "Data", "DBC", "Map.dbc")))
        Assert.True(f.Enabled)
    End Sub
End Class
