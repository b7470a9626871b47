' Shared helpers for startup, settings storage, web requests, status and progress display, and
' error logging. MainSub runs startup in a fixed order: it ends the process unless the user is an
' administrator, then sets GlobalPath, which every settings path and the error log are built from,
' then loads language data and shows ProjectMain or SetUpFrm depending on the stored setup state.
' Settings are NAME/VALUE attributes on DATA elements under MAIN, in data\Settings.xml or
' data\Variables.xml; GetValue reads them and SaveValues rewrites the file. Errors go through
' ThrowError, and the web helpers return "-1" on failure.
Option Explicit On
Imports System.IO
Imports System.Net
Imports System.Windows.Forms
Imports System.Xml
Imports System.Security.Principal
Module GlobalFunctions

#Region "Declarations"

    Public GlobalPath As String
    Public CurrentVersion As Integer
    Public ProgressName As String
    ''' <summary>
    ''' Passed to ThrowError wherever no caught exception exists.
    ''' </summary>
    Public NullEX As New Exception
    Public SplashSeconds As Integer
    Public CurrentCount As Integer
    ''' <summary>
    ''' Set by CheckIfNeedUp when the stored IsSetup value contains "skiped"; IsSkipped reports it.
    ''' </summary>
    Public IsItSkiped As Boolean
    Public AdData(,) As Object
    Public IsSecretVersion As Boolean = False
#End Region


    Public Sub MainSub()
        CheckAdmin()
        ' GlobalVars must come before CheckIfNeedUp, because GetValue builds its file path from
        ' GlobalPath.
        GlobalVars()
        LangClass1.GetLangs()
        LangClass1.LoadLangData()
        If Not CheckIfNeedUp() Then
            ProjectMain.Show()
            ProjectMain.Opacity = 100
            ProjectMain.Focus()
        Else
            ProjectMain.Hide()
            SetUpFrm.Show()
        End If
    End Sub
    Public Function CheckIde() As Boolean

        Return True

    End Function

    ''' <summary>
    ''' Callers can use this as a guard: when setup was skipped it shows a non-fatal error and
    ''' returns True.
    ''' </summary>
    Public Function IsSkipped() As Boolean
        If IsItSkiped Then
            ThrowError(LangClass1.GetLangValue("SkippedSetup"), False, NullEX)
        End If
        Return IsItSkiped
    End Function

    ''' <summary>
    ''' Runs on the thread started by ThreadTheCount, so the web request does not block the UI
    ''' thread.
    ''' </summary>
    Public Sub CountToVar()
        CurrentCount = GetCount()
        Threading.Thread.CurrentThread.Abort()
    End Sub

    ''' <summary>
    ''' A failed request comes back from GetHtmlNoErrors as "-1", which is numeric, so a failure and
    ''' a non-numeric reply both yield -1 and ShowCount then hides the count.
    ''' </summary>
    Public Function GetCount() As Integer
        Dim CounterUrl As String = GetValue("Counter", True)
        Dim HtmlVal As String = GetHtmlNoErrors(CounterUrl)
        If IsNumeric(HtmlVal) Then
            Return CInt(HtmlVal)
        Else
            Return -1
        End If
    End Function

    Public Sub ShowCount()
        Select Case CurrentCount
            Case -1
                'Dont Show Anything
            Case Else
                ProjectMain.CountText.Visible = True
                ProjectMain.CountText.Text = "User: " & CurrentCount
        End Select
    End Sub

    Public Sub ThreadTheCount()
        ' Reset first, so ShowCount called before the thread finishes displays "User: 0" instead
        ' of an old value.
        CurrentCount = 0
        Dim CountThread As New System.Threading.Thread(AddressOf CountToVar)
        ' A background thread does not keep the process alive after the forms close.
        CountThread.IsBackground = True
        CountThread.Start()
    End Sub

    ''' <summary>
    ''' Returns True when setup must run. The "setup" test comes first, so a value containing both
    ''' words takes that branch. For example, "Setup" needs setup only if CheckAllFile fails,
    ''' "skiped" marks the setup as skipped and returns False, and an empty or missing value returns
    ''' True.
    ''' </summary>
    Public Function CheckIfNeedUp() As Boolean
        If InStr(LCase(GetValue("IsSetup", False)), "setup") Then
            If Not SetupClass1.CheckAllFile() Then
                Return True
            Else
                Return False
            End If
        ElseIf InStr(LCase(GetValue("IsSetup", False)), "skiped") Then
            IsItSkiped = True
            Return False
        Else
            Return True
        End If
    End Function

    Public Sub CheckAdmin()
        Dim principal As WindowsPrincipal
        principal = CType(Threading.Thread.CurrentPrincipal, WindowsPrincipal)
        ' A non-administrator gets a message box, and End then stops the whole process before
        ' anything else loads.
        If Not principal.IsInRole(WindowsBuiltInRole.Administrator) Then
            MsgBox("You Need Admin Rights To Run This Program!!", MsgBoxStyle.Critical, "Fatal Error!")
            End
        End If
    End Sub

    Public Sub GlobalVars()
        GlobalPath = System.IO.Path.GetDirectoryName(Application.ExecutablePath)
        ' Compared case-insensitively with a fixed string; StrComp returns 0 only on an exact
        ' match after LCase, and only then is IsSecretVersion set.
        Dim DataStored As String = GetValue("DevUnlock", False)
        Dim DataVal As String = "MilkMilkMilk"
        Dim CommandValue As Integer = StrComp(LCase(DataStored), LCase(DataVal))
        If CommandValue = 0 Then
            IsSecretVersion = True
        Else
            IsSecretVersion = False
        End If
   
    End Sub

    Public Sub CreateDirectory(ByVal Directory As String)
        ' Errors are swallowed, and an existing directory is left as it is.
        Try
            ' Create the directory if it does not exist.
            System.IO.Directory.CreateDirectory(Directory)
        Catch e As Exception
        End Try
    End Sub

    Public Sub WriteToFile2(ByVal tData As String, ByVal tFile As String)

        Dim tempsw As StreamWriter
        ' AppendText creates the file if it is missing but needs its folder to exist; each call
        ' opens and closes the file, so entries are appended one at a time.
        tempsw = File.AppendText(tFile)
        tempsw.WriteLine(tData)
        tempsw.Close()

    End Sub

    ''' <summary>
    ''' Updates the status label, shows a modal box, appends a timestamped entry to
    ''' Data\Debug\Errors.txt, and ends the process when IsFatal is True. The exception message is
    ''' added to the log only when it is non-empty.
    ''' </summary>
    Public Sub ThrowError(ByVal tError As String, ByVal IsFatal As Boolean, ByVal MyEx As Exception)

        Dim DebugFolder As String = GlobalPath & "\Data\Debug\"
        Dim TFILE As String = DebugFolder & "Errors.txt"
        Stats(LangClass1.GetLangValue("ERROR") & ": " & tError)
        MsgBox(tError, MsgBoxStyle.Critical, "ERROR")
        Dim LogEntry As String
        If Len(MyEx.Message) > 0 Then
            LogEntry = Date.Now & vbCrLf & LangClass1.GetLangValue("ERROR") & ":" & tError & vbCrLf & "Details:" & MyEx.Message & vbCrLf & vbCrLf
        Else
            LogEntry = Date.Now & vbCrLf & LangClass1.GetLangValue("ERROR") & ":" & tError & vbCrLf & vbCrLf
        End If
        WriteToFile2(LogEntry, TFILE)
        If IsFatal Then End
    End Sub

    Public Function CapIt(ByVal Tpath As String) As String
        ' For example, "C:\App" becomes "C:\App\" and "C:\App\" is returned unchanged, so callers
        ' can append a file name directly.
        If Right(Tpath, 1) = "\" Then
            Return Tpath
        Else
            Return Tpath & "\"
        End If
    End Function

    ''' <summary>
    ''' Counts only non-empty lines: a file with the lines "a", "" and "b" gives 2, where
    ''' CountLines2 gives 3.
    ''' </summary>
    Public Function CountLines(ByVal tFile As String) As Integer

        Dim MyFile As New StreamReader(tFile)
        Dim TData As String
        CountLines = 0
        Do While Not MyFile.EndOfStream
            TData = MyFile.ReadLine
            If Len(TData) > 0 Then
                CountLines = CountLines + 1
            End If
        Loop
        MyFile.Close()

    End Function

    Public Function CountLines2(ByVal tFile As String) As Integer

        Dim MyFile As New StreamReader(tFile)
        Dim TData As String
        CountLines2 = 0
        Do While Not MyFile.EndOfStream
            TData = MyFile.ReadLine
            CountLines2 = CountLines2 + 1
        Loop
        MyFile.Close()

    End Function

    Public Sub ProgressIt(ByVal tAt As Integer, ByVal tMax As Integer)
        ' DoEvents lets the form repaint during long work on the UI thread. Maximum is set before
        ' Value, so tAt can exceed the previous maximum without being out of range.
        Application.DoEvents()
        ProjectMain.MainProgress.Maximum = tMax
        ProjectMain.MainProgress.Value = tAt
    End Sub

    Public Sub Stats(ByVal tString As String)
        ProjectMain.MainStatusLbL.Text = LangClass1.GetLangValue("Status") & ": " & tString
        Application.DoEvents()
    End Sub

    Public Sub YourDone()
        MsgBox(LangClass1.GetLangValue("YourDone"), MsgBoxStyle.Exclamation, LangClass1.GetLangValue("YourDone2"))
        Stats(LangClass1.GetLangValue("YourDone"))
    End Sub


    ''' <summary>
    ''' Each line is appended with vbCrLf, so the result always ends with CRLF whatever endings the
    ''' server sent. On any failure the user sees an error and gets "-1", so callers cannot tell
    ''' that result from a page whose text is "-1".
    ''' </summary>
    Public Function GetHtml(ByVal URL As String) As String

        Try

            Dim Request As HttpWebRequest
            Request = WebRequest.Create(URL)
            Request.UserAgent() = "Firefox/2."
            Application.DoEvents()
            Dim Response As HttpWebResponse
            Response = Request.GetResponse()
            Application.DoEvents()
            Dim Reader As StreamReader
            Reader = New StreamReader(Response.GetResponseStream())
            Dim strHTML As String
            strHTML = ""
            Do While Not Reader.EndOfStream
                strHTML = strHTML & Reader.ReadLine & vbCrLf
            Loop
            Reader.Close()
            Return strHTML

        Catch ex As System.Net.WebException
            ThrowError(LangClass1.GetLangValue("WebError1"), False, ex)
            Return "-1"
        Catch ex As System.UriFormatException
            ThrowError(LangClass1.GetLangValue("WebError2"), False, ex)
            Return "-1"
        Catch x As System.Exception

            ThrowError(LangClass1.GetLangValue("WebError3"), False, x)
            Return "-1"
        End Try


    End Function

    Public Function OSVersion() As String
        OSVersion = System.Environment.OSVersion.ToString()
    End Function

    ''' <summary>
    ''' Silent version of GetHtml: every exception, including a non-numeric Version setting failing
    ''' to convert, becomes "-1" with no message. The user agent carries the stored version and the
    ''' OS string.
    ''' </summary>
    Public Function GetHtmlNoErrors(ByVal URL As String) As String

        Dim Request As HttpWebRequest
        Dim Response As HttpWebResponse
        Dim Reader As StreamReader

        Try

            Dim VVersion As Integer = CType(GetValue("Version", True), Integer)
            Request = WebRequest.Create(URL)
            Request.UserAgent() = "CyleLix - v" & VVersion & " - " & OSVersion()
            Application.DoEvents()
            Response = Request.GetResponse()
            Application.DoEvents()
            Reader = New StreamReader(Response.GetResponseStream())
            Dim strHTML As String
            strHTML = ""
            Do While Not Reader.EndOfStream
                strHTML = strHTML & Reader.ReadLine & vbCrLf
            Loop
            Reader.Close()
            Return strHTML

        Catch ex As System.Exception
            Return "-1"
        End Try


    End Function

    ''' <summary>
    ''' Reads characters from tOffSet up to, but not including, the first NUL and leaves the stream
    ''' just past it. The characters are decoded by BinaryReader's default UTF-8 encoding.
    ''' </summary>
    Public Function GetString(ByVal OurStream As System.IO.FileStream, ByVal tOffSet As Integer) As String

        Dim MyReader As New BinaryReader(OurStream)
        Dim tString As String = ""
        Dim tItem As String
        OurStream.Position = tOffSet

        Do While 1 = 1
            tItem = (MyReader.ReadChar())
            If tItem <> Chr(0) Then
                tString = tString & tItem
            Else
                Exit Do
            End If
        Loop
        GetString = tString
    End Function

    ''' <summary>
    ''' Main picks Settings.xml (True) or Variables.xml (False). The writer recreates the file and
    ''' writes one DATA element for each node in myList, replacing the value whose NAME matches
    ''' rName case-insensitively. It appends a new entry when none matched.
    ''' </summary>
    Public Sub SaveValues(ByVal rName As String, ByVal rValue As String, ByVal Main As Boolean)
        Dim doc As New XmlDocument()
        ' With no resolver, loading the document does not fetch external resources such as DTDs.
        doc.XmlResolver = Nothing
        Dim Found As Boolean

        Dim EntryName As String
        Dim EntryValue As String
        Dim currentChild As XmlNode

        Dim Location As String
        Dim myList As XmlNodeList = doc.SelectNodes("/MAIN/DATA")

        If Main Then
            Location = GlobalPath & "\data\Settings.xml"
        Else
            Location = GlobalPath & "\data\Variables.xml"
        End If

        If IO.File.Exists(Location) Then
            doc.Load(Location)
        Else
            Found = False
        End If
        ' prepare the XmlTextWriter for the new file
        Dim wrtr As New XmlTextWriter(Location, Nothing)
        wrtr.Formatting = Formatting.Indented

        wrtr.WriteStartDocument()
        wrtr.WriteComment("Comments: CyleLix Settings")

        wrtr.WriteStartElement("MAIN")
        Found = False
        For Each currentChild In myList
            EntryName = currentChild.Attributes.GetNamedItem("NAME").Value
            EntryValue = currentChild.Attributes.GetNamedItem("VALUE").Value
            ' write the elements ...

            wrtr.WriteStartElement("DATA")
            wrtr.WriteAttributeString("NAME", EntryName)
            If StrComp(LCase(EntryName), LCase(rName)) = 0 Then
                wrtr.WriteAttributeString("VALUE", rValue)
                Found = True
            Else
                wrtr.WriteAttributeString("VALUE", EntryValue)
            End If
            wrtr.WriteEndElement()
        Next

        If Not Found Then
            wrtr.WriteStartElement("DATA")
            wrtr.WriteAttributeString("NAME", rName)
            wrtr.WriteAttributeString("VALUE", rValue)
            wrtr.WriteEndElement()
        End If

        wrtr.WriteEndElement()

        ' complete the document
        wrtr.WriteEndDocument()
        wrtr.Flush()

        ' close the XML Document
        wrtr.Close()

    End Sub

    ''' <summary>
    ''' Returns "" when the file is missing or no entry matches. Names compare case-insensitively,
    ''' and the loop does not stop at the first hit, so with duplicate names the last one wins.
    ''' </summary>
    Public Function GetValue(ByVal rName As String, ByVal Main As Boolean) As String

        Dim doc As New XmlDocument()
        doc.XmlResolver = Nothing
        Dim EntryName As String
        Dim EntryValue As String

        Dim currentChild As XmlNode

        Dim Location As String
        Dim myList As XmlNodeList = doc.SelectNodes("/MAIN/DATA")

        If Main = True Then
            Location = GlobalPath & "\data\Settings.xml"
        Else
            Location = GlobalPath & "\data\Variables.xml"
        End If

        If Not IO.File.Exists(Location) Then
            Return ""
        End If

        doc.Load(Location)

        GetValue = ""
        Dim bFound As Boolean = False

        For Each currentChild In myList

            EntryName = currentChild.Attributes.GetNamedItem("NAME").Value
            EntryValue = currentChild.Attributes.GetNamedItem("VALUE").Value

            If (StrComp(LCase(EntryName), LCase(rName)) = 0) Then
                bFound = True
                GetValue = EntryValue
            End If

        Next

        Return GetValue

    End Function

    ''' <summary>
    ''' The response's first line is the download URL; each later non-empty line is "version:text".
    ''' With CurrentVersion 5 and lines "4:a", "6:b" and "7:c", HighestVersion becomes 7 and the
    ''' notes shown are b and c. If every listed version is below 5, the beta message appears; if
    ''' the highest equals 5, GeneralMess1 is reported as an error.
    ''' </summary>
    Public Sub CheckForUpdates()

        Dim isBeta As Boolean = False
        Dim HasWhatsNew As Boolean = False
        Dim myArray() As String
        Dim WhatsNew As String = ""
        CurrentVersion = CType(GetValue("Version", True), Integer)
        Dim MyUrl As String = GetValue("Url", True)
        Dim HighestVersion As Integer = 0
        Try
            Application.DoEvents()
            Dim Request As HttpWebRequest
            Dim DownloadUrl As String
            Dim TLine As String

            Request = WebRequest.Create(MyUrl)
            Request.UserAgent() = "Firefox/2."
            Dim Response As HttpWebResponse
            Response = Request.GetResponse()
            Dim Reader As StreamReader
            Reader = New StreamReader(Response.GetResponseStream())

            DownloadUrl = Reader.ReadLine

            While Not Reader.EndOfStream
                TLine = Reader.ReadLine
                If Len(TLine) > 0 Then
                    myArray = Split(TLine, ":")
                    ' Keeps the running maximum of all listed versions, including ones older than
                    ' the current version.
                    If Not Int32.Parse(myArray(0)) <= HighestVersion Then
                        HighestVersion = Int32.Parse(myArray(0))
                    End If
                    If Int32.Parse(myArray(0)) > CurrentVersion Then
                        HasWhatsNew = True
                        WhatsNew = WhatsNew & myArray(1) & vbCrLf
                    End If
                End If
            End While
            Reader.Close()

            If CurrentVersion > HighestVersion Then
                isBeta = True
            End If

            If HasWhatsNew Then
                Stats(LangClass1.GetLangValue("GeneralMess2"))
                WhatsNew = LangClass1.GetLangValue("GeneralMess3") & vbCrLf & WhatsNew & vbCrLf & vbCrLf & LangClass1.GetLangValue("GeneralMess4")
                Dim Result As Integer = MsgBox(WhatsNew, MsgBoxStyle.Information Or MsgBoxStyle.YesNo, LangClass1.GetLangValue("GeneralMess2"))
                If Result = vbYes AndAlso (Left(LCase(DownloadUrl), 7) = "http://" OrElse Left(LCase(DownloadUrl), 8) = "https://") Then
                    System.Diagnostics.Process.Start(DownloadUrl)
                End If
            Else
                If isBeta Then
                    Stats(LangClass1.GetLangValue("GeneralStat2"))
                    MsgBox(LangClass1.GetLangValue("GeneralStat3"), MsgBoxStyle.Information, "Beta")
                Else
                    ThrowError(LangClass1.GetLangValue("GeneralMess1"), False, NullEX)
                End If
            End If
        Catch ex As System.Net.WebException
            ThrowError(LangClass1.GetLangValue("WebError1"), False, ex)
        Catch ex As System.UriFormatException
            ThrowError(LangClass1.GetLangValue("WebError2"), False, ex)
        Catch x As System.Exception
            ThrowError(LangClass1.GetLangValue("WebError3"), False, x)
        End Try
    End Sub
End Module
