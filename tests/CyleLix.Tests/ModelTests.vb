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
            ' Each vertex is 48 bytes: a float position, eight bytes, a float normal (0, 0, 1) and
            ' sixteen more bytes.
            Vertices.AddRange({CSng(i), CSng(i + 10), CSng(i + 20), New Byte(7) {}, 0.0F, 0.0F, 1.0F, New Byte(15) {}})
        Next
        ' Put writes a count and then the offset that m.Add returned into the header slot; slot 68
        ' gets the four vertices and slot 76 one view.
        m.Put(68, 4, m.Add(Vertices.ToArray))
        m.Put(76, 1, m.Add(3, m.Add(CShort(3), CShort(0), CShort(2)), 3, m.Add(CShort(0), CShort(1), CShort(2)), 0, 0, 0, 0, 0, 0, 0))
        m.Save(FileName)
        Return FileName
    End Function

    ''' <summary>
    ''' The Model Injector as the unlocked version shows it, with the Bounding tab usable.
    ''' </summary>
    Private Function UnlockedInjector() As MEfrm
        ' The flag is put back right after Show, so only this form's setup sees it.
        GlobalFunctions.IsSecretVersion = True
        Dim f As New MEfrm
        f.Show()
        GlobalFunctions.IsSecretVersion = False
        Return f
    End Function

    <Fact>
    Sub ModelTabExportsTheModelAndInjectsAnEditedObj()
        Dim FileName As String = MakeModel()
        ' The export is written beside the model as Test-Model.obj.
        Dim ObjName As String = Path.ChangeExtension(FileName, Nothing) & "-Model.obj"
        CloseMessages()
        Dim f As New MEfrm
        f.Show()
        f.FileText.Text = FileName
        f.LoadFileButton.PerformClick()
        Dim Lines() As String = File.ReadAllLines(ObjName)
        Assert.Equal({"v 0 10 20", "v 1 11 21", "v 2 12 22", "v 3 13 23", "vn 0 0 1"}, Lines.Take(5))
        ' The triangle (0, 1, 2) goes through the index list to vertices 3, 0 and 2, which are
        ' written 1-based as 4 1 3.
        Assert.Equal("f 4 1 3", Lines.Last)

        ' Lines(1) is the second vertex, so only vertex 1 should change.
        Lines(1) = "v 7 8 9"
        File.WriteAllLines(ObjName, Lines)
        f.ObjFile.Text = ObjName
        f.SetObj.PerformClick()
        f.Close()
        ' One YourDone comes from the export and one from the injection.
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
        Dim f As MEfrm = UnlockedInjector()
        f.FileText2.Text = FileName
        f.LoadFileButton2.PerformClick()
        ' The built model has a single bounding vertex, (4, 5, 6), and no faces in the export.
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
    Sub BoundingTabGivesGeneratedNormalsARoomOfTheirOwnAndLetsGoOfTheModelOnAnError()
        Dim FileName As String = Path.Combine(NewGlobalPath(), "Test.m2")
        Dim ObjName As String = Path.ChangeExtension(FileName, ".obj")
        ' Two faces, three vertices and one normal, with other data right after the normal.
        Dim m As M2Maker = MakeM2(FileName)
        Dim Faces As Integer = m.Add(CShort(32767), CShort(1), CShort(2), CShort(0), CShort(2), CShort(1))
        m.Put(236, 6, Faces)
        m.Put(244, 3, m.Add(0.0F, 0.0F, 0.0F, 1.0F, 0.0F, 0.0F, 0.0F, 1.0F, 0.0F))
        m.Put(252, 1, m.Add(0.0F, 0.0F, 1.0F))
        ' Behind's offset is kept so the test can later check that the three Int32s 7, 8 and 9
        ' survive the injection.
        Dim Behind As Integer = m.Add(7, 8, 9)
        m.Save(FileName)
        CloseMessages()
        Dim f As MEfrm = UnlockedInjector()
        f.FileText2.Text = FileName
        f.ObjFile2.Text = ObjName
        ' A stored index past the OBJ's range, then a face of two indices: both end in the error.
        f.LoadFileButton2.PerformClick()
        ' OpenWrite throws while the model is still held open, so this checks that the failed step
        ' released the file.
        File.OpenWrite(FileName).Close()
        File.WriteAllLines(ObjName, {"v 0 0 0", "f 1 2"})
        f.SetObj2.PerformClick()
        File.OpenWrite(FileName).Close()
        ' Faces is a file offset and Body starts after the header, so this zeroes the first face
        ' index, 32767, and the faces become (0, 1, 2) and (0, 2, 1).
        m.Body(Faces - m.Header.Length) = 0 : m.Body(Faces - m.Header.Length + 1) = 0
        m.Save(FileName)
        File.WriteAllLines(ObjName, {"v 0 0 0", "v 1 0 0", "v 0 1 0", "f 1 2 3", "f 1 3 2"})
        f.GenThem.Checked = True
        ' With GenThem on, the two OBJ faces yield two normals, more than the single slot holds,
        ' so they are expected at a new offset read from 256 and not over Behind. The first face
        ' gives (1,0,0) × (0,1,0) = (0, 0, 1).
        f.SetObj2.PerformClick()
        f.Close()
        Assert.Equal({LangClass1.GetLangValue("Unknown1"), LangClass1.GetLangValue("Unknown1"), LangClass1.GetLangValue("YourDone")}, Messages)
        Dim Bytes() As Byte = File.ReadAllBytes(FileName)
        Assert.Equal({7, 8, 9}, {0, 4, 8}.Select(Function(i) BitConverter.ToInt32(Bytes, Behind + i)))
        Assert.Equal(2, BitConverter.ToInt32(Bytes, 252))
        Assert.Equal({0.0F, 0.0F, 1.0F}, {0, 4, 8}.Select(Function(i) BitConverter.ToSingle(Bytes, BitConverter.ToInt32(Bytes, 256) + i)))
    End Sub

    <Fact>
    Sub ViewerBuildsTheMeshThroughTheIndexList()
        Dim FileName As String = MakeModel()
        Dim f As New _3DRenderFrm
        f.Show()
        f.ModelViewer1.LoadM2File(FileName, False)
        ' Field reads a private ModelViewer field by name; a wrong name gives a null FieldInfo and
        ' the call throws.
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
