' Hosts a messages grid and its ribbon for a mail client. It forwards view settings, refreshes and
' sync requests to a MailClient, and turns that client's sync events into status-text and
' folder-count events for the host. The host sets MailClient, then calls Initialize, which wires
' up MessagesView and subscribes the sync handlers; those handlers only act while
' EventListenersEnabled is True. Ribbon and context-menu commands are sent back to the UI thread
' and dispatched in ExecuteCommandAsync, and any unknown key is re-raised through
' OnExecuteCommand. UpdateView keeps the ribbon check marks and the panel padding in step with the
' current view and reading pane.
Imports Quavitix.CERP.LibSystem
Imports Janus.Windows.Ribbon
Imports Janus.Windows.GridEX
Imports System.Threading

''' --------------------------------------------------------------------------------------------------------------------
''' <summary>
'''    A mail client messages panel.
''' </summary>
''' --------------------------------------------------------------------------------------------------------------------
Public Class MailClientMessagesPanel
    Implements IAppearanceCustom

#Region "EVENTS"

    ''' <summary>
    ''' Raised with German progress text when a folder or message sync starts, and with an empty
    ''' string after a folder or full-message sync has finished.
    ''' </summary>
    Public Event SyncStatusChanged(ByVal sender As Object, ByVal e As MailClientPanelSyncStatusChangedEventArgs)
    ''' <summary>
    ''' Raised at the end of every Update that gets past its null checks, after MessagesView has
    ''' been refreshed.
    ''' </summary>
    Public Event FolderContentUpdated(ByVal sender As Object, ByVal e As MailClientPanelFolderContentUpdatedEventArgs)
    Public Event ViewChanged(ByVal sender As Object)
    ''' <summary>
    ''' Raised only when exactly one grid row is selected.
    ''' </summary>
    Public Event MailPick(ByVal sender As Object)
    ''' <summary>
    ''' Carries any command key that ExecuteCommandAsync does not handle itself, so the host can act
    ''' on it.
    ''' </summary>
    Public Event OnExecuteCommand(ByVal cmd As String)
#End Region

#Region "CONSTRUCTOR"

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
#End Region

#Region "FORM EVENTS"

#End Region

#Region "PROPERTIES"

    ''' <summary>
    ''' Initialize dereferences this field to attach handlers, so it must be set through MailClient
    ''' before Initialize runs.
    ''' </summary>
    Protected m_MailClient As MailClient

    ''' <summary>
    ''' Declared WithEvents so that ExecuteCommand can handle the ribbon's OnExecuteCommand.
    ''' </summary>
    Protected WithEvents m_ribbon As New MailClientMessagesPanel_Ribbon

    Protected m_status As String = "Bereit."

    ''' <summary>
    ''' Applied as the panel padding whenever a reading pane is shown (Right or Bottom); with None
    ''' the padding becomes zero.
    ''' </summary>
    Protected m_previewpadding As New Padding(5)

    ''' <summary>
    ''' Captured once during construction from m_ribbon, which is created first because it is
    ''' declared earlier.
    ''' </summary>
    ReadOnly Property Ribbon As Janus.Windows.Ribbon.Ribbon = m_ribbon.Ribbon

#End Region

#Region "PROPERTIES INTERFACE"

    ''' <summary>
    ''' Only stores the reference: it neither passes the client to MessagesView nor subscribes to
    ''' its events; Initialize does both.
    ''' </summary>
    Public Property MailClient As MailClient
        Get
            Return m_MailClient
        End Get
        Set(value As MailClient)
            m_MailClient = value
        End Set
    End Property

    ''' <summary>
    ''' The value lives in MessagesView; the setter also re-syncs the ribbon check marks through
    ''' UpdateView.
    ''' </summary>
    Public Property View As MailClientMessagesView.Views
        Get
            Return MessagesView.View
        End Get
        Set(value As MailClientMessagesView.Views)
            MessagesView.View = value

            UpdateView()
        End Set
    End Property

    Public Property ReadingPaneMode As MailClientMessagesView.ReadingPaneModes
        Get
            Return MessagesView.ReadingPaneMode
        End Get
        Set(value As MailClientMessagesView.ReadingPaneModes)
            MessagesView.ReadingPaneMode = value

            UpdateView()
        End Set
    End Property

    ''' <summary>
    ''' A new value only takes effect the next time UpdateView runs with a reading pane shown.
    ''' </summary>
    Public Property PreviewPadding As Padding
        Get
            Return m_previewpadding
        End Get
        Set(value As Padding)
            m_previewpadding = value
        End Set
    End Property

    ''' <summary>
    ''' Copied onto MessagesView at the start of each Update.
    ''' </summary>
    Public Property TokenForProcessedState As List(Of String) = Nothing

    ''' <summary>
    ''' False by default, so the subscribed sync handlers ignore every event until the host enables
    ''' them.
    ''' </summary>
    Public Property EventListenersEnabled As Boolean = False

#End Region

#Region "FUNKTIONEN APPEARANCE"

    ''' <summary>
    ''' bDontStyle is ignored; the background always comes from the panel manager's secondary
    ''' highlight colour.
    ''' </summary>
    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements IAppearanceCustom.OnSetAppearance
        Me.BackColor = LibSystem.CERPAppearance.RefPanelManager.GetDefaultColor(Janus.Windows.UI.Dock.PanelColors.HighlightSecondary)
    End Sub

    Public Sub OnSetAppearanceFinished() Implements IAppearanceCustom.OnSetAppearanceFinished

    End Sub

#End Region

#Region "FUNKTIONEN"

    ''' <summary>
    ''' MessagesView gets the client before its own Initialize. The reading pane is forced to Right
    ''' before the first Update and UpdateView. Each call adds the handlers again, so calling this
    ''' twice makes each sync event run its handler twice.
    ''' </summary>
    Public Sub Initialize()
        MessagesView.MailClient = MailClient
        MessagesView.Initialize()

        MessagesView.ReadingPaneMode = MailClientMessagesView.ReadingPaneModes.Right
        Update()

        UpdateView()

        AddHandler m_MailClient.AccountFoldersSyncing, AddressOf m_MailClient_AccountFoldersSyncing
        AddHandler m_MailClient.AccountFoldersSynced, AddressOf m_MailClient_AccountFoldersSynced
        AddHandler m_MailClient.AccountAllMessagesSyncing, AddressOf m_MailClient_AccountAllMessagesSyncing
        AddHandler m_MailClient.AccountAllMessagesSynced, AddressOf m_MailClient_AccountAllMessagesSynced
        AddHandler m_MailClient.AccountFolderMessagesSyncing, AddressOf m_MailClient_AccountFolderMessagesSyncing
    End Sub

    ''' <summary>
    ''' Returns silently when there is no client or no current account. Otherwise it refreshes the
    ''' grid and the current mail, then reports the folder state read after that refresh.
    ''' </summary>
    Public Sub Update(Optional forceWhenSameFolder As Boolean = False)
        If MailClient Is Nothing Then Exit Sub

        If MailClient.CurrentAccount Is Nothing Then Exit Sub

        MessagesView.TokenForProcessedState = TokenForProcessedState
        MessagesView.Update(forceWhenSameFolder)
        MessagesView.UpdateCurrentMail()

        Dim e As MailClientPanelFolderContentUpdatedEventArgs = New MailClientPanelFolderContentUpdatedEventArgs With {
            .Account = MailClient.CurrentAccount,
            .FolderName = MailClient.CurrentAccount.CurrentFolderName,
            .FolderNameShort = MailClient.CurrentAccount.CurrentFolderNameShort,
            .FolderNameReadable = MailClient.CurrentAccount.CurrentFolderNameReadable,
            .FolderNameShortReadable = MailClient.CurrentAccount.CurrentFolderNameShortReadable
        }
        ' Read after MessagesView.Update, so the counts describe the folder just shown.
        e.MessagesCount = MailClient.CurrentAccount.MessageInFolderCount
        e.MessagesUnseenCount = MailClient.CurrentAccount.MessageInFolderUnseenCount
        RaiseEvent FolderContentUpdated(Me, e)
    End Sub

    Public Sub AddContextMenuCommand(ByVal key As String, ByVal text As String)
        MessagesView.AddContextMenuCommand(key, text)
    End Sub

    Public Sub ResetContextMenu()
        MessagesView.ResetContextMenu()
    End Sub

#End Region

#Region "FUNKTIONEN RIBBON"

    ''' <summary>
    ''' Handles commands from both the ribbon and the grid's context menu. The new thread only
    ''' marshals the call back through Invoke, so the raising event handler returns before the
    ''' command runs on the UI thread.
    ''' </summary>
    Private Sub ExecuteCommand(ByVal cmd As String) Handles m_ribbon.OnExecuteCommand, MessagesView.OnExecuteCommand
        Dim t As New Thread(New ThreadStart(Sub() Me.ExecuteCommandThread(cmd)))
        t.Start()
    End Sub

    Public Delegate Sub ExecuteCommandDelegate(ByVal cmd As String)
    ''' <summary>
    ''' Blocks this worker thread until the UI thread runs the delegate. ExecuteCommandAsync is an
    ''' Async Sub, so Invoke returns at its first Await.
    ''' </summary>
    Protected Sub ExecuteCommandThread(ByVal cmd As String)
        Dim d As New ExecuteCommandDelegate(AddressOf ExecuteCommandAsync)
        Me.Invoke(d, New Object() {cmd})
    End Sub

    ''' <summary>
    ''' Exactly one check mark in each ribbon group is set for every known value; any other value
    ''' leaves the marks untouched. Example: Right with the default PreviewPadding gives 5 pixels of
    ''' padding on each side.
    ''' </summary>
    Protected Sub UpdateView()
        Select Case View
            Case MailClientMessagesView.Views.Details
                m_ribbon.rtgCmdStartViewMessagesDetails.Checked = True
                m_ribbon.rtgCmdStartViewMessagesCompact.Checked = False
            Case MailClientMessagesView.Views.Compact
                m_ribbon.rtgCmdStartViewMessagesDetails.Checked = False
                m_ribbon.rtgCmdStartViewMessagesCompact.Checked = True
        End Select

        Select Case ReadingPaneMode
            Case MailClientMessagesView.ReadingPaneModes.None
                m_ribbon.rtgCmdStartViewReaderBottom.Checked = False
                m_ribbon.rtgCmdStartViewReaderRight.Checked = False
                m_ribbon.rtgCmdStartViewReaderNone.Checked = True
                Me.Padding = New Padding(0)
            Case MailClientMessagesView.ReadingPaneModes.Right
                m_ribbon.rtgCmdStartViewReaderBottom.Checked = False
                m_ribbon.rtgCmdStartViewReaderRight.Checked = True
                m_ribbon.rtgCmdStartViewReaderNone.Checked = False
                Me.Padding = m_previewpadding
            Case MailClientMessagesView.ReadingPaneModes.Bottom
                m_ribbon.rtgCmdStartViewReaderBottom.Checked = True
                m_ribbon.rtgCmdStartViewReaderRight.Checked = False
                m_ribbon.rtgCmdStartViewReaderNone.Checked = False
                Me.Padding = m_previewpadding
        End Select
    End Sub

#End Region

#Region "EVENT - HANDLER"

    Private Sub m_MailClient_AccountFoldersSyncing(sender As Object, e As MailClientAccountSyncEventArgs)
        ' Every handler below returns at once while listeners are disabled.
        If Not EventListenersEnabled Then Exit Sub

        RaiseEvent SyncStatusChanged(Me, New MailClientPanelSyncStatusChangedEventArgs With {.NewStatus = "Die Ordner von Postfach '" & e.Account.AccountName & "' werden synchronisiert..."})
    End Sub

    Private Sub m_MailClient_AccountFoldersSynced(sender As Object, e As MailClientAccountSyncEventArgs)
        If Not EventListenersEnabled Then Exit Sub
        ' Refreshes before clearing the status, so the host gets the new folder counts first.
        Update()
        RaiseEvent SyncStatusChanged(Me, New MailClientPanelSyncStatusChangedEventArgs With {.NewStatus = ""})
    End Sub

    Private Sub m_MailClient_AccountAllMessagesSyncing(sender As Object, e As MailClientAccountSyncEventArgs)
        If Not EventListenersEnabled Then Exit Sub
        RaiseEvent SyncStatusChanged(Me, New MailClientPanelSyncStatusChangedEventArgs With {.NewStatus = "Die Nachrichten von Postfach " & e.Account.AccountName & " werden synchronisiert..."})
    End Sub

    Private Sub m_MailClient_AccountAllMessagesSynced(sender As Object, e As MailClientAccountSyncEventArgs)
        If Not EventListenersEnabled Then Exit Sub
        Update()
        RaiseEvent SyncStatusChanged(Me, New MailClientPanelSyncStatusChangedEventArgs With {.NewStatus = ""})
    End Sub

    Private Sub m_MailClient_AccountFolderMessagesSyncing(sender As Object, e As MailClientAccountSyncEventArgs)
        If Not EventListenersEnabled Then Exit Sub
        ' Unlike the other Syncing handlers, this one refreshes the grid as the folder sync
        ' begins.
        Update()
        RaiseEvent SyncStatusChanged(Me, New MailClientPanelSyncStatusChangedEventArgs With {.NewStatus = "Der Ordner " & e.Account.AccountName & "/" & e.FolderNameShortReadable & " wird synchronisiert..."})
    End Sub

#End Region

#Region "FUNKTIONEN ASYNCHR."

    ''' <summary>
    ''' Recurses through the child controls. A control whose type name starts with "spice"
    ''' (case-insensitive) is skipped together with its children. Any exception is swallowed, so a
    ''' failed cursor change never interrupts the caller.
    ''' </summary>
    Protected Sub SetCursor(ByVal ctl As Control, ByVal csr As Cursor)
        Try
            If Not ctl.GetType().Name.ToLower().StartsWith("spice") Then
                ctl.Cursor = csr
                Dim chl As Control
                For Each chl In ctl.Controls
                    SetCursor(chl, csr)
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows the AppStarting cursor during the sync. Finally restores the default cursor even when
    ''' the sync throws, and the exception still reaches the caller.
    ''' </summary>
    Public Async Function SyncAsync(ByVal SyncMode As MailClient.SyncModes, Optional ByVal OnlyCurrentFolderMessages As Boolean = False, Optional ByVal OnlyCurrentAccount As Boolean = False) As Task
        SetCursor(Me, Cursors.AppStarting)
        Try
            Await MailClient.SyncAsync(SyncMode, OnlyCurrentFolderMessages, OnlyCurrentAccount)
        Finally
            SetCursor(Me, Cursors.Default)
        End Try
    End Function

    Public Async Function CancelSyncAsync() As Task
        Await MailClient.CancelSyncAsync()
    End Function

#End Region

#Region "FUNKTIONEN ACTIONS"

    ''' <summary>
    ''' Dispatches command keys from the ribbon and the context menu. The sync commands catch
    ''' exceptions and show them as warnings.
    ''' </summary>
    Public Async Sub ExecuteCommandAsync(ByVal cmd As String)
        Select Case cmd
            Case "startaccountscancelsync"
                ' The cancellation warning is shown once the cancel call completes, whether or not
                ' a sync was running.
                Await MailClient.CancelSyncAsync()
                LibSystem.MessageBox.ShowWarning("Die Synchronisierung wurde abgebrochen.", "Warnung", Nothing)
            Case "startaccountssync_folders"
                Try
                    Await SyncAsync(MailClient.SyncModes.Folders)
                Catch ex As Exception
                    LibSystem.MessageBox.ShowWarning(ex.Message, "Warnung", Nothing)
                End Try
            Case "startaccountssync_all"
                Try
                    Await SyncAsync(MailClient.SyncModes.Folders Or MailClient.SyncModes.Messages)
                Catch ex As Exception
                    LibSystem.MessageBox.ShowWarning(ex.Message, "Warnung", Nothing)
                End Try
            Case "startaccountssync_folder"
                Try
                    ' The True argument is OnlyCurrentFolderMessages, so only the current folder's
                    ' messages are synced, but in all accounts.
                    Await SyncAsync(MailClient.SyncModes.Folders Or MailClient.SyncModes.Messages, True)
                Catch ex As Exception
                    LibSystem.MessageBox.ShowWarning(ex.Message, "Warnung", Nothing)
                End Try

            Case "startviewmessages_details"
                View = MailClientMessagesView.Views.Details
                UpdateView()
                ' ViewChanged is raised only for the list-view switch; the reading-pane commands
                ' below raise no event.
                RaiseEvent ViewChanged(Me)
            Case "startviewmessages_compact"
                View = MailClientMessagesView.Views.Compact
                UpdateView()
                RaiseEvent ViewChanged(Me)
            Case "startviewreader_right"
                ' Sets the mode directly on MessagesView, which has the same effect as the
                ' ReadingPaneMode property.
                MessagesView.ReadingPaneMode = MailClientMessagesView.ReadingPaneModes.Right
                UpdateView()
            Case "startviewreader_bottom"
                MessagesView.ReadingPaneMode = MailClientMessagesView.ReadingPaneModes.Bottom
                UpdateView()
            Case "startviewreader_none"
                MessagesView.ReadingPaneMode = MailClientMessagesView.ReadingPaneModes.None
                UpdateView()

            Case "startcategoriestoggleseen"
                SetCursor(Me, Cursors.WaitCursor)
                Try
                    ' If any selected row is already seen, all selected rows are marked unseen;
                    ' only when none is seen are they all marked seen. Example: with three rows of
                    ' which one is seen, all three become unseen.
                    Dim doset As Boolean = True
                    For Each drv As GridEXRow In MessagesView.gridMessagesView.GetSelectedRecords()
                        ' An empty or unconvertible flag counts as not seen.
                        If Conv.ToBool(drv.Cells("flag_seen").Value, False) Then doset = False
                    Next
                    For Each drv As GridEXRow In MessagesView.gridMessagesView.GetSelectedRecords()
                        ' A missing or unconvertible uid becomes 0.
                        Dim muid As Integer = Conv.ToInteger(drv.Cells("uid").Value, 0)
                        ' The flags are set one message at a time. An exception stops the
                        ' remaining rows, but Finally still refreshes the grid and restores the
                        ' cursor.
                        Await MailClient.CurrentAccount.SetMessageFlag(muid, MailBee.ImapMail.SystemMessageFlags.Seen, doset)
                    Next
                Catch ex As Exception
                    LibSystem.MessageBox.ShowWarning(ex.Message, "Warnung", Nothing)
                Finally
                    MessagesView.Update()
                    SetCursor(Me, Cursors.Default)
                End Try
            Case "startactionsmailpick"
                ' Also triggers when no row is selected, even though the warning text speaks of
                ' several items.
                If Not MessagesView.gridMessagesView.GetSelectedRecords().Count = 1 Then
                    LibSystem.MessageBox.ShowWarning("Diese Aktion kann nicht für mehrere Elemente gleichzeitig durchgeführt werden.", "Warnung", Nothing)
                    Exit Sub
                End If

                RaiseEvent MailPick(Me)
            Case Else
                RaiseEvent OnExecuteCommand(cmd)
        End Select
    End Sub

#End Region
End Class
