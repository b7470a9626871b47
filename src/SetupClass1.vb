' Finds which locale the chosen data folder provides and copies a fixed set of .dbc tables out of
' that locale's patch archive into subfolders under GlobalPath\data. FindLocal tries the
' comma-separated locale list from the Localize setting. UpdateDBCFile calls FindLocal again for
' every table, deletes any old copy and has StormMain extract the new one. CheckAllFile then
' confirms that the expected output files exist and returns False at the first missing one.
Option Explicit On
Module SetupClass1
    Public Function FindLocal(ByVal DataPath As String)
        Dim Needed() As String
        Dim i As Integer
        Dim tFN As String
        Dim tResult As String
        ' Locales are tried in the order the setting lists them, and the first one whose archive
        ' exists wins; with "enUS,deDE" and only deDE\patch-deDE.mpq present under the folder, the
        ' result is "deDE".
        Needed = Split(GetValue("Localize", True), ",")
        tResult = ""
        For i = 0 To UBound(Needed)
            tFN = CapIt(DataPath) & Needed(i) & "\patch-" & Needed(i) & ".mpq"
            If System.IO.File.Exists(tFN) Then
                tResult = Needed(i)
                Exit For
            End If
        Next i
        Return tResult
    End Function
    ''' <summary>
    ''' CreatureDisplayInfo is extracted twice, into DBC and Mount, because the subfolder is part of
    ''' the target path; these subfolder arguments must match the paths CheckAllFile tests.
    ''' </summary>
    Public Sub ExtractSetupFiles(ByVal DataPath As String)
        ' Extract From Local MPQ ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        UpdateDBCFile(DataPath, "ItemDisplayInfo", "Batch")
        UpdateDBCFile(DataPath, "Light", "DBC")
        UpdateDBCFile(DataPath, "LightIntBand", "DBC")
        UpdateDBCFile(DataPath, "LightParams", "DBC")
        UpdateDBCFile(DataPath, "Map", "DBC")
        UpdateDBCFile(DataPath, "CreatureDisplayInfo", "DBC")
        UpdateDBCFile(DataPath, "CreatureDisplayInfoExtra", "DBC")
        UpdateDBCFile(DataPath, "AreaTable", "DBC")
        UpdateDBCFile(DataPath, "CreatureDisplayInfo", "Mount")
        UpdateDBCFile(DataPath, "CreatureModelData", "Mount")
        UpdateDBCFile(DataPath, "Spell", "DBC")
        UpdateDBCFile(DataPath, "SpellVisual", "DBC")
    End Sub
    Public Function CheckAllFile() As Boolean
        If Not System.IO.File.Exists(GlobalPath & "\data\Batch\ItemDisplayInfo.dbc") Then Return False
        If Not System.IO.File.Exists(GlobalPath & "\data\Batch\ItemDisplayInfo.dbc") Then Return False

        If Not System.IO.File.Exists(GlobalPath & "\data\DBC\Light.dbc") Then Return False
        If Not System.IO.File.Exists(GlobalPath & "\data\DBC\LightIntBand.dbc") Then Return False
        If Not System.IO.File.Exists(GlobalPath & "\data\DBC\LightParams.dbc") Then Return False
        If Not System.IO.File.Exists(GlobalPath & "\data\DBC\Map.dbc") Then Return False
        If Not System.IO.File.Exists(GlobalPath & "\data\DBC\CreatureDisplayInfo.dbc") Then Return False
        If Not System.IO.File.Exists(GlobalPath & "\data\DBC\CreatureDisplayInfoExtra.dbc") Then Return False
        If Not System.IO.File.Exists(GlobalPath & "\data\DBC\AreaTable.dbc") Then Return False

        '//Mount DBC Files''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If Not System.IO.File.Exists(GlobalPath & "\data\Mount\CreatureDisplayInfo.dbc") Then Return False
        If Not System.IO.File.Exists(GlobalPath & "\data\Mount\CreatureModelData.dbc") Then Return False

        '//Spell DBC Files''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If Not System.IO.File.Exists(GlobalPath & "\data\DBC\Spell.dbc") Then Return False
        If Not System.IO.File.Exists(GlobalPath & "\data\DBC\SpellVisual.dbc") Then Return False
        Return True
    End Function
    Private Sub UpdateDBCFile(ByVal DataPath As String, ByVal tFile As String, ByVal tSubFolder As String)
        ' The locale is looked up again for each table; if none is found, the archive path is
        ' built with no locale folder.
        Dim tLang As String = CStr(FindLocal(DataPath))
        Dim tFrom As String
        Dim tFullFrom As String
        Dim tTo As String
        tFrom = CapIt(DataPath) & tLang & "\patch-" & tLang & ".mpq"
        ' With tFile "Map" and tSubFolder "DBC", the target is GlobalPath\data\DBC\Map.dbc and the
        ' archive entry is DBFilesClient\Map.dbc.
        tTo = GlobalPath & "\data\" & tSubFolder & "\" & tFile & ".dbc"
        tFullFrom = "DBFilesClient\" & tFile & ".dbc"
        ' An earlier copy is removed first, so a failed extraction leaves no old file for
        ' CheckAllFile to count as present.
        If System.IO.File.Exists(tTo) Then System.IO.File.Delete(tTo)
        StormMain.MPQExtractFile(tFrom, tFullFrom, tTo)
    End Sub
End Module
