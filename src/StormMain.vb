''' <summary>
''' Wraps the SFile archive functions in calls that open an archive, do one extract or add, and
''' close it again, so no archive handle outlives a call. MPQAddFile reports failures through
''' GlobalFunctions.ThrowError with a code name from TranslateMPQError, and TagMpq uses it to add a
''' fixed text file.
''' </summary>
Module StormMain
    ''' <summary>
    ''' The archive is reopened and closed on every call. Returns False when the archive could not
    ''' be opened or the file was not extracted.
    ''' </summary>
    Public Function MPQExtractFile(ByVal MPQFile As String, ByVal FileInMpq As String, ByVal SaveAs As String) As Boolean
        Dim ThehMpq As Integer
        ' A zero result means the archive did not open, so there is no handle to close.
        If SFileOpenArchive(MPQFile, SFILE_OPEN_FROM_MPQ, 0, ThehMpq) = 0 Then Return False
        MPQExtractFile = SFileExtractFile(ThehMpq, FileInMpq, SaveAs) <> 0
        SFileCloseArchive(ThehMpq)

    End Function

    ''' <summary>
    ''' The second argument is the file on disk and the third the name inside the archive, as
    ''' TagMpq's call shows; both are lower-cased, so "(MES)" is stored as "(mes)".
    ''' </summary>
    Public Function MPQAddFile(ByVal SaveMpq As String, ByVal FileToAdd As String, ByVal FilePath As String)

        FileToAdd = LCase(FileToAdd)
        FilePath = LCase(FilePath)
        Dim ThehMpq As Integer
        Dim Reason As Integer
        ' OPEN_ALWAYS opens the archive if it exists and creates it otherwise.
        SFileCreateArchiveEx(SaveMpq, OPEN_ALWAYS, 2000, ThehMpq)
        Reason = SFileAddFile(ThehMpq, FileToAdd, FilePath, MPQ_FILE_COMPRESS)
        ' ALREADY_EXISTS is not reported as an error, though its code is still returned.
        If Reason <> ERROR_SUCCESS And Reason <> ERROR_ALREADY_EXISTS Then
            GlobalFunctions.ThrowError(LangClass1.GetLangValue("GeneralMess5") & TranslateMPQError(Reason), True, GlobalFunctions.NullEX)
        End If

        SFileCloseArchive(ThehMpq)
        Return Reason

    End Function

    Public Function TagMpq(ByVal MpqPath As String) As Boolean
        ' With On Error Resume Next, an error raised while adding the tag does not reach the
        ' caller.
        On Error Resume Next
        Dim MpqTagFile As String
        MpqTagFile = GlobalPath & "\Data\Ads\MES.txt"
        MPQAddFile(MpqPath, MpqTagFile, "(MES)")
    End Function

    ''' <summary>
    ''' Codes not listed, such as ERROR_AVI_FILE, give an empty string; 183 gives "ALREADY_EXISTS".
    ''' </summary>
    Public Function TranslateMPQError(ByVal ReturnValue As Integer) As String
        Dim ReturnString As String = ""
        Select Case ReturnValue
            Case Is = ERROR_SUCCESS
                ReturnString = "SUCCESS"
            Case Is = ERROR_INVALID_FUNCTION
                ReturnString = "INVALID_FUNCTION"
            Case Is = ERROR_FILE_NOT_FOUND
                ReturnString = "FILE_NOT_FOUND"
            Case Is = ERROR_ACCESS_DENIED
                ReturnString = "ACCESS_DENIED"
            Case Is = ERROR_NOT_ENOUGH_MEMORY
                ReturnString = "NOT_ENOUGH_MEMORY"
            Case Is = ERROR_BAD_FORMAT
                ReturnString = "BAD_FORMAT"
            Case Is = ERROR_NO_MORE_FILES
                ReturnString = "NO_MORE_FILES"
            Case Is = ERROR_GEN_FAILURE
                ReturnString = "GEN_FAILURE"
            Case Is = ERROR_HANDLE_EOF
                ReturnString = "HANDLE_EOF"
            Case Is = ERROR_HANDLE_DISK_FULL
                ReturnString = "HANDLE_DISK_FULL"
            Case Is = ERROR_NOT_SUPPORTED
                ReturnString = "NOT_SUPPORTED"
            Case Is = ERROR_INVALID_PARAMETER
                ReturnString = "INVALID_PARAMETER"
            Case Is = ERROR_DISK_FULL
                ReturnString = "DISK_FULL"
            Case Is = ERROR_CALL_NOT_IMPLEMENTED
                ReturnString = "CALL_NOT_IMPLEMENTED"
            Case Is = ERROR_ALREADY_EXISTS
                ReturnString = "ALREADY_EXISTS"
            Case Is = ERROR_CAN_NOT_COMPLETE
                ReturnString = "CAN_NOT_COMPLETE"
            Case Is = ERROR_PARAMETER_QUOTA_EXCEEDED
                ReturnString = "PARAMETER_QUOTA_EXCEEDED"
            Case Is = ERROR_FILE_CORRUPT
                ReturnString = "FILE_CORRUPT"
            Case Is = ERROR_INSUFFICIENT_BUFFER
                ReturnString = "INSUFFICIENT_BUFFER"
        End Select
        Return ReturnString

    End Function
End Module
