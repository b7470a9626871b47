''' <summary>
''' Saves a normal window's bounds from one ProjectMain, then checks that LoadWindowState on a new
''' instance restores that rectangle and state.
''' </summary>
Public Class WindowStateTests
    <Fact>
    Public Sub ExitBoundsComeBackAtTheNextStart()
        NewGlobalPath()
        Dim f As New ProjectMain With {.WindowState = FormWindowState.Normal}
        f.SetBounds(10, 20, 600, 400)
        f.SaveWindowState()
        Dim g As New ProjectMain
        g.LoadWindowState()
        Assert.Equal(New Drawing.Rectangle(10, 20, 600, 400), g.Bounds)
        Assert.Equal(FormWindowState.Normal, g.WindowState)
    End Sub
End Class
