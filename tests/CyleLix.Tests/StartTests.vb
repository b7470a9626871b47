Imports System.Diagnostics
Imports System.Net.Sockets

''' <summary>
''' The start's own jobs: the update list, the user count, settings and language files.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' Serves Folder with python's http.server on a free 127.0.0.1 port and points the Url and
    ''' Counter settings at it.
    ''' </summary>
    Public Shared Function Serve(ByVal Folder As String) As Process
        ' Binding to port 0 lets the system pick a free port, and the listener is stopped so that
        ' python can bind that port.
        Dim l As New TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim Port As Integer = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        ' python3 must be on the path; the server's standard error is redirected rather than
        ' shown.
        Dim p As Process = Process.Start(New ProcessStartInfo("python3", "-m http.server --bind 127.0.0.1 " & Port & " --directory """ & Folder & """") With {.UseShellExecute = False, .RedirectStandardError = True})
        ' Polls up to 100 times at 100 ms, about ten seconds, until a connection is accepted; if
        ' none is, the method goes on anyway.
        For i As Integer = 1 To 100
            Try
                Using c As New TcpClient("127.0.0.1", Port)
                End Using
                Exit For
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        ' The test below reads Url back with GetValue(..., True), so the True flag selects the
        ' same store.
        SaveValues("Url", "http://127.0.0.1:" & Port & "/version.txt", True)
        SaveValues("Counter", "http://127.0.0.1:" & Port & "/count.txt", True)
        Return p
    End Function

    <Fact>
    Public Sub UpdateListTellsWhatIsNewOrUpToDate()
        Dim Root As String = NewGlobalPath()
        Dim Web As String = Directory.CreateDirectory(Path.Combine(Root, "web")).FullName
        ' With version 3 installed, only the list's entries above 3, b for 4 and c for 5, should
        ' appear between GeneralMess3 and GeneralMess4; the first line is the download link and is
        ' not listed.
        SaveValues("Version", "3", True)
        File.WriteAllText(Path.Combine(Web, "version.txt"), "http://dl.example/x" & vbCrLf & "2:a" & vbCrLf & "4:b" & vbCrLf & "5:c" & vbCrLf)
        Dim p As Process = Serve(Web)
        Try
            ' Clears the captured messages so that Single checks only the box shown by this check.
            CloseMessages()
            CheckForUpdates()
            Assert.Equal(LangClass1.GetLangValue("GeneralMess3") & vbCrLf & "b" & vbCrLf & "c" & vbCrLf & vbCrLf & vbCrLf & LangClass1.GetLangValue("GeneralMess4"), Messages.Single)
            ' The highest entry is now 3, equal to the installed version, so the single message is
            ' GeneralMess1.
            File.WriteAllText(Path.Combine(Web, "version.txt"), "http://dl.example/x" & vbCrLf & "2:a" & vbCrLf & "3:b" & vbCrLf)
            CloseMessages()
            CheckForUpdates()
            Assert.Equal(LangClass1.GetLangValue("GeneralMess1"), Messages.Single)
        Finally
            p.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub UserCountShowsTheServedNumber()
        Dim Root As String = NewGlobalPath()
        Dim Web As String = Directory.CreateDirectory(Path.Combine(Root, "web")).FullName
        File.WriteAllText(Path.Combine(Web, "count.txt"), "42" & vbCrLf)
        Dim p As Process = Serve(Web)
        Try
            ' The count is fetched on another thread, so the test polls CurrentCount for up to ten
            ' seconds until it leaves 0.
            ThreadTheCount()
            For i As Integer = 1 To 100
                If CurrentCount <> 0 Then Exit For
                Threading.Thread.Sleep(100)
            Next
            ShowCount()
            Assert.Equal("User: 42", Global.CyleLix.My.MyProject.Forms.ProjectMain.CountText.Text)
        Finally
            p.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub SettingsReplaceByNameIgnoringCaseAndAppendNewOnes()
        NewGlobalPath()
        ' A name that was never saved reads as an empty string.
        Assert.Equal("", GetValue("Wleft", False))
        SaveValues("Wleft", "5", False)
        SaveValues("Wtop", "6", False)
        ' WLEFT replaces Wleft, so Variables.xml ends up holding two elements.
        SaveValues("WLEFT", "7", False)
        Assert.Equal("7", GetValue("wleft", False))
        Assert.Equal("6", GetValue("Wtop", False))
        Assert.Equal(2, Xml.Linq.XDocument.Load(Path.Combine(GlobalPath, "Data", "Variables.xml")).Root.Elements.Count)
        ' Localize comes from the copied shipped Data, and its first comma-separated part is enUS.
        Assert.Equal("enUS", Split(GetValue("Localize", True), ",")(0))
    End Sub

    <Fact>
    Public Sub LanguageSwitchesToASecondFileAndBack()
        Dim Lang As String = Path.Combine(NewGlobalPath(), "Data", "lang")
        File.WriteAllText(Path.Combine(Lang, "Test.xml"), "<MAIN><DATA NAME=""Save"" VALUE=""Speichern"" /></MAIN>")
        ' translate.xml maps each language to its file, and its Current entry names the selected
        ' language but is left out of the GetLangs result.
        File.WriteAllText(Path.Combine(Lang, "translate.xml"), "<MAIN><DATA LANG=""English"" VALUE=""English.xml"" /><DATA LANG=""Current"" VALUE=""English"" /><DATA LANG=""Test"" VALUE=""Test.xml"" /><DATA LANG=""Gone"" VALUE=""Gone.xml"" /></MAIN>")
        Assert.Equal({"English", "Test", "Gone"}, LangClass1.GetLangs())
        LangClass1.SetLang("Test")
        ' GetLangs is called after each SetLang to reread the list before LoadLangData.
        LangClass1.GetLangs()
        Assert.True(LangClass1.LoadLangData())
        ' Looking up "save" finds the entry named Save, so name lookup ignores case.
        Assert.Equal("Speichern", LangClass1.GetLangValue("save"))
        LangClass1.SetLang("Gone")
        LangClass1.GetLangs()
        ' Gone.xml does not exist, so loading fails and returns False.
        Assert.False(LangClass1.LoadLangData())
        LangClass1.SetLang("English")
        LangClass1.GetLangs()
        Assert.Equal("English", LangClass1.CurrentLang.LangName)
        Assert.True(LangClass1.LoadLangData())
        Assert.Equal("Save", LangClass1.GetLangValue("Save"))
    End Sub
End Class
