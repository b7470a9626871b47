''' <summary>
''' Reads and writes the first attachment record of a binary file, found through 32-bit offsets
''' stored at header positions 264 and 272. SaveToM2File writes a bone index and an X/Y/Z position
''' into that record, and ReadM2File copies them into four text boxes. Both open the existing file
''' for read-write and close the stream in Finally.
''' </summary>
Module MPClass

    Sub SaveToM2File(ByVal tPath As String, ByVal Bone As Integer, ByVal tX As Single, ByVal tY As Single, _
                              ByVal tZ As Single)

        Dim lAttachmentsOfs As Integer
        Dim lAttachLookupOfs As Integer
        Dim lType As Short = 0
        Dim lUnknown As Integer = 0

        Dim nFile As New System.IO.FileStream(tPath, IO.FileMode.Open, IO.FileAccess.ReadWrite)
        Dim binReader As New System.IO.BinaryReader(nFile)
        Dim binWriter As New System.IO.BinaryWriter(nFile)

        Try
            nFile.Position = 264 ' ofsAttachments
            lAttachmentsOfs = binReader.ReadInt32
            nFile.Position = 272 ' ofsAttachLookup
            lAttachLookupOfs = binReader.ReadInt32

            nFile.Position = lAttachLookupOfs
            ' lType is a Short, so only two zero bytes are written at the start of the lookup
            ' table.
            binWriter.Write(lType)

            nFile.Position = lAttachmentsOfs
            ' The record is a 4-byte field, a 4-byte bone index, then three 4-byte singles;
            ' ReadM2File tests this first field for zero.
            binWriter.Write(lUnknown)
            binWriter.Write(Bone)
            binWriter.Write(tX)
            binWriter.Write(tY)
            binWriter.Write(tZ)
        Finally
            nFile.Close()
        End Try

    End Sub

    Sub ReadM2File(ByVal tPath As String, ByVal tBone As TextBox, ByVal tX As TextBox, ByVal tY As TextBox, ByVal tZ As TextBox)

        Dim lAttachmentsOfs As Integer
        Dim lAttachLookupOfs As Integer
        Dim lType As Integer

        Dim nFile As New System.IO.FileStream(tPath, IO.FileMode.Open, IO.FileAccess.ReadWrite)
        Dim binReader As New System.IO.BinaryReader(nFile)
        Dim binWriter As New System.IO.BinaryWriter(nFile)

        Try
            nFile.Position = 264 ' ofsAttachments
            lAttachmentsOfs = binReader.ReadInt32
            nFile.Position = 272 ' ofsAttachLookup
            lAttachLookupOfs = binReader.ReadInt32
            nFile.Position = lAttachmentsOfs
            lType = binReader.ReadInt32

            ' Any nonzero first field shows "??" in the position boxes but leaves the bone box's
            ' earlier text.
            If lType = 0 Then
                nFile.Position = lAttachmentsOfs + 4
                tBone.Text = CStr(binReader.ReadInt32)
                tX.Text = CStr(binReader.ReadSingle)
                tY.Text = CStr(binReader.ReadSingle)
                tZ.Text = CStr(binReader.ReadSingle)
            Else
                tX.Text = "??"
                tY.Text = "??"
                tZ.Text = "??"
            End If
        Finally
            nFile.Close()
        End Try

    End Sub

End Module
