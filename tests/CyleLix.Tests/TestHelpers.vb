Imports System.Diagnostics

' Tests share the program's module state (GlobalPath, the default form instances), so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: a program folder laid out as the build lays it out, a closer for the
''' message boxes the program shows, and a small model file.
''' </summary>
Module TestHelpers
    Public Messages As New List(Of String)
    Private WithEvents Closer As Timer

    ''' <summary>
    ''' A fresh folder holding a copy of the shipped Data (with the "data" and "batch" spellings
    ''' linked as the build links them); GlobalPath points at it and the languages are loaded.
    ''' </summary>
    Public Function NewGlobalPath() As String
        Dim Root As String = Path.Combine(Path.GetTempPath(), "CyleLixTest-" & Guid.NewGuid.ToString("N"))
        CopyFolder(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data"), Path.Combine(Root, "Data"))
        Directory.CreateDirectory(Path.Combine(Root, "Data", "Batch"))
        Process.Start("ln", "-sfn Data """ & Path.Combine(Root, "data") & """").WaitForExit()
        Process.Start("ln", "-sfn Batch """ & Path.Combine(Root, "Data", "batch") & """").WaitForExit()
        GlobalPath = Root
        LangClass1.GetLangs()
        LangClass1.LoadLangData()
        Return Root
    End Function

    Private Sub CopyFolder(ByVal From As String, ByVal Target As String)
        Directory.CreateDirectory(Target)
        For Each f As String In Directory.GetFiles(From)
            File.Copy(f, Path.Combine(Target, Path.GetFileName(f)))
        Next
        For Each d As String In Directory.GetDirectories(From)
            If (New DirectoryInfo(d).Attributes And FileAttributes.ReparsePoint) = 0 Then CopyFolder(d, Path.Combine(Target, Path.GetFileName(d)))
        Next
    End Sub

    ''' <summary>
    ''' From now on every message box the program shows is closed as soon as it opens, and its
    ''' text is kept in Messages.
    ''' </summary>
    Public Sub CloseMessages()
        Messages.Clear()
        If Closer Is Nothing Then Closer = New Timer With {.Interval = 50}
        Closer.Start()
    End Sub

    Private Sub Closer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Closer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType.Name = "MessageBoxForm" Then
                Messages.Add(f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                f.Close()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes a WDBC table and returns its bytes: Singles as they are, other numbers as 4 bytes
    ''' (Nothing as 0), each String as its offset in the string block, which starts with a NUL, so
    ''' "" is offset 0.
    ''' </summary>
    Public Function MakeDBC(ByVal FileName As String, ByVal ParamArray Records As Object()()) As Byte()
        Dim Body As New List(Of Byte), Block As New List(Of Byte) From {0}
        For Each Record In Records
            For Each v In Record
                If TypeOf v Is String Then
                    Body.AddRange(BitConverter.GetBytes(If(v = "", 0, Block.Count)))
                    If v <> "" Then Block.AddRange(Text.Encoding.ASCII.GetBytes(v & vbNullChar))
                ElseIf TypeOf v Is Single Then
                    Body.AddRange(BitConverter.GetBytes(CSng(v)))
                Else
                    Body.AddRange(BitConverter.GetBytes(CLng(v)).Take(4))
                End If
            Next
        Next
        Dim Header As New List(Of Byte)(Text.Encoding.ASCII.GetBytes("WDBC"))
        For Each n In {Records.Length, Records(0).Length, Records(0).Length * 4, Block.Count}
            Header.AddRange(BitConverter.GetBytes(n))
        Next
        Dim Bytes() As Byte = Header.Concat(Body).Concat(Block).ToArray
        Directory.CreateDirectory(Path.GetDirectoryName(FileName))
        File.WriteAllBytes(FileName, Bytes)
        Return Bytes
    End Function

    ''' <summary>
    ''' Writes a small model: one bone, vertex, view (indices 0, 1, 2 and one triangle), bounding
    ''' vertex, attachment, particle, and one animation per id given (5 when none is).
    ''' </summary>
    Public Function MakeM2(ByVal FileName As String, ByVal ParamArray AnimationIds() As Integer) As M2Maker
        Dim m As New M2Maker
        If AnimationIds.Length = 0 Then AnimationIds = {5}
        m.Header(0) = AscW("M") : m.Header(1) = AscW("D") : m.Header(2) = AscW("2") : m.Header(3) = AscW("0") : m.Header(4) = 4 : m.Header(5) = 1
        m.Put(8, 5, m.Add(New Byte() {84, 101, 115, 116, 0}))
        Dim FirstAnimation As Integer = -1
        For Each Id As Integer In AnimationIds
            Dim At As Integer = m.Add(Id, 0, 100, 1.5F, 0, 32, 0, 0, 1, 1, 2, 3, 4, 5, 6, 2.5F, CShort(-1), CShort(7))
            If FirstAnimation < 0 Then FirstAnimation = At
        Next
        m.Put(28, AnimationIds.Length, FirstAnimation)
        m.Put(36, 1, m.Add(CShort(0)))
        m.Put(44, 1, m.Add(CShort(0), CShort(-1)))
        m.Put(52, 1, m.Add(-1, 0, CShort(-1), CShort(0), 0, New Byte(83) {}, 1.0F, 2.0F, 3.0F))
        m.Put(60, 1, m.Add(CShort(0)))
        m.Put(68, 1, m.Add(1.0F, 2.0F, 3.0F, New Byte() {255, 0, 0, 0, 0, 0, 0, 0}, 0.0F, 0.0F, 1.0F, 0.5F, 0.5F, 0.0F, 0.0F))
        Dim Indices As Integer = m.Add(CShort(0), CShort(1), CShort(2))
        Dim Triangles As Integer = m.Add(CShort(0), CShort(1), CShort(2))
        m.Put(76, 1, m.Add(3, Indices, 3, Triangles, 0, 0, 0, 0, 0, 0, 0))
        m.Put(244, 1, m.Add(4.0F, 5.0F, 6.0F))
        m.Put(260, 1, m.Add(0, 0, 7.0F, 8.0F, 9.0F, New Byte(27) {}))
        m.Put(268, 1, m.Add(CShort(0)))
        Dim ParticleValue As Integer = m.Add(3.25F)
        Dim Particle As New List(Of Object) From {1, 2, 1.0F, 2.0F, 3.0F, CShort(0), CShort(0), 0, 0, 0, 0, CShort(2), CShort(1), CShort(0), CShort(0), CShort(1), CShort(1)}
        For i As Integer = 1 To 10
            Particle.AddRange({CShort(0), CShort(-1), 0, 0, 0, 0, 1, ParticleValue})
        Next
        Particle.AddRange({0.5F, New Byte() {255, 10, 20, 30, 255, 10, 20, 30, 255, 10, 20, 30}, New Byte(155) {}})
        m.Put(316, 1, m.Add(Particle.ToArray))
        m.Save(FileName)
        Return m
    End Function
End Module

''' <summary>
''' Lays out a model file: a 324-byte header of count/offset pairs, then the blocks added.
''' </summary>
Public Class M2Maker
    Public Header(323) As Byte
    Public Body As New List(Of Byte)

    ''' <summary>
    ''' Appends the values (Integer, Single, Short, Byte arrays) little-endian and returns their
    ''' file offset.
    ''' </summary>
    Public Function Add(ByVal ParamArray Values() As Object) As Integer
        Dim At As Integer = Header.Length + Body.Count
        For Each v As Object In Values
            If TypeOf v Is Byte() Then
                Body.AddRange(DirectCast(v, Byte()))
            ElseIf TypeOf v Is Short Then
                Body.AddRange(BitConverter.GetBytes(DirectCast(v, Short)))
            ElseIf TypeOf v Is Single Then
                Body.AddRange(BitConverter.GetBytes(DirectCast(v, Single)))
            Else
                Body.AddRange(BitConverter.GetBytes(CInt(v)))
            End If
        Next
        Return At
    End Function

    Public Sub Put(ByVal HeaderOffset As Integer, ByVal Count As Integer, ByVal Offset As Integer)
        BitConverter.GetBytes(Count).CopyTo(Header, HeaderOffset)
        BitConverter.GetBytes(Offset).CopyTo(Header, HeaderOffset + 4)
    End Sub

    Public Sub Save(ByVal FileName As String)
        File.WriteAllBytes(FileName, Header.Concat(Body).ToArray)
    End Sub
End Class
