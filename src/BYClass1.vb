''' <summary>
''' Copies the bone table and each bone's animation arrays from one model file into another.
''' SwapBones loads FromFile through M2Class, keeps the raw bone records in BoneData and, through
''' FillOffSetFix, each bone's three animation blocks in BoneFix. It then points ToFile's header at
''' a copy of the bone table appended to its end. Next it reloads ToFile, appends the animation
''' arrays and saves their new offsets. Both module arrays are overwritten on every call.
''' </summary>
Module BYClass1
    Public BoneFix() As OffSetFix
    Public BoneData() As Byte
    Public BoneYardFromM2 As M2Class
    Public BoneYardToM2 As M2Class

    Public Sub SwapBones(ByVal FromFile As String, ByVal ToFile As String)

        BoneYardFromM2 = New M2Class
        BoneYardFromM2.FileLoc = FromFile
        BoneYardFromM2.PopulateM2Data(True, True, False)

        Dim FStream As New System.IO.FileStream(FromFile, IO.FileMode.Open, IO.FileAccess.ReadWrite)
        Dim BinaryReader As New System.IO.BinaryReader(FStream)
        Try
            ' Each bone record is taken as 112 bytes, so 10 bones read 1120 bytes from ofsBones.
            Dim BoneSize As Integer = BoneYardFromM2.M2File.Header.nBones.Value * 112
            FStream.Position = BoneYardFromM2.M2File.Header.ofsBones.Value
            BoneData = BinaryReader.ReadBytes(BoneSize)
            Dim Count As Integer = 0

            For Each tBone As M2BoneSturct In BoneYardFromM2.M2File.Bones
                ' Grows the array one slot per bone, so afterwards it holds exactly one entry per
                ' FromFile bone.
                ReDim Preserve BoneFix(Count)

                BoneFix(Count).Translation = FillOffSetFix(3, FStream, tBone.AnimationBlock1)
                ' Rotation values are read with four 4-byte components per key, translation and
                ' scaling with three.
                BoneFix(Count).Rotation = FillOffSetFix(4, FStream, tBone.AnimationBlock2)
                BoneFix(Count).Scaling = FillOffSetFix(3, FStream, tBone.AnimationBlock3)
                Count += 1
            Next
        Finally
            FStream.Close()
        End Try

        ' Start the swap
        FStream = New System.IO.FileStream(ToFile, IO.FileMode.Open, IO.FileAccess.ReadWrite)
        BinaryReader = New System.IO.BinaryReader(FStream)
        Dim BinaryWriter As New System.IO.BinaryWriter(FStream)

        ' First move after header end
        Dim PlacePointer As UInteger = FStream.Length

        ' Set to the header's bone count
        FStream.Position = 52
        ' Stores FromFile's bone count at position 52 and the old file length at 56 as a 4-byte
        ' offset, then writes the bone table at that offset.
        BinaryWriter.Write(BoneYardFromM2.M2File.Header.nBones.Value)
        BinaryWriter.Write(PlacePointer)
        ' The bone table starts at the old end of ToFile, the same offset just stored in the
        ' header.
        FStream.Position = PlacePointer
        BinaryWriter.Write(BoneData)
        FStream.Close()


        ' Now load base to get info
        BoneYardToM2 = New M2Class
        BoneYardToM2.FileLoc = ToFile
        ' Reloading after the header rewrite makes this instance's Bones the copied FromFile
        ' bones, so their count and order match BoneFix.
        BoneYardToM2.PopulateM2Data(True, False, False)

        FStream = New System.IO.FileStream(ToFile, IO.FileMode.Open, IO.FileAccess.ReadWrite)
        Try
            BinaryReader = New System.IO.BinaryReader(FStream)
            BinaryWriter = New System.IO.BinaryWriter(FStream)

            Dim Ending As Integer = UBound(BoneFix)
            Dim FileEnd As Integer
            Dim i As Integer
            FileEnd = FStream.Length
            FStream.Position = FileEnd
            For i = 0 To Ending
                ' Convert our data over
                BoneYardToM2.M2File.Bones(i).AnimationBlock1.oInt.Value = FStream.Position
                BinaryWriter.Write(BoneFix(i).Translation.Int.ByteData)
                BoneYardToM2.M2File.Bones(i).AnimationBlock1.oTimestamp.Value = FStream.Position
                BinaryWriter.Write(BoneFix(i).Translation.TimeStamp.ByteData)
                BoneYardToM2.M2File.Bones(i).AnimationBlock1.oValue.Value = FStream.Position
                BinaryWriter.Write(BoneFix(i).Translation.Value.ByteData)

                BoneYardToM2.M2File.Bones(i).AnimationBlock2.oInt.Value = FStream.Position
                BinaryWriter.Write(BoneFix(i).Rotation.Int.ByteData)
                BoneYardToM2.M2File.Bones(i).AnimationBlock2.oTimestamp.Value = FStream.Position
                BinaryWriter.Write(BoneFix(i).Rotation.TimeStamp.ByteData)
                BoneYardToM2.M2File.Bones(i).AnimationBlock2.oValue.Value = FStream.Position
                BinaryWriter.Write(BoneFix(i).Rotation.Value.ByteData)

                BoneYardToM2.M2File.Bones(i).AnimationBlock3.oInt.Value = FStream.Position
                BinaryWriter.Write(BoneFix(i).Scaling.Int.ByteData)
                BoneYardToM2.M2File.Bones(i).AnimationBlock3.oTimestamp.Value = FStream.Position
                BinaryWriter.Write(BoneFix(i).Scaling.TimeStamp.ByteData)
                BoneYardToM2.M2File.Bones(i).AnimationBlock3.oValue.Value = FStream.Position
                BinaryWriter.Write(BoneFix(i).Scaling.Value.ByteData)

            Next
        Finally
            FStream.Close()
        End Try
        ' The new offsets exist only in BoneYardToM2 until this writes them back to ToFile.
        BoneYardToM2.SaveM2Data(True, False, False)


    End Sub
    ''' <summary>
    ''' Seeks to each stored offset before reading, so the stream's earlier position does not
    ''' matter. Sizes are nInt times 8 bytes, nTimestamp times 4 and nValue times 4 times IntNumber;
    ''' a rotation block with 5 values reads 80 bytes.
    ''' </summary>
    Public Function FillOffSetFix(ByVal IntNumber As Integer, ByRef bStream As System.IO.FileStream, ByVal TempAnime As AnimationBlock) As BlockStruct

        Dim TotalLength As Integer
        ' The reader is left undisposed, since disposing it would close bStream, which the caller
        ' keeps using.
        Dim BR As New System.IO.BinaryReader(bStream)
        Dim TempB As BlockStruct
        TotalLength = TempAnime.nInt.Value * 4 * 2
        bStream.Position = TempAnime.oInt.Value
        TempB.Int.ByteData = BR.ReadBytes(TotalLength)

        TotalLength = TempAnime.nTimestamp.Value * 4 * 1
        bStream.Position = TempAnime.oTimestamp.Value
        TempB.TimeStamp.ByteData = BR.ReadBytes(TotalLength)

        TotalLength = TempAnime.nValue.Value * 4 * IntNumber
        bStream.Position = TempAnime.oValue.Value
        TempB.Value.ByteData = BR.ReadBytes(TotalLength)
        Return TempB

    End Function
End Module
