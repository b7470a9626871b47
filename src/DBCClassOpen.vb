Option Strict On
Option Explicit On

Imports System.IO

Module DBCClassOpen
    'Get DBC Header
    Public Function GetDBCHeader(ByVal tFile As String) As DBCVars.DBCHeader
        Dim mStream As New FileStream(tFile, FileMode.Open, FileAccess.Read)
        Dim mBinary As New BinaryReader(mStream)

        Dim tWDBHeader As New DBCVars.DBCHeader

        ' The header is four signature characters followed by four 32-bit integers, 20 bytes in
        ' all, so records begin at byte 20.
        With tWDBHeader
            .Signature = New String(mBinary.ReadChars(4))
            .Records = mBinary.ReadInt32
            .Fields = mBinary.ReadInt32
            .RecordSize = mBinary.ReadInt32
            .StringBlockSize = mBinary.ReadInt32
            ' The string block follows the records. For example, 10 records of 84 bytes put it at
            ' 20 + 840 = 860.
            .StringBlockOffset = 20 + (.Records * .RecordSize)
        End With

        mStream.Close()

        Return tWDBHeader
    End Function

    'Read DBC Value
    Public Function ReadDBCValue(ByVal tWDBHeader As DBCVars.DBCHeader, ByVal tFile As String, ByVal tRecord As Integer, ByVal tField As Integer, ByVal tType As String) As String
        Dim mStream As New FileStream(tFile, FileMode.Open, FileAccess.Read)
        Dim mBinary As New BinaryReader(mStream)

        'Define a record and it's type
        tRecord -= 1
        tField -= 1
        ' Record and field are 1-based and every field is taken as 4 bytes wide. For example,
        ' record 2, field 3 with 84-byte records is at 20 + 84 + 8 = 112.
        mStream.Position = 20 + (tRecord * tWDBHeader.RecordSize) + (tField * 4)
        If StrComp(LCase(tType), "float") = 0 Then
            ReadDBCValue = CStr(mBinary.ReadSingle)
        ElseIf StrComp(LCase(tType), "int") = 0 Then
            ReadDBCValue = CStr(mBinary.ReadInt32)
        ElseIf StrComp(LCase(tType), "string") = 0 Then
            ReadDBCValue = GetDBCString(mStream, tWDBHeader.StringBlockOffset)
        Else
            ' An unknown type name gives an empty string rather than an error.
            ReadDBCValue = ""
        End If

        mStream.Close()
    End Function

    'Get DBC String
    Public Function GetDBCString(ByVal OurStream As FileStream, ByVal tStringBlockOffset As Integer) As String
        'Create BR
        Dim tBR As New BinaryReader(OurStream)
        'Declare variables
        Dim tFinalString As String
        Dim tTempString As String
        ' The saved position is just past the 4-byte offset field, so after the call the stream
        ' sits as if an int had been read. This lets field-by-field loops carry on.
        Dim tTempOffset As Integer
        Dim tStringOffset As Integer

        'Define values
        tFinalString = ""
        'Save the offset to return to after done reading the string
        tTempOffset = CInt(OurStream.Position + 4)
        'Get the offset version of the string
        tStringOffset = tBR.ReadInt32
        'Move to the offset of the string
        OurStream.Position = tStringBlockOffset + tStringOffset
        'Get the string
        Do
            tTempString = CStr(tBR.ReadChar)
            If tTempString <> vbNullChar Then
                tFinalString &= tTempString
            Else
                Exit Do
            End If
        Loop
        'Set the stream back to where we were before the reading of the string
        OurStream.Position = tTempOffset
        'Return the string
        GetDBCString = tFinalString
    End Function
End Module
