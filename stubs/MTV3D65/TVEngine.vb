' Stand-in for TrueVision3D (MTV3D65): the engine and the helper objects the viewer creates. It keeps
' the textures it is given; it draws nothing, and Init3DWindowed always succeeds.
Namespace MTV3D65

    Public Class TVEngine
        Public Sub SetSearchDirectory(ByVal sPath As String)
        End Sub

        Public Sub DisplayFPS(ByVal bShow As Boolean)
        End Sub

        Public Sub SetAngleSystem(ByVal eAngle As CONST_TV_ANGLE)
        End Sub

        Public Function Init3DWindowed(ByVal hWnd As IntPtr) As Boolean
            Return True
        End Function

        Public Sub Clear()
        End Sub

        Public Sub RenderToScreen()
        End Sub
    End Class

    Public Class TVTextureFactory
        ''' <summary>Texture names in load order; LoadTexture returns the new one's index.</summary>
        Public ReadOnly Property Textures As New List(Of String)

        Public Function LoadTexture(ByVal sFile As String, ByVal sName As String) As Integer
            Textures.Add(sName)
            Return Textures.Count - 1
        End Function
    End Class

    Public Class TVScreen2DText
    End Class

    Public Class TVInputEngine
    End Class

    Public Class TVMathLibrary
    End Class

End Namespace
