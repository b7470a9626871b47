''' <summary>
''' Exercises the cache file editor: MakeWDB writes small files, LoadWDBInfo fills the form's lists,
''' and the grid and Save button edit and write back one field. It also covers a file of the wrong
''' kind, a truncated last record, an armory profile list served over local HTTP, and the saved item
''' XML that drops a repeated item id.
''' </summary>
Public Class WDBTests
    ''' <summary>
    ''' A cache file: the signature stored reversed, a 20-byte header, then per name a record of
    ''' ID, length, three ints, the name with four terminators, and the display ID 100 + n.
    ''' </summary>
    Private Function MakeWDB(ByVal Signature As String, ByVal ParamArray Names() As String) As String
        Dim FileName As String = Path.GetTempFileName()
        ' The reversed signature plus sixteen NULs makes the 20-byte header.
        Dim Bytes As New List(Of Byte)(Text.Encoding.ASCII.GetBytes(StrReverse(Signature) & New String(Chr(0), 16)))
        For n As Integer = 0 To Names.Length - 1
            Dim Rest As New List(Of Byte)
            ' For "Sword", Rest is 12 + 9 + 4 = 25 bytes, so with its ID and length the record
            ' takes 33 bytes and record 1 starts at 20 + 33 = 53.
            For Each v As Integer In {2, 7, -1} : Rest.AddRange(BitConverter.GetBytes(v)) : Next
            Rest.AddRange(Text.Encoding.ASCII.GetBytes(Names(n) & New String(Chr(0), 4)))
            Rest.AddRange(BitConverter.GetBytes(100 + n))
            Bytes.AddRange(BitConverter.GetBytes(10 + n).Concat(BitConverter.GetBytes(Rest.Count)).Concat(Rest))
        Next
        File.WriteAllBytes(FileName, Bytes.ToArray)
        Return FileName
    End Function

    <Fact>
    Sub ListsRecordsAndSavesAnEditedFieldInPlace()
        NewGlobalPath()
        CloseMessages()
        Dim f As New WDBfrm
        f.Show()
        ' A WMOB file is answered with the single message GeneralMess17, and the form stays
        ' enabled.
        LoadWDBInfo(MakeWDB("WMOB", "Wolf"), f.MainList, f.OtherList, f)
        Assert.Equal(LangClass1.GetLangValue("GeneralMess17"), Messages.Single)
        Assert.True(f.Enabled)

        f.FileTxt.Text = MakeWDB("WIDB", "Sword", "Shield")
        LoadWDBInfo(f.FileTxt.Text, f.MainList, f.OtherList, f)
        Assert.Equal({"Sword -- 0", "Shield -- 1"}, f.MainList.Items.Cast(Of String))
        ' This entry does not come from the file written here.
        Assert.Equal("Hearthstone -- 1", f.OtherList.Items(1))
        f.MainList.SelectedIndex = 1
        ' Grid row 2 holds the display ID, 100 + 1 for record 1.
        Assert.Equal("101", f.FieldGrid.Rows(2).Cells(1).Value)
        ' A value that is not a number is refused, and the file is let go for the reload.
        f.FieldGrid.Rows(2).Cells(1).Value = "x"
        CloseMessages()
        f.SaveBt.PerformClick()
        Assert.Equal(LangClass1.GetLangValue("Unknown1"), Messages.Single)
        Assert.Equal("101", f.FieldGrid.Rows(2).Cells(1).Value)
        f.FieldGrid.Rows(2).Cells(1).Value = "555"
        f.SaveBt.PerformClick()
        ' Record 1 starts at 53; its display ID follows five ints and "Shield" with four terminators.
        Assert.Equal(555, BitConverter.ToInt32(File.ReadAllBytes(f.FileTxt.Text), 53 + 20 + 10))
        Assert.Equal("555", f.FieldGrid.Rows(2).Cells(1).Value)
        ' The saved list shows one entry, numbered from 0.
        Assert.Equal("Shield -- 0", f.SavedList.Items.Cast(Of String).Single)

        ' A last record cut off in its name ends the load with the error, the form usable again.
        Using s As FileStream = File.Open(f.FileTxt.Text, FileMode.Append)
            ' The appended record has ID 12, its length and three ints read from the first sixteen
            ' 'z' bytes, and a name of six 'z' bytes with no terminator before the file ends.
            s.Write(BitConverter.GetBytes(12), 0, 4)
            s.Write(Text.Encoding.ASCII.GetBytes(New String("z"c, 22)), 0, 22)
        End Using
        CloseMessages()
        LoadWDBInfo(f.FileTxt.Text, f.MainList, f.OtherList, f)
        Assert.Equal(LangClass1.GetLangValue("Unknown1"), Messages.Single)
        Assert.True(f.Enabled)
        Assert.False(WDBLoaded)
        ' Opening for writing checks that the failed load released the file.
        File.OpenWrite(f.FileTxt.Text).Close()
        f.Close()
    End Sub

    <Fact>
    Sub ArmoryListShowsTheItemsOfTheLastProfileLoaded()
        Dim Web As String = Directory.CreateDirectory(Path.Combine(NewGlobalPath(), "web")).FullName
        Dim Page = Function(Items As String) "<page><characterInfo><characterTab><items>" & Items & "</items></characterTab></characterInfo></page>"
        File.WriteAllText(Path.Combine(Web, "a.xml"), Page("<item id=""25"" slot=""0"" /><item id=""40"" slot=""4"" />"))
        File.WriteAllText(Path.Combine(Web, "b.xml"), Page("<item id=""26"" slot=""0"" />"))
        Dim p As Diagnostics.Process = StartTests.Serve(Web)
        Dim f As New WDBfrm
        Try
            f.Show()
            For Each Name In {"a.xml", "b.xml"}
                ' Reuses the host and port of the Url setting that Serve wrote.
                f.ArmoryTxt.Text = GetValue("Url", True).Replace("version.txt", Name)
                f.ArmoryBt.PerformClick()
            Next
            ' After b.xml, the head slot shows 26 and slot 4 is empty, so nothing from a.xml is
            ' kept.
            Assert.Equal({"Head -- 26", "Chest -- "}, {f.ArmoryList.Items(0), f.ArmoryList.Items(4)})
        Finally
            p.Kill()
            f.Close()
        End Try
    End Sub

    <Fact>
    Sub SavedXmlKeepsOneEntryPerItemId()
        NewGlobalPath()
        SaveDBCValue("Sword", "25", "10")
        ' A second save for item 25 is dropped, so Sword keeps OrginalID 10.
        SaveDBCValue("Other", "25", "11")
        SaveDBCValue("Shield", "26", "12")
        Dim List As New ListBox
        LoadAndPopulate(List)
        Assert.Equal({"Sword -- 0", "Shield -- 1"}, List.Items.Cast(Of String))
        Assert.Equal(10, AllSavedDBC(0).OrginalID)
        Assert.Equal(26, AllSavedDBC(1).ItemId)
    End Sub
End Class
