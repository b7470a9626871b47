''' <summary>
''' Checks that SwapBones copies a model's bones into another model together with their animation
''' data. The source model gets two 112-byte bones, and the first bone's translation block is
''' pointed at range, timestamp and value arrays. After the swap, the target must hold both bones at
''' its old end of file, and the copied block must point past that end at the same data.
''' </summary>
Public Class BoneYardTests
    <Fact>
    Sub SwappedBonesCarryTheFromModelsAnimationData()
        Dim FromFile As String = Path.GetTempFileName(), ToFile As String = Path.GetTempFileName()
        Dim m As M2Maker = MakeM2(FromFile)
        ' Two bones, where the model they go to has one.
        Dim Bone() As Object = {-1, 0, CShort(-1), CShort(0), 0, New Byte(83) {}, 1.0F, 2.0F, 3.0F}
        ' Each bone is 4+4+2+2+4+84+12 = 112 bytes, and Concat makes two of them.
        m.Put(52, 2, m.Add(Bone.Concat(Bone).ToArray))
        ' One range (0 to 1), two timestamps (0 and 100) and six floats, that is two three-float
        ' values.
        Dim Ranges As Integer = m.Add(0, 1), Times As Integer = m.Add(0, 100), Values As Integer = m.Add(1.0F, 2.0F, 3.0F, 4.0F, 5.0F, 6.0F)
        m.Save(FromFile)
        Using w As New BinaryWriter(File.OpenWrite(FromFile))
            ' The bone's translation block header: 16 bytes into the 112-byte bone, counts after interpolation and sequence.
            w.Seek(BitConverter.ToInt32(m.Header, 56) + 20, SeekOrigin.Begin)
            ' The block takes count/offset pairs: 1 range, 2 timestamps and 2 values.
            For Each v As Integer In {1, Ranges, 2, Times, 2, Values}
                w.Write(v)
            Next
        End Using
        MakeM2(ToFile)
        Dim OldLength As Long = New FileInfo(ToFile).Length

        SwapBones(FromFile, ToFile)

        Dim Model As New M2Class With {.FileLoc = ToFile}
        Model.PopulateM2Data(True, True, False)
        ' The bones are appended at what was the target's end of file.
        Assert.Equal(OldLength, Model.M2File.Header.ofsBones.Value)
        Assert.Equal(2, Model.M2File.Bones.Length)
        Dim Block As AnimationBlock = Model.M2File.Bones(0).AnimationBlock1
        ' The animation data was copied too, so the offset points into the appended part.
        Assert.True(Block.oValue.Value > OldLength)
        Assert.Equal(1, Block.IntData(0, 1).Value)
        Assert.Equal(100, Block.TimestampData(1).Value)
        ' Value 1, component 2 is the sixth float written, 6.0.
        Assert.Equal(6.0F, Block.ValueData(1, 2).Value)
    End Sub
End Class
