' Lets the user pick a SQL Server instance and a database on it, checks that database, and records
' the choice in the registry. Server names come from five most-recently-used registry values.
' Leaving the server box after entering it, or picking an entry from its list, loads that server's
' database names using integrated security. Each database selection restarts a 400 ms timer; its
' tick connects through ApplicationDatabase, classifies the database by status, stored type
' setting and version, and sets m_valid and the description controls. OK moves the chosen server
' to the front of the recently-used values and stores the database name, while Server, Database
' and DatabaseType hold the result.
Imports Quavitix.CERP.LibApplication
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem
Imports Janus.Windows
Imports System.Data.SqlClient

Public Class WinDatabaseConnect

    ''' <summary>
    ''' Server is copied from the server box in UpdateDatabases, and Database is cleared there and
    ''' set again by each timer check; DatabaseType is assigned only for the two recognised database
    ''' types, so otherwise it keeps its earlier value.
    ''' </summary>
    Public Property Server As String = ""
    Public Property Database As String = ""
    Public Property DatabaseType As ApplicationDatabase.DatabaseTypes

    ''' <summary>
    ''' Set when the server box gains focus and cleared by UpdateDatabases, so losing focus reloads
    ''' the list only if focus entered the box since the last reload.
    ''' </summary>
    Private m_waitforserver As Boolean = False
    ''' <summary>
    ''' Result of the last timer check; another timer's tick copies it to the OK button.
    ''' </summary>
    Private m_valid As Boolean = False
    ''' <summary>
    ''' Ensures the last-used database is looked up in the registry only on the first list load, not
    ''' on every server change.
    ''' </summary>
    Private m_registrydb As Boolean = False
    ''' <summary>
    ''' Delays the check after a database selection, so quick scrolling through the list triggers
    ''' only one connection attempt.
    ''' </summary>
    Private WithEvents m_timer As New Timer()

    Protected Overrides Sub OnShown(e As System.EventArgs)

        ' DoEvents lets the form paint before the registry reads and before the focus changes that
        ' follow.
        MyBase.OnShown(e)

        cmbServer.Focus()

        My.Application.DoEvents()

        Cursor = Cursors.WaitCursor

        AddServerMRU("ServerName")
        AddServerMRU("ServerName1")
        AddServerMRU("ServerName2")
        AddServerMRU("ServerName3")
        AddServerMRU("ServerName4")

        ' Last selected server
        Dim servername As String = CERPRegistry.GetValue("database", "servername", "", CERPRegistry.Hives.CurrentUser).ToString

        If servername.Trim.Length > 0 Then
            cmbServer.Text = servername
            cmbDatabase.Focus()
        End If

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Sucht auf der in instance angegebenen Instanz von SQL nach Datenbanken
    ''' </summary>
    Private Function GetDatabaseNames(ByVal instance As String) As List(Of String)

        Dim ret As New List(Of String)

        ' The one-second timeout keeps the dialog from hanging long on an unreachable instance
        ' name.
        Dim connectionstring As String = "Data Source=" & instance & ";Integrated Security=True;Connection Timeout=1"

        ' Queries only when the instance name is not blank, otherwise it returns an empty list.
        If Not String.IsNullOrWhiteSpace(connectionstring) And instance.Trim.Length <> 0 Then
            Try

                Using conn As New SqlConnection(connectionstring)
                    conn.Open()

                    Using command As New SqlCommand
                        command.Connection = conn
                        command.CommandType = CommandType.Text
                        command.CommandText = "SELECT name FROM master.sys.databases"
                        Using reader As SqlDataReader = command.ExecuteReader()
                            While reader.Read
                                ret.Add(reader.GetString(0))
                            End While
                        End Using
                    End Using
                End Using

            Catch ex As Exception
                ' On failure the database list is emptied and the description controls are hidden;
                ' they are shown again only after a timer check completes.
                ErrorHandler.ShowError(ex, ErrorHandler.ErrorDisplayModes.MessageBox, "Der angegebene Server konnte nicht durchsucht werden.", "Fehler", True)

                cmbDatabase.Items.Clear()
                lblDatabaseDescription.Hide()
                lblDatabaseTitle.Hide()
                picDatabaseDescription.Hide()
                lblDatabaseVersion.Hide()
            End Try
        End If

        Return ret

    End Function

    Private Sub cmbServer_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbServer.LostFocus
        If m_waitforserver Then
            UpdateDatabases()
        End If
    End Sub


    ''' <summary>
    ''' Resets the previous result and disables OK before refilling, so a database picked on the old
    ''' server can't be confirmed against the new one.
    ''' </summary>
    Private Sub UpdateDatabases()
        Me.Server = cmbServer.Text
        m_waitforserver = False
        m_timer.Stop()
        m_valid = False
        Database = ""
        cmdOk.Enabled = False

        Cursor = Cursors.WaitCursor

        ' Aktualisierung der DBs
        cmbDatabase.Items.Clear()
        Dim dblist As List(Of String) = GetDatabaseNames(cmbServer.Text)
        For Each db As String In dblist
            cmbDatabase.Items.Add(db)
        Next

        ' Preselects the first database as a default when the server returned any.
        If cmbDatabase.Items.Count > 0 Then cmbDatabase.SelectedIndex = 0

        ' Runs once per dialog: the stored database name is applied only on the first load, so
        ' later server changes keep the default first entry.
        If Not m_registrydb Then

            Dim lastdatabaseusedforthisserver As String = CERPRegistry.GetValue("database", "databasename", "", CERPRegistry.Hives.CurrentUser).ToString

            If lastdatabaseusedforthisserver.Trim.Length > 0 Then
                cmbDatabase.SelectedValue = lastdatabaseusedforthisserver
            End If

            m_registrydb = True

        End If

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Adds a recently-used server only when its registry value is non-empty, so blank slots don't
    ''' appear as empty list entries.
    ''' </summary>
    Private Overloads Sub AddServerMRU(ByVal key As String)
        If Conv.ToStringLT(CERPRegistry.GetValue("database", key, ""), "").Length > 0 Then
            cmbServer.Items.Add(CERPRegistry.GetValue("database", key, ""))
        End If
    End Sub

    Private Sub cmbServer_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbServer.GotFocus
        m_waitforserver = True
    End Sub

    Private Sub cmbDatabase_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDatabase.SelectedValueChanged
        If cmbDatabase.SelectedValue Is Nothing Then
            Exit Sub
        End If

        ' Stopping before starting restarts the 400 ms wait on every change, so the check runs 400
        ' ms after the last selection.
        m_timer.Stop()
        m_timer.Interval = 400
        m_timer.Start()

    End Sub

    Private Sub m_updatetimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_updatetimer.Tick
        ' Keeps the OK button in step with the result of the most recent check.
        cmdOk.Enabled = m_valid
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' Keys 1 to 5 keep the stored order; the chosen server is added below as key 0 so it sorts
        ' first.
        Dim servernames As New SortedList(Of Integer, String)
        servernames.Add(1, Conv.ToStringLT(CERPRegistry.GetValue("database", "ServerName", ""), ""))
        servernames.Add(2, Conv.ToStringLT(CERPRegistry.GetValue("database", "ServerName1", ""), ""))
        servernames.Add(3, Conv.ToStringLT(CERPRegistry.GetValue("database", "ServerName2", ""), ""))
        servernames.Add(4, Conv.ToStringLT(CERPRegistry.GetValue("database", "ServerName3", ""), ""))
        servernames.Add(5, Conv.ToStringLT(CERPRegistry.GetValue("database", "ServerName4", ""), ""))

        ' Removes an earlier copy of the chosen server. Example: stored A,B,C,D,E and Server C
        ' gives C,A,B,D,E. If Server isn't stored, the list has six entries and the oldest one, E,
        ' is dropped when only indices 0 to 4 are written. Exit For leaves right after the
        ' removal, before the enumeration continues.
        For Each key As Integer In servernames.Keys
            If Conv.ToStringLT(servernames(key), "") = Conv.ToStringLT(Server, "") Then
                servernames.Remove(key)
                Exit For
            End If
        Next

        servernames.Add(0, Server)

        CERPRegistry.SetValue("Database", "ServerName", servernames.Values(0))
        CERPRegistry.SetValue("Database", "ServerName1", servernames.Values(1))
        CERPRegistry.SetValue("Database", "ServerName2", servernames.Values(2))
        CERPRegistry.SetValue("Database", "ServerName3", servernames.Values(3))
        CERPRegistry.SetValue("Database", "ServerName4", servernames.Values(4))
        CERPRegistry.SetValue("Database", "DatabaseName", Database)

    End Sub


    Private Sub WinDatabaseConnect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub m_timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_timer.Tick

        ' Stops the timer first so a single selection causes exactly one check.
        m_timer.Stop()
        Cursor = Cursors.WaitCursor

        Using db As New ApplicationDatabase
            db.ServerName = Server

            db.DatabaseName = cmbDatabase.SelectedValue.ToString

            db.DatabaseIsIntegratedSecurity = True

            ' Expected version parts come from resources and fall back to 0 when a value isn't an
            ' integer.
            db.ExpectedVersion_Major = Conv.ToInteger(My.Resources.DatabaseVersionExpectedMajor, 0)
            db.ExpectedVersion_Minor = Conv.ToInteger(My.Resources.DatabaseVersionExpectedMinor, 0)
            db.ExpectedVersion_Revision = Conv.ToInteger(My.Resources.DatabaseVersionExpectedRevision, 0)

            Dim counter As Integer = 0

            ' Polls every 100 ms while the server is still being checked, with DoEvents keeping
            ' the UI responsive; after 41 polls, about 4.1 seconds, it gives up and the
            ' still-checking state below counts as a failure.
            Do While db.ServerStatus = CERPSqlDatabase.ServerState.CheckingServer
                Threading.Thread.Sleep(100)
                My.Application.DoEvents()

                counter += 1
                If counter > 40 Then
                    Exit Do
                End If

            Loop

            Cursor = Cursors.Default
            ' Still checking, insufficient privilege, failed login and a busy server all mean no
            ' usable connection, so the database stays invalid.
            If db.ServerStatus = CERPSqlDatabase.ServerState.CheckingServer Or
               db.ServerStatus = CERPSqlDatabase.ServerState.ConnectionFailedInsufficientPrivilege Or
               db.ServerStatus = CERPSqlDatabase.ServerState.LoginFailed Or
               db.ServerStatus = CERPSqlDatabase.ServerState.ServerBusy Then
                Database = cmbDatabase.SelectedValue.ToString
                m_valid = False
                lblDatabaseVersion.Text = "Version " & db.DatabaseVersion
                lblDatabaseDescription.Text = "Keine Verbindung zu dieser Datenbank möglich"
                lblDatabaseTitle.Text = Database
                picDatabaseDescription.Image = My.Resources.png_32_database_error
            Else
                ' The database type comes from the stored setting value; a missing value becomes
                ' an empty string and falls into Case Else.
                Dim databasetype As String = Conv.ToString(db.GetSettingValue("system.databasetype", Nothing, CERPSqlDatabase.ConnectionModes.PreferSharedConnection), "")
                Select Case databasetype

                    Case "dispocalc_content"
                        Database = cmbDatabase.SelectedValue.ToString
                        DatabaseType = ApplicationDatabase.DatabaseTypes.Content_Database
                        ' A known type is accepted only if the version check passes and no upgrade
                        ' is required.
                        If Not db.DatabaseVersionValid OrElse db.ServerStatus = ApplicationDatabase.ServerState.UpgradeRequired Then
                            m_valid = False
                            lblDatabaseVersion.Text = "Version " & db.DatabaseVersion
                            lblDatabaseDescription.Text = "DispoCalc Inhaltsdatenbank (Mandant) - ungültige Version"
                            lblDatabaseTitle.Text = Database
                            picDatabaseDescription.Image = My.Resources.png_32_database_error
                        Else
                            m_valid = True
                            lblDatabaseVersion.Text = "Version " & db.DatabaseVersion
                            lblDatabaseDescription.Text = "DispoCalc Inhaltsdatenbank (Mandant)"
                            lblDatabaseTitle.Text = Database
                            picDatabaseDescription.Image = My.Resources.png_32_database
                        End If

                    Case "dispocalc_master"
                        Database = cmbDatabase.SelectedValue.ToString
                        DatabaseType = ApplicationDatabase.DatabaseTypes.Topology_Database
                        If Not db.DatabaseVersionValid OrElse db.ServerStatus = ApplicationDatabase.ServerState.UpgradeRequired Then
                            m_valid = False
                            lblDatabaseVersion.Text = "Version " & db.DatabaseVersion
                            lblDatabaseDescription.Text = "DispoCalc Topologie-Datenbank (Master) - ungültige Version"
                            lblDatabaseTitle.Text = Database
                            picDatabaseDescription.Image = My.Resources.png_32_database_error
                        Else
                            m_valid = True
                            lblDatabaseVersion.Text = "Version " & db.DatabaseVersion
                            lblDatabaseDescription.Text = "DispoCalc Topologie-Datenbank (Master)"
                            lblDatabaseTitle.Text = Database
                            picDatabaseDescription.Image = My.Resources.png_32_database_schema
                        End If

                    Case Else
                        Database = cmbDatabase.SelectedValue.ToString
                        m_valid = False
                        lblDatabaseVersion.Text = "Version " & db.DatabaseVersion
                        lblDatabaseDescription.Text = "Unbekannter Datenbanktyp"
                        lblDatabaseTitle.Text = Database
                        picDatabaseDescription.Image = My.Resources.png_32_database_error
                End Select

            End If


            ' Shows the description controls on every path, including after an earlier failed
            ' server scan hid them.
            lblDatabaseDescription.Show()
            lblDatabaseTitle.Show()
            picDatabaseDescription.Show()
            lblDatabaseVersion.Show()

        End Using
    End Sub


    Private Sub cmbServer_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbServer.KeyDown
        ' F4 opens the list, and marking the key handled keeps it from being processed further.
        If e.KeyCode = Keys.F4 Then
            cmbServer.DroppedDown = True
            e.Handled = True
        End If
    End Sub

    Private Sub cmbDatabase_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbDatabase.KeyDown
        If e.KeyCode = Keys.F4 Then
            cmbDatabase.DroppedDown = True
            e.Handled = True
        End If
    End Sub

    Private Sub cmbServer_SelectedItemChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbServer.SelectedItemChanged
        ' Choosing a server from the list reloads its databases right away, without waiting for
        ' the box to lose focus.
        UpdateDatabases()

    End Sub
End Class
