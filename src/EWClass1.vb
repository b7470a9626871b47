Module EWClass1
    ''' <summary>
    ''' Multiplies the scale (field 5) of every display in a work copy of CreatureDisplayInfo.dbc
    ''' by Factor and adds the copy to the archive, built anew. The table in Data\DBC stays as it is.
    ''' </summary>
    Public Sub EnlargeWorld(ByVal Factor As Single, ByVal MpqPath As String)
        Dim WorkPath As String = GlobalPath & "\data\Work\CreatureDisplayInfo.dbc"
        IO.File.Copy(GlobalPath & "\data\DBC\CreatureDisplayInfo.dbc", WorkPath, True)
        Dim Header As DBCVars.DBCHeader = GetDBCHeader(WorkPath)
        Dim Displays(,) As String = LoadIntoArray(WorkPath, Creature_Display_Info_String)
        For n = 0 To UBound(Displays)
            WriteDBCValue(Header, WorkPath, n + 1, 5, "float", CStr(CSng(Displays(n, 4)) * Factor))
        Next
        If IO.File.Exists(MpqPath) Then IO.File.Delete(MpqPath)
        MPQAddFile(MpqPath, WorkPath, "DBFilesClient\CreatureDisplayInfo.dbc")
        TagMpq(MpqPath)
    End Sub
End Module
