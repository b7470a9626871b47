''' <summary>
''' Runs the resizer's DoMath and DoMath2 on MakeM2 models and reloads them through M2Class to check
''' the stored numbers. In the first test the bounding value starts at 4, the first call doubles it
''' to 8 with no offset added, and the second call, with two flags False, leaves it at 8.
''' </summary>
Public Class ModelResizerTests
    <Fact>
    Sub ScalesThenOffsetsPointsAndScalesBoundingOnlyWhenAsked()
        Dim FileName As String = Path.GetTempFileName()
        MakeM2(FileName)
        DoMath(FileName, True, True, True, 2D, 1D, 1D)
        DoMath(FileName, True, False, False, 0.5D, 0D, 0D)
        Dim Model As New M2Class With {.FileLoc = FileName}
        Model.PopulateM2Data(True, True, True)
        Assert.Equal(2.5F, Model.M2File.Vertices(0).Position(0).Value)
        Assert.Equal(2.0F, Model.M2File.Vertices(0).Position(1).Value)
        Assert.Equal(2.5F, Model.M2File.Bones(0).PivotPoint(0).Value)
        Assert.Equal(14.5F, Model.M2File.Attachments(0).Position(0).Value)
        Assert.Equal(8.0F, Model.M2File.Bounding(0, 0).Value)
    End Sub

    <Fact>
    Sub ViewMathStepsEachThreeIndicesOfTheFirstViewOnce()
        Dim FileName As String = Path.GetTempFileName()
        Dim m As M2Maker = MakeM2(FileName)
        m.Put(76, 1, m.Add(7, m.Add(CShort(0), CShort(1), CShort(2), CShort(3), CShort(4), CShort(5), CShort(6)), 3, m.Add(CShort(0), CShort(1), CShort(2)), 0, 0, 0, 0, 0, 0, 0))
        m.Save(FileName)
        CloseMessages()
        ' Within each group of three indices DoMath2 adds 1, 2 and 3 in turn, so 0, 1, 2 become 1,
        ' 3, 5 and 3, 4, 5 become 4, 6, 8.
        DoMath2(FileName, 0, False, 1D, 2D, 3D)
        Dim Model As New M2Class With {.FileLoc = FileName}
        Model.PopulateM2Data(True, True, True)
        ' The seventh index has no group of three and stays.
        Assert.Equal({1, 3, 5, 4, 6, 8, 6}, Model.M2File.Views(0).Indices.Select(Function(x) CInt(x.Value)))
        Assert.Empty(Messages)
    End Sub
End Class
