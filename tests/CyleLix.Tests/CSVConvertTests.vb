''' <summary>
''' Converts a small item CSV: the "[Items]" line produces no output, each item line keeps its
''' second, fifth and sixth fields, and bracketed text is cut.
''' </summary>
Public Class CSVConvertTests
    <Fact>
    Sub ConvertsEachItemLineIntoTheTemplate()
        NewGlobalPath()
        CloseMessages()
        Dim CSV As String = Path.GetTempFileName()
        File.WriteAllLines(CSV, {"[Items]", "1,1234,0,0,2,Sword", "2,5678,0,0,4,Shield", "3,91,0,0,7,Arrow [ammo]"})
        Dim f As New CSVConveter
        f.Show()
        f.CSVTxt.Text = CSV
        f.SaveTxt.Text = Path.GetTempFileName()
        f.ConvertBt.PerformClick()
        ' "Arrow [ammo]" loses its bracket part but keeps the space before it, which gives "Arrow
        ' ".
        Assert.Equal({"1234,2,Sword", "5678,4,Shield", "91,7,Arrow "}, File.ReadAllLines(f.SaveTxt.Text))
        ' Exactly one message, the done message, is shown.
        Assert.Equal(LangClass1.GetLangValue("YourDone"), Messages.Single)
        File.WriteAllText(CSV, "") ' the source is let go
        f.Close()
    End Sub
End Class
