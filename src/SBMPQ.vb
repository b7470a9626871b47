''' <summary>
''' Adds the three listed .dbc files from a folder into a patch archive in that folder. FindAnyPatch
''' picks the first patch letter with no existing archive, and MakeMpq adds each file under
''' DBFilesClient\ through StormMain.MPQAddFile.
''' </summary>
Module SBMPQ
    Public Sub MakeMpq(ByVal SavePath As String)
        Dim GameData As String
        Dim GameMPQ As String
        Dim GameDBFiles As String
        Dim Files(3) As String
        Dim PatchLetter As String ' Get the patch we are on
        PatchLetter = FindAnyPatch(SavePath)
        GameData = System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\" ' Get the root data from orignal data

        GameMPQ = "Data\MPQ\"
        GameDBFiles = "DBFilesClient\"
        Files(1) = "Light.dbc"
        Files(2) = "LightIntBand.dbc"
        Files(3) = "LightParams.dbc"
        ' Compile them into the MPQs
        SavePath = CapIt(SavePath)
        ' Files(1) to Files(3) hold the names.
        For i = 1 To UBound(Files)
            StormMain.MPQAddFile(SavePath & "patch-" & PatchLetter & ".mpq", SavePath & Files(i), GameDBFiles & Files(i))
        Next
    End Sub
    Public Function FindAnyPatch(ByVal SavePath As String)
        Dim FoundPatch As String = "a"
        Dim tSave As String
        SavePath = CapIt(SavePath)
        ' Tries letters from "a" up to character code 120 and returns the first whose archive is
        ' absent; if every one exists it returns "a".
        For PatchAttempt = Asc("a") To 120
            tSave = SavePath & "patch-" & Chr(PatchAttempt) & ".mpq"
            If System.IO.File.Exists(tSave) = False Then
                FoundPatch = Chr(PatchAttempt)
                Exit For
            End If
        Next

        Return FoundPatch
    End Function
    
End Module
