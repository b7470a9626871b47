' Reads whole DBC files into string tables. Each loader gets the header from GetDBCHeader, reopens
' the file and seeks to 20 plus record index times RecordSize for every record. It then reads
' fields in order; string fields go through GetDBCString, which reads the 4-byte offset and puts
' the stream just past it, so the reads that follow stay aligned. The stream is closed in Finally
' even when a read throws.
Option Strict On
Option Explicit On

Imports System.IO

Module DBCClassArray
    ''' <summary>
    ''' Returns a table of Records rows with one column per comma-separated type in ReadString. For
    ''' example, Area_Table_String's 35 types on a 10-record file give indexes 0 to 9 by 0 to 34.
    ''' </summary>
    Public Function LoadIntoArray(ByVal tFile As String, ByVal ReadString As String) As String(,)
        Dim mStream As FileStream
        Dim mBinary As BinaryReader
        Dim mGetType As String()
        Dim tTemp As String(,)
        Dim tWDBHeader As DBCVars.DBCHeader

        tWDBHeader = DBCClassOpen.GetDBCHeader(tFile)

        mStream = New FileStream(tFile, FileMode.Open, FileAccess.Read)
        mBinary = New BinaryReader(mStream)
        Try
            mGetType = Split(ReadString, ",")

            ' These are upper bounds, not lengths. A file with zero records gives a first bound of
            ' -1, which is an empty dimension.
            ReDim tTemp(tWDBHeader.Records - 1, UBound(mGetType))
            mStream.Position = 20
            For Rec As Integer = 0 To tWDBHeader.Records - 1
                ' Seeking again for each record keeps rows aligned even when the types cover fewer
                ' bytes than RecordSize. For example, record 3 with RecordSize 84 starts at 20 +
                ' 3*84 = 272.
                mStream.Position = 20 + (Rec * tWDBHeader.RecordSize)
                For Curr As Integer = 0 To UBound(mGetType)
                    ' Matching ignores case. A type that matches no case, such as an empty entry
                    ' from a trailing comma, leaves the cell Nothing and does not move the stream.
                    ' A bool is read as a raw Int32, so its cell holds the number text.
                    Select Case LCase(mGetType(Curr))
                        Case "int" : tTemp(Rec, Curr) = CStr(mBinary.ReadInt32)
                        Case "float" : tTemp(Rec, Curr) = CStr(mBinary.ReadSingle)
                        Case "string" : tTemp(Rec, Curr) = DBCClassOpen.GetDBCString(mStream, tWDBHeader.StringBlockOffset)
                        Case "bool" : tTemp(Rec, Curr) = CStr(mBinary.ReadInt32)
                    End Select
                Next
            Next
        Finally
            mStream.Close()
        End Try
        Return tTemp
    End Function

    ''' <summary>
    ''' Like LoadIntoArray, but with a third index: 1 holds the byte position the field was read
    ''' from and 2 holds its value. For a string, the position is that of its 4-byte offset inside
    ''' the record, not of the text.
    ''' </summary>
    Public Function LoadIntoArray2(ByVal tFile As String, ByVal ReadString As String) As String(,,)
        Dim mStream As FileStream
        Dim mBinary As BinaryReader
        Dim mGetType As String()
        Dim tTemp As String(,,)
        Dim tWDBHeader As DBCVars.DBCHeader

        tWDBHeader = DBCClassOpen.GetDBCHeader(tFile)

        mStream = New FileStream(tFile, FileMode.Open, FileAccess.Read)
        mBinary = New BinaryReader(mStream)
        Try
            mGetType = Split(ReadString, ",")

            ReDim tTemp(tWDBHeader.Records - 1, UBound(mGetType), 2)
            mStream.Position = 20
            For Rec As Integer = 0 To tWDBHeader.Records - 1
                mStream.Position = 20 + (Rec * tWDBHeader.RecordSize)
                For Curr As Integer = 0 To UBound(mGetType)
                    Select Case LCase(mGetType(Curr))
                        Case "int"
                            ' The position is taken before the read because ReadInt32 advances the
                            ' stream by 4.
                            tTemp(Rec, Curr, 1) = CStr(mStream.Position)
                            tTemp(Rec, Curr, 2) = CStr(mBinary.ReadInt32)
                        Case "float"
                            tTemp(Rec, Curr, 1) = CStr(mStream.Position)
                            tTemp(Rec, Curr, 2) = CStr(mBinary.ReadSingle)
                        Case "string"
                            tTemp(Rec, Curr, 1) = CStr(mStream.Position)
                            tTemp(Rec, Curr, 2) = DBCClassOpen.GetDBCString(mStream, tWDBHeader.StringBlockOffset)
                        Case "bool"
                            tTemp(Rec, Curr, 1) = CStr(mStream.Position)
                            tTemp(Rec, Curr, 2) = CStr(mBinary.ReadInt32)
                    End Select
                Next
            Next
        Finally
            mStream.Close()
        End Try
        Return tTemp
    End Function

    ''' <summary>
    ''' Reads every field as one type. ReadString is a single type name here, and the column count
    ''' comes from the header's Fields. The match does not ignore case, so "Int" matches no case and
    ''' every cell stays Nothing.
    ''' </summary>
    Public Function LoadIntoArray3(ByVal tFile As String, ByVal ReadString As String) As String(,,)
        Dim mStream As FileStream
        Dim mBinary As BinaryReader
        Dim tLastField As Integer
        Dim tTemp As String(,,)
        Dim tWDBHeader As DBCVars.DBCHeader

        tWDBHeader = DBCClassOpen.GetDBCHeader(tFile)

        mStream = New FileStream(tFile, FileMode.Open, FileAccess.Read)
        mBinary = New BinaryReader(mStream)
        Try
            tLastField = tWDBHeader.Fields - 1

            ReDim tTemp(tWDBHeader.Records - 1, tLastField, 2)
            mStream.Position = 20
            For Rec As Integer = 0 To tWDBHeader.Records - 1
                mStream.Position = 20 + (Rec * tWDBHeader.RecordSize)
                For Curr As Integer = 0 To tLastField
                    Select Case ReadString 'Get Type
                        Case "int"
                            tTemp(Rec, Curr, 1) = CStr(mStream.Position)
                            tTemp(Rec, Curr, 2) = CStr(mBinary.ReadInt32)
                        Case "float"
                            tTemp(Rec, Curr, 1) = CStr(mStream.Position)
                            tTemp(Rec, Curr, 2) = CStr(mBinary.ReadSingle)
                        Case "string"
                            tTemp(Rec, Curr, 1) = CStr(mStream.Position)
                            tTemp(Rec, Curr, 2) = DBCClassOpen.GetDBCString(mStream, tWDBHeader.StringBlockOffset)
                        Case "bool"
                            tTemp(Rec, Curr, 1) = CStr(mStream.Position)
                            tTemp(Rec, Curr, 2) = CStr(mBinary.ReadInt32)
                    End Select
                Next
            Next
        Finally
            mStream.Close()
        End Try
        Return tTemp
    End Function
End Module
