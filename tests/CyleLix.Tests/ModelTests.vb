Imports MTV3D65

Public Class ModelTests
    ''' <summary>
    ''' A model whose four vertices are (i, i + 10, i + 20) and whose view's triangle (0, 1, 2) goes
    ''' through its vertex index list (3, 0, 2) to the vertices 3, 0 and 2.
    ''' </summary>
    Private Function MakeModel() As String
        Dim FileName As String = Path.Combine(NewGlobalPath(), "Test.m2")
        Dim m As M2Maker = MakeM2(FileName)
        Dim Vertices As New List(Of Object)
        For i As Integer = 0 To 3
            Vertices.AddRange({CSng(i), CSng(i + 10), CSng(i + 20), New Byte(7) {}, 0.0F, 0.0F, 1.0F, New Byte(15) {}})
        Next
        m.Put(68, 4, m.Add(Vertices.ToArray))
        m.Put(76, 1, m.Add(3, m.Add(CShort(3), CShort(0), CShort(2)), 3, m.Add(CShort(0), CShort(1), CShort(2)), 0, 0, 0, 0, 0, 0, 0))
        m.Save(FileName)
        Return FileName
    End Function

    <Fact>
    Sub ModelTabExportsTheModelAndInjectsAnEditedObj()
        Dim FileName As String = MakeModel()
        Dim ObjName As String = Path.ChangeExtension(FileName, Nothing) & "-Model.obj"
        CloseMessages()
        Dim f As New MEfrm
        f.Show()
        f.FileText.Text = FileName
        f.LoadFileButton.PerformClick()
        Dim Lines() As String = File.ReadAllLines(ObjName)
        Assert.Equal({"v 0 10 20", "v 1 11 21", "v 2 12 22", "v 3 13 23", "vn 0 0 1"}, Lines.Take(5))
        Assert.Equal("f 4 1 3", Lines.Last)

        Lines(1) = "v 7 8 9"
        File.WriteAllLines(ObjName, Lines)
        f.ObjFile.Text = ObjName
        f.SetObj.PerformClick()
        f.Close()
        Assert.Equal(Enumerable.Repeat(LangClass1.GetLangValue("YourDone"), 2), Messages)
        Dim Model As New M2Class With {.FileLoc = FileName}
        Model.PopulateM2Data(True, True, True)
        Assert.Equal({7.0F, 8.0F, 9.0F}, Model.M2File.Vertices(1).Position.Select(Function(p) p.Value))
        Assert.Equal({2.0F, 12.0F, 22.0F}, Model.M2File.Vertices(2).Position.Select(Function(p) p.Value))
    End Sub

    <Fact>
    Sub BoundingTabExportsAndInjectsAnEditedObj()
        Dim FileName As String = MakeModel()
        Dim ObjName As String = Path.ChangeExtension(FileName, Nothing) & "-Bounding.obj"
        CloseMessages()
        GlobalFunctions.IsSecretVersion = True
        Dim f As New MEfrm
        f.Show()
        GlobalFunctions.IsSecretVersion = False
        f.FileText2.Text = FileName
        f.LoadFileButton2.PerformClick()
        Assert.Equal({"v 4 5 6"}, File.ReadAllLines(ObjName))

        File.WriteAllLines(ObjName, {"v 1.5 2 -3"})
        f.ObjFile2.Text = ObjName
        f.SetObj2.PerformClick()
        f.Close()
        Assert.Equal(Enumerable.Repeat(LangClass1.GetLangValue("YourDone"), 2), Messages)
        Dim Model As New M2Class With {.FileLoc = FileName}
        Model.PopulateM2Data(True, True, True)
        Assert.Equal({1.5F, 2.0F, -3.0F}, {Model.M2File.Bounding(0, 0).Value, Model.M2File.Bounding(0, 1).Value, Model.M2File.Bounding(0, 2).Value})
    End Sub

    <Fact>
    Sub ViewerBuildsTheMeshThroughTheIndexList()
        Dim FileName As String = MakeModel()
        Dim f As New _3DRenderFrm
        f.Show()
        f.ModelViewer1.LoadM2File(FileName, False)
        Dim Field = Function(n As String) GetType(ModelViewer).GetField(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f.ModelViewer1)
        Dim Mesh As TVMesh = Field("ModelMesh")
        Dim Camera As TVCamera = CType(Field("Scene"), TVScene).GetCamera
        f.Close()
        ' Positions come with y and z swapped.
        Assert.Equal({New TV_3DVECTOR(3, 23, 13), New TV_3DVECTOR(0, 20, 10), New TV_3DVECTOR(2, 22, 12)}, Mesh.Vertices.Take(3))
        Assert.Equal(-90.0F, Mesh.GetRotation.y)
        Assert.Equal(New TV_3DVECTOR(0, 37, 67), Camera.GetPosition)
        Assert.Equal(New TV_3DVECTOR(2, 22, 12), Camera.GetLookAt)
    End Sub
End Class
