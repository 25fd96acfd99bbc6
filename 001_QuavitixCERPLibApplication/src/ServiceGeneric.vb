' Provides a base class for background application services; subclasses override the identity
' properties and ThreadDoWork. ThreadStart runs ThreadDoWorkInternal on a new background thread,
' which wraps ThreadDoWork with startup and failure notifications and keeps mIsRunning true while
' it runs. Stopping is cooperative: ThreadStop only sets mIsStopped, and the work method has to
' poll that flag to end. Lock and Unlock pin a service: while it is locked, the start type reads
' as System, the setter does nothing and ThreadStop refuses. The start type is kept per service
' under "Services\" plus ServiceCode in the value "serviceenabled".
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Threading
Imports Microsoft.Win32
Imports Quavitix.CERP.LibSystem


Public Class ServiceGeneric

#Region " Privates "

    ''' <summary>
    ''' ThreadStart and ThreadStop call Trace on this field without a null check, so Tracer must be
    ''' assigned before either is used.
    ''' </summary>
    Protected mTracer As CERPTracing
    ''' <summary>
    ''' Starts True so a service counts as stopped until ThreadStart clears it; work loops poll it
    ''' to learn that a stop was requested.
    ''' </summary>
    Protected mIsStopped As Boolean = True
    ''' <summary>
    ''' Unlike mIsStopped, which records the request, this is true only while ThreadDoWorkInternal
    ''' is actually executing on the worker thread.
    ''' </summary>
    Protected mIsRunning As Boolean = False
    Protected mIsLocked As Boolean = False

    Protected mWorker As Thread

    Protected mHost As IHostServiceInterface
    Protected mCommandList As New Queue(Of String)

    ''' <summary>
    ''' WaitForCommand compares this text, trimmed and lower-cased, with the command it is waiting
    ''' for.
    ''' </summary>
    Protected mCommandLastCompleted As String = ""

#End Region


#Region " Properties "

    Public Property Tracer() As CERPTracing
        Get
            Return mTracer
        End Get
        Set(ByVal value As CERPTracing)
            mTracer = value
        End Set
    End Property

    ''' <summary>
    ''' ThreadStart reads this before starting the worker; override it to return True when the work
    ''' needs a single-threaded apartment.
    ''' </summary>
    Public Overridable ReadOnly Property IsSTAThread As Boolean = False

    Public Overridable ReadOnly Property ServiceName() As String
        Get
            Return "Generischer Anwendungsdienst"
        End Get
    End Property

    Public Overridable ReadOnly Property VersionMajor() As Integer
        Get
            Return 1
        End Get
    End Property

    Public Overridable ReadOnly Property VersionMinor() As Integer
        Get
            Return 0
        End Get
    End Property

    Public Overridable ReadOnly Property ServiceCode() As String
        Get
            Return "GenAppSvc"
        End Get
    End Property

    Public Overridable ReadOnly Property DefaultServiceStartType() As StartTypes
        Get
            Return StartTypes.Manual
        End Get
    End Property

    Public Overridable ReadOnly Property ExitOnError() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overridable ReadOnly Property ServiceDescription() As String
        Get
            Return "Vorlage für einen Anwendungsservice. Sollte von Service-Implementationen überschrieben werden."
        End Get
    End Property

    Public Property Host() As IHostServiceInterface
        Get
            Return mHost
        End Get
        Set(ByVal value As IHostServiceInterface)
            mHost = value
        End Set
    End Property

    ''' <summary>
    ''' The getter maps the stored value as follows: above 0 gives Automatic, 0 gives Manual, and a
    ''' missing value (default -1) or any negative value gives DefaultServiceStartType. For example,
    ''' a stored 1 reads back as Automatic.
    ''' </summary>
    Public Overridable Property ServiceStartType() As StartTypes
        Get
            If mIsLocked Then Return StartTypes.System

            Select Case CType(CERPApplicationSettings.GetInstance.GetSettingValue( _
                "Services\" & Me.ServiceCode, _
                "serviceenabled", _
                -1), Integer)
                Case Is > 0
                    Return StartTypes.Automatic
                Case 0
                    Return StartTypes.Manual
                Case Else
                    Return Me.DefaultServiceStartType
            End Select
        End Get
        Set(ByVal value As StartTypes)
            If mIsLocked Then Exit Property

            ' The setter writes 1 for Automatic and 0 for anything else, including System, so
            ' storing Manual and reading it back gives Manual through the "Case 0" branch.
            CERPRegistry.SetValue( _
                "Services\" & Me.ServiceCode, _
                "serviceenabled", _
                IIf(value = StartTypes.Automatic, 1, 0), _
                Microsoft.Win32.RegistryValueKind.String)
        End Set
    End Property

    Public Overridable ReadOnly Property IsRunning() As Boolean
        Get
            Return mIsRunning
        End Get
    End Property

    Public Overridable ReadOnly Property IsCommandEnabled(ByVal cmd As String) As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overridable ReadOnly Property IsWithUserManagement_Persons() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overridable ReadOnly Property IsWithUserManagement_Companies() As Boolean
        Get
            Return False
        End Get
    End Property

#End Region


    ''' <summary>
    ''' A locked service reports System rather than Automatic, so AutoStart never starts it.
    ''' </summary>
    Public Sub AutoStart()
        If ServiceStartType = StartTypes.Automatic Then
            ThreadStart()
        End If
    End Sub

    Public Sub Lock()
        mIsLocked = True
    End Sub

    Public Sub Unlock()
        mIsLocked = False
    End Sub


#Region " Thread Handling "

    ''' <summary>
    ''' Each call builds a fresh thread and replaces mWorker, so ThreadAbort only reaches the most
    ''' recently started worker.
    ''' </summary>
    Public Overridable Sub ThreadStart()
        mTracer.Trace( _
            My.Application.Info.ProductName & " hat den Dienst '" & Me.ServiceName & "' gestartet. " & _
            "Die Version des Dienstes ist " & Me.VersionMajor.ToString & "." & Me.VersionMinor.ToString & ".", _
            CERPTracing.TraceLevels.Info, 1, False)

        mWorker = New Thread(AddressOf ThreadDoWorkInternal)
        If Me.IsSTAThread Then mWorker.SetApartmentState(ApartmentState.STA)
        mWorker.Name = Me.ServiceCode & "_WorkerThread"
        ' As a background thread, the worker does not keep the process alive when the application
        ' exits.
        mWorker.IsBackground = True

        ' The flag is cleared before Start so the new worker cannot read a stale True and leave
        ' its loop at once.
        mIsStopped = False

        mWorker.Start()
    End Sub

    ''' <summary>
    ''' Does not wait for the worker; mIsRunning stays True until the work loop notices the flag and
    ''' returns.
    ''' </summary>
    Public Overridable Sub ThreadStop()
        If mIsLocked Then
            MessageBox.Show("Dieser Dienst ist für die Ausführung der Anwendung notwendig und kann nicht beendet werden.", MsgBoxStyle.Critical, "Dienst beenden", Nothing)
            Exit Sub
        End If

        ' The trace is skipped on repeated calls, but the flag is still set.
        If Not mIsStopped Then
            mTracer.Trace( _
                My.Application.Info.ProductName & " beendet den Dienst '" & Me.ServiceName & "'.", _
                CERPTracing.TraceLevels.Info, 1, False)
        End If

        mIsStopped = True
    End Sub

    ''' <summary>
    ''' Sends a startup notification and then runs ThreadDoWork. An initialization or licensing
    ''' exception is turned into a matching notification. Any other exception is shown to the user,
    ''' may end the process, and produces a notification that the service stopped unexpectedly.
    ''' </summary>
    Private Sub ThreadDoWorkInternal()
        Me.mIsRunning = True
        Try
            Try
                ' Dienst erfolgreich gestartet
                NotifyHelper.Notify( _
                    "service.startup", _
                    "Dienst wurde gestartet", _
                    "Der Dienst '" & ServiceName & "' wurde gestartet.", _
                    CERPApplication.Instance.UserInfo.UserSystemName, "", 0, False)

                ' Dienst arbeiten lassen
                ThreadDoWork()
            Catch ex As ServiceInitializationException
                ' Initialisierung des Dienstes ist fehlgeschlagen
                NotifyHelper.Notify( _
                    "service.shutdownerror", _
                    "Dienst kann nicht gestartet werden", _
                    "Der Dienst '" & ServiceName & "' konnte nicht initialisiert werden und kann daher nicht gestartet werden.", _
                    CERPApplication.Instance.UserInfo.UserSystemName, "", 0, False)
            Catch ex As ComponentNotLicensedException
                ' Dienst ist nicht lizensiert
                NotifyHelper.Notify( _
                    "service.shutdownerror", _
                    "Dienst ist nicht lizensiert", _
                    "Für den Dienst '" & ServiceName & "' ist keine gültige Lizenz verfügbar. Der Dienst kann daher nicht gestartet werden.", _
                    CERPApplication.Instance.UserInfo.UserSystemName, "", 0, False)
            Catch ex As Exception
                Dim ex2 As New InvalidOperationException( _
                    "Der " & ServiceName & " hat einen internen Fehler festgestellt und wurde beendet. " & _
                    "Starten Sie den Dienst über den Dienstkontrollmanager erneut.", ex)
                CERPException.ShowException(ex2, False, Nothing)

                ' With ExitOnError the process ends with exit code 12 before the shutdown
                ' notification below is sent.
                If ExitOnError Then
                    Environment.Exit(12)
                End If

                NotifyHelper.Notify( _
                    "service.shutdownerror", _
                    "Dienst wurde unerwartet beendet", _
                    "Der Dienst '" & ServiceName & "' wurde unerwartet beendet.", _
                    CERPApplication.Instance.UserInfo.UserSystemName, "", 0, False)
            End Try
        Finally
            ' Reset in Finally so IsRunning turns false even when a notification call itself
            ' throws.
            Me.mIsRunning = False
        End Try
    End Sub

    ''' <summary>
    ''' The base version returns at once, so a plain ServiceGeneric worker ends right after the
    ''' startup notification.
    ''' </summary>
    Protected Overridable Sub ThreadDoWork()
        Return
    End Sub

    ''' <summary>
    ''' Forcibly aborts the current worker thread instead of waiting for the cooperative stop
    ''' through mIsStopped.
    ''' </summary>
    Public Overridable Sub ThreadAbort()
        mWorker.Abort()
    End Sub

#End Region

#Region " Inter-Thread Communication "
    ''' <summary>
    ''' Only queues the text in mCommandList; acting on it is left to a subclass work loop.
    ''' </summary>
    Public Overridable Sub ThreadDoCommand(ByVal cmd As String)
        mCommandList.Enqueue(cmd)
    End Sub

    Public Overridable Sub WaitForCommand(ByVal cmd As String)
        ' Returns at once when the service is not running. Otherwise it polls every 100 ms and
        ' pumps UI messages until the service stops or the last completed command matches,
        ' ignoring case and surrounding whitespace.
        If Not Me.IsRunning Then Exit Sub

        Do While Me.IsRunning AndAlso mCommandLastCompleted.ToLower.Trim <> cmd.ToLower.Trim
            Thread.Sleep(100)
            Application.DoEvents()
        Loop
    End Sub

    ''' <summary>
    ''' The default leaves isCancelApplication False; overrides can set it to True to veto the
    ''' application action reported by msg.
    ''' </summary>
    Public Overridable Sub ProcessApplicationMessage( _
        ByVal msg As String, _
        ByVal param1 As Object, _
        ByVal param2 As Object, _
        ByRef isCancelApplication As Boolean _
    )
        isCancelApplication = False
    End Sub

#End Region

    ''' <summary>
    ''' These numbers are not the stored "serviceenabled" values (Automatic is 0 here but is stored
    ''' as 1); ServiceStartType converts between the two.
    ''' </summary>
    Public Enum StartTypes As Integer
        Automatic = 0
        Manual = 1
        System = 2
    End Enum

End Class
