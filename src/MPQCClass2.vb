Module MPQCClass2
    'Makes a list easy to use for the rest of the func. set
    'File name denotes what object to load
    Public ItemsFileName As String
    Public RealInfo() As RealInfoStruct
    Public Sub PopulateList(ByVal tList As ListBox)

        LoadRealData()
        Dim i As Integer
        tList.Items.Clear()

        ' The number after " -- " is the RealInfo index, which other code uses to find the entry.
        For i = 0 To UBound(RealInfo)
            'Use the Array number as the picture # to fetch
            tList.Items.Add(RealInfo(i).Name & " -- " & i)
        Next i


    End Sub
    'Loads real data from items file
    Public Sub LoadRealData()
        Dim FS As IO.StreamReader, tStr As String, tArray() As String, tCount As Integer

        FS = New IO.StreamReader(GlobalFunctions.GlobalPath & "\Data\Batch\" & ItemsFileName)
        ' Starts empty, so an empty file lists nothing rather than the previous file's entries.
        ReDim RealInfo(-1)
        Try
            tCount = 0
            Do Until FS.EndOfStream
                Application.DoEvents()
                ReDim Preserve RealInfo(tCount)
                tStr = FS.ReadLine
                ' Fields after the third colon are ignored. A line with fewer than three fields fails
                ' here.
                tArray = Split(tStr, ":")

                RealInfo(tCount).Name = tArray(0)
                RealInfo(tCount).Model = tArray(1)
                RealInfo(tCount).BLP = tArray(2)
                tCount = tCount + 1
            Loop
        Finally
            FS.Close()
        End Try

    End Sub

End Module
