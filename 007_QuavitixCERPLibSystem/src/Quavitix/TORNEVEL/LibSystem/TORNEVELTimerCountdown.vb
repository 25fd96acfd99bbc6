' Runs a countdown on its own thread, polling a Stopwatch roughly once per millisecond and
' reporting through one callback. The callback gets Begin first, then PeriodicTick whenever the
' tick interval has passed, and finally either Cancelled or TimeElapsed. Cancel only sets a flag
' that the loop reads between polls. When a control is given, every callback is marshalled to that
' control's thread with Control.Invoke.
Imports Quavitix.CERP.LibSystem
Namespace Global.Quavitix.TORNEVEL.LibSystem
''' <summary>
''' A class to perform a Timer object
''' </summary>
Public Class TORNEVELTimerCountdown

    Public Delegate Sub TimerCountdownTickProc(sender As TORNEVELTimerCountdown, mode As TimerCountdownTickMode, count As Long, elapsedmilliseconds As Long)
    Protected m_timercountdowntickproc As TimerCountdownTickProc

    Protected m_name As String = "CountdownTimer"
    Protected m_duration As Long
    Protected m_tickinterval As Long
    Protected m_ctl As Control
    Protected m_Count As Long
    Protected m_Resolution As Long = 20
    Protected m_timerthread As Threading.Thread
    Protected m_threadrunning As Boolean
    Protected m_threadcancelled As Boolean

    Public Shared Function Start(TimerCountdownTick As TimerCountdownTickProc, duration As Long, Optional tickinterval As Long = 0, Optional ctl As Control = Nothing, Optional name As String = "CountdownTimer", Optional resolution As Long = 25) As TORNEVELTimerCountdown
        Dim t = New TORNEVELTimerCountdown(TimerCountdownTick, duration, tickinterval, ctl, name, resolution)
        t.Start()
        Return t
    End Function

    Public Sub New(TimerCountdownTick As TimerCountdownTickProc, duration As Long, Optional tickinterval As Long = 0, Optional ctl As Control = Nothing, Optional name As String = "CountdownTimer", Optional resolution As Long = 25)
        m_timercountdowntickproc = TimerCountdownTick
        m_duration = duration
        m_Resolution = resolution
        m_tickinterval = tickinterval
        m_ctl = ctl
        m_name = name
    End Sub

    Public Sub Start()
        m_timerthread = New Threading.Thread(AddressOf TimerThread)
        m_timerthread.Name = "TORNEVELTimerCountdown:" & m_name
        ' Clearing the flag before the thread starts keeps a Cancel from an earlier run from
        ' ending this one at once.
        m_threadcancelled = False
        m_timerthread.Start()
        CERPTracing.GetInstance.Trace(Me.GetType.Name & ": Ein Countdown-Vorgang wurde gestartet (Duration=" & m_duration & ",TickInterval=" & m_tickinterval & ",Resolution=" & m_Resolution & ",Name=" & m_name & ")", CERPTracing.TraceLevels.Verbose4, 1, False)
    End Sub

    Public Sub Cancel()
        CERPTracing.GetInstance.Trace(Me.GetType.Name & ": Ein Countdown-Vorgang wird abgebrochen (Duration=" & m_duration & ",TickInterval=" & m_tickinterval & ",Resolution=" & m_Resolution & ",Name=" & m_name & ")", CERPTracing.TraceLevels.Verbose4, 1, False)
        ' The thread stops asynchronously, after its current sleep or callback, and then reports
        ' Cancelled.
        m_threadcancelled = True
    End Sub

    ''' <summary>
    ''' Tick and Finished share values with PeriodicTick and TimeElapsed, so a comparison using
    ''' either name matches.
    ''' </summary>
    Public Enum TimerCountdownTickMode
        PeriodicTick = 1
        TimeElapsed = 2
        Cancelled = 3
        ' The names CERPTimerCountdown's callers use: Begin comes once when the countdown starts.
        Begin = 0
        Tick = PeriodicTick
        Finished = TimeElapsed
    End Enum

    Protected Overridable Sub TimerThread()
        m_threadrunning = True

        Dim timer As New Stopwatch

        Dim LastTickIntervalMillis As Long = 0

        timer.Start()
        OnTimerCountdownTick(TimerCountdownTickMode.Begin, 0, 0)
        Do
            Threading.Thread.Sleep(1)   ' Nicht zu viele Prüfungen pro Zeiteinheit durchführen
            ' The next tick is measured from when the previous callback returned. With an interval
            ' of 500 and a callback taking 100 ms, ticks fire near 500, 1100 and 1700 ms. An
            ' interval of 0 gives no periodic ticks.
            If m_tickinterval > 0 And timer.Elapsed.TotalMilliseconds >= LastTickIntervalMillis + m_tickinterval Then
                m_Count += 1
                ' Trigger PeriodicTick Event
                OnTimerCountdownTick(TimerCountdownTickMode.PeriodicTick, m_Count, timer.ElapsedMilliseconds)
                LastTickIntervalMillis = timer.ElapsedMilliseconds
            End If
        Loop Until timer.ElapsedMilliseconds > m_duration Or m_threadcancelled = True

        timer.Stop()
        m_threadrunning = False

        ' m_threadrunning is already False when the final callback runs.
        If m_threadcancelled Then
            OnTimerCountdownTick(TimerCountdownTickMode.Cancelled, m_Count, timer.ElapsedMilliseconds)
        Else
            ' Trigger CountdownCompleted Event
            OnTimerCountdownTick(TimerCountdownTickMode.TimeElapsed, m_Count, timer.ElapsedMilliseconds)
        End If

    End Sub

    Protected Overridable Sub OnTimerCountdownTick(mode As TimerCountdownTickMode, count As Long, elaspedmilliseconds As Long)
        If m_ctl Is Nothing Then
            ' Without a control, the callback runs on the timer thread itself.
            m_timercountdowntickproc(Me, mode, count, elaspedmilliseconds)
        Else
            ' Invoke waits for the control's thread, so a busy UI thread delays the countdown
            ' loop. Count, end and cancel checks all wait until it returns.
            m_ctl.Invoke(m_timercountdowntickproc, New Object() {Me, mode, count, elaspedmilliseconds})
        End If
    End Sub
End Class
End Namespace
