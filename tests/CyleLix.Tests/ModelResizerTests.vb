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
    Sub ViewMathChangesTheFirstViewsIndices()
        Dim FileName As String = Path.GetTempFileName()
        MakeM2(FileName)
        CloseMessages()
        DoMath2(FileName, 0, False, 1D, 2D, 3D)
        Dim Model As New M2Class With {.FileLoc = FileName}
        Model.PopulateM2Data(True, True, True)
        ' The step on indices 0 to 2 runs once per index of the view (3 here), and MaxLim is shown.
        Assert.Equal({3, 7, 11}, Model.M2File.Views(0).Indices.Select(Function(x) x.Value))
        Assert.Equal({"2"}, Messages)
    End Sub
End Class
