' Reads Search\ListFile.txt one line at a time and fills the ListBox with every line that contains
' SearchFor, ignoring case, after clearing the box's previous contents.
Imports System.IO

Module MPQSearchClass1
    Public Sub SearchListFile(ByVal MyList As ListBox, ByVal SearchFor As String)
        Dim myfile, temp As String
        myfile = GlobalPath & "\Data\Search\ListFile.txt"
        Dim reader = New StreamReader(myfile)
        MyList.Items.Clear()
        While reader.EndOfStream = False
            temp = reader.ReadLine
            If InStr(LCase(temp), LCase(SearchFor)) <> 0 Then
                MyList.Items.Add(temp)
            End If
        End While
        reader.Close()
    End Sub


End Module
