' Stand-in for the COM object Scripting.FileSystemObject, which CreateObject finds here by its
' ProgId: only the two folder calls SBClass2.CreateNewFolder makes, done with System.IO.
Imports System.Runtime.InteropServices

Namespace Scripting

    <ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject
        Public Function FolderExists(ByVal FolderSpec As String) As Boolean
            Return System.IO.Directory.Exists(FolderSpec)
        End Function

        Public Sub CreateFolder(ByVal Path As String)
            System.IO.Directory.CreateDirectory(Path)
        End Sub
    End Class

End Namespace
