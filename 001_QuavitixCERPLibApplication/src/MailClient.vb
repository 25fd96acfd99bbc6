' Manages a set of mail accounts loaded from the user configuration database, tracks the current
' account and runs folder and message synchronization across the accounts. UpdateAccounts rebuilds
' the account list and picks a current account, and the selection calls are passed on to that
' account. SyncAsync starts one background sync at a time. Its progress is reported through
' events, raised either directly or through AccountOperationNotify, which routes them via the main
' window when that window exists. The account list, the current account and the syncing and cancel
' flags are shared between the sync methods, and the client disposes the accounts and the optional
' messages panel it owns.
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibDatabase.Sql
Imports MailBee.ImapMail
Imports MailBee.Mime
Imports MailBee.SmtpMail
Imports MailBee.Pop3Mail

Public Class MailClient
    Implements IDisposable

    ''' <summary>
    ''' Keyed by AccountGUID, so each GUID can appear only once; adding a repeated GUID in
    ''' UpdateAccounts throws. Iterating Values follows key order, and that order decides which
    ''' account becomes the fallback current account.
    ''' </summary>
    Protected m_accounts As SortedList(Of String, MailClientAccount) = New SortedList(Of String, MailClientAccount)
    ''' <summary>
    ''' This is the account that the selection and single-message calls go to. It is Nothing until
    ''' UpdateAccounts or SelectAccount sets it, and while it is Nothing those calls do nothing or
    ''' return Nothing.
    ''' </summary>
    Protected m_account As MailClientAccount = Nothing
    ''' <summary>
    ''' True from the start of SyncAsync until its Finally. It blocks a second sync from starting
    ''' and tells CancelSyncAsync whether there is a task to wait for.
    ''' </summary>
    Protected m_issyncing As Boolean = False
    ''' <summary>
    ''' A cooperative stop request. SyncTask reads it only after an account finishes, so a sync that
    ''' has started on one account runs to the end of that account.
    ''' </summary>
    Protected m_cancelsync As Boolean = False
    ''' <summary>
    ''' The task of the running sync, kept so CancelSyncAsync can await it.
    ''' </summary>
    Protected m_synctask As Task
    ''' <summary>
    ''' Stays Nothing unless the constructor was asked to create a panel. SelectAccount uses it
    ''' without checking.
    ''' </summary>
    Protected m_mailclientmessagespanel As MailClientMessagesPanel
    ''' <summary>
    ''' Maps server folder names to the names shown to the user. Only the constructor with the
    ''' optional parameter fills it.
    ''' </summary>
    Protected m_foldernamesubstitutions As SortedList(Of String, String) = New SortedList(Of String, String)
    ''' <summary>
    ''' Holds the tokens from the last SelectAccount call. That method clears and refills it, then
    ''' hands it to the panel.
    ''' </summary>
    Protected m_tokenForProcessedState As List(Of String) = New List(Of String)


    Public Event AccountFoldersSyncing(sender As Object, e As MailClientAccountSyncEventArgs)
    Public Event AccountFoldersSynced(sender As Object, e As MailClientAccountSyncEventArgs)
    Public Event AllAccountsFoldersSyncing(sender As Object, e As MailClientAccountSyncEventArgs)
    Public Event AllAccountsFoldersSynced(sender As Object, e As MailClientAccountSyncEventArgs)

    Public Event AccountsUpdated(sender As Object, e As EventArgs)

    Public Event AllAccountsMessagesSyncing(sender As Object, e As MailClientAccountSyncEventArgs)
    Public Event AllAccountsMessagesSynced(sender As Object, e As MailClientAccountSyncEventArgs)
    Public Event AccountAllMessagesSyncing(sender As Object, e As MailClientAccountSyncEventArgs)
    Public Event AccountAllMessagesSynced(sender As Object, e As MailClientAccountSyncEventArgs)
    Public Event AccountFolderMessagesSyncing(sender As Object, e As MailClientAccountSyncEventArgs)
    Public Event AccountFolderMessagesSynced(sender As Object, e As MailClientAccountSyncEventArgs)

    Public Event SyncBegin(sender As Object, e As EventArgs)
    Public Event SyncEnd(sender As Object, e As MailClientSyncEndEventArgs)

    ''' <summary>
    ''' Each value picks one branch of AccountOperationNotify, and through it the event with the
    ''' same name.
    ''' </summary>
    Public Enum NotifyTypes
        AccountFoldersSyncing = 1
        AccountFoldersSynced = 2
        AllAccountsFoldersSyncing = 3
        AllAccountsFoldersSynced = 4
        AccountAllMessagesSyncing = 5
        AccountAllMessagesSynced = 6
        AccountFolderMessagesSyncing = 7
        AccountFolderMessagesSynced = 8
    End Enum

    ''' <summary>
    ''' A flags enum, so Folders Or Messages (value 3) asks for both phases. SyncTask tests each bit
    ''' on its own.
    ''' </summary>
    <Flags()> Public Enum SyncModes
        Folders = 1
        Messages = 2
    End Enum

    ''' <summary>
    ''' Returns the live list, so callers can add or change entries in place.
    ''' </summary>
    Public ReadOnly Property FolderNameSubstitutions As SortedList(Of String, String)
        Get
            Return m_foldernamesubstitutions
        End Get
    End Property

    Public ReadOnly Property Accounts As SortedList(Of String, MailClientAccount)
        Get
            Return m_accounts
        End Get
    End Property

    ''' <summary>
    ''' Rebuilt on every read and keyed by account name instead of GUID. Repeated names get a
    ''' counter suffix: three accounts named "Work" become "Work", "Work1" and "Work2". An account
    ''' that is really named "Work1" pushes a later duplicate to "Work2".
    ''' </summary>
    Public ReadOnly Property AccountsSortedByName As SortedList(Of String, MailClientAccount)
        Get
            Dim accountsordered = New SortedList(Of String, MailClientAccount)
            For Each account As MailClientAccount In Accounts.Values()
                Dim accountname As String = account.AccountName
                Dim accountnamenext As String = accountname

                Dim i As Integer = 1
                While accountsordered.ContainsKey(accountnamenext)
                    accountnamenext = accountname & i.ToString
                    i = i + 1
                End While
                accountsordered.Add(accountnamenext, account)
            Next
            Return accountsordered
        End Get
    End Property

    ''' <summary>
    ''' Setting this refreshes the folders of every account, not only the new one, so each
    ''' assignment costs a full UpdateFolders pass.
    ''' </summary>
    Public Property CurrentAccount As MailClientAccount
        Get
            Return m_account
        End Get
        Set(value As MailClientAccount)
            m_account = value
            UpdateFolders()
        End Set
    End Property

    Public ReadOnly Property IsSyncing As Boolean
        Get
            Return m_issyncing
        End Get
    End Property

    Public ReadOnly Property IsSyncCancelled As Boolean
        Get
            Return m_cancelsync
        End Get
    End Property

    Public ReadOnly Property MailClientMessagesPanel As MailClientMessagesPanel
        Get
            Return m_mailclientmessagespanel
        End Get
    End Property

    Public Property SilentOnException As Boolean = False
    ''' <summary>
    ''' Passed to every account created in UpdateAccounts. It is the same display name that INBOX is
    ''' mapped to.
    ''' </summary>
    Public Property InboxName As String = "Posteingang"

    ''' <summary>
    ''' A call to New() with no arguments binds here and not to the optional overload, so it creates
    ''' no panel and leaves FolderNameSubstitutions empty.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Builds and styles the panel only when asked. The panel gets this client before Initialize is
    ''' called on it.
    ''' </summary>
    Public Sub New(Optional isWithMessagesPanel As Boolean = False)
        If isWithMessagesPanel Then
            m_mailclientmessagespanel = New MailClientMessagesPanel
            m_mailclientmessagespanel.MailClient = Me
            m_mailclientmessagespanel.Initialize()
            CERPAppearance.Set(m_mailclientmessagespanel, False)
            CERPAppearance.Set(m_mailclientmessagespanel.MessagesView, False)
            CERPAppearance.Set(m_mailclientmessagespanel.MessagesView.MailClientMessagePreview, False)
        End If
        ' SortedList.Add throws on a repeated key, so each server name can be added only once.
        m_foldernamesubstitutions.Add("INBOX", "Posteingang")
        m_foldernamesubstitutions.Add("Sent", "Gesendete Elemente")
        m_foldernamesubstitutions.Add("Drafts", "Entwürfe")
        m_foldernamesubstitutions.Add("Trash", "Papierkorb")

    End Sub

    Protected Overridable Sub OnAccountsUpdated(e As EventArgs)
        RaiseEvent AccountsUpdated(Me, e)
    End Sub

    ''' <summary>
    ''' Throws if the GUID is not in Accounts, and the selection then stays unchanged. The panel
    ''' must exist, so this needs the constructor that creates a panel. A Nothing token array leaves
    ''' the token list empty.
    ''' </summary>
    Public Sub SelectAccount(accountGUID As String, Optional tokenForProcessedState As String() = Nothing)
        CurrentAccount = Accounts(accountGUID)
        m_tokenForProcessedState.Clear()
        If tokenForProcessedState IsNot Nothing Then
            For Each t In tokenForProcessedState
                m_tokenForProcessedState.Add(t)
            Next
        End If
        m_mailclientmessagespanel.TokenForProcessedState = m_tokenForProcessedState
    End Sub

    ''' <summary>
    ''' Starts from a fixed nine-column schema, so the result has these columns even when there are
    ''' no accounts. It then merges each account's table in key order; because the table has no
    ''' primary key, the rows are appended.
    ''' </summary>
    Public Function FolderHierarchy() As DataTable
        FolderHierarchy = New DataTable
        FolderHierarchy.Columns.Add(New DataColumn("accountguid", GetType(String)))
        FolderHierarchy.Columns.Add(New DataColumn("guid", GetType(String)))
        FolderHierarchy.Columns.Add(New DataColumn("parentguid", GetType(String)))
        FolderHierarchy.Columns.Add(New DataColumn("path", GetType(String)))
        FolderHierarchy.Columns.Add(New DataColumn("parentpath", GetType(String)))
        FolderHierarchy.Columns.Add(New DataColumn("foldername", GetType(String)))
        FolderHierarchy.Columns.Add(New DataColumn("name", GetType(String)))
        FolderHierarchy.Columns.Add(New DataColumn("icon", GetType(String)))
        FolderHierarchy.Columns.Add(New DataColumn("is_account", GetType(Integer)))
        For Each account As MailClientAccount In m_accounts.Values
            FolderHierarchy.Merge(account.FolderHierarchy)
        Next
    End Function

    Public Sub UpdateFolders()
        For Each account As MailClientAccount In m_accounts.Values
            account.UpdateFolders()
        Next
    End Sub

    ''' <summary>
    ''' Does nothing when no account is current.
    ''' </summary>
    Public Sub SelectFolder(foldername As String, Optional suppressUpdateMessages As Boolean = False)
        If m_account IsNot Nothing Then
            m_account.SelectFolder(foldername, suppressUpdateMessages)
        End If
    End Sub

    Public Sub SelectFolderByGUID(folderguid As String, Optional suppressUpdateMessages As Boolean = False)
        If m_account IsNot Nothing Then
            m_account.SelectFolderByGUID(folderguid, suppressUpdateMessages)
        End If
    End Sub

    ''' <summary>
    ''' The old accounts are disposed before the database is read, so the list is empty while
    ''' loading. Only rows where is_disabled is null or 0 are used. If a connect fails or a GUID
    ''' repeats, that account is disposed and the exception leaves the method. The accounts added so
    ''' far stay in the list, and neither the selection step nor AccountsUpdated runs.
    ''' </summary>
    Public Async Function UpdateAccounts(Optional keepSelectedAccount As Boolean = True) As Task
        ' Accounts are connected one after another; the accounts of an earlier call are disposed.
        ' A failed connect shows its error and the account is listed all the same.
        For Each oldaccount As MailClientAccount In m_accounts.Values
            Memory.DisposeObject(oldaccount)
        Next
        m_accounts.Clear()
        Using data As CERPSqlDataObject = CERPApplication.Instance.ContentDatabase.GetData("cerp_userconf.xsel_mailclient_accounts")
            For Each row As DataRow In data.GetFirstTableSelect("isnull(is_disabled,0)=0")
                Dim account As MailClientAccount = New MailClientAccount(Me, row, InboxName)
                Try
                    Await account.ConnectAsync()
                    m_accounts.Add(account.AccountGUID, account)
                Catch
                    Memory.DisposeObject(account)
                    Throw
                End Try
            Next
        End Using
        ' CurrentAccount still refers to the old, disposed instance at this point. Only its GUID
        ' is read, to find the newly connected account with the same key.
        If keepSelectedAccount AndAlso CurrentAccount IsNot Nothing AndAlso m_accounts.ContainsKey(CurrentAccount.AccountGUID) Then
            CurrentAccount = m_accounts(CurrentAccount.AccountGUID)
        Else
            ' Otherwise the first account flagged as default, in GUID order, is chosen. If none is
            ' flagged, the first account in GUID order is chosen. With no accounts it stays
            ' Nothing. Each assignment triggers UpdateFolders.
            CurrentAccount = Nothing
            Dim anyDefaultAccountFound As Boolean = False
            For Each account As MailClientAccount In m_accounts.Values
                If account.IsDefault Then
                    CurrentAccount = account
                    anyDefaultAccountFound = True
                    Exit For
                End If
            Next
            If Not anyDefaultAccountFound AndAlso m_accounts.Count > 0 Then
                CurrentAccount = m_accounts.Values(0)
            End If
        End If
        OnAccountsUpdated(New EventArgs)
    End Function

    ''' <summary>
    ''' Returns Nothing when there is no current account.
    ''' </summary>
    Public Async Function SelectMailAsync(uid As Integer) As Task(Of MailBee.Mime.MailMessage)
        If m_account IsNot Nothing Then
            Return Await m_account.SelectMessageAsync(uid)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Runs on a pool thread, started by SyncAsync, and syncs folders before messages. Each account
    ''' is awaited in turn and m_cancelsync is checked after each one. A cancel therefore lets the
    ''' current account finish, still raises the matching Synced event, and then skips the message
    ''' phase.
    ''' </summary>
    Protected Async Function SyncTask(SyncMode As SyncModes, OnlyCurrentFolderMessages As Boolean, OnlyCurrentAccount As Boolean) As Task
        'Syncroniuse Account-Folderhierachies
        If (SyncMode And SyncModes.Folders) > 0 Then
            OnAllAccountsFoldersSyncing(New MailClientAccountSyncEventArgs(Me))
            For Each account As MailClientAccount In m_accounts.Values
                ' Or evaluates both sides. When OnlyCurrentAccount is set, only the account that
                ' is reference-equal to CurrentAccount is synced.
                If OnlyCurrentAccount = False Or CurrentAccount Is account Then
                    Await account.SyncFolders
                    If m_cancelsync Then
                        Exit For
                    End If
                End If
            Next
            OnAllAccountsFoldersSynced(New MailClientAccountSyncEventArgs(Me))
        End If
        ' Leaving here skips the reset at the end of this method, but SyncAsync's Finally clears
        ' m_issyncing anyway.
        If m_cancelsync Then
            Exit Function
        End If


        'Syncronise Messages
        If (SyncMode And SyncModes.Messages) > 0 Then
            'Current Folder der aktuellen Acc
            If OnlyCurrentFolderMessages Then
                ' This branch syncs only the open folder of the current account. It raises no
                ' all-accounts events, ignores OnlyCurrentAccount and needs a current account.
                Await CurrentAccount.SyncMessages(CurrentAccount.CurrentFolderName)
            Else
                'Alle Folder aller Acc
                OnAllAccountsMessagesSyncing(New MailClientAccountSyncEventArgs(Me))
                For Each account As MailClientAccount In m_accounts.Values
                    If OnlyCurrentAccount = False Or CurrentAccount Is account Then
                        Await account.SyncMessages()
                        If m_cancelsync Then
                            Exit For
                        End If
                    End If
                Next
                OnAllAccountsMessagesSynced(New MailClientAccountSyncEventArgs(Me))
            End If
        End If
        ' SyncAsync's Finally clears this flag again.
        m_issyncing = False
    End Function

    ''' <summary>
    ''' If a sync is already running, it does nothing and completes at once, and the caller is not
    ''' told. Otherwise it resets the cancel flag, raises SyncBegin, runs SyncTask on the thread
    ''' pool and awaits it. SyncEnd fires in every outcome, including a thrown error, and carries
    ''' whether a cancel was requested.
    ''' </summary>
    Public Async Function SyncAsync(Optional SyncMode As SyncModes = SyncModes.Folders Or SyncModes.Messages, Optional OnlyCurrentFolderMessages As Boolean = False, Optional OnlyCurrentAccount As Boolean = False) As Task
        If Not m_issyncing Then
            Try
                m_cancelsync = False
                m_issyncing = True
                OnSyncBegin(New EventArgs)
                ' Task.Run with an async lambda returns a task that completes when SyncTask
                ' completes, not when SyncTask reaches its first await.
                m_synctask = Task.Run(Function() SyncTask(SyncMode, OnlyCurrentFolderMessages, OnlyCurrentAccount))
                Await m_synctask
            Catch ex As Exception
                Throw ex
            Finally
                OnSyncEnd(New MailClientSyncEndEventArgs With {.SyncCancelled = m_cancelsync})
                m_issyncing = False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Only asks for a stop and waits until the running sync reaches its next check. Returns at
    ''' once when no sync is running.
    ''' </summary>
    Public Async Function CancelSyncAsync() As Task
        If m_issyncing Then
            m_cancelsync = True
            Try
                Await m_synctask
            Catch
                ' The sync's error goes to the caller of SyncAsync.
            End Try
        End If
    End Function

    ''' <summary>
    ''' Raises the event named by nt. When the application's main window exists and has been
    ''' created, the handler runs through that window's Invoke; otherwise it runs on the calling
    ''' thread. The account is set for the per-account kinds and the folder names only for the
    ''' folder-message kinds. The other arguments are ignored.
    ''' </summary>
    Public Sub AccountOperationNotify(nt As NotifyTypes, account As MailClientAccount, foldername As String, foldernameshort As String)
        Select Case nt
            Case NotifyTypes.AccountFoldersSyncing
                If CERPApplication.Instance IsNot Nothing AndAlso CERPApplication.Instance.MainWindow IsNot Nothing AndAlso CERPApplication.Instance.MainWindow.Created Then
                    Dim method As New EventProcAccountFoldersSyncDelegate(AddressOf OnAccountFoldersSyncing)
                    Dim evargs As New MailClientAccountSyncEventArgs(Me)
                    evargs.Account = account
                    CERPApplication.Instance.MainWindow.Invoke(method, evargs)
                Else
                    OnAccountFoldersSyncing(New MailClientAccountSyncEventArgs(Me) With {.Account = account})
                End If
            Case NotifyTypes.AccountFoldersSynced
                If CERPApplication.Instance IsNot Nothing AndAlso CERPApplication.Instance.MainWindow IsNot Nothing AndAlso CERPApplication.Instance.MainWindow.Created Then
                    Dim method As New EventProcAccountFoldersSyncDelegate(AddressOf OnAccountFoldersSynced)
                    Dim evargs As New MailClientAccountSyncEventArgs(Me)
                    evargs.Account = account
                    CERPApplication.Instance.MainWindow.Invoke(method, evargs)
                Else
                    OnAccountFoldersSynced(New MailClientAccountSyncEventArgs(Me) With {.Account = account})
                End If
            Case NotifyTypes.AllAccountsFoldersSyncing
                If CERPApplication.Instance IsNot Nothing AndAlso CERPApplication.Instance.MainWindow IsNot Nothing AndAlso CERPApplication.Instance.MainWindow.Created Then
                    Dim method As New EventProcAccountFoldersSyncDelegate(AddressOf OnAllAccountsFoldersSyncing)
                    Dim evargs As New MailClientAccountSyncEventArgs(Me)
                    CERPApplication.Instance.MainWindow.Invoke(method, evargs)
                Else
                    OnAllAccountsFoldersSyncing(New MailClientAccountSyncEventArgs(Me))
                End If
            Case NotifyTypes.AllAccountsFoldersSynced
                If CERPApplication.Instance IsNot Nothing AndAlso CERPApplication.Instance.MainWindow IsNot Nothing AndAlso CERPApplication.Instance.MainWindow.Created Then
                    Dim method As New EventProcAccountFoldersSyncDelegate(AddressOf OnAllAccountsFoldersSynced)
                    Dim evargs As New MailClientAccountSyncEventArgs(Me)
                    CERPApplication.Instance.MainWindow.Invoke(method, evargs)
                Else
                    OnAllAccountsFoldersSynced(New MailClientAccountSyncEventArgs(Me))
                End If
            Case NotifyTypes.AccountAllMessagesSyncing
                If CERPApplication.Instance IsNot Nothing AndAlso CERPApplication.Instance.MainWindow IsNot Nothing AndAlso CERPApplication.Instance.MainWindow.Created Then
                    Dim method As New EventProcAccountFoldersSyncDelegate(AddressOf OnAccountAllMessagesSyncing)
                    Dim evargs As New MailClientAccountSyncEventArgs(Me)
                    evargs.Account = account
                    CERPApplication.Instance.MainWindow.Invoke(method, evargs)
                Else
                    OnAccountAllMessagesSyncing(New MailClientAccountSyncEventArgs(Me) With {.Account = account})
                End If
            Case NotifyTypes.AccountAllMessagesSynced
                If CERPApplication.Instance IsNot Nothing AndAlso CERPApplication.Instance.MainWindow IsNot Nothing AndAlso CERPApplication.Instance.MainWindow.Created Then
                    Dim method As New EventProcAccountFoldersSyncDelegate(AddressOf OnAccountAllMessagesSynced)
                    Dim evargs As New MailClientAccountSyncEventArgs(Me)
                    evargs.Account = account
                    CERPApplication.Instance.MainWindow.Invoke(method, evargs)
                Else
                    OnAccountAllMessagesSynced(New MailClientAccountSyncEventArgs(Me) With {.Account = account})
                End If
            Case NotifyTypes.AccountFolderMessagesSyncing
                If CERPApplication.Instance IsNot Nothing AndAlso CERPApplication.Instance.MainWindow IsNot Nothing AndAlso CERPApplication.Instance.MainWindow.Created Then
                    Dim method As New EventProcAccountFoldersSyncDelegate(AddressOf OnAccountFolderMessagesSyncing)
                    Dim evargs As New MailClientAccountSyncEventArgs(Me)
                    evargs.Account = account
                    evargs.FolderName = foldername
                    evargs.FolderNameShort = foldernameshort
                    CERPApplication.Instance.MainWindow.Invoke(method, evargs)
                Else
                    OnAccountFolderMessagesSyncing(New MailClientAccountSyncEventArgs(Me) With {.Account = account, .FolderName = foldername, .FolderNameShort = foldernameshort})
                End If
            Case NotifyTypes.AccountFolderMessagesSynced
                If CERPApplication.Instance IsNot Nothing AndAlso CERPApplication.Instance.MainWindow IsNot Nothing AndAlso CERPApplication.Instance.MainWindow.Created Then
                    Dim method As New EventProcAccountFoldersSyncDelegate(AddressOf OnAccountFolderMessagesSynced)
                    Dim evargs As New MailClientAccountSyncEventArgs(Me)
                    evargs.Account = account
                    evargs.FolderName = foldername
                    evargs.FolderNameShort = foldernameshort
                    CERPApplication.Instance.MainWindow.Invoke(method, evargs)
                Else
                    OnAccountFolderMessagesSynced(New MailClientAccountSyncEventArgs(Me) With {.Account = account, .FolderName = foldername, .FolderNameShort = foldernameshort})
                End If
        End Select
    End Sub

    ''' <summary>
    ''' One signature serves every notify branch, because all of those handlers take
    ''' MailClientAccountSyncEventArgs.
    ''' </summary>
    Public Delegate Sub EventProcAccountFoldersSyncDelegate(e As MailClientAccountSyncEventArgs)
    Public Delegate Sub EventProcDefaultDelegate(e As EventArgs)

    ''' <summary>
    ''' These On methods only raise their events. A subclass can override them to act before raising
    ''' the event or instead of raising it.
    ''' </summary>
    Protected Overridable Sub OnAccountFoldersSyncing(e As MailClientAccountSyncEventArgs)
        RaiseEvent AccountFoldersSyncing(Me, e)
    End Sub

    Protected Overridable Sub OnAccountFoldersSynced(e As MailClientAccountSyncEventArgs)
        RaiseEvent AccountFoldersSynced(Me, e)
    End Sub

    Protected Overridable Sub OnAllAccountsFoldersSyncing(e As MailClientAccountSyncEventArgs)
        RaiseEvent AllAccountsFoldersSyncing(Me, e)
    End Sub

    Protected Overridable Sub OnAllAccountsFoldersSynced(e As MailClientAccountSyncEventArgs)
        RaiseEvent AllAccountsFoldersSynced(Me, e)
    End Sub

    Protected Overridable Sub OnAllAccountsMessagesSyncing(e As MailClientAccountSyncEventArgs)
        RaiseEvent AllAccountsMessagesSyncing(Me, e)
    End Sub

    Protected Overridable Sub OnAllAccountsMessagesSynced(e As MailClientAccountSyncEventArgs)
        RaiseEvent AllAccountsMessagesSynced(Me, e)
    End Sub

    Protected Overridable Sub OnAccountAllMessagesSyncing(e As MailClientAccountSyncEventArgs)
        RaiseEvent AccountAllMessagesSyncing(Me, e)
    End Sub

    Protected Overridable Sub OnAccountAllMessagesSynced(e As MailClientAccountSyncEventArgs)
        RaiseEvent AccountAllMessagesSynced(Me, e)
    End Sub

    Protected Overridable Sub OnAccountFolderMessagesSyncing(e As MailClientAccountSyncEventArgs)
        RaiseEvent AccountFolderMessagesSyncing(Me, e)
    End Sub

    Protected Overridable Sub OnAccountFolderMessagesSynced(e As MailClientAccountSyncEventArgs)
        RaiseEvent AccountFolderMessagesSynced(Me, e)
    End Sub

    Protected Overridable Sub OnSyncBegin(e As EventArgs)
        RaiseEvent SyncBegin(Me, e)
    End Sub

    Protected Overridable Sub OnSyncEnd(e As MailClientSyncEndEventArgs)
        RaiseEvent SyncEnd(Me, e)
    End Sub

#Region "IDisposable Support"
    Private disposedValue As Boolean

    ''' <summary>
    ''' Disposes the panel and every account only on the first call with disposing set. The account
    ''' list is not cleared, so Accounts still holds the disposed objects afterwards.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                Memory.DisposeObject(m_mailclientmessagespanel)
                For Each account As MailClientAccount In m_accounts.Values
                    Memory.DisposeObject(account)
                Next
            End If
        End If
        Me.disposedValue = True
    End Sub

    ''' <summary>
    ''' Passes True, so the panel and the accounts are released.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Me.Dispose(True)
    End Sub

#End Region

End Class
