' Shows an M2 model file's geometry in a TV3D window as a wireframe that the user turns by
' dragging. The form's Load event creates the engine and binds it to SceneBox, which must happen
' before LoadM2File. LoadM2File has Load3dFile parse the file into the shared tVertex and tIndex
' arrays, LoadVertexIndex build a triangle mesh from them and SetCamereUp aim the camera; a timer
' then redraws each tick while mouse moves set Combine's Y rotation.
Imports MTV3D65
Public Class ModelViewer

    Dim MouseDownFlag As Boolean
    Dim MouseXStart As Integer
    Dim RotXStart As Integer
    ''' <summary>
    ''' One row per vertex; columns 1 to 3 hold the position with the file's Y and Z swapped, and
    ''' column 0 is unused.
    ''' </summary>
    Dim tVertex(,) As Single
    Dim tNormals(,) As Single
    ''' <summary>
    ''' One row per triangle; columns 1 to 3 are vertex numbers into tVertex.
    ''' </summary>
    Dim tIndex(,) As Single


    Dim TV As TVEngine

    Dim SText As TVScreen2DText
    Dim Input As TVInputEngine
    Dim TextureFactory As TVTextureFactory
    Dim MyRenderM2 As M2Class
    Dim WireFrame As Boolean = True
    Dim Scene As TVScene

    Dim IsLoaded As Boolean = False
    Dim FilePath As String

    Dim SphereLoaded As Boolean = False

    Dim TVMath As TVMathLibrary
    Dim Cam As TVCamera


    Dim ModelMesh As TVMesh
    Dim CirleMesh As TVMesh
    ''' <summary>
    ''' The mesh that dragging rotates: the model alone, or the model and sphere merged.
    ''' </summary>
    Dim Combine As TVMesh

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Sub LoadM2File(ByVal tFilePath As String, ByVal LoadSphere As Boolean)
        ' With On Error Resume Next a failing step is skipped and the rest still run; stopping the
        ' timer and clearing IsLoaded keeps redraws and mouse rotation off a half-built scene.
        On Error Resume Next
        RenderTimmer.Enabled = False
        IsLoaded = False
        SphereLoaded = LoadSphere
        FilePath = tFilePath
        RenderM2()
        If LoadSphere Then
            RenderCircle(2.5)
            SphereLoaded = True
        End If
        MouseDownFlag = False
        IsLoaded = True
        RenderTimmer.Enabled = True
    End Sub


    ''' <summary>
    ''' Needs ModelMesh from RenderM2. The sphere sits 2 units along X; both source meshes are
    ''' disabled and merged, so one rotation of Combine turns model and sphere together.
    ''' </summary>
    Public Sub RenderCircle(ByVal tRadius As Decimal)
        CirleMesh = Scene.CreateMeshBuilder("SP")
        CirleMesh.SetColor(15608876)
        CirleMesh.CreateSphere(tRadius, 100)
        CirleMesh.RotateY(-90)
        CirleMesh.SetPosition(2, 0, 0)
        ModelMesh.Enable(False)
        CirleMesh.Enable(False)


        Combine = Scene.MergeMeshes(ModelMesh, CirleMesh)
    End Sub
    Private Sub ModelViewer_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        SceneBox.Width = Me.Width
        SceneBox.Height = Me.Height
    End Sub


    Private Sub RenderTimmer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenderTimmer.Tick
        Call RenderScene()
    End Sub

    Private Sub SceneBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SceneBox.MouseDown
        MouseDownFlag = True
    End Sub

    Private Sub SceneBox_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SceneBox.MouseMove
        On Error Resume Next
        If IsLoaded Then
            Dim tRotation As TV_3DVECTOR = Combine.GetRotation()
            Dim newRot As Integer
            ' While no button is down, each move records the pointer X and current Y rotation as
            ' the drag baseline; the press itself records nothing.
            If MouseDownFlag = False Then
                MouseXStart = e.Location.X
                RotXStart = tRotation.y


            Else
                ' One degree per pixel, as Initialize3D selects degrees: baseline 30, start X 200
                ' and pointer at 150 give 30 + 50 = 80.
                newRot = RotXStart + (MouseXStart - e.Location.X)

                Combine.SetRotation(0, newRot, 0)


            End If

        End If

    End Sub

    Private Sub SceneBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SceneBox.MouseUp
        MouseDownFlag = False
    End Sub
    Private Sub RenderScene()

        On Error Resume Next
        TV.Clear()

        Scene.RenderAllMeshes(True)
        TV.RenderToScreen()
    End Sub

    Private Sub SetupEveryThing(ByVal MainHandle As Integer)

        Initialize3D()
        InputRenderField(MainHandle)
        Scene.SetBackgroundColor(0.0, 0.3, 0.9)
        ' WireFrame starts True, so textures and the room are loaded only if it is changed to
        ' False.
        If WireFrame = True Then
            Scene.SetRenderMode(CONST_TV_RENDERMODE.TV_LINE)
        Else
            LoadTexures()
            CreateWalls()

        End If

    End Sub

    Private Sub RenderM2()
        ' Clearing all meshes keeps a reload from drawing the old model beside the new one.
        Scene.DestroyAllMeshes()


        Load3dFile(FilePath)
        LoadVertexIndex("Model")
        ModelMesh.RotateY(-90)
        SetCamereUp(True)
        RenderScene()
    End Sub

    Private Sub SetCamereUp(ByVal StepOne As Boolean)
        Dim BoundingBoxSize As TV_3DVECTOR
        Dim BoundingBoxOrigin As TV_3DVECTOR
        Dim tX, tY, tZ As Integer
        ModelMesh.GetBoundingBox(BoundingBoxOrigin, BoundingBoxSize)

        ' Each axis averages the two corners GetBoundingBox returns, rounded to an integer.
        tX = (BoundingBoxSize.x + BoundingBoxOrigin.x) / 2
        tY = (BoundingBoxSize.y + BoundingBoxOrigin.y) / 2
        tZ = (BoundingBoxSize.z + BoundingBoxOrigin.z) / 2

        If StepOne Then
            ' The camera stays on the X = 0 plane, taking height from the Z value and depth from
            ' the Y value: center (0, 2, 1) puts it at (0, 4, 7); the second call aims it at the
            ' center.
            Scene.GetCamera.SetPosition(0, (tZ * 3) + 1, (tY * 3) + 1)
            Call SetCamereUp(False)
        Else
            Scene.GetCamera.SetLookAt(tX, tY, tZ)
        End If

    End Sub

    ''' <summary>
    ''' Vertices are repeated per triangle rather than shared; the triangle-list primitive reads
    ''' them in threes.
    ''' </summary>
    Private Sub LoadVertexIndex(ByVal tName As String)
        Dim i As Integer
        ModelMesh = Scene.CreateMeshBuilder(tName)
        ModelMesh.SetPrimitiveType(CONST_TV_PRIMITIVETYPE.TV_TRIANGLELIST)
        For i = 0 To UBound(tIndex)
            ModelMesh.AddVertex(tVertex(tIndex(i, 1), 1), tVertex(tIndex(i, 1), 2), tVertex(tIndex(i, 1), 3), 0, 0, 0, 0, 0)
            ModelMesh.AddVertex(tVertex(tIndex(i, 2), 1), tVertex(tIndex(i, 2), 2), tVertex(tIndex(i, 2), 3), 0, 0, 0, 0, 0)
            ModelMesh.AddVertex(tVertex(tIndex(i, 3), 1), tVertex(tIndex(i, 3), 2), tVertex(tIndex(i, 3), 3), 0, 0, 0, 0, 0)
        Next
        ' Combine points at the model so dragging works when no sphere is merged.
        Combine = ModelMesh

    End Sub


    Private Sub Initialize3D()

        TV = New TVEngine
        SText = New TVScreen2DText
        Scene = New TVScene
        TextureFactory = New TVTextureFactory
        TV.SetSearchDirectory(GlobalPath)
        TV.DisplayFPS(False)
        TV.SetAngleSystem(CONST_TV_ANGLE.TV_ANGLE_DEGREE)

    End Sub
    Private Function InputRenderField(ByVal nHandle As IntPtr) As Boolean

        ' If the engine cannot bind to the window, End stops the whole application.
        If TV.Init3DWindowed(nHandle) = False Then
            InputRenderField = False
            End
        Else
            InputRenderField = True

        End If


        Input = New TVInputEngine

    End Function


    Private Sub CreateWalls()
        Dim room As TVMesh
        room = Scene.CreateMeshBuilder("room")
        room.AddWall3D(3, 350, -350, -350, -350, 350, 5, True, False, -50, 5, 5)
        room.AddWall3D(3, -350, -350, -350, 350, 350, 5, True, False, -50, 5, 5)
        room.AddWall3D(3, -350, 350, 350, 350, 350, 5, True, False, -50, 5, 5)
        room.AddWall3D(3, 350, 350, 350, -350, 350, 5, True, False, -50, 5, 5)
        room.AddFloor(6, -350, -350, 350, 350, -50, 10, 10, True)

    End Sub
    Private Sub LoadTexures()
        TextureFactory.LoadTexture("Data\Images\marble.jpg", "marble")
        TextureFactory.LoadTexture("Data\Images\cinder.bmp", "wood")
        TextureFactory.LoadTexture("Data\Images\granite.bmp", "granite")
        TextureFactory.LoadTexture("Data\Images\metal.bmp", "metal")
        TextureFactory.LoadTexture("Data\Images\sandstone.bmp", "sandstone")
        TextureFactory.LoadTexture("Data\Images\oldrock.bmp", "oldrock")


    End Sub


    ''' <summary>
    ''' Reads a version byte at offset 4, the vertex count at 68, the vertex data offset at 72 and
    ''' the index header offset at 80. An empty file or zero vertices returns False before the
    ''' arrays are touched.
    ''' </summary>
    Private Function Load3dFile(ByVal tFile As String) As Boolean
        Dim IsOpen As Boolean = False
        Dim StartFlag As Boolean = True
        Dim fs As System.IO.FileStream = New System.IO.FileStream(tFile, IO.FileMode.Open, IO.FileAccess.Read)
        Dim br As System.IO.BinaryReader = New System.IO.BinaryReader(fs)

        Try
            Dim tVertOffset As Integer
            Dim M2_Verison As Byte

            Dim x, y, z As Single

            Dim NumOfVertices As Integer
            Dim OffSetVertices As Integer

            Dim NumOfIndicies As Integer
            Dim OffSetIndicies As Integer
            Dim DataOffSet As Integer

            Dim Useless As Integer

            Dim HexToStrings As String()

            Dim Ver1, Ver2, Ver3 As Int16
            Dim tCounter As Integer

            Dim tCounter2 As Integer

            If fs.Length = 0 Then StartFlag = False : fs.Close() : GoTo StopThing

            fs.Position = 4
            M2_Verison = br.ReadByte

            fs.Position = 68
            NumOfVertices = br.ReadInt32


            fs.Position = 72
            OffSetVertices = br.ReadInt32

            fs.Position = 80
            OffSetIndicies = br.ReadInt32

            If NumOfVertices = 0 Then StartFlag = False : fs.Close() : GoTo StopThing

            ReDim HexToStrings(0)

            fs.Position = OffSetVertices



            Dim tEndVer As Integer

            ' Records are 48 bytes apart and tEndVer is the start of the last: 3 vertices at
            ' offset 1000 sit at 1000, 1048 and 1096.
            tEndVer = OffSetVertices + (48 * (NumOfVertices - 1))

            ReDim tVertex(NumOfVertices, 3)
            ReDim tNormals(NumOfVertices, 3)

            tCounter = 0
            For tVertOffset = OffSetVertices To tEndVer Step 48
                Application.DoEvents()
                fs.Position = tVertOffset
                x = br.ReadSingle
                y = br.ReadSingle
                z = br.ReadSingle
                tVertex(tCounter, 1) = x
                tVertex(tCounter, 2) = z
                tVertex(tCounter, 3) = y

                ' The normal starts 20 bytes into the record and keeps its axis order.
                fs.Position = (tVertOffset + 20)
                x = br.ReadSingle
                y = br.ReadSingle
                z = br.ReadSingle
                tNormals(tCounter, 1) = x
                tNormals(tCounter, 2) = y
                tNormals(tCounter, 3) = z

                tCounter += 1

            Next
            fs.Position = OffSetIndicies
            Dim NumOfTris, LookupOffset As Integer
            ' The index header is six Int32 values: the vertex index list's count and offset, then the
            ' triangle list's count and offset. The rest are skipped.
            NumOfIndicies = br.ReadInt32()
            LookupOffset = br.ReadInt32()
            NumOfTris = br.ReadInt32()
            DataOffSet = br.ReadInt32()

            Useless = br.ReadInt32()
            Useless = br.ReadInt32()
            ' Each triangle entry points into the vertex index list, which points to the vertex.
            Dim tLookup(NumOfIndicies) As Integer
            fs.Position = LookupOffset
            For tCounter = 0 To NumOfIndicies - 1 : tLookup(tCounter) = br.ReadUInt16() : Next
            fs.Position = DataOffSet
            ' NumOfTris counts index entries, three per triangle, so 36 entries give 12 rows.
            ReDim tIndex((NumOfTris / 3), 3)
            tCounter = 0

            For tCounter2 = 1 To NumOfTris / 3
                Application.DoEvents()
                Ver1 = br.ReadInt16()
                Ver2 = br.ReadInt16()
                Ver3 = br.ReadInt16()

                ' Each Int16 indexes tLookup, whose entry is the vertex number: a triple (0, 1, 2)
                ' with tLookup starting 5, 9, 7 stores 5, 9 and 7.
                tIndex(tCounter, 1) = tLookup(Ver1)
                tIndex(tCounter, 2) = tLookup(Ver2)
                tIndex(tCounter, 3) = tLookup(Ver3)
                tCounter += 1


            Next
        Finally
            fs.Close()
        End Try

' Early exits for an empty file or zero vertices land here with StartFlag False.
StopThing:

        Return StartFlag

    End Function

    ''' <summary>
    ''' Runs once per form; LoadM2File relies on the Scene created here.
    ''' </summary>
    Private Sub ModelViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetupEveryThing(SceneBox.Handle.ToInt32)

    End Sub
End Class
