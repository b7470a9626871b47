''' <summary>
''' Tests the light-band editing. Each test builds the Light, LightParams and LightIntBand tables
''' through MakeLightTables, runs a form or module call on them, then reads the result back. The
''' day/night and sky-box tests pack the saved tables into an archive and read raw LightIntBand
''' records through PackedBands, so their byte offsets follow its 136-byte record layout. The two
''' tree tests read cells through LightInt instead. The last test checks that showing a map leaves
''' its tile image free to open for writing.
''' </summary>
Public Class LightTests
    ''' <summary>
    ''' Writes and loads the three light tables in Folder: one light, one params row, and a band per
    ''' list of time, colour, time, colour... (times from field 2, colours from field 19, as the
    ''' program lays them).
    ''' </summary>
    Private Sub MakeLightTables(ByVal Folder As String, ByVal ParamArray Bands()() As UInteger)
        MakeDBC(Path.Combine(Folder, "Light.dbc"), New Object() {1, 0, 1.0F, 2.0F, 3.0F, 4.0F, 5.0F, 1})
        MakeDBC(Path.Combine(Folder, "LightParams.dbc"), New Object() {1, 0, 0, 0, 0.5F, 0.25F, 0, 0.75F})
        Dim Rows As New List(Of Object())
        For i As Integer = 0 To Bands.Length - 1
            ' Row(33) gives 34 fields, matching the 136-byte records PackedBands reads (34 × 4).
            ' Colours start at field 19, so a list with more than 15 pairs would index past
            ' Row(33) and throw.
            Dim Row(33) As Object
            ' Integer division counts the pairs, so a trailing time with no colour is dropped, and
            ' an empty list gives a row whose count is 0.
            Row(0) = i + 1 : Row(1) = Bands(i).Length \ 2
            For j As Integer = 0 To Bands(i).Length \ 2 - 1
                Row(2 + j) = Bands(i)(2 * j) : Row(19 + j) = Bands(i)(2 * j + 1)
            Next
            Rows.Add(Row)
        Next
        MakeDBC(Path.Combine(Folder, "LightIntBand.dbc"), Rows.ToArray)
        Populate(Path.Combine(Folder, "Light.dbc"), "light")
        Populate(Path.Combine(Folder, "LightIntBand.dbc"), "lightint")
        Populate(Path.Combine(Folder, "LightParams.dbc"), "lightpar")
    End Sub

    ''' <summary>
    ''' The LightIntBand.dbc packed in the archive; record i starts at 20 + 136 * i.
    ''' </summary>
    Private Function PackedBands(ByVal Mpq As String) As Byte()
        ' GetTempFileName creates the file empty, so if extraction fails ReadAllBytes returns no
        ' bytes and the callers' BitConverter reads throw.
        Dim Out As String = Path.GetTempFileName()
        StormMain.MPQExtractFile(Mpq, "DBFilesClient\LightIntBand.dbc", Out)
        Return File.ReadAllBytes(Out)
    End Function

    <Fact>
    Sub DayNightHoldsEveryBandAtTheColourInEffectAtNoon()
        Dim Folder As String = NewGlobalPath()
        ' Noon is 1440: the 6 AM pair holds in the first band; the second starts later, so its
        ' 8 PM pair from the day before holds.
        MakeLightTables(Folder, {0UI, &HFF000001UI, 720UI, &HFF000002UI, 2160UI, &HFF000003UI}, {1800UI, &HFF00000AUI, 2400UI, &HFF00000BUI})
        Dim f As New DNCfrm
        f.HourBox.Text = "12" : f.MinBox.Text = "00" : f.AmPmBox.Text = "PM"
        ' HoldTime gets the value ConvertFromTime builds from the three boxes, so the test goes
        ' through the same conversion as the form.
        f.HoldTime(ConvertFromTime(f.HourBox, f.MinBox, f.AmPmBox))
        IntSave(Folder, "")
        MakeMpq(Folder)

        ' No folder name was given to IntSave, so the archive is expected as patch-a.mpq in Folder
        ' itself.
        Dim Bands() As Byte = PackedBands(Path.Combine(Folder, "patch-a.mpq"))
        ' 20 + 4 is field 1 (pair count) and 20 + 76 is field 19 (first colour) of the first
        ' record; 156 = 20 + 136 starts the second record. Each band is expected cut down to the
        ' one pair in effect at noon.
        Assert.Equal(1, BitConverter.ToInt32(Bands, 20 + 4))
        Assert.Equal(&HFF000002UI, BitConverter.ToUInt32(Bands, 20 + 76))
        Assert.Equal(1, BitConverter.ToInt32(Bands, 156 + 4))
        Assert.Equal(&HFF00000BUI, BitConverter.ToUInt32(Bands, 156 + 76))
    End Sub

    <Fact>
    Sub SkyBoxSaveWritesTheEditsIntoTheNamedFolderAndPacksThemUnderTheNextLetter()
        Dim Folder As String = Path.Combine(NewGlobalPath(), "Sky")
        Directory.CreateDirectory(Folder)
        MakeLightTables(Folder, {720UI, &HFFFF0000UI})
        ' An empty patch-a.mpq already in the folder makes the saved archive come out as
        ' patch-b.mpq.
        File.WriteAllText(Path.Combine(Folder, "patch-a.mpq"), "")
        AddColor(1, 1440, &HFF00FF00UI)
        ' After AddColor, band 1 holds the 720 and 1440 pairs; deleting index 0 drops the 720
        ' pair, so the record shows count 1, time 1440 at 20 + 8 and green at 20 + 76.
        DeleteColor(1, 0)
        IntSave(Path.GetDirectoryName(Folder), "Sky")
        MakeMpq(Folder)

        Dim Bands() As Byte = PackedBands(Path.Combine(Folder, "patch-b.mpq"))
        Assert.Equal(1, BitConverter.ToInt32(Bands, 20 + 4))
        Assert.Equal(1440, BitConverter.ToInt32(Bands, 20 + 8))
        Assert.Equal(&HFF00FF00UI, BitConverter.ToUInt32(Bands, 20 + 76))
    End Sub

    <Fact>
    Sub DelAllButIndexKeepsThePairThatStoodAtTheIndexInEachBand()
        Dim Folder As String = NewGlobalPath()
        ' PopulateLightInt(0) lists rows 1 to 18: a 4-pair, a 3-pair and a 1-pair band, then empty ones.
        Dim Bands = {New UInteger() {180, 1, 600, 2, 720, 3, 1080, 4}, New UInteger() {750, 5, 280, 6, 480, 7}, New UInteger() {900, 8}}
        MakeLightTables(Folder, Bands.Concat(Enumerable.Repeat(New UInteger() {}, 15)).ToArray)
        Dim f As New SBfrm
        f.IDText.Text = "0"
        PopulateLightInt(0, f.LightIntTree)
        ' Index 2 is a position in each band's list, not a place in time order: band 2 keeps 480/7
        ' even though 280 comes before it. Band 3 has no index 2 and keeps its only pair, 900/8.
        f.CheckIfDelete(2)

        ' Row: pair count, first time, first colour.
        Assert.Equal({"1", "720", "3"}, {LightInt(1, 2), LightInt(1, 3), LightInt(1, 20)})
        Assert.Equal({"1", "480", "7"}, {LightInt(2, 2), LightInt(2, 3), LightInt(2, 20)})
        Assert.Equal({"1", "900", "8"}, {LightInt(3, 2), LightInt(3, 3), LightInt(3, 20)})
    End Sub

    <Fact>
    Sub DeletingAPairLeavesItsSlotSelectedWhenLaterBandsHavePairs()
        Dim Folder As String = NewGlobalPath()
        Dim Bands = {New UInteger() {180, 1, 600, 2, 720, 3}, New UInteger() {750, 5}}
        MakeLightTables(Folder, Bands.Concat(Enumerable.Repeat(New UInteger() {}, 16)).ToArray)
        Dim f As New SBfrm
        f.IDText.Text = "0"
        PopulateLightInt(0, f.LightIntTree)
        ' DeleteItSub is private, so it is called through reflection. The tag "1#1" removes band
        ' 1's pair at index 1 (600/2) and leaves 180/1 and 720/3, whose second time and colour sit
        ' in columns 4 and 21.
        GetType(SBfrm).GetMethod("DeleteItSub", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, New Object() {"1#1", True, False})
        Assert.Equal({"2", "720", "3"}, {LightInt(1, 2), LightInt(1, 4), LightInt(1, 21)})
        Assert.Equal("1#1", f.LightIntTree.SelectedNode.Tag)
    End Sub

    <Fact>
    Sub SkyBoxMapLetsGoOfItsTileImages()
        Dim Tiles As String = Path.Combine(NewGlobalPath(), "Data", "Maps", "Testland")
        Assert.True(ShowMap(Tiles & Path.DirectorySeparatorChar, New PictureBox))
        ' OpenWrite throws while the image is still held open without write sharing, so the test
        ' passes only if ShowMap has let the tile go.
        File.OpenWrite(Path.Combine(Tiles, "map32_32.jpg")).Close()
    End Sub
End Class
