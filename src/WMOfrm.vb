''' <summary>
''' A form for editing the lights in a WMO root file. Opening a file loads it into the shared
''' WMORootInfo and lists one row per light. Selecting a row shows that light's ARGB colour and XYZ
''' position in text boxes. Save parses the boxes back into the same light and writes only that
''' light with SaveMOLT.
''' </summary>
Public Class WMOfrm
    Private Sub WMOfrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = LangClass1.GetLangValue("WMOLightsName")
        OpenBt.Text = LangClass1.GetLangValue("OpenWMO")
        SaveBt.Text = LangClass1.GetLangValue("Save")
        ColorLbl.Text = LangClass1.GetLangValue("WMOColor")
        PositionLbl.Text = LangClass1.GetLangValue("WMOPosition")
    End Sub

    Private Sub OpenBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenBt.Click
        If CDClass1.OpenFile(WMOPath, "wmo") Then LoadLights()
    End Sub

    Public Sub LoadLights()
        ' A new root is built on every open so lights from the previous file do not remain.
        WMORootInfo = New WMORoot
        LoadWMORoot(WMOPath.Text, WMORootInfo)
        LightList.Items.Clear()
        For I As Integer = 0 To UBound(WMORootInfo.MOLT.Lights)
            LightList.Items.Add(LangClass1.GetLangValue("WMOLight") & " -- " & I)
        Next
        ' Selecting row 0 fires the selection handler, which fills the boxes for the first light.
        If LightList.Items.Count > 0 Then LightList.SelectedIndex = 0
        Stats(LangClass1.GetLangValue("Loaded"))
    End Sub

    Private Sub LightList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LightList.SelectedIndexChanged
        If LightList.SelectedIndex < 0 Then Exit Sub
        With WMORootInfo.MOLT.Lights(LightList.SelectedIndex)
            ATxt.Text = .Color.A.Value
            RTxt.Text = .Color.R.Value
            GTxt.Text = .Color.G.Value
            BTxt.Text = .Color.B.Value
            XTxt.Text = .Position.X.Value
            YTxt.Text = .Position.Y.Value
            ZTxt.Text = .Position.Z.Value
        End With
    End Sub

    ''' <summary>
    ''' Writes the shown light's colour and position back into the file at their offsets.
    ''' </summary>
    Private Sub SaveBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveBt.Click
        If LightList.SelectedIndex < 0 Then Exit Sub
        With WMORootInfo.MOLT.Lights(LightList.SelectedIndex)
            ' Each colour channel must parse as a Byte (0–255) and each coordinate as a Single;
            ' otherwise CType throws before anything is written.
            .Color.A.Value = CType(ATxt.Text, Byte)
            .Color.R.Value = CType(RTxt.Text, Byte)
            .Color.G.Value = CType(GTxt.Text, Byte)
            .Color.B.Value = CType(BTxt.Text, Byte)
            .Position.X.Value = CType(XTxt.Text, Single)
            .Position.Y.Value = CType(YTxt.Text, Single)
            .Position.Z.Value = CType(ZTxt.Text, Single)
        End With
        ' Only the selected light is written back; the other lights in the file are left as they
        ' are.
        SaveMOLT(WMOPath.Text, WMORootInfo.MOLT.Lights(LightList.SelectedIndex))
        YourDone()
    End Sub
End Class
