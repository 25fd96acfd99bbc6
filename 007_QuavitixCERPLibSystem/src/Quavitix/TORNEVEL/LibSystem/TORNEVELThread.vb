Imports Quavitix.CERP.LibSystem
Namespace Global.Quavitix.TORNEVEL.LibSystem
''' <summary>
''' A class to perform a procedure in a separate thread
''' </summary><remarks>
''' Within the worker procedure, the method 'Status' should be used to report progress
''' </remarks>
Public Class TORNEVELThread

    ''' <summary>
    ''' Procedure template for the thread-worker
    ''' </summary>
    Public Delegate Sub ThreadWorkerDelegate(currentthread As TORNEVELThread)

    ''' <summary>
    ''' Procedure template for the thread-worker-finished-routine
    ''' </summary>
    Public Delegate Sub ThreadWorkerFinishedDelegate(currentthread As TORNEVELThread)

    ''' <summary>
    ''' Procedure template for the thread-status-show-routine
    ''' </summary>
    Public Delegate Sub ThreadStatusDelegate(currentthread As TORNEVELThread, msg As String, plevel As Integer, prc_current As Double, prc_overall As Double, fontsize As Integer, style As FontStyle, nocrlf As Boolean)

    ''' <summary>
    ''' Procedure template for the internal thread-status-routine
    ''' </summary>
    Public Delegate Sub ThreadStatusInternalDelegate(msg As String, plevel As Integer, prc As Double, fontsize As Integer, style As FontStyle, nocrlf As Boolean)

    ''' <summary>
    ''' Name of the thread
    ''' </summary>
    Protected m_threadname As String = "TORNEVELThread"

    ''' <summary>
    ''' Thread-Object for the worker-procedure
    ''' </summary>
    Protected m_thread As Threading.Thread

    ''' <summary>
    ''' Delay in ms between the end of the worker-procedure and the finished-procedure
    ''' </summary>
    Protected m_delaybeforefinish As Integer = 300

    ''' <summary>
    ''' Delay in ms after the finished-procedure
    ''' </summary>
    Protected m_delayafterfinish As Integer = 1000

    ''' <summary>
    ''' Procedure to run in a separate thread
    ''' </summary>
    Protected m_threadworker As ThreadWorkerDelegate

    ''' <summary>
    ''' Procedure to run in a separate thread when the worker-procedure is finished
    ''' </summary>
    Protected m_threadworkerfinished As ThreadWorkerFinishedDelegate

    ''' <summary>
    ''' Procedure to run to update the status
    ''' </summary>
    Protected m_status As ThreadStatusDelegate

    ''' <summary>
    ''' Window to draw the status
    ''' </summary>
    Protected m_winstatus As Form = Nothing

    ''' <summary>
    ''' Current and overall step in case of a multi-step process
    ''' </summary>
    Protected m_step_current, m_step_overall As Integer

    ''' <summary>
    ''' Exception in case of failure within the thread
    ''' </summary>
    Protected m_threadexception As Exception = Nothing

    ''' <summary>
    ''' Returns the thread-object for the worker-procedure
    ''' </summary>
    Public ReadOnly Property Thread() As Threading.Thread
        Get
            Return m_thread
        End Get
    End Property


    ''' <summary>
    ''' Returns the form with the status messages during the progress
    ''' </summary>
    Public ReadOnly Property StatusWindow() As Form
        Get
            Return m_winstatus
        End Get
    End Property

    ''' <summary>
    ''' Class constructor
    ''' </summary>
    ''' <param name="worker">Delegate to the worker-procedure within the thread</param>
    ''' <param name="workerfinished">Delegate to the procedure that should be invoked when the worker-procedure is completed</param>
    ''' <param name="status">Delegate to the procedure that draws the status</param>
    ''' <param name="winstatus">Reference to the window to draw the status</param>
    ''' <param name="step_current">The step which is processed right now</param>
    ''' <param name="step_overall">Amount of steps in a multi-step process</param>
    ''' <param name="name">The name of the thread</param>
    Public Sub New(worker As ThreadWorkerDelegate, workerfinished As ThreadWorkerFinishedDelegate, _
                   Optional status As ThreadStatusDelegate = Nothing, _
                   Optional winstatus As Form = Nothing, _
                   Optional step_current As Integer = 1, Optional step_overall As Integer = 1, Optional name As String = "TORNEVELThread")
        m_threadname = name
        m_threadworker = worker
        m_threadworkerfinished = workerfinished
        m_status = status
        m_winstatus = winstatus
        m_step_current = step_current
        m_step_overall = step_overall
    End Sub


    ''' <summary>
    ''' Starts the thread
    ''' </summary>
    Public Sub Start()
        ' Only the worker is required. The finished procedure, status delegate and status window
        ' may all be Nothing.
        If m_threadworker Is Nothing Then Throw New InvalidOperationException("No Worker Procedure set for this thread.")

        ' Each call to Start creates a new thread object, and Thread then returns the newest one.
        m_thread = New Threading.Thread(AddressOf DoTheWork)
        m_thread.Name = m_threadname
        m_thread.Start()

        ' Show Status to initialize the StatusBar in threads
        Status("", 0, 0, 8, FontStyle.Regular, False)

        ' Start blocks its caller until the worker, the finished procedure and both delays are
        ' done (about 1.3 s past the worker by default). DoEvents keeps pumping messages here.
        ' Without it, the worker's Invoke calls in Status would wait forever on a UI thread that
        ' is stuck in this loop.
        While m_thread.IsAlive
            Application.DoEvents()
        End While

        ' An exception from the worker or the finished procedure is captured on the worker thread
        ' and rethrown here on the caller's thread.
        If m_threadexception IsNot Nothing Then Throw m_threadexception
    End Sub

    ''' <summary>
    ''' Does the work of the thread
    ''' </summary>
    ''' <remarks>It should not be called directly. It is called by TORNEVELThread.Start</remarks>
    Protected Overridable Sub DoTheWork()
        ' The first exception skips everything after it, including the finished procedure and both
        ' delays.
        Try
            m_threadworker(Me)
            ' On success the finished procedure runs on the worker thread, not the UI thread.
            ' Anything it changes in the UI must go through Invoke or Status.
            Threading.Thread.Sleep(m_delaybeforefinish)
            If m_threadworkerfinished IsNot Nothing Then m_threadworkerfinished(Me)
            ' This pause keeps Start waiting, so the last status messages stay visible before
            ' control returns.
            Threading.Thread.Sleep(m_delayafterfinish)
        Catch ex As Exception
            m_threadexception = ex
        End Try
    End Sub

    ''' <summary>
    ''' Shows the status of the thread including the percentage reached
    ''' </summary>
    ''' <param name="msg">Status text to show</param>
    ''' <param name="prc">Percentage reached</param>
    ''' <param name="fontsize">Size of the message</param>
    ''' <param name="style">Style of the message</param>
    ''' <param name="nocrlf">True if no crlf should be added to the message</param>
    Public Sub Status(msg As String, Optional plevel As Integer = 0, Optional prc As Double = -1, Optional fontsize As Integer = 8, Optional style As FontStyle = FontStyle.Regular, Optional nocrlf As Boolean = False)

        ' Do we have a status window?
        If m_winstatus Is Nothing Then Return
        ' Returns when the window has no handle yet or its handle is gone, since Invoke cannot be
        ' used without a handle.
        If m_winstatus.Created = False Then Return
        If m_winstatus.InvokeRequired Then
            ' This re-enters Status on the window's thread with the same arguments. Invoke waits
            ' until the display procedure has finished.
            m_winstatus.Invoke(New ThreadStatusInternalDelegate(AddressOf Status), New Object() {msg, plevel, prc, fontsize, style, nocrlf})
            Return
        End If

        Dim prc_current As Double = 0
        Dim prc_overall As Double = 0
        ' A negative percentage means there is no progress value to show.
        If prc >= 0 Then
            prc_current = prc
            ' Each step counts as 100 units of the overall total. Example: step 2 of 4 at 50%
            ' gives (100 + 50) / 4 = 37.5%. The division is floating point, so step_overall = 0
            ' gives Infinity or NaN instead of an error.
            prc_overall = ((m_step_current - 1) * 100 + prc) / m_step_overall
        Else
            ' Both values are passed as -1 so the display procedure can tell that no percentage
            ' was given.
            prc_current = -1
            prc_overall = -1
        End If
        ' Write CRLF if necessary
        If msg <> "" Then
            ' Empty messages never get a line break, so the initial call from Start only
            ' initializes the display.
            If nocrlf = False Then msg += vbCrLf
        End If
        ' Call the display-proc (ThreadSafe)
        If m_status IsNot Nothing Then m_status(Me, msg, plevel, prc_current, prc_overall, fontsize, style, nocrlf)
    End Sub

End Class

End Namespace
