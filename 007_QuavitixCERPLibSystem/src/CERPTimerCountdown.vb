Imports Quavitix.TORNEVEL.LibSystem

''' <summary>
''' Name, unter dem die Aufrufer TORNEVELTimerCountdown kennen.
''' </summary>
Public Class CERPTimerCountdown
    Inherits TORNEVELTimerCountdown

    ''' <summary>
    ''' Builds the timer with the same arguments and returns it typed as CERPTimerCountdown. The
    ''' cast is needed because Shadows hides every base member named Start, so a plain Start() here
    ''' would bind to this shared function.
    ''' </summary>
    Public Shared Shadows Function Start(TimerCountdownTick As TimerCountdownTickProc, duration As Long, Optional tickinterval As Long = 0, Optional ctl As Control = Nothing, Optional name As String = "CountdownTimer", Optional resolution As Long = 25) As CERPTimerCountdown
        Dim t = New CERPTimerCountdown(TimerCountdownTick, duration, tickinterval, ctl, name, resolution)
        CType(t, TORNEVELTimerCountdown).Start()
        Return t
    End Function

    ''' <summary>
    ''' Passes every argument unchanged to the base constructor.
    ''' </summary>
    Public Sub New(TimerCountdownTick As TimerCountdownTickProc, duration As Long, Optional tickinterval As Long = 0, Optional ctl As Control = Nothing, Optional name As String = "CountdownTimer", Optional resolution As Long = 25)
        MyBase.New(TimerCountdownTick, duration, tickinterval, ctl, name, resolution)
    End Sub

End Class
