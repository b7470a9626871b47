''' <summary>
''' Keeps one module-level M2Class for particle editing and fills list controls with index numbers
''' from it. LoadMyParticalM2 must run before the list fillers, because they read ParticalM2
''' directly.
''' </summary>
Module PEClass1

    Public ParticalM2 As M2Class

    Public Sub PopulateAnimationList(ByVal AnimationList As ListBox, ByVal tParticalIndex As Integer, ByVal tParmIndex As Integer)
        AnimationList.Items.Clear()

        ' UBound gives the last index, so n animation values list as 0 to n-1.
        For a As Integer = 0 To UBound(ParticalM2.M2File.Particles(tParticalIndex).AnimationBlock(tParmIndex).ValueData)
            AnimationList.Items.Add(a)
        Next a

        AnimationList.SelectedIndex = 0
    End Sub

    Public Sub LoadMyParticalM2(ByVal tFile As String)
        ParticalM2 = New M2Class

        ParticalM2.FileLoc = tFile
        ParticalM2.PopulateM2Data(True, True, False)
    End Sub

    Public Sub PopulateParticalList(ByVal MyCombo As ComboBox)
        MyCombo.Items.Clear()

        For a As Integer = 0 To UBound(ParticalM2.M2File.Particles)
            MyCombo.Items.Add(a)
        Next a

        MyCombo.SelectedIndex = 0
    End Sub

    Public Function ARGBtoHex(ByVal tA As Integer, ByVal tR As Integer, ByVal tG As Integer, ByVal tB As Integer) As String
        ' Each channel is padded to two hex digits, so 255,16,0,10 gives FF10000A.
        ARGBtoHex = Right("00" & Hex(tA), 2) & _
            Right("00" & Hex(tR), 2) & _
            Right("00" & Hex(tG), 2) & _
            Right("00" & Hex(tB), 2)
    End Function

End Module
