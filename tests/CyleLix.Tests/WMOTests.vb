''' <summary>
''' Builds a two-light WMO root file and checks it from both forms. WMOInfoFRM lists the header
''' counts and the chunk offsets. WMOfrm edits one light's colour and position and writes back only
''' those bytes.
''' </summary>
Public Class WMOTests
    ''' <summary>
    ''' A WMO root file: MVER, MOHD (counts 1 to 7), MOTX (data at 92) and MOLT (data at 108) with
    ''' two lights, stored B, G, R, A = 10, 20, 30, 40 and 50, 60, 70, 80 at positions 1, 2, 3 and
    ''' 4, 5, 6.
    ''' </summary>
    Private Sub MakeWMO(ByVal FileName As String)
        Dim Header(63) As Byte
        Dim Lights(95) As Byte
        ' The counts are the ints 1 to 7, so the fourth, nLights, is 4.
        For i As Integer = 0 To 6 : BitConverter.GetBytes(i + 1).CopyTo(Header, i * 4) : Next
        For i As Integer = 0 To 1
            ' For light 1 the bytes are 50, 60, 70, 80, read as B, G, R, A, so R is 70; its
            ' position floats are 4, 5, 6.
            For k As Integer = 0 To 3 : Lights(i * 48 + 4 + k) = CByte(10 + 40 * i + 10 * k) : Next
            For k As Integer = 0 To 2 : BitConverter.GetBytes(CSng(1 + 3 * i + k)).CopyTo(Lights, i * 48 + 8 + 4 * k) : Next
        Next
        Dim w As New BinaryWriter(File.Create(FileName))
        ' Each chunk is its reversed ID, a 4-byte length, then the body. MVER takes 12 bytes and
        ' MOHD 72, so MOTX data starts at 92 and MOLT data at 108.
        Dim Chunk As Action(Of String, Byte()) = Sub(Id, Body)
                                                     w.Write(StrReverse(Id).ToCharArray) : w.Write(Body.Length) : w.Write(Body)
                                                 End Sub
        Chunk("MVER", BitConverter.GetBytes(17))
        Chunk("MOHD", Header)
        Chunk("MOTX", New Byte(7) {})
        Chunk("MOLT", Lights)
        w.Close()
    End Sub

    <Fact>
    Sub WMOInfoShowsTheHeaderCountsAndChunksAndTheLightsAreRead()
        Dim FileName As String = Path.Combine(NewGlobalPath(), "two.wmo")
        MakeWMO(FileName)
        Dim f As New WMOInfoFRM
        f.WMOPath.Text = FileName
        f.ShowInfo()
        Assert.Equal("nLights: 4", f.InfoList.Items(3))
        Assert.Contains("MOTX -- Offset 92, Size 8", f.InfoList.Items.Cast(Of String))
        Assert.Equal(2, WMORootInfo.MOLT.Lights.Length)
        Assert.Equal(70, WMORootInfo.MOLT.Lights(1).Color.R.Value)
        ' 108 + 48 for light 1, + 4 to the colour, + 2 for R gives 162.
        Assert.Equal(162, WMORootInfo.MOLT.Lights(1).Color.R.Offset)
        Assert.Equal(80, WMORootInfo.MOLT.Lights(1).Color.A.Value)
        Assert.Equal(5.0F, WMORootInfo.MOLT.Lights(1).Position.Y.Value)
    End Sub

    <Fact>
    Sub WMOLightsSavesAnEditedColourAndPositionInPlace()
        Dim FileName As String = Path.Combine(NewGlobalPath(), "two.wmo")
        MakeWMO(FileName)
        Dim Before() As Byte = File.ReadAllBytes(FileName)
        CloseMessages()
        Dim f As New WMOfrm
        f.Show()
        f.WMOPath.Text = FileName
        f.LoadLights()
        f.LightList.SelectedIndex = 1
        f.RTxt.Text = "99"
        f.ZTxt.Text = "7.5"
        f.SaveBt.PerformClick()
        f.Close()

        Dim Root As New WMORoot
        LoadWMORoot(FileName, Root)
        Assert.Equal(99, Root.MOLT.Lights(1).Color.R.Value)
        Assert.Equal(7.5F, Root.MOLT.Lights(1).Position.Z.Value)
        Dim After() As Byte = File.ReadAllBytes(FileName)
        For i As Integer = 0 To Before.Length - 1
            ' Only byte 162 (R) and bytes 172 to 175 (Z, at 108 + 48 + 16) may differ.
            If i <> 162 AndAlso (i < 172 OrElse i > 175) Then Assert.Equal(Before(i), After(i))
        Next
    End Sub
End Class
