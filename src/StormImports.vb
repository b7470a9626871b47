''' <summary>
''' Declares entry points into a native StormLib DLL for MPQ archives; open and create hand back an
''' Int32 handle through phMPQ, which the extract, add and close calls then take, so one of them
''' must come first.
''' </summary>
Module StormImports
    ' This is the stormlib wrapper (For what it does)
    Declare Function SFileOpenArchive Lib "StormLibGee.dll" (ByVal szMpqName As String, ByVal dwPriority As Int32, ByVal dwFlags As Int32, ByRef phMPQ As Int32) As Int32
    Declare Function SFileCloseArchive Lib "StormLibGee.dll" (ByVal hMPQ As Int32) As Int32
    ''' <summary>
    ''' Both names are marshalled as ANSI strings, the Declare default.
    ''' </summary>
    Declare Function SFileExtractFile Lib "StormLibGee.dll" (ByVal hMpq As Int32, ByVal szToExtract As String, ByVal szExtracted As String) As Int32
    Declare Function SFileCreateArchiveEx Lib "StormLibGee.dll" (ByVal szMpqName As String, ByVal dwCreationDisposition As Int32, ByVal dwHashTableSize As Int32, ByRef phMPQ As Int32) As Int32
    Declare Function SFileAddFile Lib "StormLibGee.dll" (ByVal hMPQ As Int32, ByVal szFileName As String, ByVal szArchivedName As String, ByVal dwFlags As Int32) As Int32
End Module
