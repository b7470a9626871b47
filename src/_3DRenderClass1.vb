''' <summary>
''' Loads a model file into the shared M23D instance for rendering.
''' </summary>
Module _3DRenderClass1
    Public M23D As M2Class
    Public Sub Load3dRenderM2(ByVal FromFile)
        M23D = New M2Class
        M23D.FileLoc = FromFile
        M23D.PopulateM2Data(True, True, True)

    End Sub
    
End Module
