Option Explicit On
Module CDClass1

    ''' <summary>
    ''' Fills tTextBox and returns True only when the chosen file exists.
    ''' </summary>
    Public Function OpenFile(ByRef tTextBox As TextBox, ByVal tFileType As String) As Boolean
        Dim MPR As New OpenFileDialog
        MPR.Title = GetLangValue("FDTitle")
        ' The dialog opens in the folder of the current text.
        If Len(tTextBox.Text) > 0 Then MPR.InitialDirectory = System.IO.Path.GetDirectoryName(tTextBox.Text)
        MPR.Filter = GetLangValue("Files") & " (*." & tFileType & ")|*." & tFileType
        MPR.FilterIndex = 2
        ' The working directory is put back once the dialog closes.
        MPR.RestoreDirectory = True
        If MPR.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If Not System.IO.File.Exists(MPR.FileName) Then
                ThrowError(GetLangValue("NoFile"), False, NullEX)
                Return False
            End If
            tTextBox.Text = MPR.FileName
            Return True
        Else
        End If
    End Function

    ''' <summary>
    ''' Unlike OpenFile, the chosen name does not need to exist yet.
    ''' </summary>
    Public Function SaveFile(ByRef tTextBox As TextBox, ByVal tFileType As String) As Boolean
        Dim tSave As New SaveFileDialog
        tSave.Title = GetLangValue("FDTitle")
        If Len(tTextBox.Text) > 0 Then tSave.InitialDirectory = System.IO.Path.GetDirectoryName(tTextBox.Text)
        tSave.Filter = GetLangValue("Files") & " (*." & tFileType & ")|*." & tFileType
        tSave.FilterIndex = 2
        tSave.RestoreDirectory = True
        If tSave.ShowDialog() = Windows.Forms.DialogResult.OK Then
            tTextBox.Text = tSave.FileName
            Return True
        Else
            Return False
        End If
    End Function

End Module
