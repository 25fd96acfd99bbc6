' Mirrors one IMAP mailbox into local database tables and exposes the cached folders and messages
' to callers. Two separate MailBee connections are kept: m_imap drives folder and message
' synchronisation, and m_imap2 serves opening messages and changing flags, so a long sync does not
' hold up interactive reads. SelectFolder needs the folder list loaded first, so UpdateFolders (or
' SyncFolders, which ends with it) must run before it. The sync methods write to the database
' through stored procedures and then reload m_folders and m_messages. m_currentfolder_name is
' shared state: SelectFolder sets it, and UpdateMessages, SelectMessageAsync and SetMessageFlag
' read it, while progress goes to the owning MailClient, whose IsSyncCancelled flag is polled to
' end loops early.
Imports System.Threading.Tasks

Public Class MailClientAccount
    Implements IDisposable
    ''' <summary>
    ''' The constructor parses these case-insensitively from the account row's authmode text.
    ''' Standard logs in with the stored username and password, and Integrated passes empty
    ''' credentials.
    ''' </summary>
    Public Enum AuthModes As Integer
        Standard = 0
        Integrated = 1
    End Enum

    ''' <summary>
    ''' Folder list loaded by UpdateFolders. Its first table supplies the guid, foldername and
    ''' foldershortname columns read below, and it stays Nothing until the first load.
    ''' </summary>
    Protected m_folders As LibDatabase.Sql.CERPSqlDataObject
    ''' <summary>
    ''' Messages of the current folder, loaded by UpdateMessages into a table named "messages".
    ''' While it is Nothing, the count properties return 0.
    ''' </summary>
    Protected m_messages As LibDatabase.Sql.CERPSqlDataObject
    ''' <summary>
    ''' Full folder path with "/" as the separator, starting as "INBOX". UpdateFolders sets it to ""
    ''' when the account has no folders.
    ''' </summary>
    Protected m_currentfolder_name As String

    Protected m_accountname As String
    Protected m_accountguid As String
    Protected m_authmode As AuthModes
    Protected m_mailclient As MailClient
    Protected m_servername As String
    Protected m_serverport As Integer
    Protected m_username As String
    Protected m_password As String
    Protected m_is_default As Boolean

    ''' <summary>
    ''' Parent/child table for a folder tree, rebuilt by every UpdateFolders call.
    ''' </summary>
    Protected m_dt_folderhierarchy As DataTable

    Public ReadOnly Property AccountName As String
        Get
            Return m_accountname
        End Get
    End Property

    Public ReadOnly Property AccountGUID As String
        Get
            Return m_accountguid
        End Get
    End Property

    Public ReadOnly Property Folders As LibDatabase.Sql.CERPSqlDataObject
        Get
            Return m_folders
        End Get
    End Property

    Public ReadOnly Property Messages As LibDatabase.Sql.CERPSqlDataObject
        Get
            Return m_messages
        End Get
    End Property

    Public ReadOnly Property FolderHierarchy As DataTable
        Get
            Return m_dt_folderhierarchy
        End Get
    End Property

    Public ReadOnly Property CurrentFolderName As String
        Get
            Return m_currentfolder_name
        End Get
    End Property

    ''' <summary>
    ''' Only the last path segment is substituted. For "INBOX/Sent", foldername becomes "INBOX" and
    ''' foldershortname "Sent", and the result is "INBOX/" plus the substitute for "Sent"; a name
    ''' without "/" yields only the substituted name.
    ''' </summary>
    Public ReadOnly Property CurrentFolderNameReadable As String
        Get
            Dim foldername = CurrentFolderName

            Dim foldershortname = foldername
            If foldername.Contains("/") Then
                foldershortname = foldername.Substring(foldername.LastIndexOf("/") + 1)
                foldername = foldername.Substring(0, foldername.LastIndexOf("/"))
            End If

            foldershortname = ReplaceFolderName(foldershortname)
            Return If(CurrentFolderName.Contains("/"), foldername & "/", "") & foldershortname
        End Get
    End Property

    ''' <summary>
    ''' Keeps the text after the last "/", e.g. "INBOX/Projects" gives "Projects"; a name without
    ''' "/" is returned whole.
    ''' </summary>
    Public ReadOnly Property CurrentFolderNameShort As String
        Get
            Dim foldername = m_currentfolder_name
            If foldername.Contains("/") Then foldername = foldername.Substring(foldername.LastIndexOf("/") + 1)

            Return foldername
        End Get
    End Property

    Public ReadOnly Property CurrentFolderNameShortReadable As String
        Get
            Return ReplaceFolderName(CurrentFolderNameShort)
        End Get
    End Property

    Public ReadOnly Property ServerName As String
        Get
            Return m_servername
        End Get
    End Property

    Public ReadOnly Property ServerPort As Integer
        Get
            Return m_serverport
        End Get
    End Property

    Public ReadOnly Property AuthMode As AuthModes
        Get
            Return m_authmode
        End Get
    End Property

    Public ReadOnly Property IsDefault As Boolean
        Get
            Return m_is_default
        End Get
    End Property

    ''' <summary>
    ''' Counts every row of the "messages" table that UpdateMessages loaded for the current folder.
    ''' </summary>
    Public ReadOnly Property MessageInFolderCount As Integer
        Get
            If m_messages Is Nothing Then Return 0
            Return m_messages.GetTableSelect("messages").Count
        End Get
    End Property

    Public ReadOnly Property MessageInFolderUnseenCount As Integer
        Get
            If m_messages Is Nothing Then Return 0
            ' isnull(flag_seen,0)=0 counts rows whose flag_seen is null as well as 0 as unseen.
            Return m_messages.GetTableSelect("messages", "isnull(flag_seen,0)=0").Count
        End Get
    End Property

    ''' <summary>
    ''' Each connection has its own keep-alive timer. WithEvents lets the Handles clauses below wire
    ''' ErrorOccurred and Tick without explicit AddHandler calls.
    ''' </summary>
    Protected WithEvents m_imap As New MailBee.ImapMail.Imap
    Protected WithEvents m_imap_timer As New System.Windows.Forms.Timer
    Protected WithEvents m_imap2 As New MailBee.ImapMail.Imap
    Protected WithEvents m_imap2_timer As New System.Windows.Forms.Timer

    ''' <summary>
    ''' Reflects only the sync connection; IsIMAPMessagesBusy covers the interactive one.
    ''' </summary>
    Public ReadOnly Property IsIMAPSyncBusy As Boolean
        Get
            Return m_imap.IsBusy
        End Get
    End Property

    Public ReadOnly Property IsIMAPMessagesBusy As Boolean
        Get
            Return m_imap2.IsBusy
        End Get
    End Property

    ''' <summary>
    ''' Reads the settings from the account row, with "" or 0 or False where a column converts to
    ''' nothing. Enum.Parse throws when the authmode text names no AuthModes member, so such a row
    ''' cannot build an account. No connection is opened here; that happens lazily in the Connect
    ''' methods. Assigning new Imap objects to the WithEvents fields rewires the handlers to these
    ''' instances.
    ''' </summary>
    Public Sub New(ByVal mailclient As MailClient, ByVal accountRow As DataRow, Optional ByVal inboxname As String = "Posteingang")
        m_imap = New MailBee.ImapMail.Imap
        m_imap2 = New MailBee.ImapMail.Imap

        m_mailclient = mailclient

        m_accountguid = LibSystem.Conv.ToString(accountRow("accountguid"), "")
        m_accountname = LibSystem.Conv.ToString(accountRow("accountname"), "")
        m_authmode = CType([Enum].Parse(GetType(AuthModes), LibSystem.Conv.ToString(accountRow("authmode"), ""), True), AuthModes)
        m_servername = LibSystem.Conv.ToString(accountRow("servername"), "")
        m_serverport = LibSystem.Conv.ToInteger(accountRow("serverport"), 0)
        m_username = LibSystem.Conv.ToString(accountRow("username"), "")
        m_password = LibSystem.Conv.ToString(accountRow("password"), "")
        m_is_default = LibSystem.Conv.ToBool(accountRow("is_default"), False)

        ' UpdateFolders later moves this to the first stored folder if no folder of this name
        ' exists.
        m_currentfolder_name = "INBOX"
    End Sub

    ''' <summary>
    ''' The first row is the account itself, with guid set to the account GUID and a null parent, so
    ''' it forms the tree root. Each folder row takes as parent the earlier row whose path equals
    ''' its own path up to the last "/", and otherwise the account row. A parent is found only if
    ''' its row was added before the child, so the order of m_folders decides the nesting.
    ''' </summary>
    Protected Function GetFolderHierarchy() As DataTable
        Dim dt As New DataTable
        Dim folderguid As String = ""

        dt.Columns.Add(New DataColumn("accountguid", GetType(String)))
        dt.Columns.Add(New DataColumn("guid", GetType(String)))
        dt.Columns.Add(New DataColumn("parentguid", GetType(String)))
        dt.Columns.Add(New DataColumn("path", GetType(String)))
        dt.Columns.Add(New DataColumn("parentpath", GetType(String)))
        dt.Columns.Add(New DataColumn("foldername", GetType(String)))
        dt.Columns.Add(New DataColumn("name", GetType(String)))
        dt.Columns.Add(New DataColumn("icon", GetType(String)))
        dt.Columns.Add(New DataColumn("is_account", GetType(Integer)))

        Dim row = dt.NewRow
        row.BeginEdit()
        row("accountguid") = Me.AccountGUID
        row("guid") = Me.AccountGUID
        row("parentguid") = DBNull.Value
        row("path") = DBNull.Value
        row("parentpath") = DBNull.Value
        row("name") = AccountName
        row("foldername") = ""
        row("icon") = "account"
        row("is_account") = 1
        row.EndEdit()
        dt.Rows.Add(row)

        If Not m_folders Is Nothing Then
            'Ordner READ
            For Each r As DataRow In m_folders.GetFirstTableSelect()

                ' Each pass reads one stored folder and appends one child row.
                folderguid = LibSystem.Conv.ToString(r("guid"), "")

                Dim foldername = LibSystem.Conv.ToString(r.Item("foldername"), "")
                Dim foldershortname = LibSystem.Conv.ToString(r.Item("foldershortname"), "")

                Dim lastfoldername As Object = DBNull.Value
                Dim lastguid As Object = AccountGUID

                If foldername.Contains("/") Then
                    lastfoldername = foldername.Substring(0, foldername.LastIndexOf("/"))
                End If

                ' Quotes are doubled so names with apostrophes keep the filter valid. Example:
                ' "INBOX/Sent" looks up path "inbox" and takes that row's guid as parent. A
                ' top-level folder filters on path like '', which the account row's null path does
                ' not match, so it hangs under the account.
                Dim lastrow = dt.Select("path like '" & LibSystem.Conv.ToString(lastfoldername, "").ToLower.Replace("'", "''") & "'")
                If lastrow.Length <> 0 Then
                    lastguid = LibSystem.Conv.ToString(lastrow(0)("guid"), "")
                End If

                row = dt.NewRow
                row.BeginEdit()
                row.Item("accountguid") = AccountGUID
                row.Item("guid") = folderguid
                row.Item("parentguid") = lastguid
                row.Item("path") = foldername
                row.Item("parentpath") = lastfoldername
                row.Item("foldername") = foldername
                ' The display name goes through the same substitution table as
                ' CurrentFolderNameReadable.
                row.Item("name") = ReplaceFolderName(foldershortname)
                row.Item("icon") = "folder"
                row.Item("is_account") = 0
                row.EndEdit()
                dt.Rows.Add(row)
            Next
        End If

        Return dt
    End Function

    ''' <summary>
    ''' Looks the name up as a key in the MailClient's substitution dictionary. A name without an
    ''' entry comes back unchanged.
    ''' </summary>
    Protected Function ReplaceFolderName(ByVal foldername As String) As String
        If m_mailclient.FolderNameSubstitutions.ContainsKey(foldername) Then
            Return m_mailclient.FolderNameSubstitutions(foldername)
        Else
            Return foldername
        End If
    End Function

    Public Sub UpdateFolders()
        ' The previous result is disposed before it is replaced, so the old object must not be
        ' used after this call.
        LibSystem.Memory.DisposeObject(m_folders)
        ' The arguments go as Object(): a String() would pick GetData's (command text, table names) overload.
        m_folders = CERPApplication.Instance.ContentDatabase.GetData("cerp_userconf.xsel_mailclient_folders", New Object() {Me.AccountGUID})

        ' The hierarchy depends on the freshly loaded m_folders, so it must be rebuilt after the
        ' query.
        m_dt_folderhierarchy = GetFolderHierarchy()

        ' Keeps the current folder if it still exists; otherwise falls back to the first stored
        ' folder, or to "" when there are none. Messages are not reloaded here.
        Dim folder = m_folders.GetFirstTableRow("foldername like '" & m_currentfolder_name.Replace("'", "''") & "'")

        If folder Is Nothing Then
            If m_folders.GetFirstTableSelect.Count > 0 Then
                m_currentfolder_name = LibSystem.Conv.ToString(m_folders.GetFirstTableSelect()(0)(("foldername")), "")
            Else
                m_currentfolder_name = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' A blank or whitespace name is stored as given without any lookup. Any other name must match
    ''' a stored foldername, or the call throws and the current folder stays unchanged.
    ''' suppressUpdateMessages lets a caller switch folders without querying the messages again.
    ''' </summary>
    Public Sub SelectFolder(ByVal name As String, Optional ByVal suppressUpdateMessages As Boolean = False)
        ' m_folders is filled only by UpdateFolders, so selecting before that call fails here.
        If m_folders Is Nothing Then Throw New InvalidOperationException("Ordnerliste nicht geladen")

        If name.Trim.Length = 0 Then
            m_currentfolder_name = name
            If Not suppressUpdateMessages Then
                UpdateMessages()
            End If
        Else
            Dim rows As DataRow() = m_folders.GetFirstTableSelect(("foldername='" + name.Replace("'", "''") + "'"))
            If rows.Length = 0 Then Throw New InvalidOperationException("Ordner nicht gefunden")
            m_currentfolder_name = name
            If Not suppressUpdateMessages Then
                UpdateMessages()
            End If
        End If
    End Sub

    Public Sub SelectFolderByGUID(ByVal folderguid As String, Optional ByVal suppressUpdateMessages As Boolean = False)
        ' A GUID matching no folder is ignored without error. A match goes through SelectFolder,
        ' so the same checks and message reload apply.
        Dim row = Folders.GetFirstTableRow("guid='" & folderguid & "'")
        If row IsNot Nothing Then
            SelectFolder(row("foldername").ToString(), suppressUpdateMessages)
        End If
    End Sub

    Public Sub UpdateMessages()
        ' Disposes the old result first. The third argument names the result table "messages",
        ' which the two count properties select by name.
        LibSystem.Memory.DisposeObject(m_messages)
        m_messages = CERPApplication.Instance.ContentDatabase.GetData("cerp_userconf.xsel_mailclient_messages", {Me.AccountGUID, Me.CurrentFolderName}, {"messages"})
    End Sub

    ''' <summary>
    ''' Connects and logs in only when not already connected, then starts the one-second keep-alive
    ''' timer for this connection.
    ''' </summary>
    Protected Sub IMAP_Connect()
        If Not m_imap.IsConnected Then
            m_imap.Connect(ServerName, ServerPort)
            IMAP_Login()
            m_imap_timer.Interval = 1000
            m_imap_timer.Start()
        End If
    End Sub

    ''' <summary>
    ''' Requires an open connection and chooses the credentials by the account's AuthMode. Any mode
    ''' other than the two members throws.
    ''' </summary>
    Protected Sub IMAP_Login(Optional ByVal isUpdateFolders As Boolean = True)
        If Not m_imap.IsConnected Then Throw New InvalidOperationException("Not connected to IMAP server")

        Select Case m_authmode
            Case AuthModes.Integrated

                ' The set of authentication methods is passed as a numeric value cast to
                ' MailBee.AuthenticationMethods; the two modes pass different sets.
                If m_imap.Login("", "", CType(640, MailBee.AuthenticationMethods)) Then
                End If

            Case AuthModes.Standard
                If m_imap.Login(m_username, m_password, CType(4095, MailBee.AuthenticationMethods)) Then
                End If

            Case Else
                Throw New NotImplementedException("Der gewünschte Authentifizierungsmodus ist nicht implementiert")
        End Select

    End Sub

    ''' <summary>
    ''' The timer is stopped before disconnecting, so no keep-alive tick targets this connection
    ''' after the call.
    ''' </summary>
    Protected Sub IMAP_Disconnect()
        If Not m_imap Is Nothing AndAlso m_imap.IsConnected = True Then
            m_imap_timer.Stop()
            m_imap.Disconnect()
        End If
    End Sub

    ''' <summary>
    ''' Same as IMAP_Connect but for the interactive connection m_imap2 and its timer.
    ''' </summary>
    Protected Sub IMAP2_Connect()
        If Not m_imap2.IsConnected Then
            m_imap2.Connect(ServerName, ServerPort)
            IMAP2_Login()
            m_imap2_timer.Interval = 1000
            m_imap2_timer.Start()
        End If
    End Sub

    ''' <summary>
    ''' Same login logic as IMAP_Login, applied to m_imap2.
    ''' </summary>
    Protected Sub IMAP2_Login(Optional ByVal isUpdateFolders As Boolean = True)
        If Not m_imap2.IsConnected Then Throw New InvalidOperationException("Not connected to IMAP server")

        Select Case m_authmode
            Case AuthModes.Integrated

                If m_imap2.Login("", "", CType(640, MailBee.AuthenticationMethods)) Then
                End If

            Case AuthModes.Standard
                If m_imap2.Login(m_username, m_password, CType(4095, MailBee.AuthenticationMethods)) Then
                End If

            Case Else
                Throw New NotImplementedException("Der gewünschte Authentifizierungsmodus ist nicht implementiert")
        End Select

    End Sub

    ''' <summary>
    ''' Same as IMAP_Disconnect but for m_imap2.
    ''' </summary>
    Protected Sub IMAP2_Disconnect()
        If Not m_imap2 Is Nothing AndAlso m_imap2.IsConnected = True Then
            m_imap2_timer.Stop()
            m_imap2.Disconnect()
        End If
    End Sub

    ''' <summary>
    ''' Shared by both connections. Errors MailBee reports as final are traced at Exception level
    ''' and the others at Warning level, so the connection's own error events are logged but not
    ''' shown.
    ''' </summary>
    Private Sub m_imap_ErrorOccurred(ByVal sender As Object, ByVal e As MailBee.ErrorEventArgs) Handles m_imap.ErrorOccurred, m_imap2.ErrorOccurred
        If e.IsFinalError Then
            LibSystem.CERPTracing.GetInstance().Trace("MailClientAccount " & AccountGUID & ": IMAP-Fehler. " & e.Reason.Message, LibSystem.CERPTracing.TraceLevels.Exception)
        Else
            LibSystem.CERPTracing.GetInstance().Trace("MailClientAccount " & AccountGUID & ": IMAP-Fehler. " & e.Reason.Message, LibSystem.CERPTracing.TraceLevels.Warning)
        End If
    End Sub

    Private disposedValue As Boolean
    ''' <summary>
    ''' Only the first call with disposing True closes both connections and disposes the cached
    ''' folder and message data; later calls do nothing because disposedValue is set.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                IMAP_Disconnect()
                IMAP2_Disconnect()
                LibSystem.Memory.DisposeObject(m_folders)
                LibSystem.Memory.DisposeObject(m_messages)
            End If
        End If
        Me.disposedValue = True
    End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
    End Sub

    ''' <summary>
    ''' Opens both connections at the same time. WhenAll is awaited inside an empty Catch so that
    ''' one failure does not hide the other: alltask.Exception then holds every failure in one
    ''' AggregateException, which is shown in a single dialog. Nothing is rethrown to the caller.
    ''' </summary>
    <Diagnostics.DebuggerStepThrough>
    Public Async Function ConnectAsync() As Task
        Dim conntask = IMAP_ConnectAsync()
        Dim conntask2 = IMAP2_ConnectAsync()
        Dim alltask = Task.WhenAll(conntask, conntask2)
        Try
            Await alltask
        Catch
        End Try

        If Not alltask.Exception Is Nothing Then
            ErrorHandler.ShowError(alltask.Exception, ErrorHandler.ErrorDisplayModes.Hard, "", "Fehler", True)
        End If
    End Function


    ''' <summary>
    ''' Set to False in SyncMessages' Finally block.
    ''' </summary>
    Protected m_syncingmessages As Boolean = False

    ''' <summary>
    ''' Exception from the last SyncFolders or SyncMessages run, cleared when either starts.
    ''' Per-folder errors inside SyncMessages are only traced and do not land here.
    ''' </summary>
    Protected m_lastsyncexception As System.Exception
    Public ReadOnly Property LastSyncException As System.Exception
        Get
            Return m_lastsyncexception
        End Get
    End Property


    ''' <summary>
    ''' Runs in three phases. It first deletes local folders that are missing on the server or whose
    ''' UidValidity rose, then adds server folders that are not stored yet, and finally reloads
    ''' through UpdateFolders. The Synced notification sits in Finally so listeners get it after
    ''' both success and failure.
    ''' </summary>
    <Diagnostics.DebuggerStepThrough>
    Public Async Function SyncFolders() As Task

        m_lastsyncexception = Nothing
        m_mailclient.AccountOperationNotify(MailClient.NotifyTypes.AccountFoldersSyncing, Me, "", "")

        Try
            Await IMAP_ConnectAsync()
            ' The remote list is fetched once and reused by both phases below.
            Dim folders = m_imap.DownloadFolders(True)

            Using local_folders = CERPApplication.Instance.ContentDatabase.GetData("cerp_userconf.xsel_mailclient_folders", New Object() {Me.AccountGUID})
                If Not m_mailclient.IsSyncCancelled Then
                    'Verwaiste Ordner aus Konfigurationstabelle entfernen
                    'Ordner prüfen
                    For Each row In local_folders.GetFirstTableSelect

                        ' A missing uidvalidity value converts to 0.
                        Dim foldername = LibSystem.Conv.ToString(row.Item("foldername"), "")
                        Dim uidvalidity = LibSystem.Conv.ToInteger(row.Item("uidvalidity"), 0)

                        Dim remote_folder_found As Boolean = False
                        Dim remote_folder As MailBee.ImapMail.Folder = Nothing
                        For Each rfolder As MailBee.ImapMail.Folder In folders
                            ' Names are compared trimmed and case-insensitive, and the first
                            ' remote match wins.
                            If rfolder.Name.ToLower.Trim = foldername.ToLower.Trim Then
                                remote_folder_found = True
                                remote_folder = rfolder

                                Exit For
                            End If

                            'Abbruch
                            If m_mailclient.IsSyncCancelled Then
                                Exit For
                            End If
                        Next

                        'Abbruch
                        If Not m_mailclient.IsSyncCancelled Then
                            If Not remote_folder_found Then
                                'Existiert nicht: Entfernen

                                CERPApplication.Instance.ContentDatabase.ExecuteProcedure("cerp_userconf.xdel_mailclient_folder", {Me.AccountGUID, foldername})
                            Else
                                ' ExamineFolder opens the folder read-only so that
                                ' m_imap.UidValidity refers to it on the next line.
                                m_imap.ExamineFolder(remote_folder.Name)

                                ' Only a larger server value removes the folder. Example: stored 0
                                ' and server 5, so the folder is deleted here and, because the
                                ' second query no longer sees it, re-added below with 5. An equal
                                ' or smaller value keeps the folder.
                                If m_imap.UidValidity > uidvalidity Then
                                    'Ist ungültig: Entfernen
                                    CERPApplication.Instance.ContentDatabase.ExecuteProcedure("cerp_userconf.xdel_mailclient_folder", {Me.AccountGUID, foldername})
                                End If
                            End If
                        End If

                        'Abbruch
                        If m_mailclient.IsSyncCancelled Then
                            Exit For
                        End If

                    Next
                End If
            End Using

            'Neue Ordner in Konfigurationstabelle hinzufügen
            Using local_folders = CERPApplication.Instance.ContentDatabase.GetData("cerp_userconf.xsel_mailclient_folders", New Object() {Me.AccountGUID})
                ' This query runs after the deletions above, so folders removed for a changed
                ' UidValidity count as new and are stored again.
                If Not m_mailclient.IsSyncCancelled Then
                    For Each rfolder As MailBee.ImapMail.Folder In folders

                        Dim local_folder() = local_folders.GetFirstTableSelect(("foldername like '" & rfolder.Name.Replace("'", "''") & "'"))
                        If local_folder.Length = 0 Then
                            m_imap.ExamineFolder(rfolder.Name)
                            ' The folder is examined first so that the UidValidity stored with it
                            ' belongs to this folder.
                            CERPApplication.Instance.ContentDatabase.ExecuteProcedure("cerp_userconf.xupd_mailclient_folder", {Me.AccountGUID, rfolder.Name, rfolder.ShortName, m_imap.UidValidity})
                        End If

                        'Abbruch
                        If m_mailclient.IsSyncCancelled Then
                            Exit For
                        End If

                    Next
                End If
            End Using

            ' Reloads m_folders and the hierarchy, which also re-checks the current folder name.
            UpdateFolders()

        Catch ex As System.Exception
            If Not m_mailclient.SilentOnException Then
                ErrorHandler.ShowError(ex, ErrorHandler.ErrorDisplayModes.Soft, "Bei der Synchronisation eines Postfachs ist ein Fehler aufgetreten. Eventuell wurden nicht alle Ordner oder E-Mails synchronisiert. Führen Sie erneut eine Synchronisation durch.")
            End If

            LibSystem.CERPTracing.GetInstance.Trace("MailClientAccount " & AccountGUID & ": Fehler bei der Synchronisation von Ordnern.'. " & ex.Message, LibSystem.CERPTracing.TraceLevels.Warning)

            m_lastsyncexception = ex
        Finally
            m_mailclient.AccountOperationNotify(MailClient.NotifyTypes.AccountFoldersSynced, Me, "", "")
        End Try

    End Function


    ''' <summary>
    ''' Handles every stored folder, or only the one matching foldername. For each folder it deletes
    ''' local messages whose UID is gone from the server, then walks backwards in widening date
    ''' windows, storing envelopes of unknown UIDs and aligning seen flags for that window, so
    ''' recent mail appears first. An error in one folder is traced and the next folder continues;
    ''' errors outside that loop are shown, traced and kept in LastSyncException.
    ''' </summary>
    <Diagnostics.DebuggerStepThrough>
    Public Async Function SyncMessages(Optional ByVal foldername As String = "", Optional ByVal syncOnlyEnvelopes As Boolean = False) As Task

        m_lastsyncexception = Nothing
        m_mailclient.AccountOperationNotify(MailClient.NotifyTypes.AccountAllMessagesSyncing, Me, "", "")

        Try
            Dim whereselection As String = ""

            If foldername <> "" Then
                whereselection = "foldername like '" & foldername.Replace("'", "''") & "'"
            End If

            ' An empty filter selects every folder. This needs Folders already loaded by
            ' UpdateFolders, otherwise the call fails and the outer Catch reports it.
            Dim folders = Me.Folders.GetFirstTableSelect(whereselection)

            For Each folderrow In folders

                ' In the first window the UI is refreshed every 10 new messages; later windows
                ' raise this interval.
                Const progress_notify_root As Integer = 10
                Dim progress_notify_count As Integer = progress_notify_root

                Dim foldername_readable = LibSystem.Conv.ToString(folderrow.Item("foldername"), "")
                Dim foldershortname_readable = LibSystem.Conv.ToString(folderrow.Item("foldershortname"), "")
                If Not m_mailclient.IsSyncCancelled Then
                    m_mailclient.AccountOperationNotify(MailClient.NotifyTypes.AccountFolderMessagesSyncing, Me, foldername_readable, foldershortname_readable)
                End If

                ' This reconnects only if the connection dropped since the last folder.
                Await IMAP_ConnectAsync()

                Try
                    Using localmessages_uids = CERPApplication.Instance.ContentDatabase.GetData("cerp_userconf.xsel_mailclient_messages_uids", New Object() {Me.AccountGUID, foldername_readable})
                        m_imap.ExamineFolder(foldername_readable)
                        ' The first argument makes the search return UIDs; "ALL" lists every
                        ' message in the folder, and the list is used for the Contains test on
                        ' each local row.
                        Dim uids = m_imap.Search(True, "ALL")
                        Dim uidsmsg = uids.ToArray().ToList

                        If Not m_mailclient.IsSyncCancelled Then
                            Dim messagerows = localmessages_uids.GetFirstTableSelect
                            For Each messagerow In messagerows

                                Dim uid = LibSystem.Conv.ToInteger(messagerow.Item("uid"), 0)
                                If Not uidsmsg.Contains(uid) Then
                                    'Nachricht im Postfach nicht vorhanden: Lokale Kopie löschen

                                    CERPApplication.Instance.ContentDatabase.ExecuteProcedure("cerp_userconf.xdel_mailclient_message", {Me.AccountGUID, LibSystem.Conv.ToInteger(messagerow.Item("uid"), 0)})
                                End If

                                'Abbruch
                                If m_mailclient.IsSyncCancelled Then
                                    Exit For
                                End If

                            Next
                        End If
                    End Using

                    ' Despite the names, datesearchbefore is the lower bound sent as SINCE and
                    ' datesearchafter the upper bound sent as BEFORE. Trace: pass 1 is SINCE
                    ' today; pass 2 is SINCE today-3 BEFORE today; pass 3 goes 20 days further
                    ' back, pass 4 three months more, pass 5 six months more, and pass 6 covers
                    ' everything older, after which stepmode reaches 6 and the loop ends.
                    Dim stepmode As Integer = 0
                    Dim datesearchbefore As Date = Date.Today
                    Dim datesearchafter As Date = #1/1/1900#

                    Do
                        Dim datesearchexpr = "SINCE " & MailBee.ImapMail.ImapUtils.GetImapDateString(datesearchbefore)
                        ' While the upper bound still holds its starting sentinel, as in the first
                        ' pass, no BEFORE term is added, so the window is open towards the
                        ' present.
                        If datesearchafter > #1/1/1900# Then
                            datesearchexpr &= " BEFORE " & MailBee.ImapMail.ImapUtils.GetImapDateString(datesearchafter)
                        End If

                        ' The folder is examined again in each pass before searching it.
                        m_imap.ExamineFolder(foldername_readable)
                        Dim allsearchuids As MailBee.ImapMail.UidCollection = CType(m_imap.Search(True, datesearchexpr), MailBee.ImapMail.UidCollection)
                        Dim allsearchuidsmsg = allsearchuids.ToArray().ToList

                        Using localmessages_uids = CERPApplication.Instance.ContentDatabase.GetData("cerp_userconf.xsel_mailclient_messages_uids", New Object() {Me.AccountGUID, foldername_readable})

                            If Not m_mailclient.IsSyncCancelled Then
                            End If

                            If Not m_mailclient.IsSyncCancelled Then
                                Dim msgcounter As Integer = 1
                                For Each msgseq As Long In allsearchuids

                                    ' Only UIDs without a local row are downloaded; stored
                                    ' messages are skipped.
                                    Dim msgdbrow = localmessages_uids.GetFirstTableRow("uid=" & msgseq.ToString)
                                    If msgdbrow Is Nothing Then

                                        ' Fetches a single envelope by UID, with a fixed numeric
                                        ' mask of envelope parts and a preview size argument.
                                        Dim envelopes = m_imap.DownloadEnvelopes(msgseq.ToString(), True, CType(63, MailBee.ImapMail.EnvelopeParts), 500)

                                        ' With exactly one envelope, the full row is written with
                                        ' 0 as the fourth argument; otherwise a short row with
                                        ' only 1 in that position is written for the UID.
                                        If Not envelopes Is Nothing AndAlso envelopes.Count = 1 Then
                                            Dim envelope = envelopes(0)

                                            ' The result is stored as 1 or 0 in the last procedure
                                            ' argument.
                                            Dim issystemseen As Boolean = envelope.Flags.SystemFlags.HasFlag(CType(1, MailBee.ImapMail.SystemMessageFlags))
                                            Dim bodypreview As String = envelope.MessagePreview.BodyPlainText


                                            'Falls noch nicht geladen: HTML-Bodytext aufbereiten und Inhalt übernehmen
                                            'Bei mehr als 500 Zeichen auf 500 kürzen
                                            If bodypreview.Trim.Length = 0 Then
                                                ' This second download passes Integer.MaxValue as
                                                ' the size argument, so the HTML conversion below
                                                ' works on the complete body. Its result is cut to
                                                ' 500 characters afterwards.
                                                Dim envelopetmp_html = m_imap.DownloadEnvelopes(msgseq.ToString(), True, CType(63, MailBee.ImapMail.EnvelopeParts), Integer.MaxValue)
                                                envelopetmp_html(0).MessagePreview.MakePlainBodyFromHtmlBody()
                                                bodypreview = envelopetmp_html(0).MessagePreview.BodyPlainText

                                                If bodypreview.Length > 500 Then
                                                    bodypreview = bodypreview.Substring(0, 500)
                                                End If
                                            End If

                                            ' Trimming and collapsing runs of spaces, e.g. "a   b
                                            ' c" becomes "a b c". Only spaces are merged, not tabs
                                            ' or line breaks.
                                            bodypreview = bodypreview.Trim
                                            Do While bodypreview.Contains("  ")
                                                bodypreview = bodypreview.Replace("  ", " ")
                                            Loop


                                            ' A message counts as having an attachment if any body
                                            ' part has the disposition "attachment" or is an
                                            ' embedded message/rfc822, compared
                                            ' case-insensitively.
                                            Dim hasattachment As Boolean = False
                                            Dim allsbs = envelope.BodyStructure.GetAllParts

                                            For Each sb As MailBee.ImapMail.ImapBodyStructure In allsbs
                                                If (Not sb.Disposition Is Nothing AndAlso sb.Disposition.ToLower = "attachment") Or (Not sb.ContentType Is Nothing AndAlso sb.ContentType.ToLower = "message/rfc822") Then
                                                    hasattachment = True
                                                    Exit For
                                                End If
                                            Next

                                            ' msgcounter starts at 1, so after nine new messages
                                            ' it reaches 10 and, with the interval at 10, the
                                            ' check below refreshes the UI.
                                            CERPApplication.Instance.ContentDatabase.ExecuteProcedure("cerp_userconf.xupd_mailclient_message", {Me.AccountGUID, msgseq, foldername_readable, 0, envelope.Subject, envelope.Sender.ToString(), envelope.DateReceived, bodypreview, If(hasattachment, 1, 0), If(issystemseen, 1, 0)})
                                            msgcounter += 1

                                        Else
                                            CERPApplication.Instance.ContentDatabase.ExecuteProcedure("cerp_userconf.xupd_mailclient_message", {Me.AccountGUID, msgseq, foldername_readable, 1})
                                        End If

                                    End If

                                    'Abbruch
                                    If m_mailclient.IsSyncCancelled Then
                                        Exit For
                                    End If

                                    ' Refreshes the cached message list during a long pass so the
                                    ' UI shows new messages before the window is finished.
                                    If (msgcounter Mod progress_notify_count = 0) Then
                                        If Not m_mailclient.IsSyncCancelled Then
                                            Me.UpdateMessages()
                                            m_mailclient.AccountOperationNotify(MailClient.NotifyTypes.AccountFolderMessagesSyncing, Me, foldername_readable, foldershortname_readable)
                                        End If
                                    End If

                                Next
                            End If

                        End Using

                        'Abbruch
                        If m_mailclient.IsSyncCancelled Then
                            Exit Do
                        End If

                        'Gelesen-Status der lokalen Kopien abgleichen
                        Using localmessages_flags = CERPApplication.Instance.ContentDatabase.GetData("cerp_userconf.xsel_mailclient_messages_uids", New Object() {Me.AccountGUID, foldername_readable})
                            ' Only messages already stored locally are touched. Server UNSEEN
                            ' messages in this window are set to 0 where the local copy is marked
                            ' seen, and SEEN messages are set to 1 where it is not.
                            If Not m_mailclient.IsSyncCancelled Then
                                Dim unseenuids As MailBee.ImapMail.UidCollection = CType(m_imap.Search(True, "UNSEEN " & datesearchexpr), MailBee.ImapMail.UidCollection)
                                For Each unseenuid As Integer In unseenuids
                                    Dim unseenrow = localmessages_flags.GetFirstTableRow("uid=" & unseenuid.ToString)
                                    If unseenrow IsNot Nothing Then
                                        If LibSystem.Conv.ToBool(unseenrow.Item("flag_seen"), False) Then
                                            CERPApplication.Instance.ContentDatabase.ExecuteProcedure("cerp_userconf.xupd_mailclient_message_flags", {Me.AccountGUID, unseenuid, 0})
                                        End If
                                    End If

                                    'Abbruch
                                    If m_mailclient.IsSyncCancelled Then
                                        Exit For
                                    End If
                                Next

                                Dim seenuids As MailBee.ImapMail.UidCollection = CType(m_imap.Search(True, "SEEN " & datesearchexpr), MailBee.ImapMail.UidCollection)
                                For Each seenuid As Integer In seenuids
                                    Dim seenrow = localmessages_flags.GetFirstTableRow("uid=" & seenuid.ToString)
                                    If seenrow IsNot Nothing Then
                                        If Not LibSystem.Conv.ToBool(seenrow.Item("flag_seen"), False) Then
                                            CERPApplication.Instance.ContentDatabase.ExecuteProcedure("cerp_userconf.xupd_mailclient_message_flags", {Me.AccountGUID, seenuid, 1})
                                        End If
                                    End If

                                    'Abbruch
                                    If m_mailclient.IsSyncCancelled Then
                                        Exit For
                                    End If
                                Next

                                If Not m_mailclient.IsSyncCancelled Then
                                    Me.UpdateMessages()
                                    m_mailclient.AccountOperationNotify(MailClient.NotifyTypes.AccountFolderMessagesSyncing, Me, foldername_readable, foldershortname_readable)
                                End If
                            End If

                            'Zwischenspeicher Suchdatum ältestes Element festhalten
                            datesearchafter = datesearchbefore

                            ' Each step widens the next window and raises the progress interval,
                            ' since older windows may hold many more messages. Case 5 only ends
                            ' the loop after the last, open-ended pass.
                            Select Case stepmode
                                Case 0
                                    datesearchbefore = datesearchbefore.AddDays(-3)
                                    stepmode = 1
                                    progress_notify_count = 50

                                Case 1
                                    datesearchbefore = datesearchbefore.AddDays(-20)
                                    stepmode = 2
                                    progress_notify_count = 100

                                Case 2
                                    datesearchbefore = datesearchbefore.AddMonths(-3)
                                    stepmode = 3
                                    progress_notify_count = 200

                                Case 3
                                    datesearchbefore = datesearchbefore.AddMonths(-6)
                                    stepmode = 4
                                    progress_notify_count = 500

                                Case 4
                                    datesearchbefore = #1/1/1900#
                                    stepmode = 5
                                    progress_notify_count = 500

                                Case 5
                                    stepmode = 6

                            End Select
                        End Using

                        'Abbruch
                        If m_mailclient.IsSyncCancelled Then
                            Exit Do
                        End If

                    Loop Until stepmode = 6

                Catch ex As System.Exception
                    'Protokollfehler, aber auf den nächsten Ordner weitermachen...
                    'Wahrscheinlich ungültiger Ordner auf dem Server

                    LibSystem.CERPTracing.GetInstance.Trace("MailClientAccount " & AccountGUID & ": Fehler bei Synchronisation der Nachrichten von Ordner '" & foldername_readable & "'. " & ex.Message, LibSystem.CERPTracing.TraceLevels.Warning)
                End Try


                'Änderungen im UI anzeigen
                UpdateMessages()
                ' Runs even when the folder's sync failed, so the UI is reloaded and notified once
                ' per folder.
                m_mailclient.AccountOperationNotify(MailClient.NotifyTypes.AccountFolderMessagesSynced, Me, foldername_readable, foldershortname_readable)

                'Abbruch
                If m_mailclient.IsSyncCancelled Then
                    Exit For
                End If

            Next

        Catch ex As System.Exception
            If Not m_mailclient.SilentOnException Then
                ErrorHandler.ShowError(ex, ErrorHandler.ErrorDisplayModes.Soft, "Bei der Synchronisation eines Postfachs ist ein Fehler aufgetreten. Eventuell wurden nicht alle Ordner oder E-Mails synchronisiert. Führen Sie erneut eine Synchronisation durch.")
            End If

            LibSystem.CERPTracing.GetInstance.Trace("MailClientAccount " & AccountGUID & ": Fehler bei der Synchronisation von Nachrichten.'. " & ex.Message, LibSystem.CERPTracing.TraceLevels.Warning)

            m_lastsyncexception = ex
        Finally
            ' Notifies completion even after an error, and resets m_syncingmessages.
            m_mailclient.AccountOperationNotify(MailClient.NotifyTypes.AccountAllMessagesSynced, Me, "", "")
            m_syncingmessages = False
        End Try

    End Function


    ''' <summary>
    ''' Uses the interactive connection, so opening a message does not wait for a running sync on
    ''' m_imap. The UID is resolved in the current folder, so the caller must have selected the
    ''' folder that contains it. If the first attempt throws, the exception is kept and the same
    ''' steps run once more; a second failure propagates to the caller.
    ''' </summary>
    Public Async Function SelectMessageAsync(ByVal uid As Integer) As Task(Of MailBee.Mime.MailMessage)
        Dim envs As MailBee.ImapMail.EnvelopeCollection
        Dim envelopedownload_exception As System.Exception = Nothing
        Try

            Await IMAP2_ConnectAsync()

            Await m_imap2.ExamineFolderAsync(m_currentfolder_name)
            envs = Await m_imap2.DownloadEnvelopesAsync(uid.ToString(), True, CType(32, MailBee.ImapMail.EnvelopeParts), -2)
            Return envs(0).MessagePreview
        Catch ex As System.Exception
            envelopedownload_exception = ex
        End Try


        ' The retry reconnects if needed before examining the folder again.
        Await IMAP2_ConnectAsync()

        Await m_imap2.ExamineFolderAsync(m_currentfolder_name)
        envs = Await m_imap2.DownloadEnvelopesAsync(uid.ToString(), True, CType(32, MailBee.ImapMail.EnvelopeParts), -2)
        Return envs(0).MessagePreview
    End Function

    ''' <summary>
    ''' The folder is opened with SelectFolderAsync rather than examined, since flags can only be
    ''' changed on a folder opened read-write. The server is updated first and the database only
    ''' afterwards, so a failed server call leaves the local copy unchanged; the message list is
    ''' then reloaded.
    ''' </summary>
    Public Async Function SetMessageFlag(ByVal uid As Integer, ByVal flag As MailBee.ImapMail.SystemMessageFlags, ByVal value As Boolean) As Task


        Await IMAP2_ConnectAsync()

        Await m_imap2.SelectFolderAsync(m_currentfolder_name)

        If value Then
            ' Both branches pass the same numeric flag value and differ only in the numeric action
            ' value; the database gets 1 or 0 from value.
            m_imap2.SetMessageFlags(uid.ToString, True, CType(1, MailBee.ImapMail.SystemMessageFlags), CType(1, MailBee.ImapMail.MessageFlagAction))
            Dim params = {Me.AccountGUID, uid, If(value, 1, 0)}
            CERPApplication.Instance.ContentDatabase.ExecuteProcedure("cerp_userconf.xupd_mailclient_message_flag", params)
            UpdateMessages()
        Else
            m_imap2.SetMessageFlags(uid.ToString, True, CType(1, MailBee.ImapMail.SystemMessageFlags), CType(2, MailBee.ImapMail.MessageFlagAction))
            Dim params = {Me.AccountGUID, uid, If(value, 1, 0)}
            CERPApplication.Instance.ContentDatabase.ExecuteProcedure("cerp_userconf.xupd_mailclient_message_flag", params)
            UpdateMessages()
        End If

    End Function


    ''' <summary>
    ''' Asynchronous form of IMAP_Connect used by the sync methods. Only the connect is awaited; the
    ''' login and timer start then run in order.
    ''' </summary>
    <Diagnostics.DebuggerStepThrough>
    Protected Async Function IMAP_ConnectAsync() As Task
        If Not m_imap.IsConnected Then
            Await m_imap.ConnectAsync(ServerName, ServerPort)
            IMAP_Login()
            m_imap_timer.Interval = 1000
            m_imap_timer.Start()
        End If
    End Function

    ''' <summary>
    ''' Asynchronous form of IMAP2_Connect, used by SelectMessageAsync and SetMessageFlag.
    ''' </summary>
    <Diagnostics.DebuggerStepThrough>
    Protected Async Function IMAP2_ConnectAsync() As Task
        If Not m_imap2.IsConnected Then
            Await m_imap2.ConnectAsync(ServerName, ServerPort)
            IMAP2_Login()
            m_imap2_timer.Interval = 1000
            m_imap2_timer.Start()
        End If
    End Function

    ''' <summary>
    ''' Every second, sends a NOOP when the connection is open and idle, which keeps the session
    ''' alive without cutting into a running command. The Windows Forms timer raises this tick on
    ''' the UI thread.
    ''' </summary>
    Private Async Sub m_imap_timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_imap_timer.Tick
        If m_imap.IsConnected AndAlso m_imap.IsIdle Then
            Await m_imap.NoopAsync()
        End If
    End Sub

    ''' <summary>
    ''' Same keep-alive for m_imap2.
    ''' </summary>
    Private Async Sub m_imap2_timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_imap2_timer.Tick
        If m_imap2.IsConnected AndAlso m_imap2.IsIdle Then
            Await m_imap2.NoopAsync()
        End If
    End Sub

End Class
