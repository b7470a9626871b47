' Searches a plain-text NPC list, loads two DBC tables into module-level string arrays, turns a
' display id into a baked texture name through those arrays, and extracts that texture from three
' MPQ archives. LoadDBCFiles must run before FindNpcTexture, FindExtraRefId or FindExtraOffset,
' because they scan InfoArray and InfoExtraArray. FindNpcTexture chains the two lookups: the
' display row gives an extra id, and that id's row gives the texture name.
Imports System.IO

Module BakedNpcClass1
    Public InfoArray(,) As String
    Public InfoExtraArray(,) As String


    ''' <summary>
    ''' Clears the list, then adds each file line containing the search text with case ignored; an
    ''' empty search text makes InStr return 1, so every line is added.
    ''' </summary>
    Sub SearchforNpc(ByVal tResultBox As ListBox, ByVal tSearchFor As String)
        Dim ReadFile As StreamReader
        Dim tLine As String
        Dim FileLocation As String

        FileLocation = GlobalPath & "\data\Search\NPCs.txt"
        ReadFile = New StreamReader(FileLocation)
        tResultBox.Items.Clear()

        Do Until ReadFile.EndOfStream
            tLine = ReadFile.ReadLine
            If InStr(LCase(tLine), LCase(tSearchFor)) Then tResultBox.Items.Add(tLine)
        Loop

        ReadFile.Close()
    End Sub


    Sub LoadDBCFiles()
        Dim InfoDBC As String
        Dim InfoExtraDBC As String

        InfoDBC = GlobalPath & "\data\DBC\CreatureDisplayInfo.dbc"
        InfoExtraDBC = GlobalPath & "\data\DBC\CreatureDisplayInfoExtra.dbc"

        ' Column 3 of each InfoArray row holds the extra id that FindExtraRefId returns, and
        ' column 20 of InfoExtraArray is its string texture name.
        InfoArray = DBCClassArray.LoadIntoArray(InfoDBC, "int,int,int,int,float,int,string,string,string,int,int,int,int,int,int,int,int,int,int,int,int")
        InfoExtraArray = DBCClassArray.LoadIntoArray(InfoExtraDBC, "int,int,bool,int,int,int,int,int,int,int,int,int,int,int,int,int,int,int,int,bool,string")


    End Sub

    Function FindNpcTexture(ByVal tDisplayId As Integer) As String
        Dim tExtraRefId As Integer
        Dim tExtraRow As Integer
        '"int,int,int,int,float,int,string,string,string,int,int,int,int,int,int,int,int,int,int,int,int"
        '0 - ID
        '3 - Extended Display ID
        '"int,int,bool,int,int,int,int,int,int,int,int,int,int,int,int,int,int,int,int,bool,string"
        '0  - ID
        '20 - Baked Texture

        tExtraRefId = FindExtraRefId(tDisplayId)
        ' A display id with no matching row reaches this call as -1.
        tExtraRow = FindExtraOffset(tExtraRefId)
        ' -1 means no row matched, and there is no texture to give.
        If tExtraRow = -1 Then Return ""

        ' Column 20 is the string column in the extra table's format.
        FindNpcTexture = InfoExtraArray(tExtraRow, 20)


    End Function


    Function FindExtraRefId(ByVal tDisplayId As Integer) As Integer
        Dim Row As Integer
        FindExtraRefId = -1

        ' Linear scan where the first matching row wins; Integer.Parse throws if a column 0 cell
        ' is not numeric.
        For Row = 0 To UBound(InfoArray)
            If Integer.Parse(InfoArray(Row, 0)) = tDisplayId Then
                FindExtraRefId = CInt(InfoArray(Row, 3))
                Exit Function
            End If
        Next
    End Function

    Function FindExtraOffset(ByVal ExtraRefId As Integer) As Integer
        Dim Row As Integer
        FindExtraOffset = -1

        ' Returns the row index, not the id, so FindNpcTexture can read other columns of that row.
        For Row = 0 To UBound(InfoExtraArray)
            If Integer.Parse(InfoExtraArray(Row, 0)) = ExtraRefId Then
                FindExtraOffset = Row
                Exit Function
            End If
        Next
    End Function


    Sub ExtractFiles(ByVal tBakedName As String, ByVal tDataFolder As String, ByVal tSaveAs As String, ByVal ExtraString As String)
        Dim tNewName As String

        ' For tSaveAs "C:\out\npc.blp" and ExtraString "Male", the name is CapIt of "C:\out"
        ' followed by "npcMale-common.blp". The next two calls make "-expansion" and "-patch"
        ' copies in the same way, one per archive.
        tNewName = CapIt(Path.GetDirectoryName(tSaveAs)) & Path.GetFileNameWithoutExtension(tSaveAs) & ExtraString & "-common.blp"
        MPQExtractFile(CapIt(tDataFolder) & "common.mpq", "Textures\BakedNpcTextures\" & tBakedName, tNewName)
        tNewName = CapIt(Path.GetDirectoryName(tSaveAs)) & Path.GetFileNameWithoutExtension(tSaveAs) & ExtraString & "-expansion.blp"
        MPQExtractFile(CapIt(tDataFolder) & "expansion.mpq", "Textures\BakedNpcTextures\" & tBakedName, tNewName)
        tNewName = CapIt(Path.GetDirectoryName(tSaveAs)) & Path.GetFileNameWithoutExtension(tSaveAs) & ExtraString & "-patch.blp"
        MPQExtractFile(CapIt(tDataFolder) & "patch.mpq", "Textures\BakedNpcTextures\" & tBakedName, tNewName)


    End Sub
End Module
