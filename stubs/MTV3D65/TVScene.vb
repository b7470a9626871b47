' Stand-in for TrueVision3D (MTV3D65): the scene keeps its meshes and its one camera. No rendering.
Namespace MTV3D65

    Public Class TVScene
        Private ReadOnly Camera As New TVCamera

        ''' <summary>The meshes built and not yet destroyed, in creation order.</summary>
        Public ReadOnly Property Meshes As New List(Of TVMesh)

        Public Function CreateMeshBuilder(ByVal sName As String) As TVMesh
            Dim m As New TVMesh
            Meshes.Add(m)
            Return m
        End Function

        ''' <summary>A new mesh holding the vertices of both, in that order.</summary>
        Public Function MergeMeshes(ByVal mesh1 As TVMesh, ByVal mesh2 As TVMesh) As TVMesh
            Dim m As TVMesh = CreateMeshBuilder("")
            m.Vertices.AddRange(mesh1.Vertices)
            m.Vertices.AddRange(mesh2.Vertices)
            Return m
        End Function

        Public Sub DestroyAllMeshes()
            Meshes.Clear()
        End Sub

        Public Function GetCamera() As TVCamera
            Return Camera
        End Function

        Public Sub RenderAllMeshes(ByVal bAll As Boolean)
        End Sub

        Public Sub SetBackgroundColor(ByVal r As Single, ByVal g As Single, ByVal b As Single)
        End Sub

        Public Sub SetRenderMode(ByVal eMode As CONST_TV_RENDERMODE)
        End Sub
    End Class

    Public Class TVCamera
        Private Position As TV_3DVECTOR
        Private LookAt As TV_3DVECTOR

        Public Sub SetPosition(ByVal x As Single, ByVal y As Single, ByVal z As Single)
            Position = New TV_3DVECTOR(x, y, z)
        End Sub

        Public Sub SetLookAt(ByVal x As Single, ByVal y As Single, ByVal z As Single)
            LookAt = New TV_3DVECTOR(x, y, z)
        End Sub

        Public Function GetPosition() As TV_3DVECTOR
            Return Position
        End Function

        Public Function GetLookAt() As TV_3DVECTOR
            Return LookAt
        End Function
    End Class

End Namespace
