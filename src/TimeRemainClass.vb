' Shows progress of a long task with an estimated time left. StartTimeCount stores the current
' tick count in the shared StartTime. Each later EstimateTime call measures the time since then
' and sends a percentage line to the status display and the progress bar.
Option Explicit On
Option Strict Off
Friend Module TimeRemainClass
    Public StartTime As Double
    Public Sub StartTimeCount()
        StartTime = Now.Ticks
    End Sub
    Public Sub EstimateTime(ByVal tCurrent As Integer, ByVal tMax As Integer, ByVal ShowEst As Boolean)
        Dim ElapsedTicks As Double
        Dim RemainingTicks As Double
        Dim SecRemaining As Double
        Dim MinRemaining As Double
        Dim LeftoverTicks As Double

        Dim TimeEst As String
        Dim IntProg As String
        ElapsedTicks = Now.Ticks - StartTime
        RemainingTicks = (tMax - tCurrent) * ElapsedTicks

        ' Ticks are 100 ns, so 10,000 per millisecond; 600,000,000 ticks gives 1 minute here.
        MinRemaining = Math.Floor(RemainingTicks / 10000 / 1000 / 60)
        LeftoverTicks = RemainingTicks - (MinRemaining * 60 * 1000 * 10000)
        SecRemaining = Math.Floor(LeftoverTicks / 10000 / 1000)
        If ShowEst = True Then
            TimeEst = " " & MinRemaining & ":" & SecRemaining
        Else
            TimeEst = ""
        End If
        ' The percentage is rounded down, so 37 of 200 gives 18.5, shown as 18%. A tMax of zero
        ' makes the division yield Infinity or NaN rather than throwing.
        IntProg = Math.Floor((tCurrent / tMax) * 100)
        GlobalFunctions.Stats(ProgressName & ": " & IntProg & "%" & TimeEst)
        GlobalFunctions.ProgressIt(tCurrent, tMax)
    End Sub
End Module
