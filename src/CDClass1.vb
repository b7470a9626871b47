' Shows open and save file dialogs that read and write a path held in a text box, filtered to one
' extension and starting in the folder of the path already there. Each function's Boolean result
' tells whether the text box was given a new path, so callers can act only on a real selection.
Option Explicit On
Module CDClass1

    Public Function OpenFile(ByRef tTextBox As TextBox, ByVal tFileType As String) As Boolean
        Dim tOpen As New OpenFileDialog
        tOpen.Title = GetLangValue("FDTitle")
        ' GetDirectoryName gets the whole text, so a box holding C:\x\a.ext starts the dialog in
        ' C:\x.
        If Len(tTextBox.Text) > 0 Then tOpen.InitialDirectory = System.IO.Path.GetDirectoryName(tTextBox.Text)
        tOpen.Filter = GetLangValue("Files") & " (*." & tFileType & ")|*." & tFileType
        tOpen.FilterIndex = 2
        tOpen.RestoreDirectory = True
        If tOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' A missing file is reported and leaves the text box unchanged; a cancelled dialog
            ' reaches no Return, so the function yields its default False.
            If Not System.IO.File.Exists(tOpen.FileName) Then
                ThrowError(GetLangValue("NoFile"), False, NullEX)
                Return False
            End If
            tTextBox.Text = tOpen.FileName
            Return True
        Else
        End If
    End Function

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
