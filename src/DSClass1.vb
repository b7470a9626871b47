Option Explicit On
Module DSClass1
    Public Sub SaveSingle(ByVal tSingle As Single, ByVal tOffset As Integer, ByVal tFile As String)
        Dim fs As New System.IO.FileStream(tFile, IO.FileMode.Open, IO.FileAccess.ReadWrite)
        Dim k As New System.IO.BinaryReader(fs)
        Dim bWriter As New System.IO.BinaryWriter(fs)
        ' Writes four bytes in place at tOffset; FileMode.Open requires an existing file.
        fs.Position = tOffset
        bWriter.Write(tSingle)
        fs.Close()
    End Sub
End Module
