Option Explicit On
Option Strict Off
Friend Module TimeRemainClass
    Public StartTime As Double
    ''' <summary>
    ''' Call this before EstimateTime; otherwise StartTime is zero and the elapsed time counts from
    ''' the start of the tick epoch.
    ''' </summary>
    Public Sub StartTimeCount()
        StartTime = Now.Ticks
    End Sub
    Public Sub EstimateTime(ByVal tCurrent As Integer, ByVal tMax As Integer, ByVal ShowEst As Boolean)
        Dim CurrentTime As Double
        Dim CurrentElapsed As Double
        Dim SecRemaining As Double
        Dim MinRemaining As Double
        Dim R1 As Double

        Dim TimeEst As String
        Dim IntProg As String
        CurrentTime = Now.Ticks - StartTime
        CurrentElapsed = (tMax - tCurrent) * CurrentTime

        ' Ticks are 100 ns, so 10,000 per millisecond; 900,000,000 ticks gives 1 minute here.
        MinRemaining = Math.Floor(CurrentElapsed / 10000 / 1000 / 60)
        R1 = CurrentElapsed - (MinRemaining * 60 * 1000 * 10000)
        SecRemaining = Math.Floor(R1 / 10000 / 1000)
        If ShowEst = True Then
            ' Seconds are not zero-padded, so 1 minute 5 seconds shows as 1:5.
            TimeEst = " " & MinRemaining & ":" & SecRemaining
        Else
            TimeEst = ""
        End If
        IntProg = Math.Floor((tCurrent / tMax) * 100)
        GlobalFunctions.Stats(ProgressName & ": " & IntProg & "%" & TimeEst)
        GlobalFunctions.ProgressIt(tCurrent, tMax)
    End Sub
End Module
