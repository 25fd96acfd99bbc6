' Keeps a registry of named SQL database connections and the database objects built from them,
' both keyed by the same string. AddConnection records the server and database names, then Connect
' configures a CERPSqlDatabase from that record. Connect can also poll until the server reports
' Connected, bounded by m_timeout. If connecting fails, the error is traced and the record is
' removed, so a key exists in both lists or in neither. LoadConnectionsFromDatabase clears both
' lists and rebuilds them from rows queried on another database.
Imports System.Windows.Forms

''' <summary>
''' Klasse um mehrere Datenbanken zu stemmen
''' </summary>
Public Class CERPSqlDatabases

#Region "Member"

    Private m_connections As SortedList(Of String, Connection) = New SortedList(Of String, Connection)
    ''' <summary>
    ''' Liste der Datenbanken.
    ''' </summary>
    Private m_databases As System.Collections.Generic.SortedList(Of String, Sql.CERPSqlDatabase) = New SortedList(Of String, Sql.CERPSqlDatabase)

    ''' <summary>
    ''' Milliseconds that Connect waits for a connection when WaitForConnect is set.
    ''' </summary>
    Private m_timeout As Integer = 3000

#End Region

#Region "Properties"


    ''' <summary>
    ''' Liste der Connections
    ''' </summary>
    Public ReadOnly Property Connections() As SortedList(Of String, Connection)
        Get
            Return m_connections
        End Get
    End Property

    ''' <summary>
    ''' Liste der Datenbanken
    ''' </summary>
    Public ReadOnly Property Databases() As SortedList(Of String, Sql.CERPSqlDatabase)
        Get
            Return m_databases
        End Get
    End Property


#End Region

#Region "Funktionen"

    ''' <summary>
    ''' Verbindungseinstellung hinzufügen
    ''' </summary>
    Public Sub AddConnection(ByVal key As String, ByVal servername As String, ByVal databasename As String, Optional ByVal connectionname As String = "", Optional ByVal WaitForConnect As Boolean = False, Optional ByVal db As Sql.CERPSqlDatabase = Nothing, Optional ByVal ExpectedVersion As Version = Nothing)
        ' An empty connection name falls back to the key.
        If connectionname.Length = 0 Then
            connectionname = key
        End If

        Dim cc As New Connection
        cc.ServerName = servername
        cc.DatabaseName = databasename
        cc.ConnectionName = connectionname

        ' The record must be added before Connect, because Connect looks the key up here; a
        ' duplicate key throws outside the Try, so nothing is traced or removed.
        m_connections.Add(key, cc)
        Try
            Dim d = Connect(key, WaitForConnect, db, ExpectedVersion)
            m_databases.Add(key, d)
        Catch ex As Exception
            LibSystem.CERPTracing.GetInstance.Trace("Database: Zur Datenbank '" & key & "' konnte nicht verbunden werden. " & ex.Message, LibSystem.CERPTracing.TraceLevels.Errors, 1, False)
            ' Undoes the record added above, so a failed key leaves no entry behind.
            m_connections.Remove(key)
        End Try


    End Sub

    Public Sub LoadConnectionsFromDatabase(ByVal db As Sql.CERPSqlDatabase, Optional ByVal cmd As String = "exec cerp_userconf.xsel_list_contentdatabases")

        ' The registry is replaced, not merged; rows that fail to connect are traced and skipped,
        ' and the loop goes on.
        m_connections.Clear()
        m_databases.Clear()

        Using dso = db.GetData(cmd, Nothing, "Datenobjekt", Sql.CERPSqlDatabase.ConnectionModes.Standard, False, "", False, False)

            If dso.GetFirstTableSelect("", "").Count > 0 Then

                Dim cld As New WinDatabaseLoadingStatus
                cld.TopMost = True
                cld.Show()
                cld.Refresh()

                For Each row In dso.GetFirstTableSelect("", "")
                    ' WaitForConnect is False here, so no row waits on the timeout loop.
                    AddConnection(row("database_key").ToString, row("server_name").ToString, row("database_name").ToString, row("connection_name").ToString, False, Nothing, Nothing)
                Next

                cld.Close()
            End If
        End Using
    End Sub

    Protected Function Connect(ByVal key As String, Optional ByVal WaitForConnect As Boolean = False, Optional ByVal db As Sql.CERPSqlDatabase = Nothing, Optional ByVal expectedVersion As Version = Nothing) As Sql.CERPSqlDatabase
        If m_connections.ContainsKey(key) Then
            ' A passed-in database object is reused and configured in place; otherwise a new one
            ' is made.
            If db Is Nothing Then db = New Sql.CERPSqlDatabase
            db.ServerName = m_connections(key).ServerName
            db.DatabaseName = m_connections(key).DatabaseName
            ' Without an expected version, version conflicts are ignored; otherwise only Major,
            ' Minor and Revision are copied, not Build.
            If expectedVersion Is Nothing Then
                db.IgnoreVersionConflict = True
            Else
                db.ExpectedVersion_Major = expectedVersion.Major
                db.ExpectedVersion_Minor = expectedVersion.Minor
                db.ExpectedVersion_Revision = expectedVersion.Revision
            End If

            db.DatabaseIsIntegratedSecurity = True

            If WaitForConnect Then
                'Warten bis Status Connected
                Dim start_time As Date = Date.Now
                Dim time_diff As TimeSpan
                ' DoEvents keeps the UI responsive while polling. With m_timeout 3000, a server
                ' that connects at 1200 ms ends the loop early; one that never connects ends it
                ' just after 3000 ms and leads to the exception below.
                Do
                    System.Windows.Forms.Application.DoEvents()
                    time_diff = (Date.Now - start_time)
                Loop Until time_diff.TotalMilliseconds > m_timeout Or db.ServerStatus = LibDatabase.Sql.CERPSqlDatabase.ServerState.Connected

                If db.ServerStatus <> LibDatabase.Sql.CERPSqlDatabase.ServerState.Connected Then
                    Throw New InvalidOperationException("Mit der Datenbank '" & db.DatabaseName & "' auf Server '" & db.ServerName & "' konnte keine Verbindung hergestellt werden (Timeout).")
                End If

            End If

            Return db
        Else
            ' Through AddConnection this cannot occur, since the key is always registered first.
            Throw New KeyNotFoundException("Die angegebene Datenbankverbindung '" & key & "' wurde nicht registriert.")
        End If
    End Function

#End Region

#Region "Hilfsklassen"

    ''' <summary>
    ''' Plain holder for the names that Connect copies onto a database object.
    ''' </summary>
    Public Class Connection
        ''' <summary>
        ''' Name der Verbindung
        ''' </summary>
        Public Property ConnectionName() As String

        ''' <summary>
        ''' Servername
        ''' </summary>
        Public Property ServerName() As String

        ''' <summary>
        ''' Databasename
        ''' </summary>
        Public Property DatabaseName() As String
    End Class


#End Region
End Class
