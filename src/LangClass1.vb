' Reads and rewrites language settings kept as /MAIN/DATA entries under GlobalPath\Data\lang.
' GetLangs lists the language names and sets CurrentLang from the entry whose LANG is Current.
' LoadLangData then loads the file named in CurrentLang.LangFile into CurrentLangData, so GetLangs
' has to run first. GetLangValue searches that data by name, and SetLang rewrites translate.xml
' with a new Current value.
Imports System.Xml

Module LangClass1
    Public Structure LangInfo
        Dim LangName As String
        Dim LangFile As String
    End Structure

    Public Structure LangData
        Dim Name As String
        Dim Value As String
    End Structure

    Public CurrentLangData() As LangData
    Public CurrentLang As LangInfo

    ''' <summary>
    ''' The Current entry's VALUE names the active language, and a second pass takes the VALUE of
    ''' the entry with that LANG as the file name. For example, Current=English plus English=en.xml
    ''' gives English and en.xml.
    ''' </summary>
    Public Function GetLangs() As String()
        Dim TmpString() As String
        Dim TmpLangData() As LangInfo
        Dim Data, Value As String
        Dim TranslateFile As New XmlDocument
        Dim TranslatePath As String
        Dim ParentNode As XmlNode
        Dim ChildNodes As XmlNodeList
        Dim i, c, cl As Integer

        ChildNodes = TranslateFile.SelectNodes("/MAIN/DATA")

        TranslatePath = GlobalPath & "\Data\lang\translate.xml"
        TranslateFile.Load(TranslatePath)

        Dim HasCustomLang As Boolean = False
        With TranslateFile
            'Detail through things
            cl = 0
            c = 0
            ReDim Preserve TmpString(cl)
            ReDim Preserve TmpLangData(c)
            For Each ParentNode In ChildNodes
                Data = ParentNode.Attributes.GetNamedItem("LANG").Value
                Value = ParentNode.Attributes.GetNamedItem("VALUE").Value
                ReDim Preserve TmpLangData(c)
                TmpLangData(cl).LangFile = Value
                TmpLangData(cl).LangName = Data
                ' Current is matched ignoring case, and it is kept out of the returned names.
                If StrComp(LCase(Data), LCase("Current")) <> 0 Then 'We don't want to add current on to the list!
                    ReDim Preserve TmpString(cl)
                    TmpString(cl) = Data
                    cl += 1
                Else
                    CurrentLang.LangName = Value
                End If
                c += 1
            Next

            ' The first match, ignoring case, wins. If nothing matches, LangFile keeps its earlier
            ' value.
            For i = 0 To UBound(TmpLangData)
                If StrComp(LCase(TmpLangData(i).LangName), LCase(CurrentLang.LangName)) = 0 Then
                    CurrentLang.LangFile = TmpLangData(i).LangFile
                    Exit For
                End If
            Next
        End With

        Return TmpString
    End Function

    ''' <summary>
    ''' Returns False on any exception, such as a missing file, an XML parse error or an entry
    ''' lacking NAME or VALUE.
    ''' </summary>
    Public Function LoadLangData() As Boolean
        Dim i As Integer
        Dim Data, Value As String
        Dim CurrentLangFile As XmlDocument
        Dim CurrentLangFilePath As String
        Dim ParentNode As XmlNode
        Dim ChildNodes As XmlNodeList
        Try
            CurrentLangFile = New XmlDocument
            'Loading up the language file
            ChildNodes = CurrentLangFile.SelectNodes("/MAIN/DATA")

            CurrentLangFilePath = GlobalPath & "\Data\lang\" & CurrentLang.LangFile
            CurrentLangFile.Load(CurrentLangFilePath)

            With CurrentLangFile
                'Detail through things
                i = 0
                For Each ParentNode In ChildNodes
                    Data = ParentNode.Attributes.GetNamedItem("NAME").Value
                    Value = ParentNode.Attributes.GetNamedItem("VALUE").Value
                    ' The array is resized to each new count with ReDim Preserve, so entries left
                    ' over from an earlier, longer load are dropped.
                    ReDim Preserve CurrentLangData(i)
                    CurrentLangData(i).Name = Data
                    CurrentLangData(i).Value = Value
                    i += 1
                Next
            End With
            Return True
        Catch ex As XmlException
            Return False
        Catch
            Return False
        End Try
    End Function

    Public Function GetLangValue(ByVal FindValue As String) As String
        Dim i As Integer
        Dim Name, Value As String
        GetLangValue = ""
        ' Returns the value of the first name matching FindValue, ignoring case, or an empty
        ' string when none matches.
        For i = 0 To UBound(CurrentLangData)
            Name = CurrentLangData(i).Name
            Value = CurrentLangData(i).Value
            'Find Value
            If StrComp(LCase(FindValue), LCase(Name)) = 0 Then
                GetLangValue = Value
                Exit For
            End If
        Next
    End Function

    Public Sub SetLang(ByVal NewLang As String)
        Dim Data, Value As String
        Dim DocLocation As String
        Dim TranslateFile As New XmlDocument
        Dim ParentNode As XmlNode
        Dim ChildNodes As XmlNodeList
        Dim SetComplete As Boolean

        ChildNodes = TranslateFile.SelectNodes("/MAIN/DATA")

        DocLocation = GlobalPath & "\Data\lang\translate.xml"
        If System.IO.File.Exists(DocLocation) Then
            TranslateFile.Load(DocLocation)
        Else
            SetComplete = False
        End If

        'Loading XmlTextWriter
        Dim writer As New XmlTextWriter(DocLocation, Nothing)
        writer.Formatting = Formatting.Indented
        writer.WriteStartDocument()
        writer.WriteComment("Comments: CyleLix Settings")

        'Writing lang files
        writer.WriteStartElement("MAIN")

        SetComplete = False
        For Each ParentNode In ChildNodes
            Data = ParentNode.Attributes.GetNamedItem("LANG").Value
            Value = ParentNode.Attributes.GetNamedItem("VALUE").Value
            writer.WriteStartElement("DATA")
            writer.WriteAttributeString("LANG", Data)
            ' Only the Current entry's VALUE changes; all other entries are copied as they were.
            ' SetComplete records whether a Current entry was seen.
            If StrComp(LCase(Data), LCase("Current")) = 0 Then
                writer.WriteAttributeString("VALUE", NewLang)
                SetComplete = True
            Else
                writer.WriteAttributeString("VALUE", Value)
            End If
            writer.WriteEndElement()
        Next
        writer.WriteEndElement() 'Ends the main element

        writer.WriteEndDocument()
        ' Flush and Close write out buffered output and release the file.
        writer.Flush()
        writer.Close()
    End Sub
End Module
