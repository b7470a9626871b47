''' <summary>
''' Runs one of two model operations on the file in FileBox. DoMath gets the points, bounds and
''' scale check boxes plus the X, Y and Z numbers. DoMath2 gets the view number, the scale check box
''' and the same X, Y and Z. Each button disables the form, shows completion or the error message,
''' then re-enables the form.
''' </summary>
Public Class ExplodeFrm

    Private Sub ExplodeFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = GetLangValue("ResizerName")
        LoadBt.Text = GetLangValue("Load")
        PointsBox.Text = GetLangValue("ResizerPoints")
        BoundBox.Text = GetLangValue("ResizerBound")
        ScaleBox.Text = GetLangValue("ResizerScale")
        ResizeBt.Text = GetLangValue("ResizerRun")
        ViewLbl.Text = GetLangValue("ResizerView")
        ViewBt.Text = GetLangValue("ResizerRunView")
    End Sub

    Private Sub LoadBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadBt.Click
        OpenFile(FileBox, "m2")
    End Sub

    Private Sub ResizeBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResizeBt.Click
        Me.Enabled = False
        Try
            ' The three check boxes are passed as flags in the order points, bounds, scale.
            DoMath(FileBox.Text, PointsBox.Checked, BoundBox.Checked, ScaleBox.Checked, XNum.Value, YNum.Value, ZNum.Value)
            YourDone()
        Catch ex As Exception
            ThrowError(GetLangValue("Unknown1"), False, ex)
        End Try
        ' Re-enabled after success and after the caught error alike.
        Me.Enabled = True
    End Sub

    Private Sub ViewBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewBt.Click
        Me.Enabled = False
        Try
            ' Only the scale check box goes to DoMath2; the points and bounds boxes play no part
            ' here.
            DoMath2(FileBox.Text, ViewNum.Value, ScaleBox.Checked, XNum.Value, YNum.Value, ZNum.Value)
            YourDone()
        Catch ex As Exception
            ThrowError(GetLangValue("Unknown1"), False, ex)
        End Try
        Me.Enabled = True
    End Sub
End Class
