' Converts between .m2 model files and OBJ files in two parallel panels: one for model data
' through MEModel and one for bounding data through MEBounding. Browse buttons fill the path text
' boxes, and action buttons read those boxes, check that the files exist, disable the form while
' the conversion runs, then report status. The path boxes are the only state the handlers share,
' so the browse buttons must fill them before any conversion is run.
Imports MTV3D65
Imports System.IO
Public Class MEfrm


    ''' <summary>
    ''' Picks the .m2 file for the model panel; the chosen path lands in FileText, which
    ''' LoadFileButton and SetObj both read.
    ''' </summary>
    Private Sub OpenM2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenM2.Click
        ' Open Dialog  - the model to edit
        Dim OpenFD As New OpenFileDialog
        OpenFD.Title = LangClass1.GetLangValue("FDTitle")
        ' The Len guard skips GetDirectoryName only when the box is empty; otherwise whatever text
        ' the box holds, including the prompt set by localize, is used as the starting folder.
        If Len(FileText.Text) > 0 Then
            OpenFD.InitialDirectory = IO.Path.GetDirectoryName(FileText.Text)
        End If
        OpenFD.Filter = "Model " & LangClass1.GetLangValue("Files") & _
            " (*.m2)|*.m2|All " & LangClass1.GetLangValue("Files") & " (*.*)|*.*"
        ' FilterIndex is 1-based, so 2 preselects the "All files (*.*)" entry rather than the *.m2
        ' filter.
        OpenFD.FilterIndex = 2
        OpenFD.RestoreDirectory = True

        If OpenFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' A dialog can return a name that no longer exists on disk; such a name is rejected
            ' and FileText keeps its old value.
            If Not IO.File.Exists(OpenFD.FileName) Then
                GlobalFunctions.ThrowError(LangClass1.GetLangValue("NoFile"), False, GlobalFunctions.NullEX)
            Else
                FileText.Text = OpenFD.FileName
            End If
        End If
    End Sub

    ''' <summary>
    ''' Exports the model in FileText through MEModel.LoadInfo, passing both checkbox states and the
    ''' "Model" label. The success status and YourDone appear only on a True result; a False result
    ''' leaves just the "Saving" status.
    ''' </summary>
    Private Sub LoadFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadFileButton.Click
        Try
            If Not IO.File.Exists(FileText.Text) Then
                GlobalFunctions.ThrowError(LangClass1.GetLangValue("NoFile"), False, GlobalFunctions.NullEX)
            Else
                ' The form is disabled while LoadInfo runs and must be re-enabled on both the
                ' normal path and the Catch path.
                Me.Enabled = False
                GlobalFunctions.Stats(LangClass1.GetLangValue("Saving"))
                Dim result As Boolean = MEModel.LoadInfo(FileText.Text, SubBox.Checked, BCBox.Checked, "Model")
                Me.Enabled = True
                If result = True Then
                    GlobalFunctions.Stats(LangClass1.GetLangValue("SaveDone"))
                    GlobalFunctions.YourDone()
                End If
            End If
        Catch ex As Exception
            ' Without this, an exception from LoadInfo would leave the whole form disabled.
            Me.Enabled = True
            GlobalFunctions.ThrowError(LangClass1.GetLangValue("Unknown1"), False, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as LoadFileButton_Click, but for the bounding panel: it reads FileText2 and calls
    ''' MEBounding.LoadInfo2 with the "Bounding" label.
    ''' </summary>
    Private Sub LoadFileButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadFileButton2.Click
        Try
            If Not IO.File.Exists(FileText2.Text) Then
                GlobalFunctions.ThrowError(LangClass1.GetLangValue("NoFile"), False, GlobalFunctions.NullEX)
            Else
                Me.Enabled = False
                GlobalFunctions.Stats(LangClass1.GetLangValue("Saving"))
                Dim result As Boolean = MEBounding.LoadInfo2(FileText2.Text, "Bounding")
                Me.Enabled = True
                If result = True Then
                    GlobalFunctions.Stats(LangClass1.GetLangValue("SaveDone"))
                    GlobalFunctions.YourDone()
                End If
            End If
        Catch ex As Exception
            Me.Enabled = True
            GlobalFunctions.ThrowError(LangClass1.GetLangValue("Unknown1"), False, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Imports the OBJ file in ObjFile into the model in FileText through MEModel.SetInfo.
    ''' </summary>
    Private Sub SetObj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetObj.Click
        Try
            ' Or is not short-circuiting, so both paths are checked, and either one missing gives
            ' the single "NoFile" error.
            If Not IO.File.Exists(FileText.Text) Or Not IO.File.Exists(ObjFile.Text) Then
                GlobalFunctions.ThrowError(LangClass1.GetLangValue("NoFile"), False, GlobalFunctions.NullEX)
            Else
                Me.Enabled = False
                GlobalFunctions.Stats(LangClass1.GetLangValue("Saving"))
                Dim result As Boolean = MEModel.SetInfo(FileText.Text, ObjFile.Text)
                Me.Enabled = True
                If result = True Then
                    GlobalFunctions.Stats(LangClass1.GetLangValue("SaveDone"))
                    GlobalFunctions.YourDone()
                End If
            End If
        Catch ex As Exception
            Me.Enabled = True
            GlobalFunctions.ThrowError(LangClass1.GetLangValue("Unknown1"), False, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Bounding-panel import, which passes the GenThem checkbox to SetInfo2. Unlike the other
    ''' actions, it sets no "Saving" or "SaveDone" status.
    ''' </summary>
    Private Sub SetObj2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetObj2.Click
        If Not IO.File.Exists(FileText2.Text) Or Not IO.File.Exists(ObjFile2.Text) Then
            GlobalFunctions.ThrowError(LangClass1.GetLangValue("NoFile"), False, GlobalFunctions.NullEX)
        Else
            Me.Enabled = False
            Dim result As Boolean = MEBounding.SetInfo2(FileText2.Text, ObjFile2.Text, GenThem.Checked)
            Me.Enabled = True
            If result = True Then GlobalFunctions.YourDone()
        End If
    End Sub

    ''' <summary>
    ''' Same as OpenM2_Click, but it fills FileText2 for the bounding panel.
    ''' </summary>
    Private Sub OpenM22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenM22.Click
        ' Open Dialog  - the model to edit
        Dim OpenFD As New OpenFileDialog
        OpenFD.Title = LangClass1.GetLangValue("FDTitle")
        If Len(FileText2.Text) > 0 Then
            OpenFD.InitialDirectory = IO.Path.GetDirectoryName(FileText2.Text)
        End If
        OpenFD.Filter = "Model " & LangClass1.GetLangValue("Files") & _
            " (*.m2)|*.m2|All " & LangClass1.GetLangValue("Files") & " (*.*)|*.*"
        OpenFD.FilterIndex = 2
        OpenFD.RestoreDirectory = True

        If OpenFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If Not IO.File.Exists(OpenFD.FileName) Then
                GlobalFunctions.ThrowError(LangClass1.GetLangValue("NoFile"), False, GlobalFunctions.NullEX)
            Else
                FileText2.Text = OpenFD.FileName
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks the OBJ source for the model-panel import and stores it in ObjFile.
    ''' </summary>
    Private Sub OpenObj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenObj.Click
        ' Open Dialog  - an OBJ file
        Dim OpenFD As New OpenFileDialog
        OpenFD.Title = LangClass1.GetLangValue("FDTitle")
        If Len(ObjFile.Text) > 0 Then
            OpenFD.InitialDirectory = IO.Path.GetDirectoryName(ObjFile.Text)
        End If
        OpenFD.Filter = "OBJ " & LangClass1.GetLangValue("Files") & " (*.OBJ)|*.OBJ|All " & LangClass1.GetLangValue("Files") & " (*.*)|*.*"
        OpenFD.FilterIndex = 2
        OpenFD.RestoreDirectory = True

        If OpenFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If Not IO.File.Exists(OpenFD.FileName) Then
                GlobalFunctions.ThrowError(LangClass1.GetLangValue("NoFile"), False, GlobalFunctions.NullEX)
            Else
                ObjFile.Text = OpenFD.FileName
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks the OBJ source for the bounding-panel import and stores it in ObjFile2.
    ''' </summary>
    Private Sub OpenObj2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenObj2.Click
        ' Open Dialog  - an OBJ file
        Dim OpenFD As New OpenFileDialog
        OpenFD.Title = LangClass1.GetLangValue("FDTitle")
        If Len(ObjFile2.Text) > 0 Then
            OpenFD.InitialDirectory = IO.Path.GetDirectoryName(ObjFile2.Text)
        End If
        OpenFD.Filter = "OBJ " & LangClass1.GetLangValue("Files") & " (*.OBJ)|*.OBJ|All " & LangClass1.GetLangValue("Files") & " (*.*)|*.*"
        OpenFD.FilterIndex = 2
        OpenFD.RestoreDirectory = True

        If OpenFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If Not IO.File.Exists(OpenFD.FileName) Then
                GlobalFunctions.ThrowError(LangClass1.GetLangValue("NoFile"), False, GlobalFunctions.NullEX)
            Else
                ObjFile2.Text = OpenFD.FileName
            End If
        End If
    End Sub

    Private Sub MEfrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' localize runs first, so captions and prompt texts are in place before the secret-version
        ' controls are shown.
        localize()
        ' When the flag is set, the extra checkboxes and label are shown and the bounding-panel
        ' OBJ import controls are enabled; otherwise this handler leaves them as they are.
        If GlobalFunctions.IsSecretVersion Then
            GenThem.Visible = True
            ObjFile2.Enabled = True
            OpenObj2.Enabled = True
            SetObj2.Enabled = True
            SubBox.Visible = True
            BCBox.Visible = True
            BadBoy.Visible = True
        End If

        ' Adds the localized name in front of the title from the designer, for example
        ' "<MInjectName> <designer title>".
        Me.Text = LangClass1.GetLangValue("MInjectName") & " " & Me.Text
        GlobalFunctions.Stats(LangClass1.GetLangValue("Loaded"))
    End Sub

    ''' <summary>
    ''' Sets the button captions and writes prompt text into all four path boxes. Because the
    ''' prompts share those boxes with the chosen paths, calling this again discards any paths
    ''' already chosen.
    ''' </summary>
    Public Sub localize()
        OpenM2.Text = LangClass1.GetLangValue("OpenM2")
        OpenM22.Text = LangClass1.GetLangValue("OpenM2")
        LoadFileButton.Text = LangClass1.GetLangValue("M2toOBJ")
        LoadFileButton2.Text = LangClass1.GetLangValue("M2toOBJ")
        OpenObj.Text = LangClass1.GetLangValue("OpenOBJ")
        OpenObj2.Text = LangClass1.GetLangValue("OpenOBJ")
        SetObj.Text = LangClass1.GetLangValue("OBJtoM2")
        SetObj2.Text = LangClass1.GetLangValue("OBJtoM2")
        ' The path boxes double as prompts, so until a file is browsed the action handlers see
        ' this prompt text and report "NoFile".
        FileText.Text = LangClass1.GetLangValue("METext1")
        FileText2.Text = LangClass1.GetLangValue("METext1")
        ObjFile.Text = LangClass1.GetLangValue("METext2")
        ObjFile2.Text = LangClass1.GetLangValue("METext2")
        BadBoy.Text = LangClass1.GetLangValue("MESecret")
    End Sub

End Class
