Imports System.IO

Module SBClass3
    ''' <summary>
    ''' Each table is copied before SAVEDATA opens it.
    ''' </summary>
    Public Sub IntSave(ByVal tPath As String, ByVal NewFolderName As String)
        tPath = CapIt(tPath)
        If Len(NewFolderName) > 0 Then CreateNewFolder(tPath, NewFolderName)

        ' SAVE THE DBC EXPORTS
        tPath = CapIt(tPath + NewFolderName)

        MoveSave(tPath, "Light.dbc")
        SAVEDATA(tPath + "Light.dbc", "light")

        MoveSave(tPath, "LightIntBand.dbc")
        SAVEDATA(tPath + "LightIntBand.dbc", "lightint")

        MoveSave(tPath, "LightParams.dbc")
        SAVEDATA(tPath + "LightParams.dbc", "lightpar")
    End Sub
    Public Sub MoveSave(ByVal tPath As String, ByVal tFile As String)
        Dim RelativeLoc As String
        Dim WorkingDir As String
        RelativeLoc = "Data\DBC\"
        WorkingDir = Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath) + "\"

        ' Copy the files if they aren't already there
        If Not File.Exists(tPath + tFile) Then File.Copy(CapIt(WorkingDir) + CapIt(RelativeLoc) + tFile, tPath + tFile)
    End Sub
    Public Sub SAVEDATA(ByVal tFile As String, ByVal dbcType As String)
        Dim PTR As Integer
        Dim tFlag As UInteger
        Dim LocalEndian As Short
        Dim LReader As BinaryReader
        ' Open the file using our special reader for Little Endian
        Dim fs As FileStream
        ' FileMode.Open throws if the file is missing, so MoveSave must run first. The file is
        ' edited in place, and BinaryReader and BinaryWriter always use little-endian.
        fs = New FileStream(tFile, FileMode.Open, FileAccess.ReadWrite)
        LReader = New BinaryReader(fs)
        Dim LWriter As BinaryWriter
        LWriter = New BinaryWriter(fs)

        Try
            PTR = 0        'Initializer
            tFlag = 0      'Initializer
            LocalEndian = 0 'Initializer
            Dim i As Integer, RowSize As Integer, RowCount As Integer
            Dim RowStart As Long, StrStart As Long
            Dim tSingle As Single
            tSingle = 0

            ' Determine the number of rows
            fs.Position = 4
            ' The loops index the data arrays from 1 to RowCount, so each array needs at least
            ' that many rows.
            RowCount = LReader.ReadInt32()
            fs.Position = 12
            RowSize = LReader.ReadInt32()
            ' The string block follows the 20-byte header and all rows. For example, 10 rows of 32
            ' bytes put strings at 340.
            StrStart = RowSize * RowCount + 20

            ' Start reading from the start of row
            RowStart = 20

            Dim j As Integer
            Dim StrPtr As Integer
            Select Case dbcType
                Case "light"
                    ' WRITE DATA TO FILE
                    For i = 1 To RowCount
                        ' Begin At the start of the row
                        fs.Position = RowStart
                        ' Write the ID number
                        PTR = Integer.Parse(LightData(i, 1))
                        ' The reader and writer share fs's position, so the next ReadInt32 only
                        ' steps over the 4-byte string pointer and leaves it unchanged.
                        LWriter.Write(PTR)
                        ' Continue with the string pointer
                        PTR = LReader.ReadInt32()

                        ' Read in and write out the Position
                        tSingle = Single.Parse(LightData(i, 3))
                        LWriter.Write(tSingle)
                        tSingle = Single.Parse(LightData(i, 4))
                        LWriter.Write(tSingle)
                        tSingle = Single.Parse(LightData(i, 5))
                        LWriter.Write(tSingle)

                        ' Read in and write out the Radius
                        tSingle = Single.Parse(LightData(i, 7))
                        LWriter.Write(tSingle)
                        tSingle = Single.Parse(LightData(i, 8))
                        LWriter.Write(tSingle)
                        ' The stored value is column 6 minus GlobalAdd; for example, 530 with
                        ' GlobalAdd 500 gives 30. The result must be a whole number, or
                        ' Integer.Parse throws.
                        PTR = Integer.Parse(CStr(CDbl(LightData(i, 6)) - GlobalAdd))
                        LWriter.Write(PTR)

                        ' Increment the start of the row
                        RowStart = RowStart + RowSize
                    Next
                ' IntSave never passes "map". String pointers are offsets from StrStart, not from
                ' the file start.
                Case "map"
                    ' Read Only for the ID and the map name
                    For i = 1 To RowCount
                        ' Begin At the start of the row
                        fs.Position = RowStart
                        ' Read the ID number
                        MapData(i, 1) = LReader.ReadInt32()
                        ' Continue with the string pointer
                        StrPtr = LReader.ReadInt32()
                        ' Read in the string
                        MapData(i, 2) = GetString(fs, StrStart + StrPtr)
                        ' Increment the start of the row
                        RowStart = RowStart + RowSize
                    Next
                Case "lightint"
                    ' WRITE DATA TO FILE
                    For i = 1 To RowCount
                        ' Begin At the start of the row
                        fs.Position = RowStart
                        ' Write the ID number
                        PTR = Integer.Parse(LightInt(i, 1))
                        LWriter.Write(PTR)
                        ' Continue with the number of light points
                        PTR = Integer.Parse(LightInt(i, 2))
                        LWriter.Write(PTR)
                        ' This writes 32 UInteger fields from columns 3 to 34. A Nothing entry is
                        ' written as 0, but an empty string still reaches UInteger.Parse and
                        ' throws.
                        For j = 3 To 34
                            If LightInt(i, j) Is Nothing Then
                                tFlag = 0
                            Else
                                tFlag = UInteger.Parse(LightInt(i, j))
                            End If
                            LWriter.Write(tFlag)
                        Next
                        ' Increment the start of the row
                        RowStart = RowStart + RowSize
                    Next

                ' The hour, skybox, cloud type and water start fields are read past, not
                ' rewritten. Bytes after the last float keep their template values.
                Case "lightpar"
                    ' WRITE DATA TO FILE
                    For i = 1 To RowCount
                        ' Begin At the start of the row
                        fs.Position = RowStart
                        ' Write the ID number
                        PTR = Integer.Parse(LightPar(i, 1))
                        LWriter.Write(PTR)
                        ' Skip the the Hour of Day
                        PTR = LReader.ReadInt32()
                        ' Skip the Light Skybox
                        PTR = LReader.ReadInt32()
                        ' Skip the Cloud Type
                        PTR = LReader.ReadInt32()
                        ' Read in and write out the RGBA Fog Near
                        tSingle = Single.Parse(LightPar(i, 2))
                        LWriter.Write(tSingle)
                        ' Read in and write out the RGBA Fog Far
                        tSingle = Single.Parse(LightPar(i, 3))
                        LWriter.Write(tSingle)
                        ' Skip the start distance for water
                        PTR = LReader.ReadInt32()
                        ' Read in and write out the end distance for water
                        tSingle = Single.Parse(LightPar(i, 4))
                        LWriter.Write(tSingle)

                        ' Increment the start of the row
                        RowStart = RowStart + RowSize
                    Next
            End Select
        Finally
            ' Closing fs flushes the buffered writes to disk.
            fs.Close()
        End Try
    End Sub
End Module
