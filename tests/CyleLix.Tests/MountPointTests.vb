''' <summary>
''' Saves a type-3 mount point with three coordinates into a MakeM2 model and reads it back into
''' four boxes. It then sets the stored type to 1 and expects the coordinates to show as ??.
''' </summary>
Public Class MountPointTests
    <Fact>
    Sub SavedMountPointReadsBackAndOtherTypesShowQuestionMarks()
        Dim FileName As String = Path.GetTempFileName()
        MakeM2(FileName)
        SaveToM2File(FileName, 3, 1.5F, -2.25F, 10.0F)
        Dim Boxes() As TextBox = {New TextBox, New TextBox, New TextBox, New TextBox}
        ReadM2File(FileName, Boxes(0), Boxes(1), Boxes(2), Boxes(3))
        Assert.Equal({"3", "1.5", "-2.25", "10"}, Boxes.Select(Function(b) b.Text))

        ' The record's type is the first Int32 at the attachments offset (header 264).
        Dim Bytes() As Byte = File.ReadAllBytes(FileName)
        ' Only the low byte changes; the other three bytes of the stored 3 are already zero.
        Bytes(BitConverter.ToInt32(Bytes, 264)) = 1
        File.WriteAllBytes(FileName, Bytes)
        ReadM2File(FileName, Boxes(0), Boxes(1), Boxes(2), Boxes(3))
        Assert.Equal({"3", "??", "??", "??"}, Boxes.Select(Function(b) b.Text))
    End Sub
End Class
