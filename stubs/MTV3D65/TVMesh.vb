' Stand-in for TrueVision3D (MTV3D65): a mesh keeps the vertex positions added to it (three per
' triangle of a triangle list), its position and its rotation (in degrees). It builds no geometry of
' its own (sphere, walls, floor) and draws nothing.
Namespace MTV3D65

    Public Class TVMesh
        Private Position As TV_3DVECTOR
        Private Rotation As TV_3DVECTOR

        ''' <summary>Vertex positions in the order added; normals and texture coordinates are dropped.</summary>
        Public ReadOnly Property Vertices As New List(Of TV_3DVECTOR)

        Public Sub SetPrimitiveType(ByVal eType As CONST_TV_PRIMITIVETYPE)
        End Sub

        Public Sub AddVertex(ByVal x As Single, ByVal y As Single, ByVal z As Single, ByVal nx As Single, ByVal ny As Single, ByVal nz As Single, ByVal tu As Single, ByVal tv As Single)
            Vertices.Add(New TV_3DVECTOR(x, y, z))
        End Sub

        ''' <summary>Smallest and largest corner of the vertices, in the mesh's own space (position
        ''' and rotation not applied); zero when it has none.</summary>
        Public Sub GetBoundingBox(ByRef retMin As TV_3DVECTOR, ByRef retMax As TV_3DVECTOR)
            retMin = New TV_3DVECTOR
            retMax = New TV_3DVECTOR
            For i As Integer = 0 To Vertices.Count - 1
                Dim v As TV_3DVECTOR = Vertices(i)
                If i = 0 Then retMin = v : retMax = v
                retMin = New TV_3DVECTOR(Math.Min(retMin.x, v.x), Math.Min(retMin.y, v.y), Math.Min(retMin.z, v.z))
                retMax = New TV_3DVECTOR(Math.Max(retMax.x, v.x), Math.Max(retMax.y, v.y), Math.Max(retMax.z, v.z))
            Next
        End Sub

        Public Sub SetPosition(ByVal x As Single, ByVal y As Single, ByVal z As Single)
            Position = New TV_3DVECTOR(x, y, z)
        End Sub

        Public Function GetPosition() As TV_3DVECTOR
            Return Position
        End Function

        Public Sub SetRotation(ByVal x As Single, ByVal y As Single, ByVal z As Single)
            Rotation = New TV_3DVECTOR(x, y, z)
        End Sub

        ''' <summary>Turns by the angle, adding to the current rotation.</summary>
        Public Sub RotateY(ByVal fAngle As Single)
            Rotation.y += fAngle
        End Sub

        Public Function GetRotation() As TV_3DVECTOR
            Return Rotation
        End Function

        Public Sub SetColor(ByVal iColor As Integer)
        End Sub

        Public Sub Enable(ByVal bEnable As Boolean)
        End Sub

        Public Sub CreateSphere(ByVal fRadius As Single, ByVal iSlices As Integer)
        End Sub

        Public Sub AddWall3D(ByVal iTexture As Integer, ByVal x1 As Single, ByVal z1 As Single, ByVal x2 As Single, ByVal z2 As Single, ByVal fHeight As Single, ByVal fDepth As Single, ByVal b1 As Boolean, ByVal b2 As Boolean, ByVal fAltitude As Single, ByVal fTileU As Single, ByVal fTileV As Single)
        End Sub

        Public Sub AddFloor(ByVal iTexture As Integer, ByVal x1 As Single, ByVal z1 As Single, ByVal x2 As Single, ByVal z2 As Single, ByVal fAltitude As Single, ByVal fTileU As Single, ByVal fTileV As Single, ByVal b1 As Boolean)
        End Sub
    End Class

End Namespace
