' Converts between a binary mesh file and Wavefront OBJ text in both directions. Both functions
' read a header of six 32-bit integers at byte 236: the index count and offset, the vertex count
' and offset, and the normal count and offset. LoadInfo2 walks those three blocks and emits OBJ
' lines through WriteToFile. SetInfo2 parses an OBJ file, rewrites the header and overwrites or
' appends the blocks, optionally computing one normal per triangle. Both close their streams and
' report through ThrowError when something fails, and call Application.DoEvents inside each loop
' so the UI keeps responding.
Imports System.IO

Module MEBounding

    Dim MainList(10000) As String

    ''' <summary>
    ''' Exports the mesh as OBJ text. Each vertex and each normal is read as three Singles (12
    ''' bytes), and each triangle as three Int16 indices. Returns True unless the file is empty, has
    ''' no vertices, or throws.
    ''' </summary>
    Public Function LoadInfo2(ByVal tFile As String, ByVal AfterName As String) As Boolean
        Dim InputFile As FileStream = Nothing
        Try
            LoadInfo2 = True

            Dim vax, vay, vaz As Single
            Dim nvax, nvay, nvaz As Single

            Dim NumOfVerts As Integer
            Dim VertOffset As Integer
            Dim NumOfIndy As Integer
            Dim IndyOffset As Integer
            Dim NumOfNorms As Integer
            Dim NormOffset As Integer

            ' Removes any earlier export first. Its name is built from the source name plus
            ' AfterName, in the same folder: for model.bin with AfterName "out" that is
            ' model-out.obj. File.Delete does not throw when the file is absent.
            File.Delete(Path.GetDirectoryName(tFile) & "\" & Path.GetFileNameWithoutExtension(tFile) & "-" & AfterName & ".obj")
            InputFile = New FileStream(tFile, FileMode.Open, FileAccess.ReadWrite)
            Dim FileIn As New BinaryReader(InputFile)
            Dim FileBack As New BinaryWriter(InputFile)

            ' An empty file, or a zero vertex count below, ends the export with False after
            ' reporting the message, before any OBJ line is written.
            If InputFile.Length = 0 Then
                LoadInfo2 = False
                ThrowError(LangClass1.GetLangValue("GeneralMess6"), False, NullEX)
                InputFile.Close()
                Exit Function
            End If

            InputFile.Position = 4
            Dim Temp As Byte = FileIn.ReadByte

            ' Header fields are read in this fixed order, and SetInfo2 writes them back in the
            ' same order at the same offset.
            InputFile.Position = 236
            NumOfIndy = FileIn.ReadInt32
            IndyOffset = FileIn.ReadInt32
            NumOfVerts = FileIn.ReadInt32
            VertOffset = FileIn.ReadInt32
            NumOfNorms = FileIn.ReadInt32
            NormOffset = FileIn.ReadInt32

            If NumOfVerts = 0 Then
                LoadInfo2 = False
                ThrowError(LangClass1.GetLangValue("GeneralMess7"), False, NullEX)
                InputFile.Close()
                Exit Function
            End If


            InputFile.Position = VertOffset

            Dim percenton As Double = 0
            Dim i As Integer
            ' Progress is reported per section, so the percentage restarts at zero for normals and
            ' faces; with 200 vertices each step adds 0.5 percent.
            For i = 1 To NumOfVerts
                Application.DoEvents()

                vax = FileIn.ReadSingle
                vay = FileIn.ReadSingle
                vaz = FileIn.ReadSingle

                WriteToFile("v " & vax & " " & vay & " " & vaz, tFile, AfterName)

                percenton += 1
                DisplayStat((percenton / NumOfVerts) * 100)
            Next

            InputFile.Position = NormOffset

            percenton = 0
            Dim z As Integer
            For z = 1 To NumOfNorms
                Application.DoEvents()

                nvax = FileIn.ReadSingle
                nvay = FileIn.ReadSingle
                nvaz = FileIn.ReadSingle

                WriteToFile("vn " & nvax & " " & nvay & " " & nvaz, tFile, AfterName)

                percenton += 1
                DisplayStat((percenton / NumOfNorms) * 100)
            Next


            InputFile.Position = IndyOffset

            percenton = 0
            Dim q As Integer
            Dim index1, index2, index3 As Short
            ' NumOfIndy counts single indices, so three make one face: 300 indices give 100 faces,
            ' read as 600 bytes of Int16.
            For q = 1 To NumOfIndy / 3
                Application.DoEvents()

                ' OBJ indices start at 1 while the stored ones start at 0, hence the +1. A stored
                ' 32767 cannot become 32768 in a Short, so that assignment throws and the Catch
                ' returns False.
                index1 = FileIn.ReadInt16 + 1
                index2 = FileIn.ReadInt16 + 1
                index3 = FileIn.ReadInt16 + 1

                WriteToFile("f " & index1 & " " & index2 & " " & index3, tFile, AfterName)

                percenton += 1
                DisplayStat((percenton / (NumOfIndy / 3)) * 100)

            Next

            InputFile.Close()
        Catch ex As Exception
            LoadInfo2 = False
            If Not InputFile Is Nothing Then InputFile.Close()
            ThrowError(LangClass1.GetLangValue("Unknown1"), False, ex)
        End Try
    End Function

    ''' <summary>
    ''' Imports an OBJ file into the binary mesh tFile. It collects v, vn and f lines, rewrites the
    ''' header counts and offsets, and writes 0-based Int16 indices and Single positions. When
    ''' GenNormals is True it also writes one unit normal per face, computed from that face's
    ''' vertices.
    ''' </summary>
    Public Function SetInfo2(ByVal tFile As String, ByVal tObjFile As String, ByVal GenNormals As Boolean) As Boolean
        Dim InputFile As FileStream = Nothing
        Dim OBJFile As StreamReader = Nothing
        Try
            SetInfo2 = True


            InputFile = New FileStream(tFile, FileMode.Open, FileAccess.ReadWrite)
            Dim FileIn As New BinaryReader(InputFile)
            Dim FileBack As New BinaryWriter(InputFile)
            OBJFile = New StreamReader(tObjFile)
            Dim temp As String

            InputFile.Position = 236

            Dim NumOfIndy As Integer = FileIn.ReadInt32
            Dim IndyOffset As Integer = FileIn.ReadInt32
            Dim NumOfVerts As Integer = FileIn.ReadInt32
            Dim VertOffset As Integer = FileIn.ReadInt32
            Dim NumOfNorms As Integer = FileIn.ReadInt32
            Dim NormOffset As Integer = FileIn.ReadInt32

            Dim NormList(), VertList(), FaceList() As String
            ' Each array keeps one empty slot at its end, so after three faces UBound(FaceList) is 3
            ' and equals the line count.
            ReDim Preserve FaceList(0)
            ReDim Preserve VertList(0)
            ReDim Preserve NormList(0)

            Dim dovalue As Integer = 0
            Dim dsvalue As Short = 0

            InputFile.Position = NormOffset

            ' Only lines whose first two lowercased characters are "v ", "f " or "vn" are kept.
            ' Blank and # lines are skipped, and every other tag, such as vt, falls through the
            ' Select. The stored text is what remains after the tag.
            While OBJFile.EndOfStream = False
                Application.DoEvents()
                temp = OBJFile.ReadLine

                If (temp <> "" And Strings.Left(Strings.LCase(temp), 1) <> "#") Then
                    Select Case Strings.Left(Strings.LCase(temp), 2)
                        Case "v "
                            Dim CVert As String
                            ' The two-space form is stripped first, so a tag followed by two
                            ' spaces leaves no leading empty token when the text is later split on
                            ' single spaces.
                            CVert = Strings.LCase(temp).Replace("v  ", "")
                            CVert = CVert.Replace("v ", "")
                            VertList(UBound(VertList)) = CVert
                            ReDim Preserve VertList(UBound(VertList) + 1)
                        Case "f "
                            Dim CVert As String
                            CVert = Strings.LCase(temp).Replace("f  ", "")
                            CVert = CVert.Replace("f ", "")

                            FaceList(UBound(FaceList)) = CVert
                            ReDim Preserve FaceList(UBound(FaceList) + 1)
                        Case "vn"
                            Dim CVert As String
                            CVert = Strings.LCase(temp).Replace("vn  ", "")
                            CVert = CVert.Replace("vn ", "")

                            NormList(UBound(NormList)) = CVert
                            ReDim Preserve NormList(UBound(NormList) + 1)
                    End Select
                End If
            End While

            OBJFile.Close()

            Dim NewNumOfIndy, NewIndyOffset, NewNumOfVerts, NewVertOffset, NewNumOfNorms, NewNormOffset As Integer

            ' If the OBJ has more faces, vertices or normals than the header allows (generated
            ' normals are one per face), new sections are written at the end of the file. Otherwise
            ' the existing sections are overwritten in place.
            If NumOfIndy / 3 < UBound(FaceList) Or NumOfVerts < UBound(VertList) Or NumOfNorms < UBound(NormList) Or (GenNormals And NumOfNorms < UBound(FaceList)) Then
                ' Each new block is reserved by writing zeros past the current end of the file, in
                ' index, vertex, normal order. Once the header is rewritten, the old blocks are no
                ' longer referenced.
                Dim LenOf As Double = InputFile.Length
                NewNumOfIndy = UBound(FaceList) * 3
                NewIndyOffset = LenOf

                InputFile.Position = NewIndyOffset

                For i As Integer = 1 To NewNumOfIndy
                    FileBack.Write(dsvalue)
                Next i

                NewNumOfVerts = UBound(VertList)
                ' The vertex block starts NewNumOfIndy * 4 bytes after the index block. With 100
                ' faces (300 indices) it starts 1200 bytes past NewIndyOffset.
                NewVertOffset = NewIndyOffset + (NewNumOfIndy * 4)
                InputFile.Position = NewVertOffset

                For i As Integer = 1 To NewNumOfVerts
                    FileBack.Write(dovalue)
                    FileBack.Write(dovalue)
                    FileBack.Write(dovalue)
                Next i

                If GenNormals = True Then
                    NewNumOfNorms = NewNumOfIndy / 3
                    ' Each vertex takes 12 bytes, so the normals follow at NewVertOffset +
                    ' NewNumOfVerts * 12.
                    NewNormOffset = NewVertOffset + ((NewNumOfVerts * 3) * 4)

                    InputFile.Position = NewNormOffset

                    For i As Integer = 1 To NewNumOfNorms
                        FileBack.Write(dovalue)
                        FileBack.Write(dovalue)
                        FileBack.Write(dovalue)
                    Next i
                End If
            Else
                ' Counts come from the OBJ, but offsets stay as they were, so the new data lands
                ' on the old blocks. The normal count is set to the face count, as generated
                ' normals need.
                NewNumOfIndy = UBound(FaceList) * 3
                NewIndyOffset = IndyOffset
                NewNumOfVerts = UBound(VertList)
                NewVertOffset = VertOffset
                NewNumOfNorms = NewNumOfIndy / 3
                NewNormOffset = NormOffset
            End If

            ' Counts and offsets for indices and vertices are always rewritten. The normal pair is
            ' rewritten only when normals are generated; otherwise the previous values stay in the
            ' header.
            InputFile.Position = 236
            FileBack.Write(NewNumOfIndy)
            FileBack.Write(NewIndyOffset)
            FileBack.Write(NewNumOfVerts)
            FileBack.Write(NewVertOffset)
            If GenNormals = True Then
                FileBack.Write(NewNumOfNorms)
                FileBack.Write(NewNormOffset)
            End If

            InputFile.Position = NewIndyOffset

            For i As Integer = 0 To UBound(FaceList) - 1
                temp = FaceList(i).ToString
                Dim theindy() As String
                theindy = Split(temp, " ")

                ' Only the first three tokens of each face are used. Subtracting 1 converts each
                ' token to a number, so "f 1 2 3" is stored as 0, 1, 2. A token such as 1/1/1
                ' cannot be converted and sends control to the Catch.
                FileBack.Write(Short.Parse(theindy(0) - 1))
                FileBack.Write(Short.Parse(theindy(1) - 1))
                FileBack.Write(Short.Parse(theindy(2) - 1))
            Next i
            InputFile.Position = NewVertOffset

            Dim v() As String

            For i As Integer = 0 To UBound(VertList) - 1
                temp = VertList(i).ToString
                v = Split(temp, " ")

                ' Each vertex needs three numeric tokens. Single.Parse follows the current
                ' culture's number format, and a missing or empty token throws into the Catch.
                FileBack.Write(Single.Parse(v(0)))
                FileBack.Write(Single.Parse(v(1)))
                FileBack.Write(Single.Parse(v(2)))
            Next i
            If GenNormals = True Then
                InputFile.Position = NewNormOffset

                ' One normal is written per face, because NewNumOfNorms equals the face count.
                For i As Integer = 0 To NewNumOfNorms - 1
                    temp = FaceList(i)
                    Dim theindy() As String
                    Dim x, x1, x2, x3 As Single
                    Dim y, y1, y2, y3 As Single
                    Dim z, z1, z2, z3 As Single
                    Dim CP1x, CP2x As Single
                    Dim CP1y, CP2y As Single
                    Dim CP1z, CP2z As Single
                    Dim CalcLen As Single
                    theindy = Split(temp, " ")

                    Dim vone(), vtwo(), vtre() As String

                    ' Face tokens are 1-based OBJ indices, so subtracting 1 selects the matching
                    ' VertList entry. A face index beyond the vertex count throws.
                    vone = Split(VertList(theindy(0) - 1), " ")
                    vtwo = Split(VertList(theindy(1) - 1), " ")
                    vtre = Split(VertList(theindy(2) - 1), " ")

                    x1 = Single.Parse(vone(0))
                    y1 = Single.Parse(vone(1))
                    z1 = Single.Parse(vone(2))

                    x2 = Single.Parse(vtwo(0))
                    y2 = Single.Parse(vtwo(1))
                    z2 = Single.Parse(vtwo(2))

                    x3 = Single.Parse(vtre(0))
                    y3 = Single.Parse(vtre(1))
                    z3 = Single.Parse(vtre(2))

                    CP1x = x2 - x1
                    CP1y = y2 - y1
                    CP1z = z2 - z1
                    CP2x = x3 - x1
                    CP2y = y3 - y1
                    CP2z = z3 - z1

                    ' This is the cross product of the two edges leaving the first vertex, with y
                    ' computed in reverse order and negated on write. For vertices (0,0,0),
                    ' (1,0,0) and (0,1,0), the edges are (1,0,0) and (0,1,0), giving (0,0,1) both
                    ' before and after normalising.
                    x = CP1y * CP2z - CP1z * CP2y
                    y = CP1x * CP2z - CP1z * CP2x
                    z = CP1x * CP2y - CP1y * CP2x

                    ' Collinear or repeated vertices give a length of 0, and the divisions then
                    ' yield NaN components instead of an exception.
                    CalcLen = Math.Sqrt(x * x + y * y + z * z)

                    x = x / CalcLen
                    y = y / CalcLen
                    z = z / CalcLen

                    FileBack.Write(x)
                    FileBack.Write(-y)
                    FileBack.Write(z)
                Next i
            End If

            InputFile.Close()
        Catch ex As Exception
            SetInfo2 = False
            ' Both the binary stream and the OBJ reader are closed before the message is reported,
            ' and the function returns False.
            If Not InputFile Is Nothing Then InputFile.Close()
            If Not OBJFile Is Nothing Then OBJFile.Close()
            ThrowError(LangClass1.GetLangValue("Unknown1"), False, ex)
        End Try
    End Function

End Module
