' Stand-in for TrueVision3D (MTV3D65): the vector and the enum values the viewer uses. No rendering.
Namespace MTV3D65

    Public Structure TV_3DVECTOR
        Public x As Single
        Public y As Single
        Public z As Single

        Public Sub New(ByVal x As Single, ByVal y As Single, ByVal z As Single)
            Me.x = x
            Me.y = y
            Me.z = z
        End Sub
    End Structure

    Public Enum CONST_TV_ANGLE
        TV_ANGLE_DEGREE
    End Enum

    Public Enum CONST_TV_RENDERMODE
        TV_LINE
    End Enum

    Public Enum CONST_TV_PRIMITIVETYPE
        TV_TRIANGLELIST
    End Enum

End Namespace
