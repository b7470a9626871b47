' Writes one int or float in place inside an existing DBC file, using the same 20-byte header and
' 4-byte field slots as ReadDBCValue.
Option Strict On
Option Explicit On

Imports System.IO

Module DBCClassSave
    'Write DBC Value
    Public Sub WriteDBCValue(ByVal tWDBHeader As DBCVars.DBCHeader, ByVal tFile As String, ByVal tRecord As Integer, ByVal tField As Integer, ByVal tType As String, ByVal SaveValue As String)
        Dim mStream As New FileStream(tFile, FileMode.Open, FileAccess.ReadWrite)
        Dim mBinary As New BinaryReader(mStream)
        Dim mBinaryWriter As New BinaryWriter(mStream)

        Try
            'Define a record and it's type
            tRecord -= 1
            tField -= 1
            ' Record and field are one-based. For example, field 3 of record 1 with RecordSize 84
            ' lands at 20 + 0 + 2*4 = 28.
            mStream.Position = 20 + (tRecord * tWDBHeader.RecordSize) + (tField * 4)
            If StrComp(LCase(tType), "float") = 0 Then
                mBinaryWriter.Write(Single.Parse(SaveValue))
            ElseIf StrComp(LCase(tType), "int") = 0 Then
                mBinaryWriter.Write(Integer.Parse(SaveValue))
            ElseIf StrComp(LCase(tType), "string") = 0 Then
            End If
        Finally
            mStream.Close()
        End Try
    End Sub
End Module
