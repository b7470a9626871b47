' Reads a chunked binary file and can write edited light values back into it in place. LoadWMORoot
' walks the chunk headers and records each known chunk's data offset and size in the WMORoot
' passed by reference. It then calls GetMOHD and GetMOLT, which reopen the file and seek to those
' recorded offsets. Every value read is kept together with the file offset it came from, which is
' how SaveMOLT knows where to overwrite it. LoadWMORoot, or at least the offsets it fills in, must
' therefore come before any Get or Save call.
Option Explicit On
Option Strict Off
Imports System.IO
Friend Module WMOClass
    Public WMORootInfo As WMORoot

    Public Sub LoadWMORoot(ByVal tFile As String, ByRef MyWMORoot As WMORoot)
        Dim FStream As New FileStream(tFile, FileMode.Open, FileAccess.ReadWrite)
        Dim BR As New BinaryReader(FStream)
        Dim BW As New BinaryWriter(FStream)
        Dim ReadByte1 As String
        Dim ReadByte2 As String
        Dim ReadByte3 As String
        Dim ReadByte4 As String
        Dim ReadChunkName As String
        Dim ReadChunkSize As Integer

        ' The Finally closes the stream even if a read throws partway through the scan. GetMOHD
        ' and GetMOLT are called only after the Try block, because they depend on the offsets
        ' gathered here.
        Try
            'scroll past MVER chunk
            FStream.Position = 12
            ' The scan stops once fewer than five bytes remain, so a trailing fragment too short
            ' for a header is never read.
            Do While FStream.Position + 4 < FStream.Length
                ReadByte1 = BR.ReadChar
                ReadByte2 = BR.ReadChar
                ReadByte3 = BR.ReadChar
                ReadByte4 = BR.ReadChar
                ' Chunk names are stored byte-reversed, so the bytes D, H, O, M become "MOHD".
                ' ReadChar decodes one byte per ASCII character.
                ReadChunkName = ReadByte4 & ReadByte3 & ReadByte2 & ReadByte1
                ReadChunkSize = BR.ReadInt32
                Select Case UCase(ReadChunkName)

                    Case "MOHD"
                        MyWMORoot.MOHD.Size = ReadChunkSize
                        ' The recorded Offset is taken after the 8-byte header, so it points at
                        ' the chunk's data rather than its name.
                        MyWMORoot.MOHD.Offset = FStream.Position
                    Case "MOTX"
                        MyWMORoot.MOTX.Size = ReadChunkSize
                        MyWMORoot.MOTX.Offset = FStream.Position
                    Case "MOMT"
                        MyWMORoot.MOMT.Size = ReadChunkSize
                        MyWMORoot.MOMT.Offset = FStream.Position
                    Case "MOGN"
                        MyWMORoot.MOGN.Size = ReadChunkSize
                        MyWMORoot.MOGN.Offset = FStream.Position
                    Case "MOGI"
                        MyWMORoot.MOGI.Size = ReadChunkSize
                        MyWMORoot.MOGI.Offset = FStream.Position
                    Case "MOSB"
                        MyWMORoot.MOSB.Size = ReadChunkSize
                        MyWMORoot.MOSB.Offset = FStream.Position
                    Case "MOPV"
                        MyWMORoot.MOPV.Size = ReadChunkSize
                        MyWMORoot.MOPV.Offset = FStream.Position
                    Case "MOPT"
                        MyWMORoot.MOPT.Size = ReadChunkSize
                        MyWMORoot.MOPT.Offset = FStream.Position
                    Case "MOPR"
                        MyWMORoot.MOPR.Size = ReadChunkSize
                        MyWMORoot.MOPR.Offset = FStream.Position
                    Case "MOVV"
                        MyWMORoot.MOVV.Size = ReadChunkSize
                        MyWMORoot.MOVV.Offset = FStream.Position
                    Case "MOVB"
                        MyWMORoot.MOVB.Size = ReadChunkSize
                        MyWMORoot.MOVB.Offset = FStream.Position
                    Case "MOLT"
                        MyWMORoot.MOLT.Size = ReadChunkSize
                        MyWMORoot.MOLT.Offset = FStream.Position
                    Case "MODS"
                        MyWMORoot.MODS.Size = ReadChunkSize
                        MyWMORoot.MODS.Offset = FStream.Position
                    Case "MODN"
                        MyWMORoot.MODN.Size = ReadChunkSize
                        MyWMORoot.MODN.Offset = FStream.Position
                    Case "MODD"
                        MyWMORoot.MODD.Size = ReadChunkSize
                        MyWMORoot.MODD.Offset = FStream.Position
                    Case "MFOG"
                        MyWMORoot.MFOG.Size = ReadChunkSize
                        MyWMORoot.MFOG.Offset = FStream.Position
                    Case "MCVP"
                        MyWMORoot.MCVP.Size = ReadChunkSize
                        MyWMORoot.MCVP.Offset = FStream.Position

                    ' An unrecognised name only raises a message box. Its data is still skipped
                    ' using the declared size, and the scan carries on.
                    Case Else
                        MsgBox("bad")
                End Select


                ' Skipping by the declared size lands on the next header. For example, a header at
                ' 12 with size 64 has its data at 20, and the next header starts at 84.
                FStream.Position = FStream.Position + ReadChunkSize
            Loop
        Finally
            FStream.Close()
        End Try
        GetMOHD(tFile, MyWMORoot)
        GetMOLT(tFile, MyWMORoot)

    End Sub

    ''' <summary>
    ''' The seven counts open the MOHD chunk, one Int32 each.
    ''' </summary>
    Public Sub GetMOHD(ByVal tFile As String, ByRef MyWMORoot As WMORoot)
        Dim FStream As New FileStream(tFile, FileMode.Open, FileAccess.Read)
        Dim BR As New BinaryReader(FStream)
        ' The seven counts are read one after another starting at the chunk data. Each count keeps
        ' its own offset, so nPortals sits at Offset + 8.
        FStream.Position = MyWMORoot.MOHD.Offset
        With MyWMORoot.MOHD
            .nTextures = ReadIntValue(BR)
            .nGroups = ReadIntValue(BR)
            .nPortals = ReadIntValue(BR)
            .nLights = ReadIntValue(BR)
            .nModels = ReadIntValue(BR)
            .nDoodads = ReadIntValue(BR)
            .nSets = ReadIntValue(BR)
        End With
        FStream.Close()
    End Sub

    ''' <summary>
    ''' Each light is 48 bytes: its colour at +4, stored B, G, R, A, and its position at +8.
    ''' </summary>
    Public Sub GetMOLT(ByVal tFile As String, ByRef MyWMORoot As WMORoot)
        Dim FStream As New FileStream(tFile, FileMode.Open, FileAccess.Read)
        Dim BR As New BinaryReader(FStream)
        ' The light count comes from the chunk size by integer division. A size of 96 sizes the
        ' array to upper bound 1, giving two lights. Leftover bytes are ignored. A size under 48
        ' gives an empty array, so the loop never runs.
        ReDim MyWMORoot.MOLT.Lights(MyWMORoot.MOLT.Size \ 48 - 1)
        For I As Integer = 0 To UBound(MyWMORoot.MOLT.Lights)
            ' Only 16 of each light's 48 bytes are read, so every light needs a fresh seek. For
            ' example, light 1 starts reading at Offset + 52. Its colour bytes B, G, R, A then sit
            ' at +52 to +55, and X, Y, Z at +56, +60 and +64.
            FStream.Position = MyWMORoot.MOLT.Offset + I * 48 + 4
            With MyWMORoot.MOLT.Lights(I)
                .Color.B = ReadByteValue(BR)
                .Color.G = ReadByteValue(BR)
                .Color.R = ReadByteValue(BR)
                .Color.A = ReadByteValue(BR)
                .Position.X = ReadSingleValue(BR)
                .Position.Y = ReadSingleValue(BR)
                .Position.Z = ReadSingleValue(BR)
            End With
        Next
        FStream.Close()
    End Sub

    ''' <summary>
    ''' Writes a light's colour bytes and position back at the offsets GetMOLT read them from.
    ''' </summary>
    Public Sub SaveMOLT(ByVal tFile As String, ByVal MyLight As MOLTlights)
        Dim FStream As New FileStream(tFile, FileMode.Open, FileAccess.ReadWrite)
        Dim BW As New BinaryWriter(FStream)
        ' Each colour byte is written back to the exact offset recorded when it was read, which
        ' leaves the rest of the light's 48 bytes untouched.
        For Each tByte As ByteValue In {MyLight.Color.B, MyLight.Color.G, MyLight.Color.R, MyLight.Color.A}
            FStream.Position = tByte.Offset
            BW.Write(tByte.Value)
        Next
        FStream.Close()
        ' The three position floats go through SaveSingle with their own recorded offsets. Because
        ' those offsets lie just after the colour bytes, the four-byte writes do not overlap.
        SaveSingle(MyLight.Position.X.Value, MyLight.Position.X.Offset, tFile)
        SaveSingle(MyLight.Position.Y.Value, MyLight.Position.Y.Offset, tFile)
        SaveSingle(MyLight.Position.Z.Value, MyLight.Position.Z.Offset, tFile)
    End Sub

    ''' <summary>
    ''' The stream position is captured before the read, so Offset marks where the value starts. The
    ''' read then advances the stream by the value's size, four bytes for Int32 and Single and one
    ''' for a byte.
    ''' </summary>
    Private Function ReadIntValue(ByVal BR As BinaryReader) As IntValue
        ReadIntValue.Offset = BR.BaseStream.Position
        ReadIntValue.Value = BR.ReadInt32
    End Function

    Private Function ReadByteValue(ByVal BR As BinaryReader) As ByteValue
        ReadByteValue.Offset = BR.BaseStream.Position
        ReadByteValue.Value = BR.ReadByte
    End Function

    Private Function ReadSingleValue(ByVal BR As BinaryReader) As SingleValue
        ReadSingleValue.Offset = BR.BaseStream.Position
        ReadSingleValue.Value = BR.ReadSingle
    End Function
End Module
