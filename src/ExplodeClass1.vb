''' <summary>
''' Loads an M2 file, shifts or scales chosen coordinate data, and saves it. DoMath works on vertex
''' positions, bone pivot points and attachment positions when IncNorm is set, and on the bounding
''' rows when IncBound is set. DoMath2 works on the index list of one view. In both, Multiple
''' chooses between multiplying each X, Y and Z component by SizeX, SizeY and SizeZ and adding those
''' sizes to it. Each call works on its own local M2Class and saves it before returning.
''' </summary>
Module ExplodeClass1


    Public ExplodeM2 As M2Class

#Region "M2 Editor Tools"

    ''' <summary>
    ''' When both IncNorm and IncBound are off, the file is still loaded and saved with no values
    ''' changed.
    ''' </summary>
    Sub DoMath(ByVal M2File As String, ByVal IncNorm As Boolean, ByVal IncBound As Boolean, ByVal Multiple As Boolean, ByVal SizeX As Decimal, ByVal SizeY As Decimal, ByVal SizeZ As Decimal)
        Dim M2 As New M2Class
        M2.FileLoc = M2File

        M2.PopulateM2Data(True, True, True)

        Dim TmpVertice As M2VerticesStruct

        Dim TmpBone As M2BoneSturct

        Dim TmpAttachment As M2AttachmentStruct

        Dim LoopItr As Integer


        ' Vertices, bone pivots and attachment positions all get the same change, so they scale or
        ' shift together. For a vertex at X 2 with SizeX 1.5, Multiple gives 3 and otherwise 3.5.
        If IncNorm Then
            For Each TmpVertice In M2.M2File.Vertices

                If Multiple Then

                    TmpVertice.Position(0).Value = TmpVertice.Position(0).Value * SizeX
                    TmpVertice.Position(1).Value = TmpVertice.Position(1).Value * SizeY
                    TmpVertice.Position(2).Value = TmpVertice.Position(2).Value * SizeZ

                Else

                    TmpVertice.Position(0).Value = TmpVertice.Position(0).Value + SizeX
                    TmpVertice.Position(1).Value = TmpVertice.Position(1).Value + SizeY
                    TmpVertice.Position(2).Value = TmpVertice.Position(2).Value + SizeZ

                End If

            Next

            For Each TmpBone In M2.M2File.Bones

                If Multiple Then

                    TmpBone.PivotPoint(0).Value = TmpBone.PivotPoint(0).Value * SizeX
                    TmpBone.PivotPoint(1).Value = TmpBone.PivotPoint(1).Value * SizeY
                    TmpBone.PivotPoint(2).Value = TmpBone.PivotPoint(2).Value * SizeZ

                Else

                    TmpBone.PivotPoint(0).Value = TmpBone.PivotPoint(0).Value + SizeX
                    TmpBone.PivotPoint(1).Value = TmpBone.PivotPoint(1).Value + SizeY
                    TmpBone.PivotPoint(2).Value = TmpBone.PivotPoint(2).Value + SizeZ

                End If

            Next

            For Each TmpAttachment In M2.M2File.Attachments

                If Multiple Then

                    TmpAttachment.Position(0).Value = TmpAttachment.Position(0).Value * SizeX
                    TmpAttachment.Position(1).Value = TmpAttachment.Position(1).Value * SizeY
                    TmpAttachment.Position(2).Value = TmpAttachment.Position(2).Value * SizeZ

                Else

                    TmpAttachment.Position(0).Value = TmpAttachment.Position(0).Value + SizeX
                    TmpAttachment.Position(1).Value = TmpAttachment.Position(1).Value + SizeY
                    TmpAttachment.Position(2).Value = TmpAttachment.Position(2).Value + SizeZ

                End If

            Next

        End If

        If IncBound Then


            ' UBound gives the last row of the first dimension. Columns 0, 1 and 2 of each row
            ' take X, Y and Z, so each bounding row gets the same change as the vertices.
            For LoopItr = 0 To UBound(M2.M2File.Bounding)

                If Multiple Then

                    M2.M2File.Bounding(LoopItr, 0).Value = M2.M2File.Bounding(LoopItr, 0).Value * SizeX
                    M2.M2File.Bounding(LoopItr, 1).Value = M2.M2File.Bounding(LoopItr, 1).Value * SizeY
                    M2.M2File.Bounding(LoopItr, 2).Value = M2.M2File.Bounding(LoopItr, 2).Value * SizeZ

                Else

                    M2.M2File.Bounding(LoopItr, 0).Value = M2.M2File.Bounding(LoopItr, 0).Value + SizeX
                    M2.M2File.Bounding(LoopItr, 1).Value = M2.M2File.Bounding(LoopItr, 1).Value + SizeY
                    M2.M2File.Bounding(LoopItr, 2).Value = M2.M2File.Bounding(LoopItr, 2).Value + SizeZ

                End If

            Next


        End If

        M2.SaveM2Data(True, False, True)
    End Sub

    ''' <summary>
    ''' ViewNumber must lie within Views. Each three Indices in turn take X, Y and Z; a last group
    ''' of fewer than three is left as it is.
    ''' </summary>
    Sub DoMath2(ByVal M2File As String, ByVal ViewNumber As Integer, ByVal Multiple As Boolean, ByVal SizeX As Decimal, ByVal SizeY As Decimal, ByVal SizeZ As Decimal)
        Dim M2 As New M2Class
        M2.FileLoc = M2File

        M2.PopulateM2Data(True, True, True)

        Dim MinLim As Integer
        Dim MaxLim As Integer

        Dim LoopItr As Integer

        MinLim = 0
        ' With 7 indices UBound is 6 and LoopItr runs 0 and 3, covering indices 0 to 5. With none,
        ' UBound is -1 and the loop body never runs.
        MaxLim = UBound(M2.M2File.Views(ViewNumber).Indices)
        For LoopItr = MinLim To MaxLim - 2 Step 3


            If Multiple Then

                ' Indices are changed as numbers, the same way as positions: with Multiple and
                ' SizeY 2, an index of 5 at LoopItr + 1 becomes 10.
                M2.M2File.Views(ViewNumber).Indices(LoopItr).Value = M2.M2File.Views(ViewNumber).Indices(LoopItr).Value * SizeX
                M2.M2File.Views(ViewNumber).Indices(LoopItr + 1).Value = M2.M2File.Views(ViewNumber).Indices(LoopItr + 1).Value * SizeY
                M2.M2File.Views(ViewNumber).Indices(LoopItr + 2).Value = M2.M2File.Views(ViewNumber).Indices(LoopItr + 2).Value * SizeZ

            Else

                M2.M2File.Views(ViewNumber).Indices(LoopItr).Value = M2.M2File.Views(ViewNumber).Indices(LoopItr).Value + SizeX
                M2.M2File.Views(ViewNumber).Indices(LoopItr + 1).Value = M2.M2File.Views(ViewNumber).Indices(LoopItr + 1).Value + SizeY
                M2.M2File.Views(ViewNumber).Indices(LoopItr + 2).Value = M2.M2File.Views(ViewNumber).Indices(LoopItr + 2).Value + SizeZ

            End If

        Next


        M2.SaveM2Data(True, False, True)
    End Sub

#End Region

End Module
