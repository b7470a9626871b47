''' <summary>
''' Reads a binary model file into the public M2File structure and writes edited values back over
''' the same bytes. PopulateM2Data opens the file and calls GetHeader first. The remaining Get
''' methods then visit each block through the header's count and offset pairs, checking it against
''' the file length with CheckBlock and storing each value with the absolute file position it was
''' read from. SaveM2Data reopens the file, and the Set methods write values back at the header
''' offsets held in M2File without moving or resizing any block, so a save needs an earlier load
''' that filled every array it writes. All methods share one FileStream, with a reader and a writer
''' over it, and set its Position explicitly before each block.
''' </summary>
Public Class M2Class
    ''' <summary>
    ''' Path used by both entry points; neither of them creates the file.
    ''' </summary>
    Private FileLocation As String
    ''' <summary>
    ''' One stream serves both bReader and bWriter, so a Position set for a read also places the
    ''' next write. Each PopulateM2Data or SaveM2Data call opens a new stream and closes it again.
    ''' </summary>
    Private bStream As IO.FileStream
    Private bReader As IO.BinaryReader
    Private bWriter As IO.BinaryWriter
    ''' <summary>
    ''' Loaded model data, public so callers can edit values between a load and a save. Each value
    ''' read is stored with the file offset it came from, but the Set methods find their positions
    ''' from header offsets, not from those stored offsets.
    ''' </summary>
    Public M2File As M2FileData
    ''' <summary>
    ''' Chooses the bone record layout: True gives 112-byte records with an extra Int32 at byte 12,
    ''' False gives 108-byte ones. Both entry points set it True before any block is read or
    ''' written.
    ''' </summary>
    Private BCFile As Boolean
    ''' <summary>
    ''' Must be set before PopulateM2Data or SaveM2Data; the path is only checked when one of them
    ''' calls File.Exists.
    ''' </summary>
    Public Property FileLoc() As String
        Get
            Return FileLocation
        End Get
        Set(ByVal Value As String)
            FileLocation = Value
        End Set
    End Property

    ''' <summary>
    ''' Loads the file into M2File. LoadAnimations controls whether bone animation headers are read,
    ''' LoadAnimationData whether the key data they point to is followed too, and LoadVertices
    ''' whether vertices, bounding vertices and views are read. Particle animation data is always
    ''' loaded, whatever these flags say.
    ''' </summary>
    Public Sub PopulateM2Data(ByVal LoadAnimations As Boolean, ByVal LoadAnimationData As Boolean, ByVal LoadVertices As Boolean)
        ' A missing path returns without reading anything and leaves M2File as it was.
        If IO.File.Exists(FileLocation) Then
            ' Opened with read-write access even for loading, so a read-only or locked file makes
            ' this constructor throw before the Try is entered.
            bStream = New IO.FileStream(FileLocation, IO.FileMode.Open, IO.FileAccess.ReadWrite)
            bReader = New IO.BinaryReader(bStream)
            bWriter = New IO.BinaryWriter(bStream)
            ' The Finally closes the stream whether loading completes or a CheckBlock or read
            ' throws. The exception still reaches the caller, and M2File may then be only partly
            ' filled.
            Try
                BCFile = True
                ' The header must come first, because every later Get takes its count and offset
                ' from M2File.Header.
                GetHeader()
                GetBones(LoadAnimations, LoadAnimationData)
                GetAnimation()
                GetParticles()
                GetBlockC()
                GetBlockD()
                GetBlockF()
                GetAttachments()
                GetAttachmentLookup()
                ' In a single-line If, every statement after Then that is joined by colons is
                ' conditional, so all three calls are skipped when LoadVertices is False.
                If LoadVertices Then GetVertices() : GetBounding() : GetViews()
            Finally
                ' Closing the FileStream releases the handle that bReader and bWriter use; neither
                ' of them is disposed separately.
                bStream.Close()
            End Try
        Else
            'Error, file not found.
        End If
    End Sub

    ''' <summary>
    ''' Writes the values in M2File back over the bytes they were read from. The header, BlockF and
    ''' the model name are not written, so the counts and offsets on disk stay as loaded. Each Set
    ''' method loops over the counts in M2File.Header, so every array it writes must hold at least
    ''' that many elements. The flags should ask for no more than the load read, because unread
    ''' animation blocks and vertices hold default values, and those would be written instead.
    ''' </summary>
    Public Sub SaveM2Data(ByVal SaveAnimations As Boolean, ByVal SaveAnimationData As Boolean, ByVal SaveVertices As Boolean)
        'Save Each Item to the file, Re-Write everything.
        If IO.File.Exists(FileLocation) Then
            ' FileMode.Open neither creates nor truncates, so every byte outside the blocks
            ' written here keeps its old contents.
            bStream = New IO.FileStream(FileLocation, IO.FileMode.Open, IO.FileAccess.ReadWrite)
            bReader = New IO.BinaryReader(bStream)
            bWriter = New IO.BinaryWriter(bStream)
            ' Finally closes the stream, which pushes the written bytes to the file, even if a
            ' write throws part way; blocks written before the failure stay changed.
            Try
                BCFile = True
                SetAnimation()
                SetParticles()
                SetBlockC()
                SetBlockD()
                SetAttachments()
                SetAttachmentLookup()
                ' Bones are written last. Each Set method seeks from header offsets by itself, so
                ' the order only decides which blocks are already written if a later one throws.
                SetBones(SaveAnimations, SaveAnimationData)
                ' As in loading, all three colon-joined calls depend on SaveVertices. They need
                ' Vertices, Bounding and Views filled by a load made with LoadVertices set.
                If SaveVertices Then SetVertices() : SetBounding() : SetViews()
            Finally
                bStream.Close()
            End Try
        Else
            'Error File doesn't exist
        End If
    End Sub

    ''' <summary>
    ''' Throws InvalidDataException unless Count elements of ElementSize bytes fit between Offset
    ''' and the end of the file. Dividing the remaining length, rather than multiplying Count, keeps
    ''' the test free of overflow. With a 1000-byte file, Offset 900 and size 48, (1000 - 900) \ 48
    ''' = 2, so Count 2 passes and Count 3 throws.
    ''' </summary>
    Private Sub CheckBlock(ByVal Offset As Long, ByVal Count As Long, ByVal ElementSize As Long)
        ' A zero count passes with any offset, so an empty block may point anywhere.
        If Count = 0 Then Return
        ' Negative counts and offsets fail here; header fields read with ReadInt32 come out
        ' negative when their top bit is set.
        If Count < 0 OrElse Offset < 0 OrElse Offset > bStream.Length OrElse Count > (bStream.Length - Offset) \ ElementSize Then
            Throw New IO.InvalidDataException("Block at offset " & Offset & " with " & Count & " entries lies outside the file.")
        End If
    End Sub

    ''' <summary>
    ''' Reads nAttachLookup consecutive Int16 entries, starting at ofsAttachLookup.
    ''' </summary>
    Private Sub GetAttachmentLookup()
        CheckBlock(M2File.Header.ofsAttachLookup.Value, M2File.Header.nAttachLookup.Value, 2)
        ' With a count of zero, CheckBlock passes and this ReDim to -1 creates an empty array, so
        ' the loop below does not run.
        ReDim M2File.AttachmentLookup(M2File.Header.nAttachLookup.Value - 1)

        Dim StartPosition As Integer

        StartPosition = M2File.Header.ofsAttachLookup.Value
        bStream.Position = StartPosition


        For i As Integer = 0 To M2File.Header.nAttachLookup.Value - 1

            ' There is no seek per entry: each ReadInt16 moves Position on by 2, so entry i sits
            ' at ofsAttachLookup + 2 * i.
            M2File.AttachmentLookup(i).Offset = bStream.Position
            M2File.AttachmentLookup(i).Value = bReader.ReadInt16

        Next
    End Sub

    ''' <summary>
    ''' Writes the lookup back in the same order and width that GetAttachmentLookup read it. The
    ''' header count, not the array length, decides how many entries are written.
    ''' </summary>
    Private Sub SetAttachmentLookup()
        Dim StartPosition As Integer

        StartPosition = M2File.Header.ofsAttachLookup.Value
        bStream.Position = StartPosition


        For i As Integer = 0 To M2File.Header.nAttachLookup.Value - 1

            ' Narrowing to Int16 before the write makes BinaryWriter emit exactly two bytes,
            ' because the Write overload follows the declared type of tInt.
            Dim tInt As Int16
            tInt = M2File.AttachmentLookup(i).Value
            bWriter.Write(tInt)

        Next
    End Sub

    ''' <summary>
    ''' Reads the attachment records, 48 bytes each. Only the first 20 bytes of each record are
    ''' read: Id, Bone and a three-float position. Bytes 20 to 47 are skipped, and SetAttachments
    ''' leaves them as they are on disk.
    ''' </summary>
    Private Sub GetAttachments()
        CheckBlock(M2File.Header.ofsAttachments.Value, M2File.Header.nAttachments.Value, 48)
        ' ReDim Preserve keeps existing elements up to the new size, and the loop then overwrites
        ' the fields of each kept element.
        ReDim Preserve M2File.Attachments(M2File.Header.nAttachments.Value - 1)

        Dim StartPosition As Integer
        Dim ELength As Integer
        Dim ELoc As Integer

        StartPosition = M2File.Header.ofsAttachments.Value
        bStream.Position = StartPosition

        ELength = 48
        For i As Integer = 0 To M2File.Header.nAttachments.Value - 1
            ' Each record starts at a fixed stride: with ofsAttachments 2000, record 3 begins at
            ' 2000 + 48 * 3 = 2144, and its position floats begin at 2152.
            ELoc = StartPosition + (ELength * i)

            bStream.Position = (ELoc + 0)
            M2File.Attachments(i).Id.Offset = bStream.Position
            M2File.Attachments(i).Id.Value = bReader.ReadUInt32

            bStream.Position = (ELoc + 4)
            M2File.Attachments(i).Bone.Offset = bStream.Position
            M2File.Attachments(i).Bone.Value = bReader.ReadUInt32

            bStream.Position = (ELoc + 8)
            ' The Position array is rebuilt for each record, dropping its earlier contents; its
            ' three floats are read back to back from byte 8.
            ReDim M2File.Attachments(i).Position(2)
            For j As Integer = 0 To 2
                M2File.Attachments(i).Position(j).Offset = bStream.Position
                M2File.Attachments(i).Position(j).Value = bReader.ReadSingle
            Next

        Next
    End Sub

    ''' <summary>
    ''' Mirrors GetAttachments field by field, at the same record offsets.
    ''' </summary>
    Private Sub SetAttachments()
        Dim StartPosition As Integer
        Dim ELength As Integer
        Dim ELoc As Integer

        StartPosition = M2File.Header.ofsAttachments.Value
        bStream.Position = StartPosition

        ELength = 48
        For i As Integer = 0 To M2File.Header.nAttachments.Value - 1
            ELoc = StartPosition + (ELength * i)

            bStream.Position = (ELoc + 0)
            ' UInt32 keeps the four-byte unsigned width that ReadUInt32 used, for both Id and
            ' Bone.
            Dim tInt As UInt32
            tInt = M2File.Attachments(i).Id.Value
            bWriter.Write(tInt)

            bStream.Position = (ELoc + 4)
            tInt = M2File.Attachments(i).Bone.Value
            bWriter.Write(tInt)


            bStream.Position = (ELoc + 8)
            Dim tVal As Single
            For j As Integer = 0 To 2
                tVal = M2File.Attachments(i).Position(j).Value
                bWriter.Write(tVal)
            Next

        Next
    End Sub

    ''' <summary>
    ''' Reads BlockF as nF consecutive Int16 values from ofsF. SaveM2Data has no step for it, so
    ''' edits to it are not written back.
    ''' </summary>
    Private Sub GetBlockF()
        CheckBlock(M2File.Header.ofsF.Value, M2File.Header.nF.Value, 2)
        ReDim M2File.BlockF(M2File.Header.nF.Value - 1)

        Dim StartPosition As Integer

        StartPosition = M2File.Header.ofsF.Value
        bStream.Position = StartPosition


        For i As Integer = 0 To M2File.Header.nF.Value - 1

            M2File.BlockF(i).Offset = bStream.Position
            M2File.BlockF(i).Value = bReader.ReadInt16

        Next
    End Sub


    ''' <summary>
    ''' Reads the fixed header from byte 0 strictly in file order, with no seeks, so each field's
    ''' Offset is simply the running position. Adding, removing or reordering a field shifts every
    ''' field after it. The method ends by reading the model name from the offset the header gave.
    ''' </summary>
    Private Sub GetHeader()
        bStream.Position = 0


        M2File.Header.tFileTag.Offset = bStream.Position
        ' Read as characters through the reader's encoding, not as raw bytes.
        M2File.Header.tFileTag.Value = bReader.ReadChars(4)


        M2File.Header.Version.Offset = bStream.Position
        ' The four bytes are joined as decimal text, not combined into a number: bytes 2, 1, 0, 0
        ' become the string "2100". The operands of & are evaluated left to right, so file order
        ' is kept.
        M2File.Header.Version.Value = bReader.ReadByte & bReader.ReadByte & bReader.ReadByte & bReader.ReadByte

        M2File.Header.ModelNameLength.Offset = bStream.Position
        ' Length and offset of the model name, used at the end of this method.
        M2File.Header.ModelNameLength.Value = bReader.ReadInt32

        M2File.Header.ModelNameOffset.Offset = bStream.Position
        M2File.Header.ModelNameOffset.Value = bReader.ReadInt32


        M2File.Header.ModelType.Offset = bStream.Position
        M2File.Header.ModelType.Value = bReader.ReadInt32


        M2File.Header.nGlobalSequences.Offset = bStream.Position
        M2File.Header.nGlobalSequences.Value = bReader.ReadInt32


        M2File.Header.ofsGlobalSequences.Offset = bStream.Position
        M2File.Header.ofsGlobalSequences.Value = bReader.ReadInt32


        M2File.Header.nAnimations.Offset = bStream.Position
        M2File.Header.nAnimations.Value = bReader.ReadInt32


        M2File.Header.ofsAnimations.Offset = bStream.Position
        M2File.Header.ofsAnimations.Value = bReader.ReadInt32

        M2File.Header.nC.Offset = bStream.Position
        M2File.Header.nC.Value = bReader.ReadInt32


        M2File.Header.ofsC.Offset = bStream.Position
        M2File.Header.ofsC.Value = bReader.ReadInt32


        M2File.Header.nD.Offset = bStream.Position
        M2File.Header.nD.Value = bReader.ReadInt32


        M2File.Header.ofsD.Offset = bStream.Position
        M2File.Header.ofsD.Value = bReader.ReadInt32


        M2File.Header.nBones.Offset = bStream.Position
        M2File.Header.nBones.Value = bReader.ReadInt32


        M2File.Header.ofsBones.Offset = bStream.Position
        M2File.Header.ofsBones.Value = bReader.ReadInt32

        M2File.Header.nF.Offset = bStream.Position
        M2File.Header.nF.Value = bReader.ReadInt32


        M2File.Header.ofsF.Offset = bStream.Position
        M2File.Header.ofsF.Value = bReader.ReadInt32


        M2File.Header.nVertices.Offset = bStream.Position
        M2File.Header.nVertices.Value = bReader.ReadInt32


        M2File.Header.ofsVertices.Offset = bStream.Position
        M2File.Header.ofsVertices.Value = bReader.ReadInt32

        M2File.Header.nViews.Offset = bStream.Position
        M2File.Header.nViews.Value = bReader.ReadInt32

        M2File.Header.ofsViews.Offset = bStream.Position
        M2File.Header.ofsViews.Value = bReader.ReadInt32

        M2File.Header.nColors.Offset = bStream.Position
        M2File.Header.nColors.Value = bReader.ReadInt32

        M2File.Header.ofsColors.Offset = bStream.Position
        M2File.Header.ofsColors.Value = bReader.ReadInt32

        M2File.Header.nTextures.Offset = bStream.Position
        M2File.Header.nTextures.Value = bReader.ReadInt32

        M2File.Header.ofsTextures.Offset = bStream.Position
        M2File.Header.ofsTextures.Value = bReader.ReadInt32

        M2File.Header.nTransparency.Offset = bStream.Position
        M2File.Header.nTransparency.Value = bReader.ReadInt32

        M2File.Header.ofsTransparency.Offset = bStream.Position
        M2File.Header.ofsTransparency.Value = bReader.ReadInt32

        M2File.Header.nI.Offset = bStream.Position
        M2File.Header.nI.Value = bReader.ReadInt32

        M2File.Header.ofsI.Offset = bStream.Position
        M2File.Header.ofsI.Value = bReader.ReadInt32

        M2File.Header.nTexAnims.Offset = bStream.Position
        M2File.Header.nTexAnims.Value = bReader.ReadInt32

        M2File.Header.ofsTexAnims.Offset = bStream.Position
        M2File.Header.ofsTexAnims.Value = bReader.ReadInt32

        M2File.Header.nTexReplace.Offset = bStream.Position
        M2File.Header.nTexReplace.Value = bReader.ReadInt32

        M2File.Header.ofsTexReplace.Offset = bStream.Position
        M2File.Header.ofsTexReplace.Value = bReader.ReadInt32

        M2File.Header.nRenderFlags.Offset = bStream.Position
        M2File.Header.nRenderFlags.Value = bReader.ReadInt32

        M2File.Header.ofsRenderFlags.Offset = bStream.Position
        M2File.Header.ofsRenderFlags.Value = bReader.ReadInt32

        M2File.Header.nY.Offset = bStream.Position
        M2File.Header.nY.Value = bReader.ReadInt32

        M2File.Header.ofsY.Offset = bStream.Position
        M2File.Header.ofsY.Value = bReader.ReadInt32

        M2File.Header.nTexLookup.Offset = bStream.Position
        M2File.Header.nTexLookup.Value = bReader.ReadInt32

        M2File.Header.ofsTexLookup.Offset = bStream.Position
        M2File.Header.ofsTexLookup.Value = bReader.ReadInt32

        M2File.Header.nTexUnits.Offset = bStream.Position
        M2File.Header.nTexUnits.Value = bReader.ReadInt32

        M2File.Header.ofsTexUnits.Offset = bStream.Position
        M2File.Header.ofsTexUnits.Value = bReader.ReadInt32

        M2File.Header.nTransLookup.Offset = bStream.Position
        M2File.Header.nTransLookup.Value = bReader.ReadInt32

        M2File.Header.ofsTransLookup.Offset = bStream.Position
        M2File.Header.ofsTransLookup.Value = bReader.ReadInt32

        M2File.Header.nTexAnimLookup.Offset = bStream.Position
        M2File.Header.nTexAnimLookup.Value = bReader.ReadInt32

        M2File.Header.ofsTexAnimLookup.Offset = bStream.Position
        M2File.Header.ofsTexAnimLookup.Value = bReader.ReadInt32

        ' Fourteen Single values sit between the TexAnimLookup pair and the bounding triangle
        ' pair; the loop stores them in elements 1 to 14.
        ReDim M2File.Header.RandomFloats(14)

        For i As Integer = 1 To 14
            M2File.Header.RandomFloats(i).Offset = bStream.Position
            M2File.Header.RandomFloats(i).Value = bReader.ReadSingle
        Next
        M2File.Header.nBoundingTriangles.Offset = bStream.Position
        M2File.Header.nBoundingTriangles.Value = bReader.ReadInt32

        M2File.Header.ofsBoundingTriangles.Offset = bStream.Position
        M2File.Header.ofsBoundingTriangles.Value = bReader.ReadInt32


        M2File.Header.nBoundingVertices.Offset = bStream.Position
        M2File.Header.nBoundingVertices.Value = bReader.ReadInt32


        M2File.Header.ofsBoundingVertices.Offset = bStream.Position
        M2File.Header.ofsBoundingVertices.Value = bReader.ReadInt32


        M2File.Header.nBoundingNormals.Offset = bStream.Position
        M2File.Header.nBoundingNormals.Value = bReader.ReadInt32


        M2File.Header.ofsBoundingNormals.Offset = bStream.Position
        M2File.Header.ofsBoundingNormals.Value = bReader.ReadInt32


        M2File.Header.nAttachments.Offset = bStream.Position
        M2File.Header.nAttachments.Value = bReader.ReadInt32

        M2File.Header.ofsAttachments.Offset = bStream.Position
        M2File.Header.ofsAttachments.Value = bReader.ReadInt32


        M2File.Header.nAttachLookup.Offset = bStream.Position
        M2File.Header.nAttachLookup.Value = bReader.ReadInt32


        M2File.Header.ofsAttachLookup.Offset = bStream.Position
        M2File.Header.ofsAttachLookup.Value = bReader.ReadInt32


        ' A second attachment count and offset pair. It is read so that the fields after it land
        ' at the right positions, and nothing here follows it.
        M2File.Header.nAttachments_2.Offset = bStream.Position
        M2File.Header.nAttachments_2.Value = bReader.ReadInt32

        M2File.Header.ofsAttachments_2.Offset = bStream.Position
        M2File.Header.ofsAttachments_2.Value = bReader.ReadInt32

        M2File.Header.nLights.Offset = bStream.Position
        M2File.Header.nLights.Value = bReader.ReadInt32


        M2File.Header.ofsLights.Offset = bStream.Position
        M2File.Header.ofsLights.Value = bReader.ReadInt32


        M2File.Header.nCameras.Offset = bStream.Position
        M2File.Header.nCameras.Value = bReader.ReadInt32


        M2File.Header.ofsCameras.Offset = bStream.Position
        M2File.Header.ofsCameras.Value = bReader.ReadInt32

        M2File.Header.nCameraLookup.Offset = bStream.Position
        M2File.Header.nCameraLookup.Value = bReader.ReadInt32

        M2File.Header.ofsCameraLookup.Offset = bStream.Position
        M2File.Header.ofsCameraLookup.Value = bReader.ReadInt32

        M2File.Header.nRibbonEmitters.Offset = bStream.Position
        M2File.Header.nRibbonEmitters.Value = bReader.ReadInt32

        M2File.Header.ofsRibbonEmitters.Offset = bStream.Position
        M2File.Header.ofsRibbonEmitters.Value = bReader.ReadInt32

        M2File.Header.nParticleEmitters.Offset = bStream.Position
        M2File.Header.nParticleEmitters.Value = bReader.ReadInt32

        M2File.Header.ofsParticleEmitters.Offset = bStream.Position
        M2File.Header.ofsParticleEmitters.Value = bReader.ReadInt32

        ' Checks ModelNameLength - 1 one-byte elements at ModelNameOffset, with CLng making the
        ' subtraction run in Long. A length of 1 gives a count of 0, which passes and yields an
        ' empty name; a length of 0 gives -1 and throws.
        CheckBlock(M2File.Header.ModelNameOffset.Value, CLng(M2File.Header.ModelNameLength.Value) - 1, 1)
        bStream.Position = M2File.Header.ModelNameOffset.Value
        ' Reads one character fewer than ModelNameLength, so the last counted byte is left out.
        M2File.InternalName = bReader.ReadChars(M2File.Header.ModelNameLength.Value - 1)

    End Sub

    ''' <summary>
    ''' Reads nD entries of four bytes from ofsD, each an Index and a Flag read as Int16, back to
    ''' back.
    ''' </summary>
    Private Sub GetBlockD()
        CheckBlock(M2File.Header.ofsD.Value, M2File.Header.nD.Value, 4)
        ReDim M2File.BlockD(M2File.Header.nD.Value - 1)

        Dim StartPosition As Integer

        StartPosition = M2File.Header.ofsD.Value
        bStream.Position = StartPosition

        For i As Integer = 0 To M2File.Header.nD.Value - 1


            M2File.BlockD(i).Index.Offset = bStream.Position
            M2File.BlockD(i).Index.Value = bReader.ReadInt16


            M2File.BlockD(i).Flag.Offset = bStream.Position
            M2File.BlockD(i).Flag.Value = bReader.ReadInt16

        Next
    End Sub

    ''' <summary>
    ''' Writes BlockD back as Index then Flag for each entry, four bytes each, matching GetBlockD.
    ''' </summary>
    Private Sub SetBlockD()
        Dim StartPosition As Integer
        StartPosition = M2File.Header.ofsD.Value
        bStream.Position = StartPosition

        For i As Integer = 0 To M2File.Header.nD.Value - 1

            Dim tInt As Int16
            tInt = M2File.BlockD(i).Index.Value
            bWriter.Write(tInt)

            tInt = M2File.BlockD(i).Flag.Value
            bWriter.Write(tInt)


        Next
    End Sub

    ''' <summary>
    ''' Reads nC consecutive Int16 values from ofsC.
    ''' </summary>
    Private Sub GetBlockC()
        CheckBlock(M2File.Header.ofsC.Value, M2File.Header.nC.Value, 2)
        ReDim M2File.BlockC(M2File.Header.nC.Value - 1)

        Dim StartPosition As Integer

        StartPosition = M2File.Header.ofsC.Value
        bStream.Position = StartPosition


        For i As Integer = 0 To M2File.Header.nC.Value - 1

            M2File.BlockC(i).Offset = bStream.Position
            M2File.BlockC(i).Value = bReader.ReadInt16

        Next
    End Sub

    ''' <summary>
    ''' Reads nBoundingVertices points of three Singles, 12 bytes each, into a two-dimensional array
    ''' indexed by point and axis. Only the vertex block is read; the header's triangle and normal
    ''' pairs are not followed.
    ''' </summary>
    Private Sub GetBounding()
        CheckBlock(M2File.Header.ofsBoundingVertices.Value, M2File.Header.nBoundingVertices.Value, 12)
        ' An upper bound of 2 gives three columns; a zero count gives bounds (-1, 2), which is an
        ' empty array.
        ReDim M2File.Bounding(M2File.Header.nBoundingVertices.Value - 1, 2)
        Dim StartPosition As Integer

        StartPosition = M2File.Header.ofsBoundingVertices.Value
        bStream.Position = StartPosition

        For i As Integer = 0 To M2File.Header.nBoundingVertices.Value - 1
            For x As Integer = 0 To 2

                M2File.Bounding(i, x).Offset = bStream.Position
                M2File.Bounding(i, x).Value = bReader.ReadSingle

            Next

        Next
    End Sub

    ''' <summary>
    ''' Writes the points row by row, x then y then z, in the order GetBounding read them.
    ''' </summary>
    Private Sub SetBounding()
        Dim StartPosition As Integer
        StartPosition = M2File.Header.ofsBoundingVertices.Value
        bStream.Position = StartPosition

        For i As Integer = 0 To M2File.Header.nBoundingVertices.Value - 1
            For x As Integer = 0 To 2
                Dim tFloat As Single
                tFloat = M2File.Bounding(i, x).Value
                bWriter.Write(tFloat)
            Next

        Next
    End Sub

    ''' <summary>
    ''' Writes nC Int16 values back from ofsC.
    ''' </summary>
    Private Sub SetBlockC()
        Dim StartPosition As Integer
        StartPosition = M2File.Header.ofsC.Value
        bStream.Position = StartPosition


        For i As Integer = 0 To M2File.Header.nC.Value - 1
            Dim tInt As Int16
            tInt = M2File.BlockC(i).Value
            bWriter.Write(tInt)

        Next
    End Sub

    ''' <summary>
    ''' Reads each bone record at ofsBones + stride * i. Index, Flags, ParentBoneID and Geoid fill
    ''' bytes 0 to 11; with BCFile an extra Int32 follows at 12 and moves every later field 4 bytes
    ''' on. The three animation headers are 28 bytes each, at 12, 40 and 68 (12 + 28 = 40, 40 + 28 =
    ''' 68). The pivot fills bytes 96 to 107, giving 108 bytes, or 112 with the extra field.
    ''' </summary>
    Private Sub GetBones(ByVal LoadAnimations As Boolean, ByVal LoadAnimationData As Boolean)
        Dim StartPosition As Integer
        Dim ELength As Integer
        Dim ELoc As Integer

        If BCFile = True Then
            ELength = 112
        Else
            ELength = 108
        End If

        ' The stride must be chosen before this check, because a 112-byte stride fits fewer
        ' records into the same file length.
        CheckBlock(M2File.Header.ofsBones.Value, M2File.Header.nBones.Value, ELength)
        ReDim M2File.Bones(M2File.Header.nBones.Value - 1)


        StartPosition = M2File.Header.ofsBones.Value
        bStream.Position = StartPosition


        For i As Integer = 0 To M2File.Header.nBones.Value - 1
            ' With BCFile set, ofsBones 1000 and bone 2 give ELoc 1000 + 112 * 2 = 1224. After the
            ' shift below, the first animation header is read at 1228 + 12 = 1240 and the pivot at
            ' 1228 + 96 = 1324.
            ELoc = StartPosition + (ELength * i)
            bStream.Position = (ELoc + 0)
            M2File.Bones(i).Index.Offset = bStream.Position
            M2File.Bones(i).Index.Value = bReader.ReadInt32

            bStream.Position = (ELoc + 4)
            M2File.Bones(i).Flags.Offset = bStream.Position
            M2File.Bones(i).Flags.Value = bReader.ReadInt32

            bStream.Position = (ELoc + 8)
            M2File.Bones(i).ParentBoneID.Offset = bStream.Position
            M2File.Bones(i).ParentBoneID.Value = bReader.ReadInt16

            bStream.Position = (ELoc + 10)
            M2File.Bones(i).Geoid.Offset = bStream.Position
            M2File.Bones(i).Geoid.Value = bReader.ReadInt16

            If BCFile = True Then
                bStream.Position = (ELoc + 12)
                M2File.Bones(i).Unknown.Offset = bStream.Position
                M2File.Bones(i).Unknown.Value = bReader.ReadInt32
                ' Shifting ELoc once, instead of every later offset, lets both layouts share the
                ' offset constants below.
                ELoc += 4
            End If

            ' With LoadAnimations False the three blocks keep their default values. The pivot is
            ' still read because its position is set explicitly.
            If LoadAnimations Then
                bStream.Position = (ELoc + 12)
                ' The first and third blocks hold three floats per key and the second holds four.
                ' Each call here is preceded by an explicit seek, so it does not depend on where
                ' GetAnimationData leaves Position.
                M2File.Bones(i).AnimationBlock1 = GetAnimationData(3, LoadAnimationData)

                bStream.Position = (ELoc + 40)
                M2File.Bones(i).AnimationBlock2 = GetAnimationData(4, LoadAnimationData)


                bStream.Position = (ELoc + 68)
                M2File.Bones(i).AnimationBlock3 = GetAnimationData(3, LoadAnimationData)
            End If

            bStream.Position = (ELoc + 96)
            ' The pivot is three Singles, read back to back.
            ReDim M2File.Bones(i).PivotPoint(2)
            For x As Integer = 0 To 2
                M2File.Bones(i).PivotPoint(x).Offset = bStream.Position
                M2File.Bones(i).PivotPoint(x).Value = bReader.ReadSingle

            Next

        Next
    End Sub

    ''' <summary>
    ''' Writes each bone at the positions GetBones read from, using the same BCFile stride and
    ''' 4-byte shift. Its fields and conditions mirror GetBones one for one.
    ''' </summary>
    Private Sub SetBones(ByVal SaveAnimations As Boolean, ByVal SaveAnimationData As Boolean)


        Dim StartPosition As Integer
        Dim ELength As Integer
        Dim ELoc As Integer

        If BCFile = True Then
            ELength = 112
        Else
            ELength = 108
        End If


        StartPosition = M2File.Header.ofsBones.Value
        bStream.Position = StartPosition


        For i As Integer = 0 To M2File.Header.nBones.Value - 1
            ELoc = StartPosition + (ELength * i)
            bStream.Position = (ELoc + 0)
            Dim tInt As Int32
            Dim tFloat As Single
            Dim tInt16 As Int16
            tInt = M2File.Bones(i).Index.Value
            bWriter.Write(tInt)

            bStream.Position = (ELoc + 4)
            tInt = M2File.Bones(i).Flags.Value
            bWriter.Write(tInt)

            bStream.Position = (ELoc + 8)
            tInt16 = M2File.Bones(i).ParentBoneID.Value
            bWriter.Write(tInt16)

            bStream.Position = (ELoc + 10)
            tInt16 = M2File.Bones(i).Geoid.Value
            bWriter.Write(tInt16)

            If BCFile = True Then
                bStream.Position = (ELoc + 12)
                tInt = M2File.Bones(i).Unknown.Value
                bWriter.Write(tInt)

                ' The same shift as in GetBones, so the animation headers and the pivot land where
                ' they were read.
                ELoc += 4
            End If

            ' Writes the animation headers, and with SaveAnimationData their float values, from
            ' the blocks held in M2File. Those blocks must have been loaded, because unloaded
            ' blocks hold default values.
            If SaveAnimations Then
                bStream.Position = (ELoc + 12)
                SetAnimationData(M2File.Bones(i).AnimationBlock1, SaveAnimationData)

                bStream.Position = (ELoc + 40)
                SetAnimationData(M2File.Bones(i).AnimationBlock2, SaveAnimationData)


                bStream.Position = (ELoc + 68)
                SetAnimationData(M2File.Bones(i).AnimationBlock3, SaveAnimationData)
            End If

            bStream.Position = (ELoc + 96)
            For x As Integer = 0 To 2
                tFloat = M2File.Bones(i).PivotPoint(x).Value
                bWriter.Write(tFloat)
            Next

        Next
    End Sub

    ''' <summary>
    ''' Reads nVertices records of 48 bytes: position at 0 (three Singles), four weight bytes at 12,
    ''' four bone index bytes at 16, normal at 20 (three Singles), texture coordinates at 32 (two
    ''' Singles) and two more Singles at 40.
    ''' </summary>
    Private Sub GetVertices()
        CheckBlock(M2File.Header.ofsVertices.Value, M2File.Header.nVertices.Value, 48)
        ReDim Preserve M2File.Vertices(M2File.Header.nVertices.Value - 1)

        Dim StartPosition As Integer
        Dim ELength As Integer
        Dim ELoc As Integer

        StartPosition = M2File.Header.ofsVertices.Value
        bStream.Position = StartPosition

        ELength = 48
        For i As Integer = 0 To M2File.Header.nVertices.Value - 1
            ' Each field group seeks to ELoc plus its own fixed offset, so the groups do not
            ' depend on the lengths of those before them.
            ELoc = StartPosition + (ELength * i)

            bStream.Position = (ELoc + 0)
            ReDim M2File.Vertices(i).Position(2)
            For j As Integer = 0 To 2
                M2File.Vertices(i).Position(j).Offset = bStream.Position
                M2File.Vertices(i).Position(j).Value = bReader.ReadSingle
            Next

            bStream.Position = (ELoc + 12)
            ReDim M2File.Vertices(i).BoneWeights(3)
            For j As Integer = 0 To 3
                M2File.Vertices(i).BoneWeights(j).Offset = bStream.Position
                M2File.Vertices(i).BoneWeights(j).Value = bReader.ReadByte

            Next

            bStream.Position = (ELoc + 16)
            ReDim M2File.Vertices(i).BoneIndices(3)
            For j As Integer = 0 To 3
                M2File.Vertices(i).BoneIndices(j).Offset = bStream.Position
                M2File.Vertices(i).BoneIndices(j).Value = bReader.ReadByte
            Next


            bStream.Position = (ELoc + 20)
            ReDim M2File.Vertices(i).NormalVector(2)
            For j As Integer = 0 To 2
                M2File.Vertices(i).NormalVector(j).Offset = bStream.Position
                M2File.Vertices(i).NormalVector(j).Value = bReader.ReadSingle
            Next


            bStream.Position = (ELoc + 32)
            ReDim M2File.Vertices(i).TextureCoordinates(1)
            For j As Integer = 0 To 1
                M2File.Vertices(i).TextureCoordinates(j).Offset = bStream.Position
                M2File.Vertices(i).TextureCoordinates(j).Value = bReader.ReadSingle
            Next

            bStream.Position = (ELoc + 40)
            ' The array is sized with an upper bound of 2; the loop below fills elements 0 and 1
            ' from bytes 40 to 47.
            ReDim M2File.Vertices(i).Unknown(2)
            For j As Integer = 0 To 1
                M2File.Vertices(i).Unknown(j).Offset = bStream.Position
                M2File.Vertices(i).Unknown(j).Value = bReader.ReadSingle
            Next

        Next
    End Sub

    ''' <summary>
    ''' Writes every vertex field back at the offsets GetVertices used. Weights and indices go out
    ''' as single bytes through the Byte variable.
    ''' </summary>
    Private Sub SetVertices()


        Dim StartPosition As Integer
        Dim ELength As Integer
        Dim ELoc As Integer

        StartPosition = M2File.Header.ofsVertices.Value
        bStream.Position = StartPosition

        ELength = 48
        For i As Integer = 0 To M2File.Header.nVertices.Value - 1
            ELoc = StartPosition + (ELength * i)

            bStream.Position = (ELoc + 0)
            Dim tFloat As Single
            Dim TByte As Byte
            For j As Integer = 0 To 2
                tFloat = M2File.Vertices(i).Position(j).Value
                bWriter.Write(tFloat)

            Next

            bStream.Position = (ELoc + 12)
            For j As Integer = 0 To 3
                TByte = M2File.Vertices(i).BoneWeights(j).Value
                bWriter.Write(TByte)
            Next

            bStream.Position = (ELoc + 16)
            For j As Integer = 0 To 3

                TByte = M2File.Vertices(i).BoneIndices(j).Value
                bWriter.Write(TByte)

            Next


            bStream.Position = (ELoc + 20)
            For j As Integer = 0 To 2
                tFloat = M2File.Vertices(i).NormalVector(j).Value
                bWriter.Write(tFloat)
            Next


            bStream.Position = (ELoc + 32)
            For j As Integer = 0 To 1
                tFloat = M2File.Vertices(i).TextureCoordinates(j).Value
                bWriter.Write(tFloat)
            Next

            bStream.Position = (ELoc + 40)
            For j As Integer = 0 To 1
                tFloat = M2File.Vertices(i).Unknown(j).Value
                bWriter.Write(tFloat)
            Next

        Next
    End Sub

    ''' <summary>
    ''' Reads nParticleEmitters records of 504 bytes. After the fixed fields, ten 28-byte animation
    ''' blocks run from byte 52 to 332 (52 + 10 * 28 = 332). Colours, sizes, indices and float
    ''' groups follow, up to byte 476; bytes 476 to 503 are not read.
    ''' </summary>
    Private Sub GetParticles()
        CheckBlock(M2File.Header.ofsParticleEmitters.Value, M2File.Header.nParticleEmitters.Value, 504)
        ReDim Preserve M2File.Particles(M2File.Header.nParticleEmitters.Value - 1)

        Dim StartPosition As Integer
        Dim ELength As Integer
        Dim ELoc As Integer

        StartPosition = M2File.Header.ofsParticleEmitters.Value
        bStream.Position = StartPosition

        ELength = 504
        For i As Integer = 0 To M2File.Header.nParticleEmitters.Value - 1
            ELoc = StartPosition + (ELength * i)

            bStream.Position = (ELoc + 0)
            M2File.Particles(i).ID.Offset = bStream.Position
            M2File.Particles(i).ID.Value = bReader.ReadInt32

            bStream.Position = (ELoc + 4)
            M2File.Particles(i).Flags.Offset = bStream.Position
            M2File.Particles(i).Flags.Value = bReader.ReadInt32

            bStream.Position = (ELoc + 8)
            ReDim Preserve M2File.Particles(i).Position(2)
            For j As Integer = 0 To 2
                M2File.Particles(i).Position(j).Offset = bStream.Position
                M2File.Particles(i).Position(j).Value = bReader.ReadSingle
            Next

            bStream.Position = (ELoc + 20)
            M2File.Particles(i).BoneID.Offset = bStream.Position
            M2File.Particles(i).BoneID.Value = bReader.ReadInt16

            bStream.Position = (ELoc + 22)
            M2File.Particles(i).TextureID.Offset = bStream.Position
            M2File.Particles(i).TextureID.Value = bReader.ReadInt16


            ' Two count and offset pairs, read as UInt32 and kept; the data they point to is not
            ' followed.
            bStream.Position = (ELoc + 24)
            M2File.Particles(i).nInts1.Offset = bStream.Position
            M2File.Particles(i).nInts1.Value = bReader.ReadUInt32

            bStream.Position = (ELoc + 28)
            M2File.Particles(i).oInts1.Offset = bStream.Position
            M2File.Particles(i).oInts1.Value = bReader.ReadUInt32

            bStream.Position = (ELoc + 32)
            M2File.Particles(i).nInts2.Offset = bStream.Position
            M2File.Particles(i).nInts2.Value = bReader.ReadUInt32

            bStream.Position = (ELoc + 36)
            M2File.Particles(i).oInts2.Offset = bStream.Position
            M2File.Particles(i).oInts2.Value = bReader.ReadUInt32


            bStream.Position = (ELoc + 40)
            M2File.Particles(i).BlendingMode.Offset = bStream.Position
            M2File.Particles(i).BlendingMode.Value = bReader.ReadInt16

            bStream.Position = (ELoc + 42)
            M2File.Particles(i).EmitterType.Offset = bStream.Position
            M2File.Particles(i).EmitterType.Value = bReader.ReadInt16

            bStream.Position = (ELoc + 44)
            M2File.Particles(i).ParticleType.Offset = bStream.Position
            M2File.Particles(i).ParticleType.Value = bReader.ReadInt16

            bStream.Position = (ELoc + 46)
            M2File.Particles(i).TextureTileRotation.Offset = bStream.Position
            M2File.Particles(i).TextureTileRotation.Value = bReader.ReadInt16

            bStream.Position = (ELoc + 48)
            M2File.Particles(i).RowsOnTexture.Offset = bStream.Position
            M2File.Particles(i).RowsOnTexture.Value = bReader.ReadInt16

            bStream.Position = (ELoc + 50)
            M2File.Particles(i).ColumnsOnTexture.Offset = bStream.Position
            M2File.Particles(i).ColumnsOnTexture.Value = bReader.ReadInt16

            bStream.Position = (ELoc + 52)
            ' There is no seek inside this loop. Each GetAnimationData call reads a 28-byte header
            ' and returns Position to just after it, so call j reads at ELoc + 52 + 28 * j.
            ReDim Preserve M2File.Particles(i).AnimationBlock(9)

            For j As Integer = 0 To 9
                ' One float per key. The key data is always loaded here, whatever PopulateM2Data
                ' was asked, and SetParticles relies on that when it writes the data back.
                M2File.Particles(i).AnimationBlock(j) = GetAnimationData(1, True)
            Next

            bStream.Position = (ELoc + 332)
            M2File.Particles(i).Midpoint.Offset = bStream.Position
            M2File.Particles(i).Midpoint.Value = bReader.ReadSingle

            bStream.Position = (ELoc + 336)
            ' Three colours of four bytes each in A, R, G, B order, 12 bytes from 336 to 348.
            ReDim Preserve M2File.Particles(i).ARGB(2)
            For j As Integer = 0 To 2

                M2File.Particles(i).ARGB(j).A.Offset = bStream.Position
                M2File.Particles(i).ARGB(j).A.Value = bReader.ReadByte

                M2File.Particles(i).ARGB(j).R.Offset = bStream.Position
                M2File.Particles(i).ARGB(j).R.Value = bReader.ReadByte

                M2File.Particles(i).ARGB(j).G.Offset = bStream.Position
                M2File.Particles(i).ARGB(j).G.Value = bReader.ReadByte

                M2File.Particles(i).ARGB(j).B.Offset = bStream.Position
                M2File.Particles(i).ARGB(j).B.Value = bReader.ReadByte

            Next

            bStream.Position = (ELoc + 348)
            ReDim Preserve M2File.Particles(i).ParticleSizes(2)
            For j As Integer = 0 To 2
                M2File.Particles(i).ParticleSizes(j).Offset = bStream.Position
                M2File.Particles(i).ParticleSizes(j).Value = bReader.ReadSingle
            Next

            bStream.Position = (ELoc + 360)
            ' Ten Int16 values, 20 bytes from 360 to 380.
            ReDim Preserve M2File.Particles(i).Indices(9)
            For j As Integer = 0 To 9
                M2File.Particles(i).Indices(j).Offset = bStream.Position
                M2File.Particles(i).Indices(j).Value = bReader.ReadInt16

            Next

            bStream.Position = (ELoc + 380)
            ReDim Preserve M2File.Particles(i).Unknown1(2)
            For j As Integer = 0 To 2
                M2File.Particles(i).Unknown1(j).Offset = bStream.Position
                M2File.Particles(i).Unknown1(j).Value = bReader.ReadSingle
            Next

            bStream.Position = (ELoc + 392)
            ReDim Preserve M2File.Particles(i).Scaling(2)
            For j As Integer = 0 To 2
                M2File.Particles(i).Scaling(j).Offset = bStream.Position
                M2File.Particles(i).Scaling(j).Value = bReader.ReadSingle
            Next

            bStream.Position = (ELoc + 404)
            M2File.Particles(i).Slowdown.Offset = bStream.Position
            M2File.Particles(i).Slowdown.Value = bReader.ReadSingle

            bStream.Position = (ELoc + 408)
            M2File.Particles(i).ParticleRotation.Offset = bStream.Position
            M2File.Particles(i).ParticleRotation.Value = bReader.ReadSingle


            bStream.Position = (ELoc + 412)
            ' Ten Singles from 412 to 452; the next group adds six more, from 452 to 476.
            ReDim Preserve M2File.Particles(i).Unknown2(9)
            For j As Integer = 0 To 9
                M2File.Particles(i).Unknown2(j).Offset = bStream.Position
                M2File.Particles(i).Unknown2(j).Value = bReader.ReadSingle
            Next

            bStream.Position = (ELoc + 452)
            ReDim Preserve M2File.Particles(i).Unknown3(5)
            For j As Integer = 0 To 5
                M2File.Particles(i).Unknown3(j).Offset = bStream.Position
                M2File.Particles(i).Unknown3(j).Value = bReader.ReadSingle
            Next

        Next
    End Sub

    ''' <summary>
    ''' Writes the particle records back at the offsets GetParticles used, with the same widths for
    ''' each field.
    ''' </summary>
    Private Sub SetParticles()
        Dim StartPosition As Integer
        Dim ELength As Integer
        Dim ELoc As Integer
        StartPosition = M2File.Header.ofsParticleEmitters.Value
        bStream.Position = StartPosition
        ELength = 504

        For i = 0 To M2File.Header.nParticleEmitters.Value - 1
            ELoc = StartPosition + (ELength * i)
            bStream.Position = (ELoc + 0)
            Dim tInt32 As Int32
            Dim tUInt32 As UInt32
            Dim tInt16 As Int16
            Dim tByte As Byte
            Dim tfloat As Single
            tInt32 = M2File.Particles(i).ID.Value
            bWriter.Write(tInt32)
            bStream.Position = (ELoc + 4)
            tInt32 = M2File.Particles(i).Flags.Value
            bWriter.Write(tInt32)

            bStream.Position = (ELoc + 8)
            For j = 0 To 2
                tfloat = M2File.Particles(i).Position(j).Value
                bWriter.Write(tfloat)
            Next

            bStream.Position = (ELoc + 20)
            tInt16 = M2File.Particles(i).BoneID.Value
            bWriter.Write(tInt16)

            bStream.Position = (ELoc + 22)
            tInt16 = M2File.Particles(i).TextureID.Value
            bWriter.Write(tInt16)

            bStream.Position = (ELoc + 24)
            tUInt32 = M2File.Particles(i).nInts1.Value
            bWriter.Write(tUInt32)

            bStream.Position = (ELoc + 28)
            tUInt32 = M2File.Particles(i).oInts1.Value
            bWriter.Write(tUInt32)

            bStream.Position = (ELoc + 32)
            tUInt32 = M2File.Particles(i).nInts2.Value
            bWriter.Write(tUInt32)


            bStream.Position = (ELoc + 36)
            tUInt32 = M2File.Particles(i).oInts2.Value
            bWriter.Write(tUInt32)

            bStream.Position = (ELoc + 40)
            tInt16 = M2File.Particles(i).BlendingMode.Value
            bWriter.Write(tInt16)

            bStream.Position = (ELoc + 42)
            tInt16 = M2File.Particles(i).EmitterType.Value
            bWriter.Write(tInt16)

            bStream.Position = (ELoc + 44)
            tInt16 = M2File.Particles(i).ParticleType.Value
            bWriter.Write(tInt16)

            bStream.Position = (ELoc + 46)
            tInt16 = M2File.Particles(i).TextureTileRotation.Value
            bWriter.Write(tInt16)

            bStream.Position = (ELoc + 48)
            tInt16 = M2File.Particles(i).RowsOnTexture.Value
            bWriter.Write(tInt16)

            bStream.Position = (ELoc + 50)
            tInt16 = M2File.Particles(i).ColumnsOnTexture.Value
            bWriter.Write(tInt16)

            bStream.Position = (ELoc + 52)
            ' Always writes key data, which needs each block's ValueData as GetParticles loaded
            ' it. Each call leaves Position just after its 28-byte header, so the ten headers are
            ' written one after another, as they were read.
            For j = 0 To 9
                SetAnimationData(M2File.Particles(i).AnimationBlock(j), True)
            Next

            bStream.Position = (ELoc + 332)
            tfloat = M2File.Particles(i).Midpoint.Value
            bWriter.Write(tfloat)

            bStream.Position = (ELoc + 336)
            ' Colours are written in A, R, G, B order, matching the read.
            For k = 0 To 2
                tByte = M2File.Particles(i).ARGB(k).A.Value
                bWriter.Write(tByte)

                tByte = M2File.Particles(i).ARGB(k).R.Value
                bWriter.Write(tByte)

                tByte = M2File.Particles(i).ARGB(k).G.Value
                bWriter.Write(tByte)

                tByte = M2File.Particles(i).ARGB(k).B.Value
                bWriter.Write(tByte)
            Next

            bStream.Position = (ELoc + 348)
            For k = 0 To 2
                tfloat = M2File.Particles(i).ParticleSizes(k).Value
                bWriter.Write(tfloat)
            Next

            bStream.Position = (ELoc + 360)
            For k = 0 To 9
                tInt16 = M2File.Particles(i).Indices(k).Value
                bWriter.Write(tInt16)
            Next

            bStream.Position = (ELoc + 380)
            For k = 0 To 2
                tfloat = M2File.Particles(i).Unknown1(k).Value
                bWriter.Write(tfloat)
            Next

            bStream.Position = (ELoc + 392)
            For k = 0 To 2
                tfloat = M2File.Particles(i).Scaling(k).Value
                bWriter.Write(tfloat)
            Next

            bStream.Position = (ELoc + 404)
            tfloat = M2File.Particles(i).Slowdown.Value
            bWriter.Write(tfloat)

            bStream.Position = (ELoc + 408)
            tfloat = M2File.Particles(i).ParticleRotation.Value
            bWriter.Write(tfloat)

            bStream.Position = (ELoc + 412)
            For k = 0 To 9
                tfloat = M2File.Particles(i).Unknown2(k).Value
                bWriter.Write(tfloat)
            Next

            bStream.Position = (ELoc + 452)
            For k = 0 To 5
                tfloat = M2File.Particles(i).Unknown3(k).Value
                bWriter.Write(tfloat)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Reads nAnimations records of 68 bytes: nine four-byte fields from 0 to 36, a six-Single
    ''' bounding box from 36 to 60, Radius at 60, then an Int16 at 64 and a UInt16 at 66.
    ''' </summary>
    Private Sub GetAnimation()
        CheckBlock(M2File.Header.ofsAnimations.Value, M2File.Header.nAnimations.Value, 68)
        ReDim M2File.Animation(M2File.Header.nAnimations.Value - 1)

        Dim StartPosition As Integer
        Dim ELength As Integer
        Dim ELoc As Integer

        StartPosition = M2File.Header.ofsAnimations.Value
        bStream.Position = StartPosition

        ELength = 68
        For i As Integer = 0 To M2File.Header.nAnimations.Value - 1
            ELoc = StartPosition + (ELength * i)
            bStream.Position = ELoc

            M2File.Animation(i).AnimationID.Offset = bStream.Position
            M2File.Animation(i).AnimationID.Value = bReader.ReadUInt32

            M2File.Animation(i).StartTimestamp.Offset = bStream.Position
            M2File.Animation(i).StartTimestamp.Value = bReader.ReadUInt32

            M2File.Animation(i).EndTimestamp.Offset = bStream.Position
            M2File.Animation(i).EndTimestamp.Value = bReader.ReadUInt32

            M2File.Animation(i).Movingspeed.Offset = bStream.Position
            M2File.Animation(i).Movingspeed.Value = bReader.ReadSingle


            M2File.Animation(i).NonLooping.Offset = bStream.Position
            M2File.Animation(i).NonLooping.Value = bReader.ReadUInt32

            M2File.Animation(i).Flags.Offset = bStream.Position
            M2File.Animation(i).Flags.Value = bReader.ReadUInt32

            M2File.Animation(i).Unknown.Offset = bStream.Position
            M2File.Animation(i).Unknown.Value = bReader.ReadUInt32

            M2File.Animation(i).Zero.Offset = bStream.Position
            M2File.Animation(i).Zero.Value = bReader.ReadUInt32

            M2File.Animation(i).PlaybackSpeed.Offset = bStream.Position
            M2File.Animation(i).PlaybackSpeed.Value = bReader.ReadUInt32


            ' The six box Singles are read back to back, starting at byte 36.
            ReDim M2File.Animation(i).BoundingBox(5)
            For j As Integer = 0 To 5
                M2File.Animation(i).BoundingBox(j).Offset = bStream.Position
                M2File.Animation(i).BoundingBox(j).Value = bReader.ReadSingle
            Next

            ' After 36 + 6 * 4 bytes, Position already stands at ELoc + 60; this seek and the one
            ' at 64 pin those fields to fixed offsets.
            bStream.Position = ELoc + 60
            M2File.Animation(i).Radius.Offset = bStream.Position
            M2File.Animation(i).Radius.Value = bReader.ReadSingle

            bStream.Position = ELoc + 64
            M2File.Animation(i).IndexNext.Offset = bStream.Position
            M2File.Animation(i).IndexNext.Value = bReader.ReadInt16

            M2File.Animation(i).Unknown2.Offset = bStream.Position
            M2File.Animation(i).Unknown2.Value = bReader.ReadUInt16

        Next

    End Sub

    ''' <summary>
    ''' Writes each animation record with a seek before every field, using the same widths
    ''' GetAnimation read.
    ''' </summary>
    Private Sub SetAnimation()
        Dim StartPosition As Integer
        Dim ELength As Integer
        Dim ELoc As Integer
        StartPosition = M2File.Header.ofsAnimations.Value
        bStream.Position = StartPosition
        ELength = 68

        For i = 0 To M2File.Header.nAnimations.Value - 1
            ELoc = StartPosition + (ELength * i)
            bStream.Position = (ELoc + 0)
            Dim tUint As UInt32
            ' Int16 for IndexNext, matching the ReadInt16 in GetAnimation.
            Dim tInt As Int16
            Dim tSingle As Single
            Dim tUI16 As UInt16
            tUint = M2File.Animation(i).AnimationID.Value
            bWriter.Write(tUint)
            bStream.Position = (ELoc + 4)
            tUint = M2File.Animation(i).StartTimestamp.Value
            bWriter.Write(tUint)

            bStream.Position = (ELoc + 8)
            tUint = M2File.Animation(i).EndTimestamp.Value
            bWriter.Write(tUint)
            bStream.Position = (ELoc + 12)
            tSingle = M2File.Animation(i).Movingspeed.Value
            bWriter.Write(tSingle)
            bStream.Position = (ELoc + 16)
            tUint = M2File.Animation(i).NonLooping.Value
            bWriter.Write(tUint)

            bStream.Position = (ELoc + 20)
            tUint = M2File.Animation(i).Flags.Value
            bWriter.Write(tUint)
            bStream.Position = (ELoc + 24)
            tUint = M2File.Animation(i).Unknown.Value
            bWriter.Write(tUint)
            bStream.Position = (ELoc + 28)
            tUint = M2File.Animation(i).Zero.Value
            bWriter.Write(tUint)
            bStream.Position = (ELoc + 32)
            tUint = M2File.Animation(i).PlaybackSpeed.Value
            bWriter.Write(tUint)
            bStream.Position = (ELoc + 36)
            For j = 0 To 5
                tSingle = M2File.Animation(i).BoundingBox(j).Value
                bWriter.Write(tSingle)

            Next

            bStream.Position = ELoc + 60
            tSingle = M2File.Animation(i).Radius.Value
            bWriter.Write(tSingle)
            bStream.Position = ELoc + 64
            tInt = M2File.Animation(i).IndexNext.Value
            bWriter.Write(tInt)
            bStream.Position = ELoc + 66
            tUI16 = M2File.Animation(i).Unknown2.Value
            bWriter.Write(tUI16)
        Next
    End Sub

    ''' <summary>
    ''' Reads a 28-byte animation header at the current Position: two Int16 fields, then count and
    ''' offset pairs for range entries, timestamps and values. With LoadAnimationData it also
    ''' follows the three offsets: range entries of two Int32, Int32 timestamps, and values of
    ''' GrabNumber Singles each. Position is then restored, so the caller can read the next header
    ''' in sequence.
    ''' </summary>
    Private Function GetAnimationData(ByVal GrabNumber As Integer, ByVal LoadAnimationData As Boolean) As AnimationBlock
        Dim TmpAnimationData As AnimationBlock
        Dim CPos As Integer
        TmpAnimationData.InterpolationType.Offset = bStream.Position
        TmpAnimationData.InterpolationType.Value = bReader.ReadInt16

        TmpAnimationData.GlobalSequenceID.Offset = bStream.Position
        TmpAnimationData.GlobalSequenceID.Value = bReader.ReadInt16

        TmpAnimationData.nInt.Offset = bStream.Position
        TmpAnimationData.nInt.Value = bReader.ReadUInt32

        TmpAnimationData.oInt.Offset = bStream.Position
        TmpAnimationData.oInt.Value = bReader.ReadUInt32

        TmpAnimationData.nTimestamp.Offset = bStream.Position
        TmpAnimationData.nTimestamp.Value = bReader.ReadUInt32

        TmpAnimationData.oTimestamp.Offset = bStream.Position
        TmpAnimationData.oTimestamp.Value = bReader.ReadUInt32

        TmpAnimationData.nValue.Offset = bStream.Position
        TmpAnimationData.nValue.Value = bReader.ReadUInt32

        TmpAnimationData.oValue.Offset = bStream.Position
        TmpAnimationData.oValue.Value = bReader.ReadUInt32

        If LoadAnimationData Then

            ' Position is saved right after the header, before jumping to the data blocks.
            CPos = bStream.Position
            ' All three blocks are checked before any of them is read, so a bad offset throws
            ' before any data is stored. Range entries take 8 bytes, timestamps 4 and values 4 *
            ' GrabNumber, so nValue 5 with GrabNumber 4 needs 80 bytes from oValue.
            CheckBlock(TmpAnimationData.oInt.Value, TmpAnimationData.nInt.Value, 8)
            CheckBlock(TmpAnimationData.oTimestamp.Value, TmpAnimationData.nTimestamp.Value, 4)
            CheckBlock(TmpAnimationData.oValue.Value, TmpAnimationData.nValue.Value, 4 * GrabNumber)
            ' Two columns per range entry, one for each Int32 read; a zero count gives an empty
            ' array.
            ReDim TmpAnimationData.IntData((TmpAnimationData.nInt.Value - 1), 1)
            Dim nLoop As Integer
            nLoop = TmpAnimationData.nInt.Value
            bStream.Position = TmpAnimationData.oInt.Value
            For i As Integer = 0 To nLoop - 1
                TmpAnimationData.IntData(i, 0).Offset = bStream.Position
                TmpAnimationData.IntData(i, 0).Value = bReader.ReadInt32

                TmpAnimationData.IntData(i, 1).Offset = bStream.Position
                TmpAnimationData.IntData(i, 1).Value = bReader.ReadInt32

            Next

            ReDim TmpAnimationData.TimestampData(TmpAnimationData.nTimestamp.Value - 1)
            nLoop = TmpAnimationData.nTimestamp.Value
            bStream.Position = TmpAnimationData.oTimestamp.Value
            For i As Integer = 0 To nLoop - 1
                TmpAnimationData.TimestampData(i).Offset = bStream.Position
                TmpAnimationData.TimestampData(i).Value = bReader.ReadInt32

            Next
            ' One row per key and GrabNumber columns: nValue 5 with GrabNumber 4 gives
            ' ValueData(4, 3), filled row by row.
            ReDim TmpAnimationData.ValueData((TmpAnimationData.nValue.Value - 1), GrabNumber - 1)

            nLoop = TmpAnimationData.nValue.Value
            bStream.Position = TmpAnimationData.oValue.Value
            For i As Integer = 0 To nLoop - 1
                For x As Integer = 0 To GrabNumber - 1

                    TmpAnimationData.ValueData(i, x).Offset = bStream.Position

                    TmpAnimationData.ValueData(i, x).Value = bReader.ReadSingle
                Next
            Next

            ' GetParticles reads its ten headers back to back and depends on this restore; without
            ' it, the next header read would start inside the value data.
            bStream.Position = CPos
        End If
        Return TmpAnimationData
    End Function

    ''' <summary>
    ''' Writes the 28-byte header at the current position, in the same order GetAnimationData reads
    ''' it. With SaveAnimationData set, the value data is written back at oValue. The number of rows
    ''' and floats per row comes from the bounds of ValueData, not from nValue. So the array must
    ''' still have the shape GetAnimationData gave it, and it must have been loaded, or UBound
    ''' throws.
    ''' </summary>
    Private Sub SetAnimationData(ByVal tAnimationData As AnimationBlock, ByVal SaveAnimationData As Boolean)
        Dim tInt16 As Int16
        Dim tUInt32 As UInt32
        tInt16 = tAnimationData.InterpolationType.Value
        bWriter.Write(tInt16)
        tInt16 = tAnimationData.GlobalSequenceID.Value
        bWriter.Write(tInt16)
        tUInt32 = tAnimationData.nInt.Value
        bWriter.Write(tUInt32)
        tUInt32 = tAnimationData.oInt.Value
        bWriter.Write(tUInt32)

        tUInt32 = tAnimationData.nTimestamp.Value
        bWriter.Write(tUInt32)
        tUInt32 = tAnimationData.oTimestamp.Value
        bWriter.Write(tUInt32)
        tUInt32 = tAnimationData.nValue.Value
        bWriter.Write(tUInt32)
        tUInt32 = tAnimationData.oValue.Value
        bWriter.Write(tUInt32)
        If SaveAnimationData Then
            Dim CPos As Integer

            ' The position after the header is saved so that the caller's next header write lands
            ' right after this one, as SetParticles needs.
            CPos = bStream.Position
            Dim nLoop As Integer
            nLoop = tAnimationData.nInt.Value
            bStream.Position = tAnimationData.oInt.Value
            For i As Integer = 0 To nLoop - 1


            Next
            nLoop = tAnimationData.nTimestamp.Value
            bStream.Position = tAnimationData.oTimestamp.Value
            For i As Integer = 0 To nLoop - 1

            Next

            Dim iUBound1 As Integer
            iUBound1 = UBound(tAnimationData.ValueData, 1)

            Dim iUBound2 As Integer
            iUBound2 = UBound(tAnimationData.ValueData, 2)

            ' Values are written from oValue, over the bytes they were loaded from.
            bStream.Position = tAnimationData.oValue.Value

            For i As Integer = 0 To iUBound1

                For u As Integer = 0 To iUBound2
                    ' Lets the Windows Forms message loop handle queued events once for every
                    ' float written, while the stream stays open.
                    Application.DoEvents()
                    Dim tSingle As Single
                    tSingle = tAnimationData.ValueData(i, u).Value
                    bWriter.Write(tSingle)
                Next

            Next
            ' Returns Position to just past the header that was written.
            bStream.Position = CPos

        End If

    End Sub

    ''' <summary>
    ''' Reads nViews records of 44 bytes, each eleven UInt32 fields: count and offset pairs plus a
    ''' final LOD value. For each view it then follows ofsIndex to read its nIndex UInt16 indices.
    ''' The triangle, vertex, submesh and texture pairs are read but not followed.
    ''' </summary>
    Private Sub GetViews()
        CheckBlock(M2File.Header.ofsViews.Value, M2File.Header.nViews.Value, 44)
        ReDim M2File.Views(M2File.Header.nViews.Value - 1)

        Dim StartPosition As Integer
        Dim ELength As Integer
        Dim ELoc As Integer

        StartPosition = M2File.Header.ofsViews.Value
        bStream.Position = StartPosition

        ELength = 44
        For i As Integer = 0 To M2File.Header.nViews.Value - 1
            ' Each record is located from the stride, so the jump to the previous view's index
            ' list needs no restore.
            ELoc = StartPosition + (ELength * i)

            bStream.Position = (ELoc + 0)
            M2File.Views(i).nIndex.Offset = bStream.Position
            M2File.Views(i).nIndex.Value = bReader.ReadUInt32

            bStream.Position = (ELoc + 4)
            M2File.Views(i).ofsIndex.Offset = bStream.Position
            M2File.Views(i).ofsIndex.Value = bReader.ReadUInt32

            bStream.Position = (ELoc + 8)
            M2File.Views(i).nTriangle.Offset = bStream.Position
            M2File.Views(i).nTriangle.Value = bReader.ReadUInt32

            bStream.Position = (ELoc + 12)
            M2File.Views(i).ofsTriangle.Offset = bStream.Position
            M2File.Views(i).ofsTriangle.Value = bReader.ReadUInt32

            bStream.Position = (ELoc + 16)
            M2File.Views(i).nVertex.Offset = bStream.Position
            M2File.Views(i).nVertex.Value = bReader.ReadUInt32

            bStream.Position = (ELoc + 20)
            M2File.Views(i).ofsVertex.Offset = bStream.Position
            M2File.Views(i).ofsVertex.Value = bReader.ReadUInt32

            bStream.Position = (ELoc + 24)
            M2File.Views(i).nSubmesh.Offset = bStream.Position
            M2File.Views(i).nSubmesh.Value = bReader.ReadUInt32

            bStream.Position = (ELoc + 28)
            M2File.Views(i).ofsSubmesh.Offset = bStream.Position
            M2File.Views(i).ofsSubmesh.Value = bReader.ReadUInt32

            bStream.Position = (ELoc + 32)
            M2File.Views(i).nTexture.Offset = bStream.Position
            M2File.Views(i).nTexture.Value = bReader.ReadUInt32

            bStream.Position = (ELoc + 36)
            M2File.Views(i).ofsTexture.Offset = bStream.Position
            M2File.Views(i).ofsTexture.Value = bReader.ReadUInt32

            bStream.Position = (ELoc + 40)
            M2File.Views(i).LOD.Offset = bStream.Position
            M2File.Views(i).LOD.Value = bReader.ReadUInt32

            Dim tUbound As Integer
            tUbound = M2File.Views(i).nIndex.Value - 1
            ' Indices are two bytes each; a view with nIndex 0 has tUbound -1 and gets an empty
            ' array.
            CheckBlock(M2File.Views(i).ofsIndex.Value, M2File.Views(i).nIndex.Value, 2)
            ReDim M2File.Views(i).Indices(tUbound)
            bStream.Position = M2File.Views(i).ofsIndex.Value
            For x As Integer = 0 To tUbound
                M2File.Views(i).Indices(x).Offset = bStream.Position
                M2File.Views(i).Indices(x).Value = bReader.ReadUInt16
            Next

        Next
    End Sub

    ''' <summary>
    ''' Writes back only each view's index list, at its ofsIndex; the 44-byte view records
    ''' themselves are not rewritten.
    ''' </summary>
    Private Sub SetViews()
        Dim StartPosition As Integer
        StartPosition = M2File.Header.ofsViews.Value
        bStream.Position = StartPosition

        For i = 0 To M2File.Header.nViews.Value - 1
            Dim tUbound As Integer
            ' nIndex sets how many indices are written, so Indices must still hold at least that
            ' many entries.
            tUbound = M2File.Views(i).nIndex.Value - 1
            Dim tInt As UInt16
            bStream.Position = M2File.Views(i).ofsIndex.Value
            For x = 0 To tUbound
                tInt = M2File.Views(i).Indices(x).Value
                ' UInt16 writes each index in the two bytes that ReadUInt16 consumed.
                bWriter.Write(tInt)

            Next
        Next
    End Sub
End Class
