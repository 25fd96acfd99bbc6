' Collects database diagnostics in one object: a capped message log that is also written to
' tracing, a short rolling window of activity entries, a running count of data objects, the last
' created and disposed object names, and a registry of live objects keyed by Guid. Each group of
' state has its own lock, so message, activity and object updates never wait on each other, and
' the object count uses Interlocked instead of a lock. A timer started in the constructor prunes
' the activity window every 200 ms, so Dispose must be called to stop it.
#Region " Imports "

Imports System.Windows.Forms
Imports Quavitix.CERP.LibSystem

#End Region ' Imports

Namespace Sql

    Public Class CERPSqlDatabaseMonitor
        Implements IDisposable

#Region " Properties "

        ''' <summary>
        ''' A Windows Forms timer raises Tick on the thread that created it, so pruning only happens
        ''' while that thread runs a message loop.
        ''' </summary>
        Private WithEvents mTimer As New Timer

        Private mCounterDataObjects As Integer
        ''' <summary>
        ''' Holds one entry per ChangeCounterDatabaseActivity call, and the timer drops entries
        ''' older than 0.4 s.
        ''' </summary>
        Private mCounterDatabaseActivity As New List(Of DatabaseActivityInfo)
        Private mDataObjectCreated As String
        Private mDataObjectDisposed As String
        Private mDatabaseMessages As New List(Of DatabaseMessage)
        Private mDataObjects As New SortedList(Of Guid, DataObjectsStruct)

        ''' <summary>
        ''' Guards mDatabaseMessages, while m_lockcounter guards the activity list and m_lockobj
        ''' guards the created and disposed names and mDataObjects.
        ''' </summary>
        Private m_lockmsg As New Object
        Private m_lockcounter As New Object
        Private m_lockobj As New Object
        Private mLockMessages As Boolean

        Private disposedValue As Boolean

        Public ReadOnly Property DatabaseMessages() As List(Of DatabaseMessage)
            Get
                Return mDatabaseMessages
            End Get
        End Property

        Public Property LockMessages() As Boolean
            Get
                Return mLockMessages
            End Get
            Set(ByVal value As Boolean)
                mLockMessages = value
            End Set
        End Property

        Public ReadOnly Property DataObjects() As SortedList(Of Guid, DataObjectsStruct)
            Get
                Return mDataObjects
            End Get
        End Property

        Public ReadOnly Property CounterDatabaseActivity() As Integer
            Get
                ' Sums Operations over the entries still in the window. For example, entries +1,
                ' +1 and -1 give 1, and the sum falls to 0 once the timer has pruned them all.
                Dim count As Integer
                SyncLock m_lockcounter
                    For Each a As DatabaseActivityInfo In mCounterDatabaseActivity
                        count += a.Operations
                    Next
                End SyncLock
                Return count
            End Get
        End Property

        Public ReadOnly Property CounterDataObjects() As Integer
            Get
                Return mCounterDataObjects
            End Get
        End Property

        Public ReadOnly Property DataObjectCreated() As String
            Get
                Return mDataObjectCreated
            End Get
        End Property

        Public ReadOnly Property DataObjectDisposed() As String
            Get
                Return mDataObjectDisposed
            End Get
        End Property

#End Region ' Properties

#Region " Structures "

        Public Structure DatabaseActivityInfo
            Dim Operations As Integer
            Dim DateTimeStamp As DateTime
        End Structure

        Public Structure DatabaseMessage
            Dim MessageDate As DateTime
            Dim Message As String
            Dim Dataset As String
        End Structure

        Public Structure DataObjectsStruct
            Dim d As DateTime
            Dim s As String
        End Structure

#End Region ' Structures

#Region " Public Methods "

        Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles mTimer.Tick

            SyncLock m_lockcounter
                ' Builds a new list and swaps it in, because items cannot be removed from the list
                ' while For Each is enumerating it.
                Dim newcounter As New List(Of DatabaseActivityInfo)
                For Each a As DatabaseActivityInfo In mCounterDatabaseActivity
                    ' Keeps an entry only if it is at most 0.4 s old. A tick at 10.000 s keeps an
                    ' entry from 9.600 s and drops one from 9.550 s. With 200 ms ticks, an entry
                    ' lives about 0.4 to 0.6 s.
                    If a.DateTimeStamp >= DateTime.Now.AddSeconds(-0.4) Then
                        newcounter.Add(a)
                    End If
                Next
                mCounterDatabaseActivity = newcounter
            End SyncLock

        End Sub

        Public Sub AddMessage(ByVal dt As Date, ByVal message As String, ByVal dataset As String)
            SyncLock m_lockmsg
                Dim a As New DatabaseMessage
                a.MessageDate = dt
                a.Message = message
                a.Dataset = dataset
                ' Drops the oldest message before adding a new one. At 250 messages the add makes
                ' 251, and each later call removes one and adds one, so the log holds at most 251
                ' messages.
                If mDatabaseMessages.Count > 250 Then
                    mDatabaseMessages.RemoveAt(0)
                End If
                mDatabaseMessages.Add(a)
            End SyncLock
            ' Traced outside the lock, so the tracing call never delays other writers of the
            ' message list.
            CERPTracing.GetInstance.Trace("Nachricht des Datenbankservers: " & Format(dt, "dd.MM.yyyy HH:mm:ss") & ": " & message, CERPTracing.TraceLevels.Verbose, 1, False)
        End Sub

        ''' <summary>
        ''' Each call adds a time-stamped entry instead of changing a running total, so the activity
        ''' expires on its own. The delta may be negative.
        ''' </summary>
        Public Sub ChangeCounterDatabaseActivity(ByVal delta As Integer)
            SyncLock m_lockcounter
                Dim a As New DatabaseActivityInfo
                a.Operations = delta
                a.DateTimeStamp = Date.Now
                mCounterDatabaseActivity.Add(a)
            End SyncLock
        End Sub

        Public Sub ChangeDataObjectCreated(ByVal value As String)
            SyncLock m_lockobj
                mDataObjectCreated = value
            End SyncLock
        End Sub

        Public Sub ChangeDataObjectDisposed(ByVal value As String)
            SyncLock m_lockobj
                mDataObjectDisposed = value
            End SyncLock
        End Sub

        Public Sub ChangeCounterDataObjects(ByVal delta As Integer)
            Threading.Interlocked.Add(mCounterDataObjects, delta)
        End Sub

        Public Sub RegisterDataObject(ByVal g As Guid, ByVal name As String)
            SyncLock m_lockobj
                Dim a As New DataObjectsStruct
                a.d = Date.Now
                a.s = name
                ' SortedList.Add throws on a Guid that is already registered, so each Guid must be
                ' registered only once.
                mDataObjects.Add(g, a)
            End SyncLock
        End Sub

        Public Sub UnRegisterDataObject(ByVal g As Guid)
            SyncLock m_lockobj
                ' Removing a Guid that is not registered does nothing.
                mDataObjects.Remove(g)
            End SyncLock
        End Sub

#End Region ' Public Methods

#Region " Interface IDisposable "

        ''' <summary>
        ''' Only the managed timer is released, and only when called through Dispose();
        ''' disposedValue makes repeated calls harmless.
        ''' </summary>
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If Not Me.disposedValue Then
                If disposing Then
                    mTimer.Stop()
                    mTimer.Dispose()
                End If
                Me.disposedValue = True
            End If
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub

#End Region

#Region " Constructors "

        Public Sub New()
            ' The 200 ms interval sets how often old activity entries are pruned.
            mTimer.Interval = 200
            mTimer.Start()

        End Sub

#End Region

    End Class

End Namespace
