' Loads a model file, lists its animations in two lists and swaps one animation for another
' through AnimationSwapperClass1, which holds the loaded model in SwapM2. Loading sets
' IsFileLoaded, and the swap button checks it before acting, so a swap is only tried after a load
' that found at least one animation. Extra controls, shown only when IsSecretVersion is set,
' overwrite fields across the BlockC or BlockD arrays and save at once.
Imports MTV3D65

Public Class AnimationSwapperFrm
    ''' <summary>
    ''' True after a load whose model has animations; a load with none resets it to False, and a
    ''' cancelled open leaves it unchanged.
    ''' </summary>
    Dim IsFileLoaded As Boolean
    Private Sub LoadBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadBt.Click
        If CDClass1.OpenFile(TextBox1, "m2") Then
            AnimationSwapperClass1.LoadMySwapFile(TextBox1.Text)
            ' The check runs before LoadAllInfo and PopulateSwapList, so a model with zero
            ' animations leaves both lists as they were.
            If AnimationSwapperClass1.SwapM2.M2File.Header.nAnimations.Value = 0 Then
                ThrowError("Model has no animations!", False, NullEX)
                IsFileLoaded = False
                Exit Sub
            End If
            IsFileLoaded = True
            AnimationSwapperClass1.LoadAllInfo()
            AnimationSwapperClass1.PopulateSwapList(FromList, ToList)
        End If
    End Sub
    Private Sub SwapBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SwapBt.Click
        If IsFileLoaded = False Or FromList.SelectedIndex = -1 Or ToList.SelectedIndex = -1 Then Exit Sub
        ' Each list entry is expected to read "text -- number"; the part after the separator is
        ' parsed as the integer passed to SwapAnimation, so "Walk -- 4" gives 4.
        Dim FromInfo() As String = Split(FromList.Text, " -- ")
        Dim ToInfo() As String = Split(ToList.Text, " -- ")
        AnimationSwapperClass1.SwapAnimation(AnimationSwapperClass1.SwapM2, CType(FromInfo(1), Integer), CType(ToInfo(1), Integer))
        YourDone()
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Not IsNumeric(TextBox2.Text) Then Exit Sub
        ' Every BlockC entry gets the same typed value, and the file is then saved; non-numeric
        ' input changes nothing.
        For n = 0 To UBound(AnimationSwapperClass1.SwapM2.M2File.BlockC)
            AnimationSwapperClass1.SwapM2.M2File.BlockC(n).Value = CType(TextBox2.Text, Integer)
        Next
        AnimationSwapperClass1.SwapM2.SaveM2Data(False, False, False)
    End Sub

    Private Sub AnimationSwapperFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If IsSecretVersion Then
            Button1.Visible = True
            TextBox2.Visible = True
            Button2.Visible = True
        End If
    End Sub

    Public Sub SearchToSub()
        SearchList(SearchTo, ToList)
    End Sub
    Public Sub SearchFromSub()
        SearchList(SearchFrom, FromList)
    End Sub
    Private Sub SearchToBT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchToBT.Click
        SearchToSub()
    End Sub

    Private Sub SearchTo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SearchTo.KeyPress
        ' Enter arrives as character code 13, which equals Keys.Enter, so pressing Enter in the
        ' box runs the same search as the button.
        If Asc(e.KeyChar) = Keys.Enter Then SearchToSub()

    End Sub
    Private Sub SearchFrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SearchFrom.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then SearchFromSub()
    End Sub

    Private Sub SearchFromBT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchFromBT.Click
        SearchFromSub()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim IndexText As String = InputBox("Index")
        Dim FlagsText As String = InputBox("Flags")
        ' Both inputs must be numeric, or nothing changes and nothing is saved; each BlockD entry
        ' then gets the same Index and Flag.
        If IsNumeric(IndexText) And IsNumeric(FlagsText) Then
            Dim Index As Integer = CInt(IndexText)
            Dim Flags As Integer = CInt(FlagsText)
            For n = 0 To UBound(AnimationSwapperClass1.SwapM2.M2File.BlockD)
                AnimationSwapperClass1.SwapM2.M2File.BlockD(n).Index.Value = Index
                AnimationSwapperClass1.SwapM2.M2File.BlockD(n).Flag.Value = Flags
            Next
            AnimationSwapperClass1.SwapM2.SaveM2Data(False, False, False)
            YourDone()
        End If

    End Sub

End Class
