''' <summary>
''' Klasse ermöglicht zentrale Verwaltung von einer oder mehreren Datenbankverbindungen zu externen Datenbanken.
''' </summary>
Public Class CERPSqlExternalDatabaseConnections

    Public Class Connection
        Public Property ConnectionName As String
        Public Property ServerName As String
        Public Property DatabaseName As String
    End Class

    ''' <summary>
    ''' Entries are keyed by the caller's key, and AddConnection keeps one only when its database
    ''' connected, so this list stays in step with m_databases.
    ''' </summary>
    Private m_connections As New SortedList(Of String, Connection)
    Private m_databases As New SortedList(Of String, Sql.CERPSqlDatabase)
    ''' <summary>
    ''' Milliseconds that Connect waits for the server to report Connected before it gives up.
    ''' </summary>
    Private m_timeout As Integer = 3000

    Public ReadOnly Property Connections As SortedList(Of String, Connection)
        Get
            Return Me.m_connections
        End Get
    End Property

    Public ReadOnly Property Databases As SortedList(Of String, Sql.CERPSqlDatabase)
        Get
            Return Me.m_databases
        End Get
    End Property

    Public Sub AddConnection(ByVal key As String, servername As String, databasename As String, Optional connectionname As String = "")
        ' An empty connection name falls back to the key.
        If connectionname.Length = 0 Then connectionname = key

        Dim conn As New Connection
        conn.ServerName = servername
        conn.DatabaseName = databasename
        conn.ConnectionName = connectionname

        ' Registered before connecting because Connect looks the server and database up by key. A
        ' duplicate key throws here, outside the Try.
        Me.m_connections.Add(key, conn)

        Try
            Dim db As Sql.CERPSqlDatabase = Me.Connect(key)
            Me.m_databases.Add(key, db)
        Catch ex As Exception
            LibSystem.CERPTracing.GetInstance.Trace("Database: Zur externen Datenbank '" & key & "' konnte nicht verbunden werden. " & ex.Message, LibSystem.CERPTracing.TraceLevels.Warning, 1, False)
            ' On any connection failure the warning is traced and the entry removed, so a failed
            ' database is kept in neither list.
            Me.m_connections.Remove(key)
        End Try

    End Sub

    Public Sub LoadConnectionsFromDatabase(db As Sql.CERPSqlDatabase, Optional cmd As String = "exec cerp_userconf.xsel_externaldatabaseconnections")

        ' Both lists are cleared, so the loaded rows replace earlier registrations instead of
        ' adding to them.
        Me.m_connections.Clear()
        Me.m_databases.Clear()

        Using dataobj As Sql.CERPSqlDataObject = db.GetData(cmd, Nothing, "Datenobjekt", Sql.CERPSqlDatabase.ConnectionModes.Standard, False, "", False, False)
            If dataobj.GetFirstTableSelect("", "").Count > 0 Then
                ' The status window appears only when rows exist. It is topmost and refreshed so
                ' it paints before the blocking connection attempts.
                Dim loadingDialog As New WinDatabaseLoadingStatus
                loadingDialog.TopMost = True
                loadingDialog.Show()
                loadingDialog.Refresh()

                For Each row As DataRow In dataobj.GetFirstTableSelect("", "")
                    ' Each unreachable database is logged and skipped inside AddConnection without
                    ' stopping the remaining rows.
                    Me.AddConnection(row("database_key").ToString, row("server_name").ToString, row("database_name").ToString, row("connection_name").ToString)
                Next
                loadingDialog.Close()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Throws KeyNotFoundException for an unregistered key and InvalidOperationException when the
    ''' server is not Connected within m_timeout.
    ''' </summary>
    Protected Function Connect(key As String) As Sql.CERPSqlDatabase
        If Me.m_connections.ContainsKey(key) Then
            Dim db As New Sql.CERPSqlDatabase

            db.ServerName = Me.m_connections.Item(key).ServerName
            db.DatabaseName = Me.m_connections.Item(key).DatabaseName
            ' Every external connection uses integrated security and ignores version conflicts.
            db.IgnoreVersionConflict = True
            db.DatabaseIsIntegratedSecurity = True


            Dim start As DateTime = DateTime.Now
            Dim diff As TimeSpan

            ' Polls the server status while pumping window messages. With the default 3000, the
            ' loop stops once more than 3000 ms have passed.
            Do
                Application.DoEvents()
                diff = DateTime.Now - start
            Loop Until diff.TotalMilliseconds > Me.m_timeout Or db.ServerStatus = Sql.CERPSqlDatabase.ServerState.Connected

            ' The status is checked again because the loop may have ended on timeout rather than
            ' on connection.
            If (db.ServerStatus <> Sql.CERPSqlDatabase.ServerState.Connected) Then
                Throw New InvalidOperationException("Mit der Datenbank '" & db.DatabaseName & "' auf Server '" & db.ServerName & "' konnte keine Verbindung hergestellt werden (Timeout).")
            End If

            Return db
        Else
            Throw New KeyNotFoundException("Die angegebene Datenbankverbindung '" & key & "' wurde nicht registriert.")
        End If
    End Function

End Class
