' Hosts a mail client in a panel: hands the client to its folder view and messages view, keeps the
' ribbon's view toggles in step with the current settings, and turns the client's sync events into
' panel events carrying German status text. A ribbon click starts a short-lived thread that
' marshals back to the UI thread through Invoke, where ExecuteCommandAsync dispatches on the
' command string. Choosing a folder refreshes from local state and raises FolderChanged, then
' cancels any running sync, syncs only that folder's messages, refreshes again and raises
' FolderChanged a second time. The client's CurrentAccount and its current folder decide which
' sync results trigger a refresh.
Imports Quavitix.CERP.LibSystem

Public Class MailClientPanel
    ''' <summary>
    ''' Because the field is WithEvents, each assignment through the MailClient property moves the
    ''' handlers below from the old client to the new one.
    ''' </summary>
    Protected WithEvents m_MailClient As MailClient
    Protected WithEvents m_ribbon As New MailClientPanel_Ribbon

    ''' <summary>
    ''' The initializer runs once at construction, after m_ribbon (declared earlier) already exists,
    ''' so later changes to m_ribbon do not reach this property.
    ''' </summary>
    Public ReadOnly Property Ribbon As Janus.Windows.Ribbon.Ribbon = m_ribbon.Ribbon

    Public Event SyncStatusChanged(sender As Object, e As MailClientPanelSyncStatusChangedEventArgs)
    Public Event FolderContentUpdated(sender As Object, e As MailClientPanelFolderContentUpdatedEventArgs)
    Public Event FolderChanged(sender As Object, e As MailClientPanelFolderChangedEventArgs)
    Public Event ViewChanged(sender As Object)


    Public Delegate Sub ExecuteCommandDelegate(cmd As String)

    ''' <summary>
    ''' Only FolderView gets the client here; MessagesView receives it in Initialize.
    ''' </summary>
    Public Property MailClient As MailClient
        Get
            Return m_MailClient
        End Get
        Set(value As MailClient)
            m_MailClient = value
            Me.FolderView.MailClient = m_MailClient
        End Set
    End Property
    ''' <summary>
    ''' Setting View also calls UpdateView, so the ribbon's check marks follow every change made
    ''' through this property.
    ''' </summary>
    Public Property View As MailClientMessagesView.Views
        Get
            Return Me.MessagesView.View
        End Get
        Set(value As MailClientMessagesView.Views)
            Me.MessagesView.View = value
            Me.UpdateView()
        End Set
    End Property
    Public Property ReadingPaneMode As MailClientMessagesView.ReadingPaneModes
        Get
            Return Me.MessagesView.ReadingPaneMode
        End Get
        Set(value As MailClientMessagesView.ReadingPaneModes)
            Me.MessagesView.ReadingPaneMode = value
            Me.UpdateView()
        End Set
    End Property
    Protected m_status As String = "Bereit."

    ''' <summary>
    ''' Each view gets the client before its own Initialize runs. Call this after MailClient is set,
    ''' because Update does nothing while the client or its current account is Nothing.
    ''' </summary>
    Sub Initialize()
        Me.FolderView.MailClient = Me.MailClient
        Me.FolderView.Initialize()
        Me.MessagesView.MailClient = Me.MailClient
        Me.MessagesView.Initialize()
        Me.Update()
        Me.UpdateView()
    End Sub
    ''' <summary>
    ''' Holds the account the folder tree was last refreshed for. It is compared by reference in
    ''' FolderView_FolderChanged, so the tree is rebuilt only when the selected account object
    ''' changes.
    ''' </summary>
    Protected m_currentaccount As MailClientAccount

    ''' <summary>
    ''' Exits without raising FolderContentUpdated when there is no client or no current account.
    ''' MessagesOnly skips the folder tree refresh, and forceWhenSameFolder is passed through to
    ''' MessagesView.Update.
    ''' </summary>
    Public Sub Update(Optional ByVal MessagesOnly As Boolean = False, Optional ByVal forceWhenSameFolder As Boolean = False)

        If Me.MailClient Is Nothing Then Exit Sub
        If Me.MailClient.CurrentAccount Is Nothing Then Exit Sub

        If Not MessagesOnly Then
            Me.FolderView.Update(False, False)
        End If
        Me.MessagesView.Update(forceWhenSameFolder)
        Me.MessagesView.UpdateCurrentMail()

        ' The event arguments are read after the refresh, so the counts describe the folder as it
        ' is now displayed.
        Dim args As New MailClientPanelFolderContentUpdatedEventArgs
        With args
            .Account = Me.MailClient.CurrentAccount
            .FolderName = Me.MailClient.CurrentAccount.CurrentFolderName
            .FolderNameShort = Me.MailClient.CurrentAccount.CurrentFolderNameShort
            .FolderNameReadable = Me.MailClient.CurrentAccount.CurrentFolderNameReadable
            .FolderNameShortReadable = Me.MailClient.CurrentAccount.CurrentFolderNameShortReadable
            .MessagesCount = Me.MailClient.CurrentAccount.MessageInFolderCount
            .MessagesUnseenCount = Me.MailClient.CurrentAccount.MessageInFolderUnseenCount
        End With

        RaiseEvent FolderContentUpdated(Me, args)

    End Sub

    Private Sub m_ribbon_CommandClicked(cmd As String) Handles m_ribbon.CommandClicked

        ' The worker thread lets the click handler return before the command runs. Its only job is
        ' to call back onto the UI thread.
        Dim tTemp As New System.Threading.Thread(Sub() ExecuteCommandThread(cmd))
        tTemp.Start()

    End Sub
    Protected Sub ExecuteCommandThread(cmd As String)
        Dim cmdDel As New ExecuteCommandDelegate(AddressOf ExecuteCommandAsync)
        ' Invoke blocks this thread until ExecuteCommandAsync reaches its first Await. Because
        ' that method is an Async Sub, the rest of it continues on the UI thread without this
        ' thread waiting.
        Me.Invoke(cmdDel, cmd)
    End Sub
    ''' <summary>
    ''' Both members of each toggle group are set, so exactly one stays checked. A value outside the
    ''' listed cases leaves the check marks as they are.
    ''' </summary>
    Protected Sub UpdateView()
        Select Case Me.View
            Case MailClientMessagesView.Views.Details
                Me.m_ribbon.rtgCmdStartViewMessagesDetails.Checked = True
                Me.m_ribbon.rtgCmdStartViewMessagesCompact.Checked = False
            Case MailClientMessagesView.Views.Compact
                Me.m_ribbon.rtgCmdStartViewMessagesDetails.Checked = False
                Me.m_ribbon.rtgCmdStartViewMessagesCompact.Checked = True
        End Select

        Select Case Me.ReadingPaneMode
            Case MailClientMessagesView.ReadingPaneModes.None
                Me.m_ribbon.rtgCmdStartViewReaderBottom.Checked = False
                Me.m_ribbon.rtgCmdStartViewReaderRight.Checked = False
                Me.m_ribbon.rtgCmdStartViewReaderNone.Checked = True
            Case MailClientMessagesView.ReadingPaneModes.Right
                Me.m_ribbon.rtgCmdStartViewReaderBottom.Checked = False
                Me.m_ribbon.rtgCmdStartViewReaderRight.Checked = True
                Me.m_ribbon.rtgCmdStartViewReaderNone.Checked = False
            Case MailClientMessagesView.ReadingPaneModes.Bottom
                Me.m_ribbon.rtgCmdStartViewReaderBottom.Checked = True
                Me.m_ribbon.rtgCmdStartViewReaderRight.Checked = False
                Me.m_ribbon.rtgCmdStartViewReaderNone.Checked = False
        End Select
    End Sub

    Private Sub m_MailClient_AccountFoldersSyncing(sender As Object, e As MailClientAccountSyncEventArgs) Handles m_MailClient.AccountFoldersSyncing
        RaiseEvent SyncStatusChanged(Me, New MailClientPanelSyncStatusChangedEventArgs With {.NewStatus = "Die Ordner von Postfach '" & e.Account.AccountName & "' werden synchronisiert..."})
    End Sub

    Private Sub m_MailClient_AccountFoldersSynced(sender As Object, e As MailClientAccountSyncEventArgs) Handles m_MailClient.AccountFoldersSynced

        ' Refreshes only when the synced account GUID and folder name match what is on screen. An
        ' empty NewStatus signals that the sync step has finished.
        If Me.MailClient.CurrentAccount IsNot Nothing AndAlso e.Account.AccountGUID = Me.MailClient.CurrentAccount.AccountGUID AndAlso e.FolderName = Me.MailClient.CurrentAccount.CurrentFolderName Then
            Me.Update()
        End If
        RaiseEvent SyncStatusChanged(Me, New MailClientPanelSyncStatusChangedEventArgs With {.NewStatus = ""})
    End Sub

    Private Sub m_MailClient_AccountAllMessagesSyncing(sender As Object, e As MailClientAccountSyncEventArgs) Handles m_MailClient.AccountAllMessagesSyncing
        RaiseEvent SyncStatusChanged(Me, New MailClientPanelSyncStatusChangedEventArgs With {.NewStatus = "Die Nachrichten von Postfach " & e.Account.AccountName & " werden synchronisiert..."})
    End Sub

    Private Sub m_MailClient_AccountAllMessagesSynced(sender As Object, e As MailClientAccountSyncEventArgs) Handles m_MailClient.AccountAllMessagesSynced
        ' Uses the same match as the folder sync handler, so a message sync of another account or
        ' folder only clears the status.
        If Me.MailClient.CurrentAccount IsNot Nothing AndAlso e.Account.AccountGUID = Me.MailClient.CurrentAccount.AccountGUID AndAlso e.FolderName = Me.MailClient.CurrentAccount.CurrentFolderName Then
            Me.Update()
        End If
        RaiseEvent SyncStatusChanged(Me, New MailClientPanelSyncStatusChangedEventArgs With {.NewStatus = ""})
    End Sub

    Private Sub m_MailClient_AccountFolderMessagesSyncing(sender As Object, e As MailClientAccountSyncEventArgs) Handles m_MailClient.AccountFolderMessagesSyncing
        ' At the start of a sync of the displayed folder, only the message list is refreshed
        ' (MessagesOnly = True). The folder tree is left alone.
        If Me.MailClient.CurrentAccount IsNot Nothing AndAlso e.Account.AccountGUID = Me.MailClient.CurrentAccount.AccountGUID AndAlso e.FolderName = Me.MailClient.CurrentAccount.CurrentFolderName Then
            Me.Update(True)
        End If

        RaiseEvent SyncStatusChanged(Me, New MailClientPanelSyncStatusChangedEventArgs With {.NewStatus = "Der Ordner " & e.Account.AccountName & "/" & e.FolderNameShortReadable & " wird synchronisiert..."})
    End Sub

    Private Sub m_MailClient_SyncBegin(sender As Object, e As EventArgs) Handles m_MailClient.SyncBegin

    End Sub

    ''' <summary>
    ''' Applies the cursor to the whole control tree by recursion. If one control throws, that
    ''' control's own Catch stops its subtree, and its siblings and parent carry on.
    ''' </summary>
    Protected Sub SetCursor(ctl As Control, csr As Cursor)
        Try
            ctl.Cursor = csr
            For Each ctlsub As Control In ctl.Controls
                SetCursor(ctlsub, csr)
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The cursor is reset in Finally, so a failed or cancelled sync still restores it. The
    ''' exception still reaches the caller.
    ''' </summary>
    Async Function SyncAsync(SyncMode As MailClient.SyncModes, Optional ByVal MessagesForCurrentFolderOnly As Boolean = False) As Task
        Me.SetCursor(Me, Cursors.AppStarting)
        Try
            Await Me.MailClient.SyncAsync(SyncMode, MessagesForCurrentFolderOnly, False)
        Finally
            Me.SetCursor(Me, Cursors.Default)
        End Try
    End Function

    Async Function CancelSyncAsync() As Task
        Await Me.MailClient.CancelSyncAsync()
    End Function
    ''' <summary>
    ''' Unknown command strings fall through and do nothing. Sync failures are shown as a warning
    ''' rather than propagated.
    ''' </summary>
    Async Sub ExecuteCommandAsync(cmd As String)
        Select Case cmd
            Case "startaccountscancelsync"
                ' The cancellation warning appears only after CancelSyncAsync has finished.
                Await Me.MailClient.CancelSyncAsync()
                MessageBox.ShowWarning("Die Synchronisierung wurde abgebrochen.", "Warnung", Nothing)
            Case "startaccountssyncfolders_all"
                Try
                    Await Me.SyncAsync(MailClient.SyncModes.Folders)
                Catch ex As Exception
                    MessageBox.ShowWarning(ex.Message, "Warnung", Nothing)
                End Try
            Case "startaccountssync_all"
                Try
                    Await Me.SyncAsync(MailClient.SyncModes.Folders Or MailClient.SyncModes.Messages)
                Catch ex As Exception
                    MessageBox.ShowWarning(ex.Message, "Warnung", Nothing)
                End Try
            ' Only the two layout commands raise ViewChanged. The reading pane commands just
            ' update the pane and the ribbon.
            Case "startviewmessages_details"
                Me.View = MailClientMessagesView.Views.Details
                Me.UpdateView()
                RaiseEvent ViewChanged(Me)
            Case "startviewmessages_compact"
                Me.View = MailClientMessagesView.Views.Compact
                Me.UpdateView()
                RaiseEvent ViewChanged(Me)
            Case "startviewreader_right"
                ' This assigns MessagesView directly and skips the ReadingPaneMode property, so
                ' UpdateView is called explicitly afterwards.
                Me.MessagesView.ReadingPaneMode = MailClientMessagesView.ReadingPaneModes.Right
                Me.UpdateView()
            Case "startviewreader_bottom"
                Me.MessagesView.ReadingPaneMode = MailClientMessagesView.ReadingPaneModes.Bottom
                Me.UpdateView()
            Case "startviewreader_none"
                Me.MessagesView.ReadingPaneMode = MailClientMessagesView.ReadingPaneModes.None
                Me.UpdateView()
        End Select
    End Sub

    ''' <summary>
    ''' Runs in two phases: first it shows the locally held messages at once, then it syncs that
    ''' folder and shows the result. FolderChanged is raised after each phase.
    ''' </summary>
    Private Async Sub FolderView_FolderChanged(sender As Object, e As MailClientFolderViewFolderChangedEventArgs) Handles FolderView.FolderChanged

        Me.MailClient.SelectAccount(e.AccountGUID, Nothing)
        Me.MailClient.SelectFolder(e.FolderName, False)

        ' Reference comparison: the folder tree is rebuilt only when SelectAccount produced a
        ' different account object than the one recorded last time.
        If Me.MailClient.CurrentAccount IsNot Me.m_currentaccount Then
            Me.FolderView.Update(False, False)
            Me.m_currentaccount = Me.MailClient.CurrentAccount
        End If

        ' True forces a reload even when the folder name is unchanged.
        Me.MessagesView.Update(True)

        Dim args As New MailClientPanelFolderChangedEventArgs()
        args.AccountGUID = e.AccountGUID
        args.FolderName = e.FolderName
        args.MessageInFolderCount = Me.MailClient.CurrentAccount.MessageInFolderCount
        args.MessageInFolderUnseenCount = Me.MailClient.CurrentAccount.MessageInFolderUnseenCount
        RaiseEvent FolderChanged(Me, args)


        Me.MessagesView.UpdateCurrentMail()

        ' Any running sync is cancelled first so the new folder-only message sync does not overlap
        ' with it.
        If Me.MailClient.IsSyncing Then
            Await Me.CancelSyncAsync()
        End If

        ' True limits the message sync to the current folder. An exception here is not caught in
        ' this handler.
        Await Me.SyncAsync(MailClient.SyncModes.Messages, True)

        ' False lets MessagesView decide whether a reload is needed now that the sync has updated
        ' the folder.
        Me.MessagesView.Update(False)

        Dim args2 As New MailClientPanelFolderChangedEventArgs()
        args2.AccountGUID = e.AccountGUID
        args2.FolderName = e.FolderName
        args2.MessageInFolderCount = Me.MailClient.CurrentAccount.MessageInFolderCount
        args2.MessageInFolderUnseenCount = Me.MailClient.CurrentAccount.MessageInFolderUnseenCount
        RaiseEvent FolderChanged(Me, args2)

    End Sub

End Class
