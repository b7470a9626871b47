''' <summary>
''' Checks that ChangeRace writes an archive in which the target race's files, gathered from two
''' game archives, sit under the source race's paths, with the helmet model copied only when the
''' last argument is True. The test loads race data and then the game folder's list file before
''' either ChangeRace call.
''' </summary>
Public Class RaceChangerTests
    <Fact>
    Sub ChangeRaceStoresTheTargetRaceFilesUnderTheSourceRacePaths()
        NewGlobalPath()
        Dim GameData As String = Path.Combine(GlobalPath, "Game", "Data")
        ' The orc files are split over two archives, so the facial texture taken from common.MPQ
        ' shows that both are searched.
        MpqTests.MakeMpq(Path.Combine(GameData, "patch.MPQ"), "Character\Orc\Female\OrcFemale.m2", "orc model", "Character\Orc\Female\OrcFemaleSkin00_00.blp", "orc skin", "Character\Human\Male\HumanMale.m2", "human model")
        MpqTests.MakeMpq(Path.Combine(GameData, "common.MPQ"), "Character\Orc\Female\OrcFemaleFacial.blp", "orc face", "Item\ObjectComponents\Head\Helm_Plate_D_01_OrF.m2", "orc helm")
        RCclass.LoadRaceData()
        RCclass.GetListFile(GameData)
        ' Indices are found by internal name, so the test does not depend on the order of Races.
        Dim Human As Integer = Array.FindIndex(RCclass.Races, Function(r) r.InternalName = "Human")
        Dim Orc As Integer = Array.FindIndex(RCclass.Races, Function(r) r.InternalName = "Orc")
        Dim Plain As String = Path.Combine(GlobalPath, "plain.mpq"), Helm As String = Path.Combine(GlobalPath, "helm.mpq")
        RCclass.ChangeRace(Plain, GameData, Human, "Male", Orc, "Female", False)
        RCclass.ChangeRace(Helm, GameData, Human, "Male", Orc, "Female", True)
        ' Both archives must hold the same three renamed files, with the race and gender part of
        ' each name rewritten: OrcFemaleSkin00_00.blp becomes HumanMaleSkin00_00.blp.
        For Each Mpq As String In {Plain, Helm}
            Assert.Equal(MpqTests.Ascii("orc model"), MpqTests.ReadMpq(Mpq, "Character\Human\Male\HumanMale.m2"))
            Assert.Equal(MpqTests.Ascii("orc skin"), MpqTests.ReadMpq(Mpq, "Character\Human\Male\HumanMaleSkin00_00.blp"))
            Assert.Equal(MpqTests.Ascii("orc face"), MpqTests.ReadMpq(Mpq, "Character\Human\Male\HumanMaleFacial.blp"))
        Next
        ' The helm suffix OrF becomes HuM only in the archive made with True; the other archive
        ' has no such file at all.
        Assert.Null(MpqTests.ReadMpq(Plain, "Item\ObjectComponents\Head\Helm_Plate_D_01_HuM.m2"))
        Assert.Equal(MpqTests.Ascii("orc helm"), MpqTests.ReadMpq(Helm, "Item\ObjectComponents\Head\Helm_Plate_D_01_HuM.m2"))
    End Sub
End Class
