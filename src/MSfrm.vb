''' <summary>
''' A two-list form that gives one mount the look of another. On load it sets its captions, has
''' MSClass1 load the mount data and fills both lists. A swap asks where to save the archive, passes
''' the two mount indices to SwapMount, then refills both lists and puts back the rows that were
''' selected. Each search button, and Enter in either search box, runs SearchList on that box and
''' its own list.
''' </summary>
Public Class MSfrm
    Private Sub MSfrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = LangClass1.GetLangValue("MountSwapName")
        Label1.Text = LangClass1.GetLangValue("MSFrom")
        Label2.Text = LangClass1.GetLangValue("MSTo")
        SearchFromBT.Text = LangClass1.GetLangValue("Search")
        SearchToBT.Text = LangClass1.GetLangValue("Search")
        SwapBt.Text = LangClass1.GetLangValue("MSSwap")
        MSClass1.LoadMounts()
        MSClass1.PopulateMountList(FromList, ToList)
    End Sub

    ''' <summary>
    ''' List items are "name -- index"; the index after the separator is the entry in Mounts.
    ''' Each swap asks for the archive to write.
    ''' </summary>
    Private Sub SwapBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SwapBt.Click
        ' Nothing happens unless a row is chosen in both lists; VB's Or evaluates both sides.
        If FromList.SelectedIndex = -1 Or ToList.SelectedIndex = -1 Then Exit Sub
        ' Cancelling the save dialog stops the swap before any data is touched.
        If Not CDClass1.SaveFile(SavePath, "mpq") Then Exit Sub
        ' For example, "Wolf -- 1" splits into {"Wolf", "1"}, and CInt then gives index 1.
        Dim FromInfo() As String = Split(FromList.Text, " -- ")
        Dim ToInfo() As String = Split(ToList.Text, " -- ")
        ' The positions are kept so the same rows can be selected again after PopulateMountList
        ' refills the lists.
        Dim FromAt As Integer = FromList.SelectedIndex, ToAt As Integer = ToList.SelectedIndex
        ' The form stays disabled while SwapMount writes the archive.
        Me.Enabled = False
        MSClass1.SwapMount(CInt(FromInfo(1)), CInt(ToInfo(1)), SavePath.Text)
        ' The lists are refilled because a swap changes the name of the entry that was swapped;
        ' the mount tests show mount 2 becoming "Wolf" after taking that mount's model.
        MSClass1.PopulateMountList(FromList, ToList)
        FromList.SelectedIndex = FromAt
        ToList.SelectedIndex = ToAt
        Me.Enabled = True
        YourDone()
    End Sub

    Private Sub SearchFromBT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchFromBT.Click
        SearchList(SearchFrom, FromList)
    End Sub

    Private Sub SearchToBT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchToBT.Click
        SearchList(SearchTo, ToList)
    End Sub

    Private Sub SearchFrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SearchFrom.KeyPress
        ' Asc of the typed character equals Keys.Enter (13), so Enter in the box works like the
        ' search button.
        If Asc(e.KeyChar) = Keys.Enter Then SearchList(SearchFrom, FromList)
    End Sub

    Private Sub SearchTo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SearchTo.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then SearchList(SearchTo, ToList)
    End Sub
End Class
