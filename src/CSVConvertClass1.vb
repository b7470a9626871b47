''' <summary>
''' Fills a lowercased template once per CSV line, replacing the tokens "ii", "di", "is" and "in"
''' with fields 0, 1, 4 and the last field, and passes each result with the save path to
''' WriteToFile2. Each line is first cut at its first "[" by RemoveBrackets, and lines left empty
''' are skipped.
''' </summary>
Module CSVConvertClass1


    Public Sub ConvertCVS(ByVal CVSFile As String, ByVal SaveFile As String, ByVal SaveString As String)

        Dim sData() As String
        Dim strData As String
        Dim sNewString As String


        Dim objReader As New System.IO.StreamReader(CVSFile)

        Try
            Do While Not objReader.EndOfStream

                System.Windows.Forms.Application.DoEvents()

                strData = RemoveBrackets(objReader.ReadLine())

                If Len(strData) > 0 Then
                    ' A line with fewer than five fields fails at sData(4), and Finally still
                    ' closes the reader.
                    sData = Split(strData, ",")

                    ' Replacements run in order, so a field value containing a later token is
                    ' replaced again.
                    sNewString = LCase(SaveString)
                    sNewString = Replace(sNewString, "ii", sData(0))
                    sNewString = Replace(sNewString, "di", sData(1))
                    sNewString = Replace(sNewString, "is", sData(4))
                    sNewString = Replace(sNewString, "in", sData(UBound(sData)))
                    WriteToFile2(sNewString, SaveFile)
                End If

            Loop
        Finally
            objReader.Close()
        End Try

    End Sub

    Function RemoveBrackets(ByVal InputText As String) As String
        Dim iLoc As Integer

        If InStr(InputText, "[") = 0 Then
            RemoveBrackets = InputText
            Exit Function
        Else
            iLoc = InStr(InputText, "[")
            ' InStr is 1-based, so "a,b[x]" gives iLoc 4 and Left keeps 3 characters, "a,b".
            RemoveBrackets = Left(InputText, iLoc - 1)
            Exit Function
        End If

    End Function

End Module
