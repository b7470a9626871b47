''' <summary>
''' A form that shows what a WMO root file holds. After a file is chosen, ShowInfo loads the file
''' into the shared WMORootInfo and fills the list by reflection, first with the header's integer
''' fields and then with each chunk's offset and size.
''' </summary>
Public Class WMOInfoFRM
    Private Sub WMOInfoFRM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = LangClass1.GetLangValue("WMOInfoName")
        OpenBt.Text = LangClass1.GetLangValue("OpenWMO")
    End Sub

    Private Sub OpenBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenBt.Click
        If CDClass1.OpenFile(WMOPath, "wmo") Then ShowInfo()
    End Sub

    ''' <summary>
    ''' Lists the header counts first, then every chunk's offset and size (0 for a chunk the file
    ''' lacks).
    ''' </summary>
    Public Sub ShowInfo()
        ' A fresh WMORoot makes sure no chunk from a file opened earlier is still listed.
        WMORootInfo = New WMORoot
        LoadWMORoot(WMOPath.Text, WMORootInfo)
        InfoList.Items.Clear()
        For Each tField As Reflection.FieldInfo In GetType(MOHDinfo).GetFields
            ' Only IntValue fields are listed; header fields of any other type are skipped.
            If tField.FieldType Is GetType(IntValue) Then InfoList.Items.Add(tField.Name & ": " & tField.GetValue(WMORootInfo.MOHD).Value)
        Next
        For Each tField As Reflection.FieldInfo In GetType(WMORoot).GetFields
            ' The chunk is read late-bound, so every public field of WMORoot must have an Offset
            ' and a Size member.
            Dim tChunk As Object = tField.GetValue(WMORootInfo)
            InfoList.Items.Add(tField.Name & " -- " & LangClass1.GetLangValue("Offset") & " " & tChunk.Offset & ", " & LangClass1.GetLangValue("Size") & " " & tChunk.Size)
        Next
        Stats(LangClass1.GetLangValue("Loaded"))
    End Sub
End Class
