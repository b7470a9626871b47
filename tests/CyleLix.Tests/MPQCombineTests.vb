''' <summary>
''' Packs two archives that share one file name, combines them with the MPQCombine form and reads
''' the result back. Each unique file is expected in the output, the shared name keeps the copy from
''' the first-listed archive, and the output carries a (MES) tag. The Data\Work folder is left
''' holding only readme.txt.
''' </summary>
Public Class MPQCombineTests
    <Fact>
    Sub CombinesEveryListedFileKeepingTheFirstOfANameAndTags()
        NewGlobalPath()
        Dim One As String = Path.Combine(GlobalPath, "one.mpq"), Two As String = Path.Combine(GlobalPath, "two.mpq")
        MpqTests.MakeMpq(One, "World\A.m2", "a", "Shared\S.blp", "first")
        MpqTests.MakeMpq(Two, "World\B.m2", "b", "Shared\S.blp", "second")
        Dim f As New MPQCombine
        f.Show()
        f.SourceList.Items.AddRange({One, Two})
        f.SavePath.Text = Path.Combine(GlobalPath, "all.mpq")
        CloseMessages()
        f.CombineBt.PerformClick()
        f.Close()
        Assert.Equal(MpqTests.Ascii("a"), MpqTests.ReadMpq(f.SavePath.Text, "World\A.m2"))
        Assert.Equal(MpqTests.Ascii("b"), MpqTests.ReadMpq(f.SavePath.Text, "World\B.m2"))
        Assert.Equal(MpqTests.Ascii("first"), MpqTests.ReadMpq(f.SavePath.Text, "Shared\S.blp"))
        Assert.NotNull(MpqTests.ReadMpq(f.SavePath.Text, "(MES)"))
        Assert.Equal({"readme.txt"}, Directory.GetFiles(Path.Combine(GlobalPath, "Data", "Work")).Select(Function(s) Path.GetFileName(s)))
    End Sub
End Class
