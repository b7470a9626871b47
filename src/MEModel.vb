Imports System.IO

''' <summary>
''' Moves the model itself between the binary model file and Wavefront OBJ text: its vertices
''' (count at byte 68, offset at 72; 48-byte records, position at +0, normal at +20) and the faces
''' of its first view (views offset at 80), whose triangle list points into its vertex index list.
''' </summary>
Module MEModel

    Public Function LoadInfo(ByVal tFile As String, ByVal SubGroups As Boolean, ByVal BigSubMesh As Boolean, ByVal AfterName As String) As Boolean
        Try
            LoadInfo = True

            File.Delete(Path.GetDirectoryName(tFile) & "\" & Path.GetFileNameWithoutExtension(tFile) & "-" & AfterName & ".obj")
            Dim InputFile As New FileStream(tFile, FileMode.Open, FileAccess.Read)
            Dim FileIn As New BinaryReader(InputFile)

            If InputFile.Length = 0 Then
                LoadInfo = False
                ThrowError(LangClass1.GetLangValue("GeneralMess6"), False, NullEX)
                InputFile.Close()
                Exit Function
            End If

            InputFile.Position = 68
            Dim NumOfVerts As Integer = FileIn.ReadInt32
            Dim VertOffset As Integer = FileIn.ReadInt32
            InputFile.Position = 80
            Dim ViewOffset As Integer = FileIn.ReadInt32

            If NumOfVerts = 0 Then
                LoadInfo = False
                ThrowError(LangClass1.GetLangValue("GeneralMess7"), False, NullEX)
                InputFile.Close()
                Exit Function
            End If

            Dim i As Integer
            For i = 0 To NumOfVerts - 1
                Application.DoEvents()
                InputFile.Position = VertOffset + (48 * i)
                WriteToFile("v " & FileIn.ReadSingle & " " & FileIn.ReadSingle & " " & FileIn.ReadSingle, tFile, AfterName)
                DisplayStat(((i + 1) / NumOfVerts) * 100)
            Next

            For i = 0 To NumOfVerts - 1
                Application.DoEvents()
                InputFile.Position = VertOffset + (48 * i) + 20
                WriteToFile("vn " & FileIn.ReadSingle & " " & FileIn.ReadSingle & " " & FileIn.ReadSingle, tFile, AfterName)
                DisplayStat(((i + 1) / NumOfVerts) * 100)
            Next

            ' The view starts with its vertex index list (count, offset) and its triangle list
            ' (count, offset); its submeshes (count, offset) are at +24.
            InputFile.Position = ViewOffset
            Dim NumOfIndy As Integer = FileIn.ReadInt32
            Dim IndyOffset As Integer = FileIn.ReadInt32
            Dim NumOfTris As Integer = FileIn.ReadInt32
            Dim TriOffset As Integer = FileIn.ReadInt32
            InputFile.Position = ViewOffset + 24
            Dim NumOfSubs As Integer = FileIn.ReadInt32
            Dim SubOffset As Integer = FileIn.ReadInt32

            Dim Indy(NumOfIndy) As Integer
            InputFile.Position = IndyOffset
            For i = 0 To NumOfIndy - 1
                Indy(i) = FileIn.ReadUInt16
            Next

            ' Without sub groups the whole triangle list is one face list. With them, each submesh
            ' record (32 or 48 bytes) gives its first triangle entry at +8 and its entry count at +10.
            Dim Groups As Integer = 1
            If SubGroups Then Groups = NumOfSubs
            For s As Integer = 0 To Groups - 1
                Dim FirstTri As Integer = 0
                Dim TriCount As Integer = NumOfTris
                If SubGroups Then
                    InputFile.Position = SubOffset + (s * IIf(BigSubMesh, 48, 32)) + 8
                    FirstTri = FileIn.ReadUInt16
                    TriCount = FileIn.ReadUInt16
                    WriteToFile("g " & AfterName & s, tFile, AfterName)
                End If

                InputFile.Position = TriOffset + (FirstTri * 2)
                For i = 1 To TriCount \ 3
                    Application.DoEvents()
                    ' A triangle entry picks an index list entry, which picks the vertex; OBJ vertex
                    ' numbers are one-based.
                    WriteToFile("f " & Indy(FileIn.ReadUInt16) + 1 & " " & Indy(FileIn.ReadUInt16) + 1 & " " & Indy(FileIn.ReadUInt16) + 1, tFile, AfterName)
                    DisplayStat((i / (TriCount \ 3)) * 100)
                Next
            Next

            InputFile.Close()
        Catch ex As Exception
            LoadInfo = False
            ThrowError(LangClass1.GetLangValue("Unknown1"), False, ex)
        End Try
    End Function

    ''' <summary>
    ''' The OBJ's "v" lines go into the vertex positions and its "vn" lines into the normals, record
    ''' by record in file order; lines past the model's vertex count are left out, faces are not read.
    ''' </summary>
    Public Function SetInfo(ByVal tFile As String, ByVal tObjFile As String) As Boolean
        Try
            SetInfo = True

            Dim InputFile As New FileStream(tFile, FileMode.Open, FileAccess.ReadWrite)
            Dim FileIn As New BinaryReader(InputFile)
            Dim FileBack As New BinaryWriter(InputFile)
            Dim Lines() As String = File.ReadAllLines(tObjFile)

            InputFile.Position = 68
            Dim NumOfVerts As Integer = FileIn.ReadInt32
            Dim VertOffset As Integer = FileIn.ReadInt32

            Dim VertOn As Integer = 0
            Dim NormOn As Integer = 0
            For i As Integer = 0 To UBound(Lines)
                Application.DoEvents()
                Dim v() As String = Split(Trim(Mid(Lines(i), 3)), " ")
                Select Case Strings.Left(Strings.LCase(Lines(i)), 2)
                    Case "v "
                        If VertOn < NumOfVerts Then InputFile.Position = VertOffset + (48 * VertOn) : WriteVector(FileBack, v)
                        VertOn += 1
                    Case "vn"
                        If NormOn < NumOfVerts Then InputFile.Position = VertOffset + (48 * NormOn) + 20 : WriteVector(FileBack, v)
                        NormOn += 1
                End Select
                DisplayStat(((i + 1) / Lines.Length) * 100)
            Next

            InputFile.Close()
        Catch ex As Exception
            SetInfo = False
            ThrowError(LangClass1.GetLangValue("Unknown1"), False, ex)
        End Try
    End Function

    Private Sub WriteVector(ByVal FileBack As BinaryWriter, ByVal v() As String)
        FileBack.Write(Single.Parse(v(0)))
        FileBack.Write(Single.Parse(v(1)))
        FileBack.Write(Single.Parse(v(2)))
    End Sub

    ''' <summary>
    ''' Appends one line to "[model]-[AfterName].obj" beside the model.
    ''' </summary>
    Public Sub WriteToFile(ByVal tData As String, ByVal tFile As String, ByVal AfterName As String)
        GlobalFunctions.WriteToFile2(tData, Path.GetDirectoryName(tFile) & "\" & Path.GetFileNameWithoutExtension(tFile) & "-" & AfterName & ".obj")
    End Sub

    Public Sub DisplayStat(ByVal tPercent As Integer)
        GlobalFunctions.ProgressIt(tPercent, 100)
    End Sub

End Module
