''' <summary>
''' Builds a model with MakeM2, loads it through M2Class and checks counts and values in several
''' sections. It then changes one animation's moving speed and saves, and compares the raw files to
''' show that only those four bytes changed and the file length stayed the same.
''' </summary>
Public Class M2ClassTests
    <Fact>
    Sub LoadsAModelAndSavesAnEditedValueInPlace()
        Dim FileName As String = Path.GetTempFileName()
        MakeM2(FileName, 5, 12)
        Dim Model As New M2Class With {.FileLoc = FileName}
        Model.PopulateM2Data(True, True, True)
        Assert.Equal(2, Model.M2File.Header.nAnimations.Value)
        Assert.Equal(1, Model.M2File.Header.nBones.Value)
        Assert.Equal(12UI, Model.M2File.Animation(1).AnimationID.Value)
        Assert.Equal(1.5F, Model.M2File.Animation(0).Movingspeed.Value)
        Assert.Equal(3.0F, Model.M2File.Bones(0).PivotPoint(2).Value)
        Assert.Equal(2US, Model.M2File.Views(0).Indices(2).Value)

        Dim Before() As Byte = File.ReadAllBytes(FileName)
        Model.M2File.Animation(0).Movingspeed.Value = 4.25F
        Model.SaveM2Data(True, True, True)
        Dim After() As Byte = File.ReadAllBytes(FileName)
        ' Each loaded value keeps its file offset, and that offset locates the float to check.
        Dim At As Integer = Model.M2File.Animation(0).Movingspeed.Offset
        Assert.Equal(4.25F, BitConverter.ToSingle(After, At))
        Assert.Equal(Before.Length, After.Length)
        For i As Integer = 0 To Before.Length - 1
            If i < At OrElse i >= At + 4 Then Assert.Equal(Before(i), After(i))
        Next
    End Sub
End Class
