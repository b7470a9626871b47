' Runs the main MDI window: at load it localizes menu and button text, restores saved window
' bounds, and then either reveals SecretList or starts a rotating image strip. Most handlers set a
' child form's MdiParent to this window and show it. Some first call IsSkipped, which can cancel
' the open, and some post a localized status through Stats. Window bounds are written with
' SaveValues when the program exits and read back with GetValue under the same keys. The ad region
' reads a text file into AdData once; ShowNextAd then steps through its rows on each AdTimmer
' tick, and AdBox_Click opens the address stored with the row currently shown.
Imports System.IO

Public Class ProjectMain

    Private Sub ProjectMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Load runs these steps in a fixed order: MainSub and ThreadTheCount come before any
        ' LangClass1 lookup, localized text is applied before the saved bounds, and only then does
        ' the branch on IsSecretVersion run.
        MainSub()
        ThreadTheCount()
        ProgressName = LangClass1.GetLangValue("Progress")
        Localize()
        LoadWindowState()
        ' The two branches exclude each other, so in the SecretList branch AdData is never filled
        ' and AdTimmer stays off.
        If IsSecretVersion Then
            SecretList.Visible = True
            Stats(LangClass1.GetLangValue("LoadedSecret"))
        Else
            AdStrip.Visible = True
            CenterAd()
            ' LoadAds must fill AdData before ShowNextAd indexes it, and the timer is enabled only
            ' after the first image is already showing.
            LoadAds()
            ShowNextAd()
            AdTimmer.Enabled = True
            Stats(LangClass1.GetLangValue("Loaded"))
        End If

    End Sub

    Public Sub CenterAd()
        ' The left margin is half the strip width minus half the image width, which centres the
        ' image. With Option Strict off, the Double result is rounded to Integer. For example, a
        ' strip of 801 and an image of 468 give 400.5 - 234 = 166.5, which banker's rounding turns
        ' into 166.
        AdBox.Margin = New Padding(AdStrip.Width / 2 - AdBox.Width / 2, 0, 0, 0)

    End Sub
    ''' <summary>
    ''' Each tool button gets its Text and ToolTipText from the same language key, so both always
    ''' show the same localized string.
    ''' </summary>
    Public Sub Localize()

        FileToolStripMenuItem.Text = LangClass1.GetLangValue("MainMenuFile")
        CheckForUpdatesToolStripMenuItem.Text = LangClass1.GetLangValue("MenuCheckForUpdates")
        ExitToolStripMenuItem.Text = LangClass1.GetLangValue("ExitToolStrip")
        AToolStripMenuItem.Text = LangClass1.GetLangValue("AboutToolStrip")
        CreditsToolStripMenuItem.Text = LangClass1.GetLangValue("CreditsToolStrip")
        VistWebsiteToolStripMenuItem.Text = LangClass1.GetLangValue("VistWebsiteToolStrip")
        FAQToolStripMenuItem.Text = LangClass1.GetLangValue("HelpToolStrip")

        WDBbt.Text = LangClass1.GetLangValue("WDBName")
        WDBbt.ToolTipText = LangClass1.GetLangValue("WDBName")

        ModelExtbt.Text = LangClass1.GetLangValue("MInjectName")
        ModelExtbt.ToolTipText = LangClass1.GetLangValue("MInjectName")

        Skyboxbt.Text = LangClass1.GetLangValue("SkyBoxName")
        Skyboxbt.ToolTipText = LangClass1.GetLangValue("SkyBoxName")

        RaceChanger.Text = LangClass1.GetLangValue("RaceChangerName")
        RaceChanger.ToolTipText = LangClass1.GetLangValue("RaceChangerName")

        MountTools.Text = LangClass1.GetLangValue("MountToolsName")
        MountTools.ToolTipText = LangClass1.GetLangValue("MountToolsName")

        MountPoint.Text = LangClass1.GetLangValue("MountPointName")
        MountPoint.ToolTipText = LangClass1.GetLangValue("MountPointName")

        MountSwap.Text = LangClass1.GetLangValue("MountSwapName")
        MountSwap.ToolTipText = LangClass1.GetLangValue("MountSwapName")

        LanguageToolStripMenuItem.Text = LangClass1.GetLangValue("LSTitle")

        ' These credit buttons prepend the localized role to the text they already hold instead of
        ' replacing it. The designer text must therefore still be the bare name when this runs;
        ' Load calls it once.
        Glitchybt.ToolTipText = LangClass1.GetLangValue("Programming") & " " & Glitchybt.ToolTipText
        Glitchybt.Text = LangClass1.GetLangValue("Programming") & " " & Glitchybt.Text

        DalvatraBt.ToolTipText = LangClass1.GetLangValue("Design") & " " & DalvatraBt.ToolTipText
        DalvatraBt.Text = LangClass1.GetLangValue("Design") & " " & DalvatraBt.Text

        Ralnemexbt.ToolTipText = LangClass1.GetLangValue("Miscellaneous") & " " & Ralnemexbt.ToolTipText
        Ralnemexbt.Text = LangClass1.GetLangValue("Miscellaneous") & " " & Ralnemexbt.Text

        SydabexBt.ToolTipText = LangClass1.GetLangValue("Miscellaneous") & " " & SydabexBt.ToolTipText
        SydabexBt.Text = LangClass1.GetLangValue("Miscellaneous") & " " & SydabexBt.Text

        MainCredits.ToolTipText = LangClass1.GetLangValue("CreditsToolStrip")
    End Sub

    Private Sub WDBbt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WDBbt.Click
        ' Setting MdiParent before Show places the form inside this window's client area rather
        ' than as a separate top-level window.
        Stats(LangClass1.GetLangValue("GeneralStat1"))
        WDBfrm.MdiParent = Me
        WDBfrm.Show()
    End Sub

    Private Sub Skyboxbt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Skyboxbt.Click
        ' When IsSkipped returns True the handler exits before any status text or form is shown.
        If IsSkipped() Then Exit Sub
        Stats(LangClass1.GetLangValue("GeneralStat1"))
        SBfrm.MdiParent = Me
        SBfrm.Show()
    End Sub

    Private Sub ModelExtbt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModelExtbt.Click
        Stats(LangClass1.GetLangValue("GeneralStat1"))
        MEfrm.MdiParent = Me
        MEfrm.Show()
    End Sub

    Private Sub ProjectMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' After a resize the margin is recomputed so the image stays centred on the new strip
        ' width.
        Refresh()
        CenterAd()
    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        Stats(LangClass1.GetLangValue("GeneralStat2"))
        CheckForUpdates()
    End Sub

    Public Sub SaveWindowState()
        ' The "StateSave" marker is what LoadWindowState tests to decide whether any of the other
        ' keys exist.
        SaveValues("StateSave", "True", False)
        ' WindowState is stored as its integer enum value so CInt can restore it directly on load.
        SaveValues("State", CInt(Me.WindowState), False)
        SaveValues("Wleft", Me.Left, False)
        SaveValues("Wtop", Me.Top, False)
        SaveValues("Wwidth", Me.Width, False)
        SaveValues("Wheight", Me.Height, False)
    End Sub
    Public Sub LoadWindowState()
        ' If the marker was never saved, the designer's size and position are kept. If a stored
        ' value is not numeric, CInt throws InvalidCastException.
        If Len(GetValue("StateSave", False)) > 0 Then
            Me.StartPosition = FormStartPosition.Manual ' Mono would otherwise center the form after Load.
            ' WindowState is applied before Left, Top, Width and Height.
            Me.WindowState = CInt(GetValue("State", False))
            Me.Left = CInt(GetValue("Wleft", False))
            Me.Top = CInt(GetValue("Wtop", False))
            Me.Width = CInt(GetValue("Wwidth", False))
            Me.Height = CInt(GetValue("Wheight", False))
        End If
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' End terminates the process at once without raising form closing events, so the window
        ' state has to be saved on the line above.
        SaveWindowState()
        End
    End Sub

    Private Sub CreditsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreditsToolStripMenuItem.Click
        Stats(LangClass1.GetLangValue("GeneralStat1"))
        ' A new About instance is created on every click and is not made an MDI child, so several
        ' can be open at the same time.
        Dim credits As New About
        credits.Show()
    End Sub

    Private Sub RaceChanger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RaceChanger.Click
        ' Unlike most tool buttons, this one posts no status text before opening its form.
        RCfrm.MdiParent = Me
        RCfrm.Show()
    End Sub

    Private Sub MountPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MountPoint.Click
        Stats(LangClass1.GetLangValue("GeneralStat1"))
        MPfrm.MdiParent = Me
        MPfrm.Show()
    End Sub

    Private Sub MountSwap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MountSwap.Click
        If IsSkipped() Then Exit Sub
        MSfrm.MdiParent = Me
        MSfrm.Show()
    End Sub

    Private Sub EnlargeYourWorldToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnlargeYourWorldToolStripMenuItem.Click
        If IsSkipped() Then Exit Sub
        EWFrm.MdiParent = Me
        EWFrm.Show()
    End Sub

    Private Sub FAQToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FAQToolStripMenuItem.Click
        Dim Faqfile As String
        Faqfile = GlobalPath & "\Data\FAQ\MESHelp.chm"
        ' Process.Start opens the help file through the shell's file association.
        Process.Start(Faqfile)
    End Sub

    Private Sub VistWebsiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VistWebsiteToolStripMenuItem.Click
        Process.Start("http://www.mes-tools.example")
    End Sub

    Private Sub Donate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Donate.Click
        Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_donations&business=donate%40mes-tools%2eexample&item_name=Donation&no_shipping=0&no_note=1&tax=0&currency_code=USD&lc=US&bn=PP%2dDonationsBF&charset=UTF%2d8")
    End Sub

    Private Sub AnimationChangeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ACfrm.MdiParent = Me
        ACfrm.Show()
    End Sub
    Private Sub DayNightToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DayNightToolStripMenuItem.Click
        DNCfrm.MdiParent = Me
        DNCfrm.Show()
    End Sub

    Private Sub AaaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AaaToolStripMenuItem.Click
        MPQCfrm.MdiParent = Me
        MPQCfrm.Show()
    End Sub

    Private Sub WMOInfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WMOInfoToolStripMenuItem.Click
        WMOInfoFRM.MdiParent = Me
        WMOInfoFRM.Show()
    End Sub

    Private Sub Glitchybt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Glitchybt.Click
        Dim test As Boolean
        test = False
        If test = True Then
            Dim url As String
            url = "http://www.forum.example/members/kestrel.html"
            Stats(LangClass1.GetLangValue("Visiting") & " " & url)
            Process.Start(url)
        End If
    End Sub

    Private Sub DalvatraBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DalvatraBt.Click
        Dim test As Boolean
        test = True
        If test = True Then
            Dim url As String

            url = "http://www.forum.example/model-editing/thread1.html"
            ' The status line shows the localized "Visiting" text followed by the address before
            ' the default browser opens.
            Stats(LangClass1.GetLangValue("Visiting") & " " & url)
            Process.Start(url)
        End If
    End Sub

    Private Sub Ralnemexbt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ralnemexbt.Click
        Dim test As Boolean
        test = True
        If test = True Then
            Dim url As String
            url = "http://www.devforum.example/memberlist.php?mode=viewprofile&u=1"
            Stats(LangClass1.GetLangValue("Visiting") & " " & url)
            Process.Start(url)
        End If
    End Sub

    Private Sub ModelFinderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModelFinderToolStripMenuItem.Click
        If IsSkipped() Then Exit Sub
        Stats(LangClass1.GetLangValue("GeneralStat1"))
        MFfrm.MdiParent = Me
        MFfrm.Show()
    End Sub

    Private Sub SydabexBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SydabexBt.Click
        Dim test As Boolean
        test = True
        If test = True Then
            Dim url As String

            url = "http://www.contributor-site.example"
            Stats(LangClass1.GetLangValue("Visiting") & " " & url)
            Process.Start(url)
        End If
    End Sub

    Private Sub MPQSearcherToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MPQSearcherToolStripMenuItem.Click
        MPQSearchFrm.MdiParent = Me
        MPQSearchFrm.Show()
    End Sub

    Private Sub BakedNPCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BakedNPCToolStripMenuItem.Click
        If IsSkipped() Then Exit Sub
        BakedNpcFrm.MdiParent = Me
        BakedNpcFrm.Show()
    End Sub

    Private Sub ZoneNameChangerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoneNameChangerToolStripMenuItem.Click
        If IsSkipped() Then Exit Sub
        ZoneNameFrm.MdiParent = Me
        ZoneNameFrm.Show()
    End Sub

    Private Sub CountCheck_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CountCheck.Tick
        ' This timer polls CurrentCount. Any value other than 0 or -1 calls ShowCount once and
        ' stops the timer, -1 stops it without showing anything, and 0 keeps it polling until the
        ' tick counter in Tag reaches 4.
        If CurrentCount <> 0 And CurrentCount <> -1 Then
            ShowCount()
            CountCheck.Enabled = False
        ElseIf CurrentCount = -1 Then
            CountCheck.Enabled = False
        ElseIf Integer.Parse(CountCheck.Tag) >= 4 Then
            CountCheck.Enabled = False
        End If
        ' The counter is incremented after the checks, including on the tick that disables the
        ' timer.
        CountCheck.Tag = Integer.Parse(CountCheck.Tag) + 1
    End Sub

    Private Sub WMOLightsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WMOLightsToolStripMenuItem.Click
        WMOfrm.MdiParent = Me
        WMOfrm.Show()
    End Sub

    Private Sub AaaaToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AaaaToolStripMenuItem1.Click
        AnimationSwapperFrm.MdiParent = Me
        AnimationSwapperFrm.Show()
    End Sub

    Private Sub AaaaToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AaaaToolStripMenuItem2.Click
        ACfrm.MdiParent = Me
        ACfrm.Show()
    End Sub

    Private Sub ParticleEditorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ParticleEditorToolStripMenuItem.Click
        PEFrm.MdiParent = Me
        PEFrm.Show()
    End Sub

    Private Sub AttachmentEditorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AttachmentEditorToolStripMenuItem.Click
        AEFrm.MdiParent = Me
        AEFrm.Show()
    End Sub

    Private Sub M2DataViewerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles M2DataViewerToolStripMenuItem.Click
        M2TFrm.MdiParent = Me
        M2TFrm.Show()
    End Sub

    Private Sub BoneYardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoneYardToolStripMenuItem.Click
        BYFrm.MdiParent = Me
        BYFrm.Show()
    End Sub

    Private Sub ExplodeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub DRenderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DRenderToolStripMenuItem.Click
        _3DRenderFrm.MdiParent = Me
        _3DRenderFrm.Show()
    End Sub

    Private Sub SpellSwapperToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpellSwapperToolStripMenuItem.Click
        If IsSkipped() Then Exit Sub
        SpellSwapFrm.MdiParent = Me
        SpellSwapFrm.Show()
    End Sub

    Private Sub ModelResizerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModelResizerToolStripMenuItem.Click
        ExplodeFrm.MdiParent = Me
        ExplodeFrm.Show()
    End Sub


    Private Sub EnterDevKeyToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnterDevKeyToolStripMenuItem1.Click
        Dim pass As String
        pass = InputBox("Please Enter Password", "Password Please")
        ' InputBox returns an empty string on Cancel, and VB string comparison treats Nothing as
        ' empty, so both Cancel and an empty entry exit without saving.
        If pass = Nothing Then Exit Sub
        SaveValues("DevUnlock", pass, False)
        MsgBox("You will not be Able to tell if you entered the correct password untill the program restarts", MsgBoxStyle.Critical, "")
    End Sub

    Private Sub SetupToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupToolStripMenuItem1.Click
        SetUpFrm.MdiParent = Me
        SetUpFrm.Show()
    End Sub

    Private Sub LanguageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LanguageToolStripMenuItem.Click
        ' A new SettingsFrm is created on every click, unlike the other tool forms, which reuse
        ' the same reference each time.
        Dim SettingsFrm2 As New SettingsFrm
        SettingsFrm2.MdiParent = Me
        SettingsFrm2.Show()
    End Sub

    Private Sub CVSConvertToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CVSConvertToolStripMenuItem.Click
        CSVConveter.MdiParent = Me
        CSVConveter.Show()
    End Sub

    Private Sub ExitToolStripMenuItem_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Disposed
        ' This handler saves again when the Exit menu item is disposed, so a close that skips the
        ' Exit menu still reaches SaveWindowState.
        SaveWindowState()
    End Sub
#Region "Ads"

    ''' <summary>
    ''' The index starts at -1 so that the first ShowNextAd call moves it to row 0.
    ''' </summary>
    Dim CurrentAd As Integer = -1
    Private Sub ShowNextAd()
        Dim Ubnd As Integer
        Dim AdPath As String
        ' UBound reads the first dimension, which is the last row index. The index wraps to 0
        ' after that row; with three rows the sequence is 0, 1, 2, 0, 1, ...
        Ubnd = UBound(AdData)
        If CurrentAd = Ubnd Then
            CurrentAd = 0
        Else
            CurrentAd = CurrentAd + 1
        End If
        ' Column 1 holds the image file name relative to the Ads folder and column 2 holds the
        ' address; column 0 is never written. The path is built with backslashes and converted to
        ' the platform separator on the next line.
        AdPath = GlobalPath & "\Data\Ads\" & AdData(CurrentAd, 1)
        ' The previous image is disposed only after the new one is assigned, which releases the
        ' file lock that Image.FromFile holds. AdBox must already hold an image on the first call,
        ' because OldAd is disposed unconditionally.
        Dim OldAd As Image = AdBox.Image
        AdBox.Image = Image.FromFile(AdPath.Replace("\", Path.DirectorySeparatorChar))
        OldAd.Dispose()

    End Sub
    Private Sub LoadAds()
        Dim AdFile As String
        AdFile = GlobalPath & "\Data\Ads\Ads.txt"
        Dim SR As System.IO.StreamReader
        Dim Line As String
        Dim Pieces() As String
        Dim NumLines As Integer
        Dim CurrentLine As Integer
        ' CountLines skips blank lines, just as the loop below does, so the array has exactly one
        ' row per entry; the -1 turns the count into an upper bound for ReDim. A file of four
        ' lines with one blank gives 3 entries and ReDim AdData(2, 2).
        NumLines = CountLines(AdFile) - 1
        SR = New StreamReader(AdFile)
        ' ReDim without Preserve discards any earlier contents and gives columns 0 to 2 for each
        ' row.
        ReDim AdData(NumLines, 2)
        CurrentLine = 0
        Do While Not SR.EndOfStream
            ' DoEvents lets the window keep processing messages while the file is read, so other
            ' handlers can run partway through the load.
            Application.DoEvents()
            Line = SR.ReadLine
            If Len(Line) > 0 Then
                ' Each entry has the form image-name&&&address. A non-empty line without the
                ' separator yields a single piece, and reading Pieces(1) then throws
                ' IndexOutOfRangeException.
                Pieces = Split(Line, "&&&")
                AdData(CurrentLine, 1) = Pieces(0)
                AdData(CurrentLine, 2) = Pieces(1)
                CurrentLine = CurrentLine + 1
            End If
        Loop
        SR.Close()
    End Sub

    Private Function CountLines(ByVal tFile As String) As Integer
        ' The file is opened a second time, separately from LoadAds, only to size the array.
        ' StreamReader throws FileNotFoundException if Ads.txt is missing.
        Dim SR As System.IO.StreamReader = New StreamReader(tFile)
        Dim Line As String
        Dim count As Integer = 0
        Do While Not SR.EndOfStream()
            Application.DoEvents()
            Line = SR.ReadLine()
            If Len(Line) > 0 Then
                count += 1
            End If
        Loop
        SR.Close()
        Return count
    End Function

    Private Sub AdTimmer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdTimmer.Tick
        ' Each tick advances exactly one row, wrapping at the end, so the tick interval is the
        ' display time of each image.
        ShowNextAd()
    End Sub

    Private Sub AdBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdBox.Click
        Dim AdURL As String
        ' CurrentAd is the row last shown by ShowNextAd, so the address opened always belongs to
        ' the image on screen.
        AdURL = AdData(CurrentAd, 2)
        Process.Start(AdURL)
    End Sub

#End Region


    Private Sub MPQCombineBtb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MPQCombineBtb.Click
        ' As with the other tool forms, MdiParent is set before Show so the form opens inside this
        ' window.
        MPQCombine.MdiParent = Me
        MPQCombine.Show()
    End Sub
End Class
