Option Explicit On
Imports Quavitix.CERP.LibSystem
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports System.Threading
Imports System.ComponentModel
Imports System.Runtime.CompilerServices

Namespace Sql
''' <summary>
''' Holds the connection settings for one SQL Server database, builds two connection strings from
''' them, and runs a BackgroundWorker that probes the server about once a second and publishes the
''' result as a ServerState. Query helpers further down use CERPSqlDataObject, SharedConnection or
''' plain SqlConnection objects, and CheckConnectionModes compares the published state with the
''' caller's ConnectionModes flags. Each time the state moves into Connected, the worker reloads the
''' admin flag and the preloaded settings and raises the resource events.
''' </summary>
<ClassVersion("CERP Database Interface Component Class (DICC)", 3, 1, 5, "", "", "")>
Public Class CERPSqlDatabase
    Implements IDisposable

#Region " ---------------- Class attributes ---------------------------------------------------"

    ''' <summary>
    ''' Starts empty. The server check loop neither probes nor publishes while this or the server
    ''' name is empty, so a new instance stays in Starting until both are assigned.
    ''' </summary>
    Private m_DatabaseName As String = ""
    Private m_Servername As String = ""
    ''' <summary>
    ''' When set, the server check loop reports Connected on every pass. It opens no probe
    ''' connection and reads no database version.
    ''' </summary>
    Private m_AssumeAlwaysOn As Boolean
    Private m_CollectStatistics As Boolean
    ''' <summary>
    ''' Number of seconds written as Connection Timeout into both connection strings. RunAdminQuery
    ''' raises it to 60 for one admin statement and then restores it.
    ''' </summary>
    Private m_DatabaseConnectionTimeOut As Integer = 5
    Private m_DatabaseMaxPoolSize As Integer = 50

    Private m_isadmin As Boolean = False

    ''' <summary>
    ''' Written by the worker thread and by the DatabaseName setter; read by CheckConnectionModes
    ''' and the query helpers. The worker compares its own local state with this field. Resetting
    ''' the field to Starting therefore makes the next successful probe count as a new transition
    ''' into Connected.
    ''' </summary>
    Protected m_CurrentStatus As ServerState = ServerState.Starting
    Protected m_CurrentStatusInfo As String = ""
    ''' <summary>
    ''' Updated just before m_CurrentStatus on every published change. The worker reads it to tell a
    ''' fresh transition into Connected from a repeated one.
    ''' </summary>
    Protected m_PreviousStatus As ServerState = ServerState.Unknown
    ''' <summary>
    ''' Connection string for ordinary work, with DatabaseName as initial catalog.
    ''' BuildConnectionString rebuilds it whenever a connection property changes. The
    ''' ConnectionString setter can overwrite it directly, but only until the next rebuild.
    ''' </summary>
    Private m_ConnectionString As String = ""
    ''' <summary>
    ''' Probe string used only by the server check loop. It opens tempdb, so the server can be
    ''' reached even when the configured database is missing. The loop then switches to the
    ''' configured database with a use statement.
    ''' </summary>
    Private m_ConnectionStringCheck As String = ""
    ''' <summary>
    ''' Read by the worker on each pass. While it is true the reported state is Client_Offline and
    ''' no probe connection is opened.
    ''' </summary>
    Private m_IsOffline As Boolean = False
    Private m_EnableNotify As Boolean = False

    Private m_selectcommandtext As String
    Private m_tablemappings() As String

    Private m_ThreadRequestRunning As Boolean
    Private m_IntegratedSecurity As Boolean = True

    ''' <summary>
    ''' Running total changed by ChangeConnectionCounterOld and reported through
    ''' ConnectionCountChanged together with the command text.
    ''' </summary>
    Private m_ConnectionCounter As Integer
    ''' <summary>
    ''' These procedure names live in protected fields, so a derived class can point the nav tree
    ''' query and the schema rights checks at other procedures.
    ''' </summary>
    Protected m_proc_getnavtree As String = "cerpdb_public.getnavtree"
    Protected m_proc_checkschemarights As String = "publicaccess.database_checkschemarights"
    Private m_databaseuser As String
    Private m_databasepassword As String
    ''' <summary>
    ''' Running total changed by ChangeDataObjectCounterOld and exposed as StatObjectDataCounter.
    ''' </summary>
    Private m_DataObjectCounter As Integer


    ' Globales Instanzenobjekt
    Private Shared m_Instance As CERPSqlDatabase = Nothing

    '++++++ 18.11.2008: Fehlerbehandlung zusammengefasst, wenn Datenbank ungültig ist.
    Private m_FirstValidConnection As Boolean = False

    'Wenn diese Eigenschaft auf true gesetzt wird, wird die Datenbank-Versionsprüfung ausgelassen.
    Private m_IgnoreVersionConflict As Boolean = False
    ''' <summary>
    ''' Copied into the DataSet of each object created by the GetData and GetDataValue helpers,
    ''' before its query is added. A change therefore affects objects created afterwards, not ones
    ''' already returned.
    ''' </summary>
    Protected m_enforceConstraints As Boolean = True

    Private m_ServerCheckThreadCancelled As Boolean = False

    ''' <summary>
    ''' Minimum number of seconds between two version queries in CheckDatabaseVersionState. Between
    ''' queries the cached version numbers are only reinterpreted, with no round trip to the server.
    ''' </summary>
    Private m_dbversion_checkinterval As Integer = 15

    ''' <summary>
    ''' Started from the constructor and cancelled in Dispose. Its DoWork handler is the server
    ''' check loop.
    ''' </summary>
    Private WithEvents ServerCheck As New BackgroundWorker
    ''' <summary>
    ''' Filled by PreloadSettings with lowercased keys. PreloadSettings and GetSettingValue both
    ''' lock on this list instance while they use it. The class never assigns a new list; it only
    ''' clears and refills this one.
    ''' </summary>
    Private m_PreloadedSettings As New SortedList(Of String, Object)
#End Region


#Region " ---------------- Database properties -------------------------------------------------"

    Property DatabaseName() As String
        Get
            Return (m_DatabaseName)
        End Get
        Set(ByVal Value As String)
            ' Resetting the status makes CheckConnectionModes reject Standard-mode calls with
            ' error 11500 until the worker confirms the new database. It also turns that
            ' confirmation into a fresh transition into Connected, so rights and preloaded
            ' settings are reloaded for the new database.
            m_DatabaseName = Value
            'Reconnect
            m_CurrentStatus = ServerState.Starting
            BuildConnectionString(BuildConnectionStringModes.BuildBecausePropertyChanged)
        End Set
    End Property
    ReadOnly Property DatabaseFullname() As String
        Get
            ' Example: server srv\inst and database erp give "srv\inst::erp". An empty part is
            ' replaced by a German placeholder text, so trace lines stay readable before
            ' configuration.
            Return If(Me.ServerName = "", "<Keine Instanz>", Me.ServerName) & "::" & If(Me.DatabaseName = "", "<Keine Datenbank>", Me.DatabaseName)
        End Get
    End Property

    ReadOnly Property DatabaseVersion() As String
        Get
            ' Built from the numbers last read by CheckDatabaseVersionState. Before the first
            ' successful read this gives "0.0.0", because the fields start at 0.
            Return Me.DatabaseVersionMajor & "." & Me.DatabaseVersionMinor & "." & Me.DatabaseVersionRevision
        End Get
    End Property

    ReadOnly Property DatabaseVersionMajor() As Integer
        Get
            Return Me.m_dbversionMajor
        End Get
    End Property

    ReadOnly Property DatabaseVersionMinor() As Integer
        Get
            Return Me.m_dbversionMinor
        End Get
    End Property

    ReadOnly Property DatabaseVersionRevision() As Integer
        Get
            Return Me.m_dbversionRevision
        End Get
    End Property

    ''' <summary>
    ''' The expected numbers start at 0, and InterpretDatabaseVersion compares them with the
    ''' database version. Set them before the worker reaches Connected: with expected 0.0.0 and a
    ''' database at 3.1.5, the major test 0 &lt; 3 gives ApplicationVersionLowerVersion, which
    ''' becomes Client_VersionConflict.
    ''' </summary>
    Property ExpectedVersion_Major() As Integer
        Get
            Return Me.m_expDbversionMajor
        End Get
        Set(val As Integer)
            Me.m_expDbversionMajor = val
        End Set
    End Property

    Property ExpectedVersion_Minor() As Integer
        Get
            Return Me.m_expDbversionMinor
        End Get
        Set(val As Integer)
            Me.m_expDbversionMinor = val
        End Set
    End Property

    Property ExpectedVersion_Revision() As Integer
        Get
            Return Me.m_expDbversionRevision
        End Get
        Set(val As Integer)
            Me.m_expDbversionRevision = val
        End Set
    End Property

    ''' <summary>
    ''' False until the first successful version query, and false again after the first failed one.
    ''' While it is false, InterpretDatabaseVersion returns Unknown and the worker publishes
    ''' Client_VersionUnknown.
    ''' </summary>
    ReadOnly Property DatabaseVersionValid() As Boolean
        Get
            Return Me.m_dbversionValid
        End Get
    End Property


    ''' <summary>
    ''' Interval in seconds, compared with the seconds since the last version query attempt. With
    ''' 15, a call 10 seconds after the last attempt reuses the cached numbers.
    ''' </summary>
    Property DatabaseVersionCheckInterval() As Integer
        Get
            Return Me.m_dbversion_checkinterval
        End Get
        Set(ByVal value As Integer)
            Me.m_dbversion_checkinterval = value
        End Set
    End Property

    ''' <summary>
    ''' Refreshed by the worker from GetRights_IsAdmin on each transition into Connected. It is
    ''' false before the first connection and whenever the rights query fails.
    ''' </summary>
    ReadOnly Property IsAdmin() As Boolean
        Get
            Return m_isadmin
        End Get
    End Property

    Property DatabaseIsIntegratedSecurity() As Boolean
        Get
            Return m_IntegratedSecurity
        End Get
        Set(ByVal value As Boolean)
            m_IntegratedSecurity = value
            ' Each connection property setter rebuilds both connection strings and writes one
            ' trace line. Setting several properties in a row therefore gives one rebuild per
            ' property; only the last pair of strings stays in use.
            BuildConnectionString(BuildConnectionStringModes.BuildBecausePropertyChanged)
        End Set
    End Property

    Property DatabaseUser() As String
        Get
            Return m_databaseuser
        End Get
        Set(ByVal value As String)
            m_databaseuser = value
            ' Visual Basic string comparison treats Nothing like "". Both an empty value and
            ' Nothing therefore become "none" before the strings are rebuilt.
            If (m_databaseuser = "") Then
                m_databaseuser = "none"
            End If
            BuildConnectionString(BuildConnectionStringModes.BuildBecausePropertyChanged)
        End Set
    End Property

    Property DatabasePassword() As String
        Get
            Return m_databasepassword
        End Get
        Set(ByVal value As String)
            m_databasepassword = value
            BuildConnectionString(BuildConnectionStringModes.BuildBecausePropertyChanged)
        End Set
    End Property

    Property ServerName() As String
        Get
            Return (m_Servername)
        End Get
        Set(ByVal Value As String)
            m_Servername = Value
            'Eigenschaft wurde geändert, daher muss ein neuer Connection String erstellt werden
            BuildConnectionString(BuildConnectionStringModes.BuildBecausePropertyChanged)
        End Set
    End Property

    Property ConnectionTimeOut() As Integer
        Get
            Return (m_DatabaseConnectionTimeOut)
        End Get
        Set(ByVal value As Integer)
            m_DatabaseConnectionTimeOut = value
            BuildConnectionString(BuildConnectionStringModes.BuildBecausePropertyChanged)
        End Set
    End Property

    Property MaxPoolSize() As Integer
        Get
            Return (m_DatabaseMaxPoolSize)
        End Get
        Set(ByVal value As Integer)
            m_DatabaseMaxPoolSize = value
            BuildConnectionString(BuildConnectionStringModes.BuildBecausePropertyChanged)
        End Set
    End Property

    Property AssumeAlwaysOn() As Boolean
        Get
            Return (m_AssumeAlwaysOn)
        End Get
        Set(ByVal Value As Boolean)
            m_AssumeAlwaysOn = Value
        End Set
    End Property

    Property CollectStatistics() As Boolean
        Get
            Return (m_CollectStatistics)
        End Get
        Set(ByVal Value As Boolean)
            m_CollectStatistics = Value
        End Set
    End Property

    Property EnableNotify() As Boolean
        Get
            Return (m_EnableNotify)
        End Get
        Set(ByVal Value As Boolean)
            m_EnableNotify = Value
        End Set
    End Property

    ReadOnly Property ThreadRequestRunning() As Boolean
        Get
            Return (m_ThreadRequestRunning)
        End Get
    End Property

#Region "----- Query readonly counters (statistic) -----"

    ReadOnly Property StatObjectDataCounter() As Integer
        Get
            Return (m_DataObjectCounter)
        End Get
    End Property
#End Region

#Region "----- Database activity monitor (to be called by objects representing the database) -----"
    ''' <summary>
    ''' Lives as long as this object and is disposed in Dispose. OpenConnection, GetDataReader and
    ''' the own-connection ExecuteScalarCommand raise its activity counter by one each time they
    ''' open a connection.
    ''' </summary>
    Dim mDatabaseMonitor As New CERPSqlDatabaseMonitor

    ReadOnly Property DatabaseMonitor() As CERPSqlDatabaseMonitor
        Get
            Return Me.mDatabaseMonitor
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Returns the live list, not a copy. PreloadSettings and GetSettingValue lock on this same
    ''' instance, so code that walks it while the worker reloads has to take that lock too.
    ''' </summary>
    ReadOnly Property PreloadedSettings() As SortedList(Of String, Object)
        Get
            Return m_PreloadedSettings
        End Get
    End Property

    ReadOnly Property Version() As String
        Get
            ' SqlDataSourceEnumerator asks the local network for SQL Server instances and returns
            ' one row per instance that answers. This runs again on every read of the property;
            ' the result is not cached.
            Dim data1Table As DataTable = SqlDataSourceEnumerator.Instance.GetDataSources()

            If data1Table.Rows.Count = 0 Then
                Return "Es wurde kein Server im lokalen Netzwerk gefunden." & vbNewLine & "Prüfen Sie, ob der Microsoft SQL-Browser Dienst aktiviert ist."
            Else
                For Each ddr As DataRow In data1Table.Rows
                    ' The comparison ignores case. It compares the enumerator's ServerName column
                    ' with the whole configured server name, including any instance part.
                    If ddr("ServerName").ToString().ToLower() = m_Servername.ToLower() Then
                        ' A DBNull version column is shown as "?".
                        Return "Der verwendete SQL-Server '" & CType(ddr("ServerName"), String) & "' " & "hat die Version: " & CType(IIf(IsDBNull(ddr("Version")), "?", ddr("Version")), String)
                    End If
                Next
                Return "Es sind keine Versionsinformationen für den Server '" & m_Servername & "' verfügbar."
            End If
        End Get
    End Property

#End Region

#Region " ---------------- Events --------------------------------------------------------------"

    Public Event SQLBytesReceivedChanged(ByVal bytes As Integer)
    Public Event ConnectionCountChanged(ByVal connectioncounter As Integer, ByVal selectcommandtext As String)
    ''' <summary>
    ''' Raised from the worker thread, and only when the published state changes. Handlers run on
    ''' that background thread, not on a UI thread.
    ''' </summary>
    Public Event ConnectionStatus(ByVal ServerState As ServerState)
    ''' <summary>
    ''' Raised directly before LoadResourcesOnConnectFinished on the worker thread, after IsAdmin
    ''' and the preloaded settings have been refreshed. Handlers can already read both.
    ''' </summary>
    Public Event LoadResourcesOnConnect()
    Public Event LoadResourcesOnConnectFinished()
    Public Event QueryOperationStarted()
    Public Event QueryOperationEnded()

    '+++ 18.11.2008
    Public Event FirstValidConnection()

    Protected Overridable Sub OnQueryOperationStarted()
        RaiseEvent QueryOperationStarted()
    End Sub

    Protected Overridable Sub OnQueryOperationEnded()
        RaiseEvent QueryOperationEnded()
    End Sub

#End Region


#Region " ---------------- Database object links -----------------------------------------------"

    '********************************************************************
    '* Database
    '********************************************************************
    Public Function Database_GetNavTree() As CERPSqlDataObject
        Dim erg As CERPSqlDataObject
        ' ConnectionModes.Standard sets neither NoVersionCheck nor NoServerCheck, so none of the
        ' skips that CheckConnectionModes tests apply. The single result set is mapped to
        ' "navtree", and the object is opened before it is returned; the caller has to dispose it.
        erg = New CERPSqlDataObject(Me, Me.ConnectionString, "navtree", ConnectionModes.Standard, False)
        Dim s() As String = {"navtree"}
        erg.AddQuery("exec " & m_proc_getnavtree, "", s, "navtree", False, False, False, False, False)
        erg.Open("", False)
        Return erg
    End Function


#End Region

    '------------------------------------------------------------------------------------------------

#Region "  CERP Database class methods"

    Public Property EnforceConstraints() As Boolean
        Get
            Return m_enforceConstraints
        End Get
        Set(ByVal val As Boolean)
            m_enforceConstraints = val
        End Set
    End Property

    ' Datenbank-Verbindungszeichenfolge

#Region "  CERP Database class Construction/Deconstruction"

    ''' <summary>
    ''' The default strings are built before the worker starts, so the worker always has a probe
    ''' string to read. The worker then idles until both ServerName and DatabaseName are set.
    ''' </summary>
    Public Sub New()
        BuildConnectionString(BuildConnectionStringModes.BuildDefault)
        Me.ServerCheck.WorkerReportsProgress = True
        Me.ServerCheck.WorkerSupportsCancellation = True
        ' Starts the check loop at once. Cancellation support is switched on first, because
        ' Dispose cancels only when WorkerSupportsCancellation is true.
        Me.ServerCheck.RunWorkerAsync()
    End Sub

#End Region


    ''' <summary>
    ''' The setter replaces only the work string; the probe string used by the worker stays as it
    ''' was. The next change to any connection property overwrites this value again through
    ''' BuildConnectionString.
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            Return (m_ConnectionString)
        End Get
        Set(ByVal Value As String)
            m_ConnectionString = Value
        End Set
    End Property

    Public Overridable ReadOnly Property ServerStatus() As ServerState
        Get
            Return (m_CurrentStatus)
        End Get
    End Property

    Public Overridable ReadOnly Property ServerStatusInfo() As String
        Get
            Return (m_CurrentStatusInfo)
        End Get
    End Property

    ''' <summary>
    ''' Only stored here. The worker notices the change on its next pass, about a second later at
    ''' most plus probe time, and switches to or from Client_Offline.
    ''' </summary>
    Public Overridable Property isOffline() As Boolean
        Get
            Return (m_IsOffline)
        End Get
        Set(ByVal Value As Boolean)
            m_IsOffline = Value

        End Set
    End Property

    ''' <summary>
    ''' When true, the worker skips CheckDatabaseVersionState altogether. A reachable database is
    ''' then reported as Connected whatever its version.
    ''' </summary>
    Public Property IgnoreVersionConflict() As Boolean
        Get
            Return Me.m_IgnoreVersionConflict
        End Get
        Set(val As Boolean)
            Me.m_IgnoreVersionConflict = val
        End Set
    End Property


#End Region

#Region " --- Database admin tasks ---"

    ''' <summary>
    ''' Receives the time, the message text and a name for each info message the data object raises
    ''' during an admin statement.
    ''' </summary>
    Public Delegate Sub InfoMessageCallbackDelegate(dt As DateTime, msg As String, name As String)

    Sub Admin_Delete(objecttype As Type, id As Integer)
        ' The lowercased class name of objecttype is the first procedure argument; for example, a
        ' type named Customer is sent as 'customer'. The call goes through the own-connection
        ' ExecuteScalarCommand, in Standard mode and with CommandTimeout 0.
        Me.ExecuteScalarCommand("exec adm_usr_delete_object '" & objecttype.Name.ToLower & "'," & id.ToString, ConnectionModes.Standard)
    End Sub

    ''' <summary>
    ''' Returns the properties for a given graph object, like who and when created.
    ''' </summary>
    ''' <param name="objecttype"></param>
    ''' <param name="id"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function Admin_GetObjectProperties(objecttype As Type, id As Integer, Optional objext As String = "") As CERPSqlDataObject
        ' Both flags that CheckConnectionModes tests are set, so that check passes in every server
        ' state. objext is escaped with SqlText; an extension a'b is sent as 'a''b'.
        Dim dataobject As New CERPSqlDataObject(Me, Me.ConnectionString, "properties", ConnectionModes.NoVersionCheck Or ConnectionModes.NoServerCheck, False)
        Dim repnames() As String = {"properties"}
        Dim sqlstring As String
        sqlstring = "exec adm_usr_getproperties '" & objecttype.Name.ToLower & "'," & id.ToString & ",'" & SqlText(objext) & "'"
        dataobject.AddQuery(sqlstring, "", repnames, "properties", True, False, False, False, False)
        dataobject.Open("", False)
        Return dataobject
    End Function

    Public Function Admin_CheckDatabase() As CERPSqlDataObject
        ' Same pattern as the properties query. There are no table name mappings, and both check
        ' flags are set, so the check can run while the version conflicts.
        Dim dataobject As New CERPSqlDataObject(Me, Me.ConnectionString, "checkdb", ConnectionModes.NoVersionCheck Or ConnectionModes.NoServerCheck, False)
        dataobject.AddQuery("exec cerp_admin.adm_sys_checkdb", "", Nothing, "checkdb", False, False, False, False, False)
        dataobject.Open("", False)
        Return dataobject
    End Function

    Public Sub Admin_BackupDatabaseCustom(target As String, callback As InfoMessageCallbackDelegate, bIsDiff As Boolean)

        Dim diffstring As String = ""
        ' The differential option is inserted just before format. The statement then reads "with
        ' differential, format, medianame=…" instead of "with format, medianame=…".
        If bIsDiff Then
            diffstring = "differential, "
        End If

        ' The database name goes inside brackets, with ] doubled by SqlName. The target path goes
        ' inside quotes, with ' doubled by SqlText. With stats=2 the server sends a progress
        ' message at each two percent step, and RunAdminQuery passes each one to callback.
        RunAdminQuery("backup", "backup database [" & SqlName(Me.DatabaseName) & "] to disk = '" & SqlText(target) & "' with " & diffstring & "format, medianame='" & CERPResourceManager.ResourceManager.GetString("ProductShortName") & " backup', stats=2", "DataAdapter", callback)

    End Sub


    Public Sub Admin_BackupDatabase(m_backup_target As String, callback As InfoMessageCallbackDelegate)

        ' The server procedure builds the backup statement; this method only passes the target
        ' path and the current database name as quoted, escaped text.
        RunAdminQuery("backup", "exec cerp_admin.adm_sys_backup '" & SqlText(m_backup_target) & "','" & SqlText(Me.DatabaseName) & "'", "backup", callback)

    End Sub

    Public Sub Admin_RestoreDatabase(m_source_target As String, callback As InfoMessageCallbackDelegate)

        ' Same pattern for restore: the source path and the database name go to the server
        ' procedure as quoted text, through RunAdminQuery's unpooled connection with a 60 second
        ' connect timeout.
        RunAdminQuery("restore", "exec cerp_admin.adm_sys_restore '" & SqlText(m_source_target) & "','" & SqlText(Me.DatabaseName) & "'", "restore", callback)

    End Sub

    ''' <summary>
    ''' Runs one admin statement on its own unpooled connection with a 60 s timeout and hands the server's info
    ''' messages to callback. The handler, the data object and the timeout are released even when it fails.
    ''' </summary>
    Private Sub RunAdminQuery(name As String, query As String, tablename As String, callback As InfoMessageCallbackDelegate)
        ' Saved so the Finally block can restore the caller's timeout, because the next line
        ' changes a property that rebuilds both connection strings.
        Dim saved_timeout = Me.ConnectionTimeOut
        ' The setter rebuilds both strings, so 60 is already part of ConnectionString when the
        ' next line reads it. The worker's probe string also carries 60 until the Finally block
        ' restores the old value and rebuilds once more.
        Me.ConnectionTimeOut = 60
        ' Appending Pooling=false gives this statement a connection of its own, outside the pool
        ' used by regular queries.
        Dim dobj As New CERPSqlDataObject(Me, Me.ConnectionString & ";Pooling=false", name, ConnectionModes.NoVersionCheck Or ConnectionModes.NoServerCheck, False)
        ' The lambda is stored in a variable so that RemoveHandler in Finally detaches the same
        ' delegate instance that AddHandler attached.
        Dim infohandler = Sub(dt As DateTime, msg As String, msgname As String) callback(dt, msg, msgname)
        Try
            dobj.AddQuery(query, "", Nothing, tablename, False, False, False, False, False)
            ' Attached before Open, because the server sends its messages while the statement runs
            ' inside Open.
            AddHandler dobj.InfoMessage, infohandler
            dobj.Open("", False)
        Finally
            RemoveHandler dobj.InfoMessage, infohandler
            dobj.Dispose()
            ' Runs even when Open throws, so a failed backup, restore or patch still restores the
            ' timeout in both connection strings.
            Me.ConnectionTimeOut = saved_timeout
        End Try
    End Sub

    Public Sub Admin_DropDatabaseProcedures(callback As InfoMessageCallbackDelegate)
        ' Uses the pooled work string at the current timeout instead of RunAdminQuery. The handler
        ' is attached around Open so the drop procedure's messages reach callback.
        Dim dobj As New CERPSqlDataObject(Me, Me.ConnectionString, "drop", ConnectionModes.NoVersionCheck Or ConnectionModes.NoServerCheck, False)
        dobj.AddQuery("exec cerp_admin.adm_sys_dropstoredprocedures", "", Nothing, "drop", False, False, False, False, False)
        Dim infohandler = Sub(dt As DateTime, msg As String, name As String) callback(dt, msg, name)
        AddHandler dobj.InfoMessage, infohandler
        dobj.Open("", False)
        RemoveHandler dobj.InfoMessage, infohandler
        dobj.Dispose()

    End Sub

    Public Sub Admin_GrantExecDatabase()
        ' Only NoVersionCheck is set, so CheckConnectionModes still requires the state Connected
        ' or Client_VersionConflict. The grant can therefore run against a database whose version
        ' does not match.
        Dim dobj As New CERPSqlDataObject(Me, Me.ConnectionString, "grantexec", ConnectionModes.NoVersionCheck, False)
        dobj.AddQuery("exec cerp_admin.adm_sys_grantexec", "", Nothing, "grantexec", False, False, False, False, False)
        dobj.Open("", False)
        dobj.Dispose()
    End Sub

    Public Sub Admin_PatchDatabaseSchema(callback As InfoMessageCallbackDelegate)

        ' Goes through RunAdminQuery, so the patch gets the unpooled connection with a 60 second
        ' connect timeout and its messages reach callback.
        RunAdminQuery("patch", "exec cerp_admin.adm_sys_patch", "patch", callback)

    End Sub


#End Region

#Region "  CERP Database connection methods"

    ''' <summary>
    ''' Dispose the object.
    ''' </summary>
    ''' <remarks>
    ''' Disposes the worker thread.
    ''' </remarks>
    Public Overridable Sub Dispose() Implements IDisposable.Dispose

        ' Abort server check thread
        If Me.ServerCheck.WorkerSupportsCancellation Then
            ' Cancel the asynchronous operation.
            Me.ServerCheck.CancelAsync()
            ' CancelAsync only sets CancellationPending. The loop sees it within about 100 ms in
            ' its sleep loop and then ends. The worker is disposed here without waiting for that
            ' end.
            Memory.DisposeObject(Me.ServerCheck)
        End If
        Me.mDatabaseMonitor.Dispose()

    End Sub


#End Region


#Region "  CERP Database connection string methods"

    ''' <summary>
    ''' The mode only chooses which trace text BuildConnectionString writes. Both values produce the
    ''' same strings.
    ''' </summary>
    Enum BuildConnectionStringModes
        BuildDefault = 1
        BuildBecausePropertyChanged = 2
    End Enum
    Private Sub BuildConnectionString(mode As BuildConnectionStringModes)

        Dim c As String

        ' With integrated security no user or password goes into the string. Otherwise both are
        ' wrapped by ConnStrValue, so a value containing ; or = stays a single key value.
        If m_IntegratedSecurity Then
            c = "Integrated Security=SSPI;Persist Security Info=False;Initial Catalog="
        Else
            ' Example: user ab"c with password x;y gives User Id="ab""c";Password="x;y";. The
            ' inner quote is doubled, and the semicolon stays part of the password.
            c = "Integrated Security=False; User Id=" & ConnStrValue(m_databaseuser) & ";Password=" & ConnStrValue(m_databasepassword) & ";Initial Catalog="
        End If
        ' Example with integrated security, database erp, server srv, timeout 5 and pool 50:
        ' "Integrated Security=SSPI;Persist Security Info=False;Initial Catalog=erp;Data
        ' Source=srv;Connection Timeout=5;Encrypt=false;min pool size=1;max pool size=50;".
        c = c & m_DatabaseName.ToString() & ";"
        c = c & "Data Source=" & m_Servername.ToString() & ";Connection Timeout="
        c = c & m_DatabaseConnectionTimeOut.ToString() & ";"
        c = c & "Encrypt=false;min pool size=1;max pool size=" & m_DatabaseMaxPoolSize.ToString() & ";"
        'Connection String für die reguläre Arbeit immer nur mit 1 DB verbunden
        m_ConnectionString = c

        'Version, die mit Server verbunden wird (auch ohne Datenbank), um Status und Versionsinformationen zu überprüfen
        If m_IntegratedSecurity Then
            ' Same settings with tempdb as catalog. This string can open even when the configured
            ' database does not exist or refuses access; the worker tests the database itself
            ' afterwards.
            c = "Integrated Security=SSPI;Persist Security Info=False;Initial Catalog=tempdb;"
        Else
            c = "Integrated Security=False; Initial Catalog=tempdb;User Id=" & ConnStrValue(m_databaseuser) & ";Password=" & ConnStrValue(m_databasepassword) & ";"
        End If
        c = c & "Data Source=" & m_Servername.ToString() & ";Connection Timeout="
        c = c & m_DatabaseConnectionTimeOut.ToString() & ";"
        c = c & "Encrypt=false;min pool size=1;max pool size=" & m_DatabaseMaxPoolSize.ToString() & ";"
        m_ConnectionStringCheck = c

        Select Case mode
            Case BuildConnectionStringModes.BuildBecausePropertyChanged
                ' At this point c holds the probe string, so that is what gets traced, after
                ' HidePassword has masked the password.
                CERPTracing.GetInstance.Trace("Datenbank " & Me.DatabaseFullname.ToString & ": Die Datenbank-Verbindungszeichenfolge wurde aktualisiert. Die aktuelle Verbindungszeichenfolge ist '" & HidePassword(c) & "'", CERPTracing.TraceLevels.LEVEL_ALL, 1, False)
            Case BuildConnectionStringModes.BuildDefault
                CERPTracing.GetInstance.Trace("Datenbank " & Me.DatabaseFullname.ToString & ": Die Datenbank-Verbindungszeichenfolge wurde mit Standardwerten erzeugt. Die aktuelle Verbindungszeichenfolge ist '" & HidePassword(c) & "'", CERPTracing.TraceLevels.LEVEL_ALL, 1, False)
            Case Else
                CERPTracing.GetInstance.Trace("Datenbank " & Me.DatabaseFullname.ToString & ": Die Datenbank-Verbindungszeichenfolge wurde überschrieben. Die aktuelle Verbindungszeichenfolge ist '" & HidePassword(c) & "'", CERPTracing.TraceLevels.LEVEL_ALL, 1, False)
        End Select

    End Sub

    ''' <summary>
    ''' Looks for the exact fragment BuildConnectionString wrote: "Password=", then the
    ''' ConnStrValue-quoted password, then ";". It replaces that fragment with five asterisks. With
    ''' integrated security or no password there is nothing to mask, and the string is returned
    ''' unchanged.
    ''' </summary>
    Private Function HidePassword(ByVal cs As String) As String
        If cs Is Nothing OrElse m_IntegratedSecurity OrElse String.IsNullOrEmpty(m_databasepassword) Then Return cs
        Return cs.Replace("Password=" & ConnStrValue(m_databasepassword) & ";", "Password=*****;")
    End Function

    ''' <summary>
    ''' Wraps the value in double quotes and doubles any quote inside it; for example, a"b becomes
    ''' "a""b". Nothing becomes an empty quoted value, that is, two quote characters.
    ''' </summary>
    Private Shared Function ConnStrValue(ByVal value As String) As String
        If value Is Nothing Then Return """"""
        Return """" & value.Replace("""", """""") & """"
    End Function

#End Region

#Region "  CERP Database async command execution methods"


    Function Database_GetTableField(table As String, field As String, where As String, count As Integer) As Object
        Dim dvalue As Object = Nothing
        Try
            ' All three flags are set, so the lookup passes CheckConnectionModes in every server
            ' state, and the NoLogging bit goes to the shared connection.
            Using sc = New SharedConnection(Me, ConnectionModes.NoVersionCheck Or ConnectionModes.NoServerCheck Or ConnectionModes.NoLogging, False)
                ' Example: table t, field f, where "id=3" and count 1 give "select top 1 f from t
                ' where id=3". A count of 0 or less drops the top clause, and an empty where drops
                ' the where clause. All pieces are inserted as given.
                Dim sql = "select " & CStr(IIf(count > 0, "top " & CStr(count), "")) & " " & field & " from " & table & CStr(IIf(where <> "", " where " & where, ""))
                CERPTracing.GetInstance.Trace("Database: TableFieldRequest: " & sql, CERPTracing.TraceLevels.LEVEL_MINORFLOW, 1, False)
                Using dobj = Me.GetData(sc, sql, Nothing)
                    ' Only the first row is read. An empty result leaves the return value Nothing.
                    If (dobj.Dataset.Tables(0).Rows.Count > 0) Then
                        dvalue = dobj.Dataset.Tables(0).Rows(0)(field)
                    End If
                End Using
            End Using
        Catch ex As Exception
            ' Any failure, including a missing table or field, is traced and returned as Nothing
            ' instead of an exception.
            CERPTracing.GetInstance.Trace("Datenbank " & Me.DatabaseFullname.ToString & ": Beim Auslesen eines Einzelfeldes mit der Funktion GetTableFieldFromID ist folgender Fehler aufgetreten: " & UtilString.StripDots(ex.Message) _
                                        & ". Der Rückgabewert wird Nothing sein.", CERPTracing.TraceLevels.LEVEL_ERRORS, 1, False)
        End Try
        Return dvalue
    End Function

#Region "   CERP Data Dictionary methods"

#Region "   CERP User methods"

#End Region

#End Region

#End Region

    Public Function DiscoverServers() As String
        Dim serverfeedback As String = ""
        Dim servercount As Integer = 0
        Dim dataTable As DataTable
        dataTable = SqlDataSourceEnumerator.Instance.GetDataSources()

        If (dataTable.Rows.Count = 0) Then
            Return "Keine SQL-Server gefunden"
        Else
            ' The header and each row use tab characters. Server names are padded to 25 characters
            ' before the tab that comes ahead of the version.
            serverfeedback = "Servername" & Chr(9) & Chr(9) & Chr(9) & "Version" & vbNewLine
            serverfeedback = serverfeedback & "------------------------------------------------" & vbNewLine
            For Each dataRow As DataRow In dataTable.Rows
                ' A DBNull version is printed as "?". servercount equals the number of rows, which
                ' the closing line reports.
                serverfeedback = serverfeedback & CType(dataRow("ServerName"), String).PadRight(25) & Chr(9) & IIf(IsDBNull(dataRow("Version")), "?", dataRow("Version")) & vbNewLine
                servercount = servercount + 1
            Next
            serverfeedback = serverfeedback & vbNewLine & "Es wurde(n) " & servercount.ToString & " Server im lokalen Netzwerk gefunden." & vbNewLine
            Return serverfeedback
        End If

    End Function


    Structure ServerInfo
        Dim ServerName As String
        Dim ServerVersion As String
        Dim InstanceName As String
    End Structure

    ''' <summary>
    ''' Returns an empty list, not Nothing, when no instance answers.
    ''' </summary>
    Public Function EnumerateServers() As List(Of ServerInfo)
        Dim dataTable As DataTable
        Dim serverlist As New List(Of CERPSqlDatabase.ServerInfo)

        dataTable = SqlDataSourceEnumerator.Instance.GetDataSources()

        If (dataTable.Rows.Count = 0) Then
            Return serverlist
        Else
            For Each dataRow As DataRow In dataTable.Rows
                Dim serverinfo As New CERPSqlDatabase.ServerInfo

                serverinfo.ServerName = CStr(dataRow("ServerName"))
                ' DBNull cells are replaced by German placeholder texts: the version by
                ' "unbekannt" and the instance name by "(Standard)".
                If IsDBNull(dataRow("Version")) Then
                    serverinfo.ServerVersion = "unbekannt"
                Else
                    serverinfo.ServerVersion = CStr(dataRow("Version"))
                End If
                If IsDBNull(dataRow("InstanceName")) Then
                    serverinfo.InstanceName = "(Standard)"
                Else
                    serverinfo.InstanceName = CStr(dataRow("InstanceName"))
                End If
                serverlist.Add(serverinfo)
            Next
            Return serverlist
        End If

    End Function

#Region "   Database connection methods (static)"

    ''' <summary>
    ''' No range check: a negative delta lowers the total, and the event always carries the new
    ''' total with the command text.
    ''' </summary>
    Public Sub ChangeConnectionCounterOld(ByVal delta As Integer, ByVal selectcommandtext As String)

        m_ConnectionCounter += delta
        RaiseEvent ConnectionCountChanged(m_ConnectionCounter, selectcommandtext)

    End Sub

#End Region

    '------------------------------------------------------------------------------------------------

#Region "  CERP data object methods"



    Public Sub ChangeDataObjectCounterOld(ByVal delta As Integer)

        m_DataObjectCounter += delta

    End Sub

    ''' <summary>
    ''' Starts the database query.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub StartDatabaseQuery()
        ' The event is raised only while the state is Connected; in any other state the call does
        ' nothing. EndDatabaseQuery follows the same rule.
        If Me.ServerStatus = CERPSqlDatabase.ServerState.Connected Then
            RaiseEvent QueryOperationStarted()
        End If
    End Sub


    ''' <summary>
    ''' Ends the database query.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub EndDatabaseQuery()
        If Me.ServerStatus = CERPSqlDatabase.ServerState.Connected Then
            RaiseEvent QueryOperationEnded()

        End If
    End Sub

    ''' <summary>
    ''' Throws a CERPDatabaseException when the current state does not allow a call in the given
    ''' mode; otherwise it returns quietly. The version rule comes first, and the state rule
    ''' excludes Client_VersionConflict. Examples: Client_VersionConflict with NoVersionCheck
    ''' passes; the same state with Standard throws 10000; Starting with Standard throws 11500;
    ''' ServerBusy with NoVersionCheck throws 12000.
    ''' </summary>
    Public Sub CheckConnectionModes(ByVal mode As ConnectionModes)

        'Versionsprüfung
        If Me.ServerStatus = ServerState.Client_VersionConflict And (mode And ConnectionModes.NoVersionCheck) = 0 Then
            Dim dberr As CERPDatabaseException
            dberr = New CERPDatabaseException(
                                       10000,
                                       "Die Datenanfrage kann nicht ausgeführt werden, " & _
                                       "da die Datenbankversion nicht mit dieser Anwendungsversion kompatibel ist. " & _
                                       "Wenden Sie sich an einen Administrator dieser Anwendung.",
                                       Nothing)
            Throw dberr
        End If
        'Statusprüfung
        If Me.ServerStatus <> ServerState.Connected And Me.ServerStatus <> ServerState.Client_VersionConflict And (mode And ConnectionModes.NoServerCheck) = 0 Then
            Dim dberr As CERPDatabaseException
            ' Offline and Starting get their own codes, 11000 and 11500. Every other failing state
            ' ends in 12000, including LoginFailed, ServerBusy and Client_VersionUnknown.
            If Me.ServerStatus = ServerState.Client_Offline Then
                dberr = New CERPDatabaseException(
                                        11000,
                                        "Es kann keine Verbindung zum Datenbankserver aufgebaut werden, " &
                                        "um die Datenanfrage auszuführen, da die Anwendung " &
                                        "in den Offline-Modus geschaltet wurde.",
                                        Nothing)
                Throw dberr
            ElseIf Me.ServerStatus = ServerState.Starting Then
                dberr = New CERPDatabaseException(
                                        11500,
                                        "Die Datenanfrage kann nicht ausgeführt werden, da die Verbindungsherstellung " &
                                        "zum Datenbankserver noch nicht abgeschlossen wurde. Nach erfolgter Verbindungsherstellung " &
                                        "sollte diese Datenbankanfrage erneut ausgeführt werden. ",
                                        Nothing)
                Throw dberr
            Else
                dberr = New CERPDatabaseException(
                                        12000,
                                        "Es kann keine Verbindung zum Datenbankserver aufgebaut werden, " & _
                                        "um die Datenanfrage auszuführen. Prüfen Sie, " & _
                                        "ob der Datenbankserver läuft und im Netzwerk erreichbar ist und prüfen " & _
                                        "Sie die Verbindungseinstellungen zum Datenbankserver in den Anwendungseinstellungen. ",
                                        Nothing)
                Throw dberr
            End If


        End If

    End Sub

    ''' <summary>
    ''' The server check loop, running on the BackgroundWorker's thread until cancellation. Each
    ''' pass works out a state in a local variable: from AssumeAlwaysOn, from isOffline, or from a
    ''' probe connection followed by a version check. That state is published only when it differs
    ''' from m_CurrentStatus. Ten 100 ms sleeps separate the passes, so one pass runs roughly every
    ''' second plus probe time.
    ''' </summary>
    Protected Overridable Sub ServerCheck_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ServerCheck.DoWork

        ' Names the thread only when it has no name yet, so a reused pool thread keeps the name it
        ' first received.
        If Thread.CurrentThread.Name Is Nothing Then
            Thread.CurrentThread.Name = "Database Servercheck Thread"
        End If

        ' Kept across passes, not reset for each pass. The offline branch can thus see that the
        ' last pass was offline, and the change test at the end compares the newest value.
        Dim state As ServerState = ServerState.Starting
        Dim c As String = ""

        ' Set after the first failure trace and cleared by a successful probe. A lasting outage
        ' therefore writes one warning instead of one per second.
        Dim notifys As Boolean = False

        Dim checkdbname As String
        Dim tracesettingInitialized As Boolean = False

        Do While Not Me.ServerCheck.CancellationPending

            ' Nothing is probed or published while either name is empty. The loop only sleeps, and
            ' the published state keeps its last value.
            If Me.DatabaseName.Length > 0 AndAlso Me.ServerName.Length > 0 Then

                If Not tracesettingInitialized Then
                    CERPTracing.GetInstance.Trace("Datenbank " & Me.DatabaseFullname.ToString & ": Der Überprüfungsthread für den Datenbank-Server wurde gestartet.", CERPTracing.TraceLevels.LEVEL_INFO, 1, False)
                    tracesettingInitialized = True
                End If


                ' AssumeAlwaysOn is tested before isOffline, so it wins when both are set.
                If m_AssumeAlwaysOn Then
                    state = ServerState.Connected
                ElseIf Me.isOffline Then
                    state = ServerState.Client_Offline
                Else
                    'Status zurücksetzen, wenn er vorher Offline war
                    If state = ServerState.Client_Offline Then
                        state = ServerState.Starting
                        m_PreviousStatus = m_CurrentStatus
                        m_CurrentStatus = state
                    End If

                    'Verbindung zur Datenbank testen
                    Try
                        'Remove instance name (appended to servername)
                        checkdbname = Me.m_Servername
                        ' Example: srv\inst becomes srv. A backslash at position 0 is left in
                        ' place, because IndexOf has to be greater than 0.
                        If checkdbname.IndexOf("\") > 0 Then
                            checkdbname = checkdbname.Substring(0, checkdbname.IndexOf("\"))
                        End If
                        If Not checkdbname = "" Then
                            'Verbindung zur SQL/und Datenbank Testen
                            Using ccnn = New SqlConnection(Me.m_ConnectionStringCheck)
                                Dim ccm As SqlCommand
                                ccnn.Open()
                                ccm = New SqlCommand("use [" & SqlName(Me.DatabaseName) & "]", ccnn)
                                ccm.ExecuteNonQuery()
                                ccnn.Close()
                            End Using
                            notifys = False
                            state = ServerState.Connected
                        Else
                            'Verbindung zu SQL-Server fehlgeschlagen
                            state = ServerState.Server_ServerFail
                        End If

                        ' At this point state can only be Connected or Server_ServerFail, so the
                        ' version check runs only after a successful probe. IgnoreVersionConflict
                        ' skips it and leaves Connected.
                        If Not (state = ServerState.Starting Or state = ServerState.Client_Offline Or state = ServerState.Server_DatabaseFail Or state = ServerState.Server_ServerFail) And Not Me.m_IgnoreVersionConflict Then
                            ' ApplicationVersionHigher, ApplicationVersionLowerVersion and
                            ' ApplicationVersionLowerRevision all become Client_VersionConflict.
                            ' Unknown, for example after a failed version query, becomes
                            ' Client_VersionUnknown. ApplicationVersionOk keeps Connected.
                            Select Case Me.CheckDatabaseVersionState()
                                Case CheckDatabaseVersionResult.ApplicationVersionOk
                                    ' Raised before the new state is published below, so
                                    ' ServerStatus still holds the previous value while handlers
                                    ' run. The flag limits the event to once per instance.
                                    If Me.m_FirstValidConnection = False Then
                                        Me.m_FirstValidConnection = True
                                        RaiseEvent FirstValidConnection()
                                    End If

                                Case CheckDatabaseVersionResult.ApplicationVersionLowerVersion,
                                     CheckDatabaseVersionResult.ApplicationVersionHigher,
                                     CheckDatabaseVersionResult.ApplicationVersionLowerRevision
                                    state = ServerState.Client_VersionConflict

                                Case CheckDatabaseVersionResult.Unknown
                                    state = ServerState.Client_VersionUnknown

                            End Select
                        End If
                    Catch checkex As Exception
                        'Error .. set status to unconnected. Set trace info/or only once after error status change.
                        If checkex.Message.Contains(Me.DatabaseName) Then
                            state = ServerState.Server_DatabaseFail
                            c = checkex.Message      'Fehler speichern
                            'für Trace optimieren, nur einmal  - bis Status sich wieder ändert - anzeigen
                            If Not notifys Then
                                notifys = True
                                CERPTracing.GetInstance.Trace("Datenbank " & Me.DatabaseFullname.ToString & ": Der Datenbankserver hat keinen Zugriff auf die Datenbank ermöglicht. Der Grund für den Verbindungsfehler war: '" & checkex.Message & ". " & "Auf die Datenbank kann nicht zugegriffen werden. " & "Diese Nachricht wird nur einmal erzeugt, bis sich der Verbindungsstatus zum SQL-Server wieder ändert.", CERPTracing.TraceLevels.LEVEL_WARNING, 1, False)
                            End If
                        Else
                            state = ServerState.Server_ServerFail
                            c = checkex.Message      'Fehler speichern
                            'für Trace optimieren, nur einmal  - bis Status sich wieder ändert - anzeigen
                            If Not notifys Then
                                notifys = True
                                CERPTracing.GetInstance.Trace("Datenbank " & Me.DatabaseFullname.ToString & ": Der Datenbankserver ist nicht erreichbar. Der Grund für den Verbindungsfehler war: '" & checkex.Message & ". " & "Auf die Datenbank kann nicht zugegriffen werden. " & "Diese Nachricht wird nur einmal erzeugt, bis sich der Verbindungsstatus zum SQL-Server wieder ändert.", CERPTracing.TraceLevels.LEVEL_WARNING, 1, False)
                            End If
                        End If
                        'Anmeldefehler, fehlende Rechte und ausgelasteten Server nach SQL-Fehlernummer unterscheiden
                        If TypeOf checkex Is SqlException Then
                            Select Case CType(checkex, SqlException).Number
                                Case 18456 : state = ServerState.LoginFailed
                                Case 916 : state = ServerState.ConnectionFailedInsufficientPrivilege
                                Case -2, 17809, 10928, 10929 : state = ServerState.ServerBusy
                            End Select
                        End If
                    End Try
                End If


                'Begin status change
                Try
                    ' Only a change is published. m_PreviousStatus is set before m_CurrentStatus,
                    ' so the trace and the transition test below see both values.
                    If state <> m_CurrentStatus Then
                        m_PreviousStatus = m_CurrentStatus
                        m_CurrentStatus = state

                        CERPTracing.GetInstance.Trace("Datenbank " & Me.DatabaseFullname.ToString & ": Der Verbindungsstatus zum Datenbankserver hat sich geändert. Neuer Status ist jetzt '" & m_CurrentStatus.ToString & "'. Bisheriger Status war '" & m_PreviousStatus.ToString & "'", CERPTracing.TraceLevels.LEVEL_INFO, 1, False)

                        'the following happens just once, only when a connection is established.

                        'Lade tabellen "settings", "rights" und "roles" wenn noch nicht geladen. Solange die Einstellungen noch nicht geladen sind, sollte der Client ebenfalls
                        'auf "Starting" verweilen, bis die Annahme getroffen werden kann, dass die Einstellungen ein korrektes Verhalten des Clients nun zulassen.
                        If Me.m_CurrentStatus = ServerState.Connected And Not m_PreviousStatus = ServerState.Connected Then

                            ' resets admin rights
                            Me.m_isadmin = Me.GetRights_IsAdmin()

                            ' Runs after m_CurrentStatus has already become Connected, so a state
                            ' check made with the Standard mode that PreloadSettings uses sees
                            ' Connected and not Starting. GetRights_IsAdmin, just above, uses both
                            ' check flags and needs no particular state.
                            PreloadSettings()

                            'Resourcen laden
                            RaiseEvent LoadResourcesOnConnect()
                            ' Raised directly after LoadResourcesOnConnect on the same thread.
                            ' Handlers of both events therefore run one after the other within
                            ' this pass.
                            RaiseEvent LoadResourcesOnConnectFinished()
                        End If

                        ' Covers a first connection that had no version check, through
                        ' IgnoreVersionConflict or AssumeAlwaysOn. The flag keeps the event to a
                        ' single raise per instance.
                        If Me.m_CurrentStatus = ServerState.Connected AndAlso Not Me.m_FirstValidConnection Then
                            RaiseEvent FirstValidConnection()
                            m_FirstValidConnection = True
                        End If


                        ' ServerStatusInfo is updated only together with a state change, from the
                        ' last error text held in c.
                        m_CurrentStatusInfo = c
                        CERPTracing.GetInstance.Trace("Datenbank " & Me.DatabaseFullname.ToString & ": Die Datenbank ist jetzt im Status '" & state.ToString & "'", CERPTracing.TraceLevels.LEVEL_MINORFLOW, 1, False)
                        RaiseEvent ConnectionStatus(m_CurrentStatus)
                    End If
                Catch statusex As Exception
                Finally
                End Try
            End If

            ' Sleeping in ten slices of 100 ms lets cancellation end the loop within about 100 ms
            ' instead of after a full second.
            For i = 1 To 10
                Thread.Sleep(100)
                If Me.ServerCheck.CancellationPending Then
                    Exit For
                End If
            Next

        Loop

        CERPTracing.GetInstance.Trace("Datenbank " & Me.DatabaseFullname.ToString & ": Der Überprüfungsthread für den Datenbank-Server wurde beendet.", CERPTracing.TraceLevels.LEVEL_INFO, 1, False)

    End Sub

#Region "Versionsprüfung"

    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------

    Protected m_dbversionValid As Boolean
    Protected m_dbversionError As Boolean = False
    Protected m_dbversionMajor As Integer = 0
    Protected m_dbversionMinor As Integer = 0
    Protected m_dbversionRevision As Integer = 0
    Protected m_dbversionLastcheck As Date
    Protected m_expDbversionMajor As Integer = 0
    Protected m_expDbversionMinor As Integer = 0
    Protected m_expDbversionRevision As Integer = 0
    Protected m_traceVersionRevision As Boolean = False
    Protected m_traceVersionValid As Boolean = False
    Protected m_traceVersionHigher As Boolean = False
    Protected m_traceVersionLower As Boolean = False

    ''' <summary>
    ''' m_dbversionLastcheck starts at Date.MinValue, so the first call always queries. After that a
    ''' query runs only when more than DatabaseVersionCheckInterval seconds have passed since the
    ''' last attempt.
    ''' </summary>
    Protected Overridable Function CheckDatabaseVersionState() As CheckDatabaseVersionResult

        If (DateTime.Now - Me.m_dbversionLastcheck).TotalSeconds > Me.m_dbversion_checkinterval Then
            Try

                ' All three flags are set, because the worker calls this before the new state is
                ' published.
                Using sc As New SharedConnection(Me, ConnectionModes.NoVersionCheck Or ConnectionModes.NoServerCheck Or ConnectionModes.NoLogging, False)
                    Using dobj As CERPSqlDataObject = Me.GetData(sc, "exec cerpdb_public.getproperties_database_version")

                        ' The procedure has to return at least one row with the columns major,
                        ' minor and revision. A missing row or column throws, and the Catch below
                        ' handles it.
                        Dim newmajor As Integer = CInt(dobj.Dataset.Tables(0).Rows(0)("major"))
                        Dim newminor As Integer = CInt(dobj.Dataset.Tables(0).Rows(0)("minor"))
                        Dim newrevision As Integer = CInt(dobj.Dataset.Tables(0).Rows(0)("revision"))
                        ' A change in any number, or the first success after an invalid state,
                        ' clears the four trace-once flags. InterpretDatabaseVersion then warns
                        ' once more for the new situation.
                        If newmajor <> Me.m_dbversionMajor Or newminor <> Me.m_dbversionMinor Or newrevision <> Me.m_dbversionRevision Or Not Me.m_dbversionValid Then
                            CERPTracing.GetInstance.Trace("Datenbank " & Me.DatabaseFullname.ToString & ": Die Datenbankversion wurde neu ermittelt. Die verbundene Datenbank hat den Versionsstand " & CStr(newmajor) & "." & CStr(newminor) & "." & CStr(newrevision) & ".", CERPTracing.TraceLevels.LEVEL_MINORFLOW, 1, False)
                            m_traceVersionHigher = False
                            m_traceVersionLower = False
                            m_traceVersionRevision = False
                            m_traceVersionValid = False
                        End If
                        m_dbversionMajor = newmajor
                        m_dbversionMinor = newminor
                        m_dbversionRevision = newrevision
                        Me.m_dbversionValid = True
                        Me.m_dbversionError = False
                    End Using
                End Using

            Catch ex As Exception
                ' Only the first failure in a row is traced and marks the version invalid. Later
                ' failures stay silent until a successful query resets m_dbversionError.
                If Not Me.m_dbversionError Then
                    CERPTracing.GetInstance.Trace("Datenbank " & Me.DatabaseFullname.ToString & ": Bei der Ermittlung der Datenbankversion ist ein Fehler aufgetreten. " & _
                                                    "Die Fehlernachricht ist '" & ex.Message & "'. " & _
                                                    "Die Datenbankversion konnte nicht ermittelt werden. " & _
                                                    "Diese Meldung wird nur einmal angezeigt, bis die Datenbankversion wieder ermittelt werden kann.", CERPTracing.TraceLevels.LEVEL_WARNING, 1, False)
                    Me.m_dbversionValid = False
                    Me.m_dbversionError = True
                End If
            Finally
                ' Stamped in Finally, so a failed query also waits the full interval before the
                ' next attempt.
                Me.m_dbversionLastcheck = Date.Now
            End Try
        End If

        ' Interprets the cached numbers whether or not a query ran in this call.
        Return Me.InterpretDatabaseVersion()

    End Function

    ''' <summary>
    ''' Unknown is 0, the default value. The last three names are aliases seen from the database
    ''' side: VersionIdentical equals ApplicationVersionOk, VersionLower equals
    ''' ApplicationVersionHigher, and VersionHigher equals ApplicationVersionLowerVersion.
    ''' </summary>
    Public Enum CheckDatabaseVersionResult
        Unknown
        ApplicationVersionHigher
        ApplicationVersionLowerRevision
        ApplicationVersionLowerVersion
        ApplicationVersionOk
        'Namen aus Sicht der Datenbank (ApplicationDatabase)
        VersionIdentical = ApplicationVersionOk
        VersionLower = ApplicationVersionHigher
        VersionHigher = ApplicationVersionLowerVersion
    End Enum

    ''' <summary>
    ''' Compares the expected version with the cached database version. Example with expected 3.2.5:
    ''' database 3.2.4 or 3.1.9 gives ApplicationVersionHigher; 3.3.0 or 4.0.0 gives
    ''' ApplicationVersionLowerVersion; 3.2.7 gives ApplicationVersionLowerRevision; 3.2.5 gives
    ''' ApplicationVersionOk.
    ''' </summary>
    Function InterpretDatabaseVersion() As CheckDatabaseVersionResult

        ' Until a version has been read, the answer is Unknown, and the error trace is written
        ' only once.
        If Not Me.m_dbversionValid Then
            If Not Me.m_traceVersionValid Then
                CERPTracing.GetInstance.Trace("Datenbank " & Me.DatabaseFullname.ToString & ": Die Datenbankversion kann nicht gegen die Anwendungsanforderung geprüft werden, " & _
                                               "da die Datenbankversion noch nicht aus der Datenbank ermittelt wurde. " & _
                                               "Diese Meldung wird nur einmal angezeigt, bis die Datenbankversion ermittelt werden konnte.", CERPTracing.TraceLevels.LEVEL_ERRORS, 1, False)
                Me.m_traceVersionValid = True
            End If
            Return CheckDatabaseVersionResult.Unknown
        End If

        'use local vars for version checking

        Dim appversionHigher As Boolean
        Dim appversionLower As Boolean
        Dim appversionRevisionLower As Boolean

        ' True when the expected version is above the database version in full
        ' major.minor.revision order.
        If (Me.m_expDbversionMajor > Me.m_dbversionMajor Or (Me.m_expDbversionMajor = Me.m_dbversionMajor And Me.m_expDbversionMinor > Me.m_dbversionMinor) Or (Me.m_expDbversionMajor = Me.m_dbversionMajor And Me.m_expDbversionMinor = Me.m_dbversionMinor And Me.m_expDbversionRevision > Me.m_dbversionRevision)) Then
            appversionHigher = True
        Else
            appversionHigher = False
        End If
        ' Uses major and minor only. A database that is ahead in revision alone is caught by
        ' appversionRevisionLower and does not count as a lower application version.
        If (Me.m_expDbversionMajor < Me.m_dbversionMajor Or (Me.m_expDbversionMajor = Me.m_dbversionMajor And Me.m_expDbversionMinor < Me.m_dbversionMinor)) Then
            appversionLower = True
        Else
            appversionLower = False
        End If
        If (Me.m_expDbversionMajor = Me.m_dbversionMajor And Me.m_expDbversionMinor = Me.m_dbversionMinor And Me.m_expDbversionRevision < Me.m_dbversionRevision) Then
            appversionRevisionLower = True
        Else
            appversionRevisionLower = False
        End If

        ' The order decides: higher first, then lower, then revision. Each branch writes its
        ' warning once, guarded by its own flag, which CheckDatabaseVersionState clears when the
        ' numbers change.
        If appversionHigher Then
            If Not Me.m_traceVersionHigher Then
                CERPTracing.GetInstance.Trace("Datenbank " & Me.DatabaseFullname.ToString & ": Diese Anwendungsversion erfordert eine neuere Datenbankversion " & _
                                               "(gefundene Datenbankversion=" & CStr(m_dbversionMajor) & "." & CStr(m_dbversionMinor) & "." & CStr(m_dbversionRevision) & ", erwartete Mindestversion=" & CStr(Me.m_expDbversionMajor) & "." & CStr(Me.m_expDbversionMinor) & "." & CStr(Me.m_expDbversionRevision) & "). " & _
                                               "Diese Meldung wird nur einmal angezeigt.", CERPTracing.TraceLevels.LEVEL_WARNING, 1, False)
                Me.m_traceVersionHigher = True
            End If
            Return CheckDatabaseVersionResult.ApplicationVersionHigher
        ElseIf appversionLower Then
            If Not Me.m_traceVersionLower Then
                CERPTracing.GetInstance.Trace("Datenbank " & Me.DatabaseFullname.ToString & ": Diese Anwendungsversion erfordert eine niedrigere Datenbankversion " & _
                                               "(gefundene Datenbankversion=" & CStr(m_dbversionMajor) & "." & CStr(m_dbversionMinor) & "." & CStr(m_dbversionRevision) & ", erwartete maximale Haupt- und Nebenversion=" & CStr(Me.m_expDbversionMajor) & "." & CStr(Me.m_expDbversionMinor) & "). " & _
                                               "Diese Meldung wird nur einmal angezeigt.", CERPTracing.TraceLevels.LEVEL_WARNING, 1, False)
                Me.m_traceVersionLower = True
            End If
            Return CheckDatabaseVersionResult.ApplicationVersionLowerVersion
        ElseIf appversionRevisionLower Then
            If Not Me.m_traceVersionRevision Then
                CERPTracing.GetInstance.Trace("Datenbank " & Me.DatabaseFullname.ToString & ": Die Datenbankversion weist eine neuere Revision auf als diese Anwendungsversion als Mindestvoraussetzung vorgibt " & _
                                               "(gefundene Datenbankversion=" & CStr(m_dbversionMajor) & "." & CStr(m_dbversionMinor) & "." & CStr(m_dbversionRevision) & ", erwartete Mindestversion=" & CStr(Me.m_expDbversionMajor) & "." & CStr(Me.m_expDbversionMinor) & "." & CStr(Me.m_expDbversionRevision) & "). " & _
                                               "Die Anwendung sollte auf die aktuellste zu dieser Datenbankversion passende Version aktualisiert werden. " & _
                                               "Diese Meldung wird nur einmal angezeigt.", CERPTracing.TraceLevels.LEVEL_ERRORS, 1, False)
                Me.m_traceVersionRevision = True
            End If
            Return CheckDatabaseVersionResult.ApplicationVersionLowerRevision
        ElseIf Me.m_expDbversionMajor = Me.m_dbversionMajor And Me.m_expDbversionMinor = Me.m_dbversionMinor And Me.m_expDbversionRevision = Me.m_dbversionRevision Then
            'AppVersionOk - Normalerweise kein Trace erforderlich
            Return CheckDatabaseVersionResult.ApplicationVersionOk
        Else
            Return CheckDatabaseVersionResult.Unknown
        End If

    End Function

    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------

#End Region

#Region "Objektrechteprüfung"

    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------


    Public Function GetRights(Optional iswithtablerights As Boolean = False, Optional iswithmodulerights As Boolean = False) As CERPSqlDataObject

        ' Both check flags are set, so the call passes CheckConnectionModes in every state; the
        ' worker calls it right after publishing Connected. The procedure gets 1 or 0 for each
        ' optional part, and the fifth GetData argument, NoPrimaryKey, is True. Any failure is
        ' traced and returned as Nothing.
        Dim dob As CERPSqlDataObject
        Try
            dob = Me.GetData("exec cerp_public.usr_getrights " & If(iswithtablerights, "1", "0") & "," & If(iswithmodulerights, "1", "0"),
                             New String() {"rights"}, "rights", ConnectionModes.NoVersionCheck Or ConnectionModes.NoServerCheck, True)
            CERPTracing.GetInstance.Trace("Datenbank " & Me.DatabaseFullname.ToString & ": Die Datenbankberechtigungen für den aktuellen Benutzer wurden gelesen.", CERPTracing.TraceLevels.LEVEL_NAVIGATE, 1, False)
            Return dob

        Catch ex As Exception
            CERPTracing.GetInstance.Trace("Datenbank " & Me.DatabaseFullname.ToString & ": Die Datenbankberechtigungen für den aktuellen Benutzer konnten nicht gelesen werden. " & ex.Message & ". " & If(ex.InnerException Is Nothing, "", ". " & ex.InnerException.Message & ". ") & "Möglicherweise ist der Datenbankbesitzer dieser Datenbank nicht korrekt gesetzt. Die Anwendung kann die Rechte des aktuellen Benutzers möglicherweise nicht korrekt anwenden.", CERPTracing.TraceLevels.LEVEL_CRITICAL, 1, False)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' False when GetRights returns Nothing, when no row has entitytype 'schema' and entityname
    ''' 'cerp_admin', or when that row's canread converts to false. Using accepts Nothing and then
    ''' disposes nothing.
    ''' </summary>
    Function GetRights_IsAdmin() As Boolean
        Dim erg As Boolean = False
        Using robj As CERPSqlDataObject = Me.GetRights()
            If Not robj Is Nothing Then
                Dim drow As DataRow = robj.GetFirstTableRow("entitytype='schema' and entityname='cerp_admin'")
                If Not drow Is Nothing Then
                    erg = Conv.ToBool(drow("canread"), False)
                End If
            End If
        End Using
        If erg Then
            CERPTracing.GetInstance.Trace("Datenbank " & Me.DatabaseFullname.ToString & ": Der aktuelle Benutzer verfügt nach Prüfung über Administrationsrechte.", CERPTracing.TraceLevels.LEVEL_MINORFLOW, 1, False)
        Else
            CERPTracing.GetInstance.Trace("Datenbank " & Me.DatabaseFullname.ToString & ": Der aktuelle Benutzer verfügt nach Prüfung über keine Administrationsrechte.", CERPTracing.TraceLevels.LEVEL_MINORFLOW, 1, False)
        End If
        Return erg
    End Function

    ''' <summary>
    ''' Two rows must both grant canread: the cerp_admin schema row and the cansearchupdates row of
    ''' type cerpuser_rights. One missing row or one false value gives False.
    ''' </summary>
    Overridable Function GetRights_CanSearchUpdates() As Boolean
        Dim canSearchUpdates As Boolean = False
        Dim canSearchUpdatesAccess As Boolean = False
        Using robj As CERPSqlDataObject = Me.GetRights()
            If Not robj Is Nothing Then
                Dim drow As DataRow = robj.GetFirstTableRow("entitytype='schema' and entityname='cerp_admin'")
                If Not drow Is Nothing Then
                    canSearchUpdates = Conv.ToBool(drow("canread"), False)
                End If

                drow = robj.GetFirstTableRow("entitytype='cerpuser_rights' and entityname='cansearchupdates'")
                If Not drow Is Nothing Then
                    canSearchUpdatesAccess = Conv.ToBool(drow("canread"), False)
                End If
            End If
        End Using

        If canSearchUpdates And canSearchUpdatesAccess Then
            CERPTracing.GetInstance.Trace("Datenbank " & Me.DatabaseFullname.ToString & ": Der aktuelle Benutzer verfügt nach Prüfung über Rechte zum Suchen nach Updates.", CERPTracing.TraceLevels.LEVEL_MINORFLOW, 1, False)
        Else
            CERPTracing.GetInstance.Trace("Datenbank " & Me.DatabaseFullname.ToString & ": Der aktuelle Benutzer verfügt nach Prüfung über keine Rechte zum Suchen nach Updates.", CERPTracing.TraceLevels.LEVEL_MINORFLOW, 1, False)
        End If

        Return canSearchUpdates And canSearchUpdatesAccess

    End Function

    ''' <summary>
    ''' username is escaped with QuoteString, which calls Replace on it, so Nothing raises a
    ''' NullReferenceException. Unlike GetRights, failures are not caught here.
    ''' </summary>
    Overridable Function GetRoles(ByVal username As String) As CERPSqlDataObject
        Dim dob As CERPSqlDataObject
        dob = Me.GetData("exec cerp_public.usr_getroles '" & CERPSqlDatabase.QuoteString(username) & "'", _
                         New String() {"roles"}, "roles", CERPSqlDatabase.ConnectionModes.NoVersionCheck Or CERPSqlDatabase.ConnectionModes.NoServerCheck, True)
        CERPTracing.GetInstance.Trace("Datenbank " & Me.DatabaseFullname.ToString & ": Die Datenbankrollenzuordnung für den aktuellen Benutzer wurde gelesen.", CERPTracing.TraceLevels.LEVEL_NAVIGATE, 1, False)
        Return dob
    End Function


    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------

#End Region

#End Region

#Region "  CERP Database data object group"

    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------

    <Flags()>
    Public Enum ConnectionModes
        ''' <summary>
        ''' Only NoVersionCheck (1), NoServerCheck (2) and NoLogging (4) carry bits. Every caller
        ''' name below that equals Standard is 0 and adds nothing. NoChecks is 3, and NoLog equals
        ''' NoLogging. CheckConnectionModes tests bits with And, while the trace calls in this class
        ''' compare mode = NoLogging exactly.
        ''' </summary>
        Standard = 0
        NoVersionCheck = 1
        NoServerCheck = 2
        NoLogging = 4
        'weitere Namen der Aufrufer
        [Default] = Standard
        Normal = Standard
        Automatic = Standard
        [ReadOnly] = Standard
        ReadWrite = Standard
        FromPool = Standard
        PreferSharedConnection = Standard
        TransactionCommit = Standard
        ConnectionContent = Standard
        NoChecks = NoVersionCheck Or NoServerCheck
        NoLog = NoLogging
    End Enum

    ''' <summary>
    ''' CheckingServer and UpgradeRequired are aliases of Starting and Client_VersionConflict. The
    ''' worker sets every other member except Unknown, which is only the first value of
    ''' m_PreviousStatus.
    ''' </summary>
    Public Enum ServerState
        Unknown = 0
        Starting = 1
        Connected = 2
        Client_Offline = 3
        Client_VersionUnknown = 4
        Client_VersionConflict = 5
        Server_ServerFail = 6
        Server_DatabaseFail = 7
        LoginFailed = 8
        ServerBusy = 9
        ConnectionFailedInsufficientPrivilege = 10
        'weitere Namen der Aufrufer
        CheckingServer = Starting
        UpgradeRequired = Client_VersionConflict
    End Enum

    Public Enum LockActionTypes
        OpenReadOnly = 1
        OpenLocked = 2
    End Enum

    Public Enum WaitForDatabaseStates
        OperationStarted = 1
        OperationPending = 2
        OperationEnded = 3
        OperationAborted = 4
    End Enum

    '-----------------------------------------------------------------------------------------------

#End Region

#Region "  CERP Database data provider group"

    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------

    Private Function GetDataReader(ByVal commandtext As String) As SqlDataReader

        ' CommandBehavior.CloseConnection binds the connection to the reader: closing the returned
        ' reader closes the connection, so the caller has to close the reader. Each call raises
        ' the monitor's activity counter by one.
        Dim cmd As New SqlCommand(commandtext)
        Dim conn As New SqlConnection(m_ConnectionString)

        conn.ConnectionString = m_ConnectionString
        conn.Open()
        cmd.Connection = conn
        Dim erg As SqlDataReader = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        Me.mDatabaseMonitor.ChangeCounterDatabaseActivity(1)
        Return erg

    End Function

    ''' <summary>
    ''' Builds the call with GetExecString and hands it to ExecuteCommand. That method passes it to
    ''' the shared-connection overload of ExecuteScalarCommand with Nothing as connection.
    ''' </summary>
    Sub ExecuteProcedure(sp As String, params() As Object, Optional mode As ConnectionModes = ConnectionModes.Standard)
        ' Build execution string
        Dim cmd As String = GetExecString(sp, params)
        ' Pass execution string
        ExecuteCommand(cmd, mode)
    End Sub

    ''' <summary>
    ''' Same as the overload without a connection, but the command runs through the given
    ''' SharedConnection.
    ''' </summary>
    Public Sub ExecuteProcedure(sp As String, params() As Object, sc As SharedConnection, Optional mode As ConnectionModes = ConnectionModes.Standard)
        ' Build execution string
        Dim cmd As String = GetExecString(sp, params)
        ' Pass execution string
        ExecuteCommand(sc, cmd, mode)
    End Sub

    Function CheckUserSchemaReadAccess(schema As String) As Boolean
        ' No check flags are passed, so GetData uses its default Standard mode. An empty answer
        ' throws error 500. Otherwise the first row's can_read must equal 1; 0 or 2 gives False.
        Using dobj As CERPSqlDataObject = Me.GetData("exec " & m_proc_checkschemarights & " '" & SqlText(schema) & "'")
            Dim rr() As DataRow = dobj.Dataset.Tables(0).Select
            If rr.Length = 0 Then
                Throw New CERPDatabaseException(500, "Ungültige Datenbank-Antwort auf Rechteanfrage (RIGHTS_ANSWER_MISSING)", Nothing)
            End If
            If CInt(rr(0)("can_read")) = 1 Then
                Return True
            Else
                Return False
            End If
        End Using
    End Function

    ''' <summary>
    ''' Same query and rules as the read check, reading can_write instead of can_read.
    ''' </summary>
    Function CheckuserSchemaWriteAccess(schema As String) As Boolean
        Using dobj As CERPSqlDataObject = Me.GetData("exec " & m_proc_checkschemarights & " '" & SqlText(schema) & "'")
            Dim rr() As DataRow = dobj.Dataset.Tables(0).Select
            If rr.Length = 0 Then
                Throw New CERPDatabaseException(500, "Ungültige Datenbank-Antwort auf Rechteanfrage (RIGHTS_ANSWER_MISSING)", Nothing)
            End If
            If CInt(rr(0)("can_write")) = 1 Then
                Return True
            Else
                Return False
            End If
        End Using
    End Function

    ''' <summary>
    ''' Turns each parameter into a T-SQL literal through the first matching branch and joins the
    ''' literals with commas after the procedure name. Example: p with {DBNull.Value, "a'b", 5,
    ''' True, 2.5} gives "exec p NULL,'a''b',5,1,2.5". With Nothing or an empty array, Trim removes
    ''' the trailing space, giving "exec p".
    ''' </summary>
    Shared Function GetExecString(sp As String, params() As Object) As String
        Dim o As Object          'Object to prepare for the query
        Dim erg As String
        Dim execstring = ""
        Dim handled As Boolean
        'Parameterliste Prüfen und Ausführungs-String erstellen
        '-------------------------------------------------------
        erg = ""
        If Not params Is Nothing Then
            For Each o In params
                handled = False
                execstring = ""
                'NULL
                If Not handled Then
                    If IsDBNull(o) Then
                        execstring = "NULL"
                        handled = True
                    End If
                End If
                'Strings und Zeitangaben
                If Not handled Then
                    If TypeOf (o) Is String Then
                        execstring = "'" & CType(o, String).Replace("'", "''") & "'"
                        handled = True
                    End If
                End If
                'Datum
                If Not handled Then
                    If TypeOf (o) Is Date Then
                        ' Dates are written as day.month.year hours:minutes:seconds inside quotes.
                        ' The server reads this text under its own date settings.
                        execstring = "'" & Format(CType(o, Date), "dd.MM.yyyy HH:mm:ss") & "'"
                        handled = True
                    End If
                End If
                'integer
                If Not handled Then
                    ' Only Int16, Int32 and Int64 are written bare. Byte, Single and other numeric
                    ' types fall through to the quoted catch-all; a Single 1.5 becomes '1,5' on a
                    ' German-culture thread.
                    If TypeOf (o) Is Int32 Or TypeOf (o) Is Int64 Or TypeOf (o) Is Int16 Then
                        execstring = CStr(o)
                        handled = True
                    End If
                End If
                'boolean
                If Not handled Then
                    If TypeOf (o) Is Boolean Then
                        If CType(o, Boolean) Then
                            execstring = "1"
                        Else
                            execstring = "0"
                        End If
                        handled = True
                    End If
                End If
                'double
                If Not handled Then
                    If TypeOf (o) Is Double Then
                        execstring = CStr(o)
                        ' CStr follows the thread culture, so 2.5 may come out as "2,5". Replacing
                        ' the comma gives the dot that T-SQL expects for a decimal number.
                        execstring = execstring.Replace(",", ".")
                        handled = True
                    End If
                End If
                'decimal
                If Not handled Then
                    If TypeOf (o) Is Decimal Then
                        execstring = CStr(o)
                        execstring = execstring.Replace(",", ".")
                        handled = True
                    End If
                End If
                'Guid=
                If Not handled Then
                    ' Guid.ToString without a format gives the hyphenated form, sent inside
                    ' quotes.
                    If TypeOf (o) Is Guid Then
                        execstring = "'" & CType(o, Guid).ToString & "'"
                        handled = True
                    End If
                End If
                If Not handled Then
                    'Alle sonstigen Fälle als String
                    execstring = "'" & CStr(o).Replace("'", "''") & "'"
                End If
                If erg.Length > 0 Then
                    erg &= ","
                End If
                erg &= execstring
            Next
        Else
            'Kein Parameter angegeben
        End If

        Return ("exec " & sp & " " & erg).Trim
    End Function

    ''' <summary>
    ''' Returns an exec string for a given stored procedure without parameters
    ''' </summary>
    ''' <param name="sp"></param>
    ''' <returns></returns>
    ''' <remarks>Returns "exec <sp>" without any parameters.</remarks>
    Public Shared Function GetExecString(sp As String) As String
        Return ("exec " & sp).Trim
    End Function

    ''' <summary>
    ''' Build execution string based on prepared parameter list
    ''' </summary>
    ''' <param name="sp">Name of the stored procedure to execute</param>
    ''' <param name="l">List of parameter values</param>
    ''' <returns>A quoted string which contains the ready to use SQL statement.</returns>
    ''' <remarks>Result string can be used as there is an ExecuteCommand() method.</remarks>
    Public Shared Function GetExecString(sp As String, l As List(Of Object)) As String
        ' Same conversion as the array overload, except that there is no Guid branch; a Guid
        ' reaches the catch-all branch.
        Dim o As Object          'Object to prepare for the query
        Dim erg As String
        Dim execstring = ""
        Dim handled As Boolean
        'Parameterliste Prüfen und Ausführungs-String erstellen
        '-------------------------------------------------------
        erg = ""
        If Not l Is Nothing Then
            For Each o In l
                handled = False
                execstring = ""
                'NULL
                If Not handled Then
                    If IsDBNull(o) Then
                        execstring = "NULL"
                        handled = True
                    End If
                End If
                'Strings und Zeitangaben
                If Not handled Then
                    If TypeOf (o) Is String Then
                        execstring = "'" & CType(o, String).Replace("'", "''") & "'"
                        handled = True
                    End If
                End If
                'Datum
                If Not handled Then
                    If TypeOf (o) Is Date Then
                        execstring = "'" & Format(CType(o, Date), "dd.MM.yyyy HH:mm:ss") & "'"
                        handled = True
                    End If
                End If
                'integer
                If Not handled Then
                    If TypeOf (o) Is Int32 Or TypeOf (o) Is Int64 Or TypeOf (o) Is Int16 Then
                        execstring = CStr(o)
                        handled = True
                    End If
                End If
                'boolean
                If Not handled Then
                    If TypeOf (o) Is Boolean Then
                        If CType(o, Boolean) Then
                            execstring = "1"
                        Else
                            execstring = "0"
                        End If
                        handled = True
                    End If
                End If
                'double
                If Not handled Then
                    If TypeOf (o) Is Double Then
                        execstring = CStr(o)
                        execstring = execstring.Replace(",", ".")
                        handled = True
                    End If
                End If
                'decimal
                If Not handled Then
                    If TypeOf (o) Is Decimal Then
                        execstring = CStr(o)
                        execstring = execstring.Replace(",", ".")
                        handled = True
                    End If
                End If
                If Not handled Then
                    'Alle sonstigen Fälle als String
                    execstring = "'" & CStr(o).Replace("'", "''") & "'"
                End If
                If erg.Length > 0 Then
                    erg &= ","
                End If
                erg &= execstring
            Next
        Else
            'Kein Parameter angegeben
        End If
        Return ("exec " & sp & " " & erg).Trim
    End Function

#Region "----- Provide database connection -----"

    ''' <summary>
    ''' Checks the state first, then opens a new connection on the work string and counts it in the
    ''' monitor. The caller owns the connection and closes it, for example through CloseConnection.
    ''' The last trace argument is true only when mode equals NoLogging exactly, not when NoLogging
    ''' is combined with other flags.
    ''' </summary>
    Public Function OpenConnection(Optional ByVal mode As ConnectionModes = ConnectionModes.Standard) As SqlConnection

        CheckConnectionModes(mode)
        CERPTracing.GetInstance.Trace("Datenbank " & Me.DatabaseFullname.ToString & ": Eine Datenbank-Verbindung wird explizit und statisch geöffnet. Die Verbindungsparameter der Verbindung sind '" & HidePassword(Me.m_ConnectionString) & "'. ", CERPTracing.TraceLevels.LEVEL_ALL, 1, mode = ConnectionModes.NoLogging)
        Dim objConnection As New SqlClient.SqlConnection(Me.m_ConnectionString)
        objConnection.ConnectionString = Me.m_ConnectionString
        objConnection.Open()
        Me.DatabaseMonitor.ChangeCounterDatabaseActivity(1)
        Return objConnection

    End Function

    ''' <summary>
    ''' Closes the connection and writes a trace line. The monitor's activity counter is not changed
    ''' here.
    ''' </summary>
    Public Sub CloseConnection(ByVal connection As SqlConnection, Optional ByVal mode As ConnectionModes = ConnectionModes.Standard)

        connection.Close()

        CERPTracing.GetInstance.Trace("Datenbank " & Me.DatabaseFullname.ToString & ": Eine statische Datenbank-Verbindung wird geschlossen. Die Ressourcen werden an den SQL-Server zurückgegeben.", CERPTracing.TraceLevels.LEVEL_ALL, 1, mode = ConnectionModes.NoLogging)

    End Sub

#End Region

#End Region

#Region " Command methods "

    ''' <summary>
    ''' With three arguments, Nothing in first place can only bind to the SharedConnection overload.
    ''' This call therefore goes through a SharedConnection built from Nothing, not through the
    ''' overload that opens its own SqlConnection.
    ''' </summary>
    Public Sub ExecuteCommand(ByVal sql As String, Optional ByVal mode As ConnectionModes = ConnectionModes.Standard)
        Me.ExecuteScalarCommand(Nothing, sql, mode)
    End Sub

    Public Sub ExecuteCommand(ByVal sc As SharedConnection, ByVal sql As String, Optional ByVal mode As ConnectionModes = ConnectionModes.Standard)
        Me.ExecuteScalarCommand(sc, sql, mode)
    End Sub

    ''' <summary>
    ''' CheckConnectionModes and Open run before the Try, so their exceptions reach the caller
    ''' unwrapped. Errors from the command itself are wrapped: SqlException numbers 229, 50100 and
    ''' 50101 become 13000, other SqlExceptions become 1035, and any other exception becomes 1036,
    ''' each with the original as inner exception.
    ''' </summary>
    Public Sub ExecuteScalarCommand(ByVal sql As String, Optional ByVal mode As ConnectionModes = ConnectionModes.Standard)

        CheckConnectionModes(mode)
        CERPTracing.GetInstance.Trace("Datenbank " & Me.DatabaseFullname.ToString & ": Der skalare SQL-Befehl '" & sql & "' wird ausgeführt. Es wird kein Rückgabewert erwartet.", CERPTracing.TraceLevels.LEVEL_MESSAGE, 1, False)

        Using objConnection As New SqlClient.SqlConnection(Me.m_ConnectionString)

            objConnection.Open()
            Me.DatabaseMonitor.ChangeCounterDatabaseActivity(1)

            Try

                Using objCommand As New SqlClient.SqlCommand(sql, objConnection)
                    ' A CommandTimeout of 0 lets the command run without a client-side time limit.
                    objCommand.CommandTimeout = 0
                    objCommand.ExecuteNonQuery()
                End Using

            Catch ex As SqlException
                If ex.Number = 229 Or ex.Number = 50100 Or ex.Number = 50101 Then
                    Dim cerpdbexception As CERPDatabaseException
                    cerpdbexception = New CERPDatabaseException(13000, "Der Zugriff auf die Datenbank wurde verweigert. Sie haben keine ausreichenden Rechte, um diese Aktion durchzuführen. Wenden Sie sich an einen Anwendungsadministrator.", ex)
                    Throw cerpdbexception
                Else
                    Dim dberr As CERPDatabaseException
                    dberr = New CERPDatabaseException(1035, "Ein Datenbankzugriff konnte nicht durchgeführt werden.", ex)
                    Throw dberr
                End If

            Catch ex As Exception
                Dim dberr As CERPDatabaseException
                dberr = New CERPDatabaseException(1036, "Ein Datenbankzugriff konnte nicht durchgeführt werden.", ex)
                Throw dberr
            End Try
        End Using

    End Sub

    ''' <summary>
    ''' Wraps sc in a second SharedConnection with Standard mode and runs on its Connection and
    ''' Transaction. No CommandTimeout is set, so the SqlCommand default of 30 seconds applies.
    ''' Exceptions are wrapped with the same codes as in the own-connection overload.
    ''' </summary>
    Public Sub ExecuteScalarCommand(sc As SharedConnection, ByVal sql As String, Optional ByVal mode As ConnectionModes = ConnectionModes.Standard)

        CheckConnectionModes(mode)
        CERPTracing.GetInstance.Trace("Datenbank " & Me.DatabaseFullname.ToString & ": Der skalare SQL-Befehl '" & sql & "' wird auf einer bestehenden Datenbank-Verbindung ausgeführt. Es wird kein Rückgabewert erwartet.", CERPTracing.TraceLevels.LEVEL_MESSAGE, 1, mode = ConnectionModes.NoLogging)

        Try
            Using sc2 = New SharedConnection(sc, Me, ConnectionModes.Standard, False)
                Using objCommand As New SqlClient.SqlCommand(sql, sc2.Connection, sc2.Transaction)
                    objCommand.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As SqlException
            If ex.Number = 229 Or ex.Number = 50100 Or ex.Number = 50101 Then
                Dim cerpdbexception As CERPDatabaseException
                cerpdbexception = New CERPDatabaseException(13000, "Der Zugriff auf die Datenbank wurde verweigert. Sie haben keine ausreichenden Rechte, um diese Aktion durchzuführen. Wenden Sie sich an einen Anwendungsadministrator.", ex)
                Throw cerpdbexception
            Else
                Dim dberr As CERPDatabaseException
                dberr = New CERPDatabaseException(1035, "Ein Datenbankzugriff konnte nicht durchgeführt werden.", ex)
                Throw dberr
            End If
        Catch ex As Exception
            Dim dberr As CERPDatabaseException
            dberr = New CERPDatabaseException(1036, "Ein Datenbankzugriff konnte nicht durchgeführt werden.", ex)
            Throw dberr
        End Try

    End Sub


    ''' <summary>
    ''' Gets an online data set for non-table based queries
    ''' </summary>
    ''' <param name="sc">Open shared connection</param>
    ''' <param name="selectcommandtext">Stored Procedure as SQL command text</param>
    ''' <param name="TableNameMappings">Table name mappings to be resolved by the data adapter when filling the data tables</param>
    ''' <param name="mode">Connection mode flags</param>
    ''' <param name="transaction">Transaction (not used in this version)</param>
    ''' <returns>Queried CERPDataTable</returns>
    ''' <remarks>This method is used to request data from the server which cannot be resolved by a single table (join etc.)
    ''' To resolve data from one or more tables, just use the GetData method.</remarks>
    <Obsolete("This Function is deprecated. Use GetData() better.")>
    Public Function GetOnlineDataObject(ByVal sc As SharedConnection, ByVal selectcommandtext As String, Optional ByVal TableNameMappings() As String = Nothing, Optional ByVal mode As ConnectionModes = ConnectionModes.Standard, Optional ByVal transaction As System.Data.SqlClient.SqlTransaction = Nothing) As CERPSqlDataObject

        'Create new dataset
        Dim erg As CERPSqlDataObject = Nothing
        ' Unlike GetData, this uses selectcommandtext as the data object name as well and does not
        ' copy EnforceConstraints. On failure the partly built object is disposed before the
        ' exception is rethrown.
        Try
            erg = New CERPSqlDataObject(Me, Me.ConnectionString, selectcommandtext, mode, False)
            erg.SetExternalConnection(sc)
            erg.AddQuery(selectcommandtext, "", TableNameMappings, "DataAdapter", True, False, False, False, False)
            erg.Open("", False)
        Catch ex As Exception
            If erg Is Nothing = False Then
                erg.Dispose()
            End If
            Throw ex
        End Try
        Return erg
    End Function

    ''' <summary>
    ''' Gets an online data set for non-table based queries
    ''' </summary>
    ''' <param name="selectcommandtext">Stored Procedure as SQL command text</param>
    ''' <param name="TableNameMappings">Table name mappings to be resolved by the data adapter when filling the data tables</param>
    ''' <param name="mode">Connection mode flags</param>
    ''' <returns>Queried CERPDataTable</returns>
    ''' <remarks>This method is used to request data from the server which cannot be resolved by a single table (join etc.)
    ''' Also the resulting data object will create its own connection
    ''' To resolve data from one or more tables, just use the GetData method.</remarks>
    <Obsolete("This Function is deprecated. Use GetData() better.")>
    Public Function GetOnlineDataObject(ByVal selectcommandtext As String, Optional ByVal TableNameMappings() As String = Nothing, Optional ByVal mode As ConnectionModes = ConnectionModes.Standard) As CERPSqlDataObject
        'Create new dataset
        Dim erg As CERPSqlDataObject = Nothing
        Try
            erg = New CERPSqlDataObject(Me, Me.ConnectionString, selectcommandtext, mode, False)
            erg.AddQuery(selectcommandtext, "", TableNameMappings, "DataAdapter", True, False, False, False, False)
            erg.Open("", False)
        Catch ex As Exception
            If erg Is Nothing = False Then
                erg.Dispose()
            End If
            Throw ex
        End Try
        Return erg
    End Function

    ''' <summary>
    ''' Returns a data object
    ''' </summary>
    ''' <param name="sc">Open and shared connection</param>
    ''' <param name="selectcommandtext">The command (as string) to be executed</param>
    ''' <param name="TableNameMappings">Array of table aliases, as seen by the application, to be resolved while filling</param>
    ''' <param name="dataobjectname">Nice name for the data object to be created (for runtime information purposes only)</param>
    ''' <param name="mode">Connection mode (as flags)</param>
    ''' <returns>A data object filled with the sql-reader of the command</returns>
    ''' <remarks>Use this method to query data from the server. Use "{0}.{1}" whenever the command text contains table names.</remarks>
    Public Function GetData(sc As SharedConnection,
                             selectcommandtext As String,
                             Optional TableNameMappings() As String = Nothing,
                             Optional dataobjectname As String = "Datenobjekt",
                             Optional mode As ConnectionModes = ConnectionModes.Standard,
                             Optional idxCol As String = "") As CERPSqlDataObject

        ' Runs on the caller's shared connection through SetExternalConnection, with
        ' EnforceConstraints copied before the query is added. On failure the object is disposed
        ' and the exception rethrown, so the caller only ever disposes an object that was
        ' returned.
        Dim erg As CERPSqlDataObject = Nothing
        'Create new dataset
        Try
            erg = New CERPSqlDataObject(Me, Me.ConnectionString, dataobjectname, mode, False)
            erg.SetExternalConnection(sc)
            erg.Dataset.EnforceConstraints = m_enforceConstraints
            erg.AddQuery(selectcommandtext, idxCol, TableNameMappings, "DataAdapter", True, False, False, False, False)
            erg.Open("", False)
        Catch ex As Exception
            If Not erg Is Nothing Then erg.Dispose()
            Throw ex
        End Try
        Return erg

    End Function

    ''' <summary>
    ''' Returns a data object
    ''' </summary>
    ''' <param name="sc">Open and shared connection</param>
    ''' <param name="storedprocedure">Name of the stored procedure to execute</param>
    ''' <param name="params">Array of values of any type. All values will be enquoted and typechecked.</param>
    ''' <param name="TableNameMappings">Array of table aliases, as seen by the application, to be resolved while filling</param>
    ''' <param name="dataobjectname">Nice name for the data object to be created (for runtime information purposes only)</param>
    ''' <param name="mode">Connection mode (as flags)</param>
    ''' <returns>A data object filled with the sql-reader of the command</returns>
    ''' <remarks></remarks>
    ''' <example></example>
    Public Function GetData(sc As SharedConnection,
                            storedprocedure As String,
                            params() As Object,
                            Optional TableNameMappings() As String = Nothing,
                            Optional dataobjectname As String = "Datenobjekt",
                            Optional mode As ConnectionModes = ConnectionModes.Standard,
                            Optional idxCol As String = "") As CERPSqlDataObject
        ' The exec string is built inside the Try. A conversion error in GetExecString is thrown
        ' before the data object exists, so there is nothing to dispose.
        Dim erg As CERPSqlDataObject = Nothing
        'Create new dataset
        Try
            Dim execcmd As String = GetExecString(storedprocedure, params)
            erg = New CERPSqlDataObject(Me, Me.ConnectionString, dataobjectname, mode, False)
            erg.SetExternalConnection(sc)
            erg.Dataset.EnforceConstraints = m_enforceConstraints
            erg.AddQuery(execcmd, idxCol, TableNameMappings, "DataAdapter", True, False, False, False, False)
            erg.Open("", False)
        Catch ex As Exception
            If Not erg Is Nothing Then erg.Dispose()
            Throw ex
        End Try
        Return erg

    End Function

    ''' <summary>
    ''' Returns a data object
    ''' </summary>
    ''' <param name="selectcommandtext">The command (as string) to be executed</param>
    ''' <param name="TableNameMappings">Array of table aliases, as seen by the application, to be resolved while filling</param>
    ''' <param name="dataobjectname">Nice name for the data object to be created (for runtime information purposes only)</param>
    ''' <param name="mode">Connection mode (as flags)</param>
    ''' <returns>A data object filled with the sql-reader of the command</returns>
    ''' <remarks>Use this method to query data from the server. Use "{0}.{1}" whenever the command text contains table names.</remarks>
    Public Function GetData(selectcommandtext As String, Optional TableNameMappings() As String = Nothing,
                            Optional dataobjectname As String = "Datenobjekt",
                            Optional mode As ConnectionModes = ConnectionModes.Standard,
                            Optional NoPrimaryKey As Boolean = False,
                            Optional idxCol As String = "",
                            Optional isignoreaccessdeniederror As Boolean = False,
                            Optional NoSchemaConstraints As Boolean = False) As CERPSqlDataObject
        ' No shared connection: the data object gets ConnectionString and no external connection.
        ' NoPrimaryKey and isignoreaccessdeniederror are passed on to AddQuery.
        Dim erg As CERPSqlDataObject = Nothing

        'Create new dataset
        Try
            erg = New CERPSqlDataObject(Me, Me.ConnectionString, dataobjectname, mode, False)
            erg.Dataset.EnforceConstraints = m_enforceConstraints
            erg.AddQuery(selectcommandtext, idxCol, TableNameMappings, "DataAdapter", True, NoPrimaryKey, False, isignoreaccessdeniederror, False)
            erg.Open("", False)
        Catch ex As Exception
            If Not erg Is Nothing Then erg.Dispose()
            Throw ex
        End Try
        Return erg

    End Function


    ''' <summary>
    ''' Fetches a new data object based on an existing (procedure) call and execution parameters.
    ''' </summary>
    ''' <param name="storedprocedure">Name of a stored database procedure</param>
    ''' <param name="params">List of parameters, compatible to the stored procedure def.</param>
    ''' <param name="TableNameMappings">Table mappings, if DB returns table data</param>
    ''' <param name="dataobjectname">Name of the data object for runtime information purposes</param>
    ''' <param name="mode">Requesting the data</param>
    ''' <returns>The CERPSqlDataObject</returns>
    ''' <remarks>Can be used, for some "one-line procedures", such as admin maintenance and a "GetID" procedure.</remarks>
    ''' <example></example>
    Public Function GetData(storedprocedure As String,
                            params() As Object,
                            Optional TableNameMappings() As String = Nothing,
                            Optional dataobjectname As String = "Datenobjekt",
                            Optional mode As ConnectionModes = ConnectionModes.Standard,
                            Optional NoPrimaryKey As Boolean = False,
                            Optional idxCol As String = "",
                            Optional isignoreaccessdeniederror As Boolean = False) As CERPSqlDataObject
        Dim erg As CERPSqlDataObject = Nothing
        'Create new dataset
        Try
            Dim execcmd As String = GetExecString(storedprocedure, params)
            erg = New CERPSqlDataObject(Me, Me.ConnectionString, dataobjectname, mode, False)
            erg.Dataset.EnforceConstraints = m_enforceConstraints
            erg.AddQuery(execcmd, idxCol, TableNameMappings, "DataAdapter", True, NoPrimaryKey, False, isignoreaccessdeniederror, False)
            erg.Open("", False)
        Catch ex As Exception
            If erg Is Nothing = False Then
                erg.Dispose()
            End If
            Throw ex
        End Try
        Return erg

    End Function

    ''' <summary>
    ''' Returns an empty, unopened data object. The caller adds queries and opens it.
    ''' </summary>
    Public Function GetData(Optional mode As ConnectionModes = ConnectionModes.Standard,
                            Optional dataobjectname As String = "Datenobjekt",
                            Optional isignoreaccessdeniederror As Boolean = False) As CERPSqlDataObject
        'Create new dataset
        Return New CERPSqlDataObject(Me, Me.ConnectionString, dataobjectname, mode, False)

    End Function

    Public Function GetDataValue(ByVal sc As SharedConnection,
                                 ByVal storedprocedure As String,
                                 ByVal params() As Object,
                                 ByVal column As String,
                                 Optional ByVal defaultvalue As Object = Nothing,
                                 Optional ByVal query As String = "",
                                 Optional ByVal mode As ConnectionModes = ConnectionModes.Standard,
                                 Optional idxCol As String = "") As Object
        ' Return rules: no matching row gives defaultvalue, or DBNull.Value when defaultvalue is
        ' Nothing. A matching row with a DBNull cell gives defaultvalue exactly as passed. With
        ' defaultvalue Nothing: an empty result gives DBNull.Value, a DBNull cell gives Nothing,
        ' and a cell holding 7 gives 7. query filters the rows through GetFirstTableRow.
        Dim erg As Object
        erg = defaultvalue
        If erg Is Nothing Then
            erg = DBNull.Value
        End If
        Try
            Dim execcmd As String = GetExecString(storedprocedure, params)
            Using dso As New CERPSqlDataObject(Me, Me.ConnectionString, "tmpdata", mode, False)
                dso.SetExternalConnection(sc)
                dso.Dataset.EnforceConstraints = m_enforceConstraints
                dso.AddQuery(execcmd, idxCol, Nothing, "DataAdapter", True, False, False, False, False)
                dso.Open("", False)
                Dim dr As DataRow = dso.GetFirstTableRow(query)
                If Not dr Is Nothing Then
                    erg = dr(column)
                    If IsDBNull(erg) Then
                        erg = defaultvalue
                    End If
                End If
            End Using
        Catch ex As Exception
            Throw ex
        End Try
        Return erg
    End Function

    Public Function GetDataValue(ByVal storedprocedure As String,
                                 ByVal params() As Object,
                                 ByVal column As String,
                                 Optional ByVal defaultvalue As Object = Nothing,
                                 Optional ByVal query As String = "",
                                 Optional ByVal mode As ConnectionModes = ConnectionModes.Standard,
                                 Optional idxCol As String = "") As Object
        ' Same return rules as the shared-connection overload, but the data object uses
        ' ConnectionString and no external connection.
        Dim erg As Object
        erg = defaultvalue
        If erg Is Nothing Then
            erg = DBNull.Value
        End If
        Try
            Dim execcmd As String = GetExecString(storedprocedure, params)
            Using dso As New CERPSqlDataObject(Me, Me.ConnectionString, "tmpdata", mode, False)
                dso.Dataset.EnforceConstraints = m_enforceConstraints
                dso.AddQuery(execcmd, idxCol, Nothing, "DataAdapter", True, False, False, False, False)
                dso.Open("", False)
                Dim dr As DataRow = dso.GetFirstTableRow(query)
                If Not dr Is Nothing Then
                    erg = dr(column)
                    If IsDBNull(erg) Then
                        erg = defaultvalue
                    End If
                End If
            End Using
        Catch ex As Exception
            Throw ex
        End Try
        Return erg
    End Function

    ''' <summary>
    ''' Opens through GetData in Standard mode and reads the value through GetFTValue. Using
    ''' disposes the object when the method returns.
    ''' </summary>
    Public Function GetDataValue(ByVal sql As String,
                                 ByVal col As String,
                                 Optional ByVal defaultvalue As Object = Nothing) As Object
        Using dobj = Me.GetData(sql)
            Return dobj.GetFTValue(col, defaultvalue)
        End Using
    End Function

    <Obsolete()>
    Public Function GetDataValueAsString(ByVal storedprocedure As String,
                                         ByVal params() As Object,
                                         ByVal column As String,
                                         Optional ByVal defaultvalue As Object = Nothing,
                                         Optional ByVal query As String = "",
                                         Optional ByVal mode As ConnectionModes = ConnectionModes.Standard,
                                         Optional idxCol As String = "") As String
        Return Conv.ToString(GetDataValue(storedprocedure, params, column, defaultvalue, query, mode, idxCol), "")
    End Function

    <Obsolete()>
    Public Function GetDataValueAsString(ByVal sc As SharedConnection,
                                         ByVal storedprocedure As String,
                                         ByVal params() As Object,
                                         ByVal column As String,
                                         Optional ByVal defaultvalue As Object = Nothing,
                                         Optional ByVal query As String = "",
                                         Optional ByVal mode As ConnectionModes = ConnectionModes.Standard,
                                         Optional ByVal transaction As SqlClient.SqlTransaction = Nothing,
                                         Optional idxCol As String = "") As String
        Return Conv.ToString(GetDataValue(sc, storedprocedure, params, column, defaultvalue, query, mode, idxCol), "")
    End Function

    ''' <summary>
    ''' Nothing becomes defaultvalue. Any other object goes through ToString, where DBNull gives an
    ''' empty string.
    ''' </summary>
    Public Function GetDataValueStr(ByVal sql As String, ByVal col As String, Optional ByVal defaultvalue As String = "") As String
        Dim erg As Object = GetDataValue(sql, col)
        If erg Is Nothing Then
            Return defaultvalue
        Else
            Return erg.ToString
        End If
    End Function

    Public Function GetDataValueStr(ByVal storedprocedure As String,
                                    ByVal params() As Object,
                                    ByVal column As String,
                                    Optional ByVal defaultvalue As Object = Nothing,
                                    Optional ByVal query As String = "",
                                    Optional ByVal mode As ConnectionModes = ConnectionModes.Standard,
                                    Optional idxCol As String = "") As String

        ' GetDataValue returns Nothing only when the cell was DBNull and defaultvalue was Nothing.
        ' Both branches end in Conv.ToString with an empty-string fallback.
        Dim erg As Object = GetDataValue(storedprocedure, params, column, defaultvalue, query, mode, idxCol)
        If erg Is Nothing Then
            Return Conv.ToString(defaultvalue, "")
        Else
            Return Conv.ToString(erg, "")
        End If
    End Function

    Public Function GetDataValueStr(ByVal sc As SharedConnection,
                                    ByVal storedprocedure As String,
                                    ByVal params() As Object,
                                    ByVal column As String,
                                    Optional ByVal defaultvalue As Object = Nothing,
                                    Optional ByVal query As String = "",
                                    Optional ByVal mode As ConnectionModes = ConnectionModes.Standard,
                                    Optional idxCol As String = "") As String

        Dim erg As Object = GetDataValue(sc, storedprocedure, params, column, defaultvalue, query, mode, idxCol)
        If erg Is Nothing Then
            Return Conv.ToString(defaultvalue, "")
        Else
            Return Conv.ToString(erg, "")
        End If
    End Function

    ''' <summary>
    ''' A result other than Nothing goes through CInt, so DBNull or non-numeric text throws
    ''' InvalidCastException instead of returning defaultvalue.
    ''' </summary>
    Public Function GetDataValueInt(ByVal sql As String, ByVal col As String, Optional ByVal defaultvalue As Integer = 0) As Integer
        Dim erg As Object = GetDataValue(sql, col)
        If erg Is Nothing Then
            Return defaultvalue
        Else
            Return CInt(erg)
        End If
    End Function

    Public Function GetDataValueInt(ByVal storedprocedure As String,
                                    ByVal params() As Object,
                                    ByVal column As String,
                                    Optional ByVal defaultvalue As Object = Nothing,
                                    Optional ByVal query As String = "",
                                    Optional ByVal mode As ConnectionModes = ConnectionModes.Standard,
                                    Optional idxCol As String = "") As Integer

        ' Conv.ToInteger with fallback 0 handles both the value and the default, so no conversion
        ' error is expected from this method itself.
        Dim erg As Object = GetDataValue(storedprocedure, params, column, defaultvalue, query, mode, idxCol)
        If erg Is Nothing Then
            Return Conv.ToInteger((defaultvalue), 0)
        Else
            Return Conv.ToInteger((erg), 0)
        End If
    End Function

    Public Function GetDataValueInt(ByVal sc As SharedConnection,
                                    ByVal storedprocedure As String,
                                    ByVal params() As Object,
                                    ByVal column As String,
                                    Optional ByVal defaultvalue As Object = Nothing,
                                    Optional ByVal query As String = "",
                                    Optional ByVal mode As ConnectionModes = ConnectionModes.Standard,
                                    Optional idxCol As String = "") As Integer

        Dim erg As Object = GetDataValue(sc, storedprocedure, params, column, defaultvalue, query, mode, idxCol)
        If erg Is Nothing Then
            Return Conv.ToInteger((defaultvalue), 0)
        Else
            Return Conv.ToInteger((erg), 0)
        End If
    End Function

    Public Function GetDataValueBool(ByVal sql As String, ByVal col As String) As Boolean
        Dim erg As Object = GetDataValue(sql, col)
        If erg Is Nothing Then
            Return False
        Else
            Return CBool(erg)
        End If
    End Function

    Public Function GetDataValueBool(ByVal storedprocedure As String,
                                     ByVal params() As Object,
                                     ByVal column As String,
                                     Optional ByVal defaultvalue As Object = Nothing,
                                     Optional ByVal query As String = "",
                                     Optional ByVal mode As ConnectionModes = ConnectionModes.Standard,
                                     Optional idxCol As String = "") As Boolean

        Dim erg As Object = GetDataValue(storedprocedure, params, column, defaultvalue, query, mode, idxCol)
        If erg Is Nothing Then
            Return Conv.ToBool((defaultvalue), False)
        Else
            Return Conv.ToBool((erg), False)
        End If
    End Function

    Public Function GetDataValueBool(ByVal sc As SharedConnection,
                                     ByVal storedprocedure As String,
                                     ByVal params() As Object,
                                     ByVal column As String,
                                     Optional ByVal defaultvalue As Object = Nothing,
                                     Optional ByVal query As String = "",
                                     Optional ByVal mode As ConnectionModes = ConnectionModes.Standard,
                                     Optional idxCol As String = "") As Boolean

        Dim erg As Object = GetDataValue(sc, storedprocedure, params, column, defaultvalue, query, mode, idxCol)
        If erg Is Nothing Then
            Return Conv.ToBool((defaultvalue), False)
        Else
            Return Conv.ToBool((erg), False)
        End If
    End Function
    ''' <summary>
    ''' Allows a CERPSqlDatabase derived class to modify new rows in a standardized way.
    ''' </summary>
    ''' <param name="row">To be initialized row</param>
    ''' <remarks>Override this in the derived class and just add the initializations according to your db-scheme.</remarks>
    Public Overridable Sub InitializeSysColumns(ByVal row As DataRow)
        'To be overwritten.
    End Sub

    'Prüft, ob bestimmte Rechte vorhanden genannten Objekt (dbobject) für den Benutzer vorhanden sind.
    Function CheckUserRights(ByVal dbobject As String, Optional ByVal rights As CheckUserRightsTypes = CheckUserRightsTypes.Rights_Execute) As Boolean
        ' Masks the server's permissions() value for the object with the requested bit. For
        ' Rights_Execute = 32, a mask containing 32 gives 32 & 32 = 32, equal to the request, so
        ' True; without that bit the result is 0. The test checks equality, so a combined request
        ' such as 9 is True only when both bits are set. A DBNull cell gives False.
        Dim erg As Boolean = False
        Using sc = New SharedConnection(Me, ConnectionModes.Standard, False)
            Dim dresult As CERPSqlDataObject = Me.GetData(sc, "select permissions(OBJECT_ID('" & SqlText(dbobject) & "')) & " & Conv.ToInteger(rights, 0).ToString)
            Try
                If Not IsDBNull(dresult.Dataset.Tables(0).Rows(0)(0)) Then
                    If Conv.ToInteger(dresult.Dataset.Tables(0).Rows(0)(0), 0) = Conv.ToInteger(rights, 0) Then
                        erg = True
                    End If
                End If
            Finally
                If Not dresult Is Nothing Then
                    dresult.Dispose()
                End If
            End Try
        End Using
        Return erg
    End Function

    ''' <summary>
    ''' Bit values for the permissions() mask used by CheckUserRights. They can be combined with Or
    ''' before the call.
    ''' </summary>
    Public Enum CheckUserRightsTypes
        Rights_Select = 1
        Rights_Update = 2
        Rights_Insert = 8
        Rights_Execute = 32
    End Enum

    Public Enum CheckRightsModes
        Read = 1
        ReadWrite = 2
    End Enum

    ''' <summary>
    ''' Without arguments, sp_spaceused returns two result sets for the current database, mapped
    ''' here to the tables size and details. Only NoVersionCheck is set.
    ''' </summary>
    Function GetDatabaseSize() As CERPSqlDataObject
        Dim dataobject As CERPSqlDataObject = Nothing
        Try
            dataobject = New CERPSqlDataObject(Me, Me.ConnectionString, "sysdatabasesize", CERPSqlDatabase.ConnectionModes.NoVersionCheck, False)
            Dim ae() As String = {"size", "details"}
            dataobject.AddQuery("exec sp_spaceused", "", ae, "sysdatabasesize", False, False, False, False, False)
            dataobject.Open("", False)
            Return dataobject
        Catch ex As Exception
            If Not dataobject Is Nothing Then
                dataobject.Dispose()
            End If
            Throw ex
        End Try
    End Function

    Structure UserRightsResult
        Dim CanRead As Boolean
        Dim CanWrite As Boolean
    End Structure

    'Hilfsmethode, fragt Berechtigungen für einen Schema ab (User hat leserechte oder Schreibberechtigungen?)
    Function CheckUserSchemaRights(schema As String) As UserRightsResult
        ' Unlike CheckUserSchemaReadAccess, an empty answer gives both flags False instead of an
        ' exception. Each flag becomes True only for the value 1.
        Dim erg As New UserRightsResult
        erg.CanRead = False
        erg.CanWrite = False
        Using sc = New SharedConnection(Me, ConnectionModes.Standard, False)
            Using dr As CERPSqlDataObject = Me.GetData(sc, "exec " & m_proc_checkschemarights & " '" & SqlText(schema) & "'")
                If dr.Dataset.Tables(0).Rows.Count > 0 Then
                    If CInt(dr.Dataset.Tables(0).Rows(0)("can_read")) = 1 Then erg.CanRead = True
                    If CInt(dr.Dataset.Tables(0).Rows(0)("can_write")) = 1 Then erg.CanWrite = True
                End If
            End Using
        End Using
        Return erg
    End Function

    Function CheckObjectTypeRights(objecttype As String, checkrightsmode As CheckRightsModes) As Boolean
        ' No row gives False. Read needs can_read = 1; ReadWrite needs both can_read and can_write
        ' = 1; any other mode value gives False.
        Using objrights = Me.GetData("exec cerp_userconf.database_checkobjecttyperights '" & SqlText(objecttype) & "'")
            If objrights.Dataset.Tables(0).Rows.Count = 0 Then
                Return False
            End If
            Select Case checkrightsmode
                Case CheckRightsModes.Read
                    If CInt(objrights.Dataset.Tables(0).Rows(0)("can_read")) = 1 Then
                        Return True
                    Else
                        Return False
                    End If
                Case CheckRightsModes.ReadWrite
                    Dim m_canread As Boolean
                    Dim m_canwrite As Boolean
                    m_canread = CInt(objrights.Dataset.Tables(0).Rows(0)("can_read")) = 1
                    m_canwrite = CInt(objrights.Dataset.Tables(0).Rows(0)("can_write")) = 1
                    If m_canread And m_canwrite Then
                        Return True
                    Else
                        Return False
                    End If
                Case Else
                    Return False
            End Select
        End Using
    End Function

    Function User_GetInfo() As CERPSqlDataObject

        ' Uses Standard mode. The one result set is mapped to "userinfo", and the caller disposes
        ' the returned object.
        Dim dataobject As New CERPSqlDataObject(Me, Me.ConnectionString, "userinfo", ConnectionModes.Standard, False)
        Dim repnames() As String = {"userinfo"}
        dataobject.AddQuery("exec cerp_userconf.getuserinfo", "", repnames, "userinfo", False, False, False, False, False)
        dataobject.Open("", False)
        Return dataobject

    End Function


    '24.05.2011 Dient dazu, dass ein nicht-identity spalte mit autovalues wie ein identity spalte funktioniert.
    '            (Meldung kommt, wenn man im entsprechenden objekt einen gespeicherten datensatz per appendrow hinzufügen will.)
    Private Sub SetAutoColumn(ByVal col As DataColumn)
        ' A negative step with seed 0 makes the DataTable number new rows 0, -1, -2 and so on.
        col.AutoIncrementSeed = 0
        col.AutoIncrementStep = -1
        col.AutoIncrement = True
    End Sub

    ''' <summary>
    ''' Same query, table mapping and mode as GetDatabaseSize.
    ''' </summary>
    Function sys_databasesize() As CERPSqlDataObject
        Dim dataobject As CERPSqlDataObject = Nothing
        Try
            dataobject = New CERPSqlDataObject(Me, Me.ConnectionString, "sysdatabasesize", CERPSqlDatabase.ConnectionModes.NoVersionCheck, False)
            Dim ae() As String = {"size", "details"}
            dataobject.AddQuery("exec sp_spaceused", "", ae, "sysdatabasesize", False, False, False, False, False)
            dataobject.Open("", False)
            Return dataobject
        Catch ex As Exception
            If Not dataobject Is Nothing Then
                dataobject.Dispose()
            End If
            Throw ex
        End Try
    End Function

#End Region

#Region "Settings (lokalpreload...)"


    ''' <summary>
    ''' Builds the new set in a local list and only then swaps it into m_PreloadedSettings under the
    ''' lock, so a reader never sees a half-filled list. The swap also happens after a failed query:
    ''' the set becomes whatever was gathered before the failure, possibly nothing, and
    ''' GetSettingValue asks the database for the missing keys.
    ''' </summary>
    Sub PreloadSettings()
        Dim loaded As New SortedList(Of String, Object)
        Try
            Using sldata As CERPSqlDataObject = Me.GetData("exec cerp_public.usr_data_get_preload")
                Dim s() As DataRow = sldata.GetFirstTableSelect("", "")
                Dim m As DataRow
                For Each m In s
                    ' Keys are lowercased, matching the lookup in GetSettingValue. With duplicate
                    ' keys the first row wins, and each later one is traced as an error.
                    If Not loaded.ContainsKey(m("data_key").ToString.ToLower) Then
                        ' data_type chooses the stored type: bigint and int become Integer through
                        ' Conv.ToInteger with fallback 0, text becomes String with an empty
                        ' fallback, and anything else keeps the raw cell, DBNull included.
                        Select Case m("data_type").ToString.ToLower
                            Case "bigint", "int"
                                loaded.Add(m("data_key").ToString.ToLower, Conv.ToInteger(m("data_value"), 0))
                            Case "text"
                                loaded.Add(m("data_key").ToString.ToLower, Conv.ToString(m("data_value"), ""))
                            Case Else
                                loaded.Add(m("data_key").ToString.ToLower, m("data_value"))
                        End Select
                    Else
                        CERPTracing.GetInstance.Trace("Beim Laden der Preloaded Setting '" & m("data_key").ToString.ToLower & "' wurde ein festgestellt, dass der Eintrag mehrfach vorhanden ist.", CERPTracing.TraceLevels.LEVEL_ERRORS, 1, False)
                    End If
                Next

            End Using
        Catch ex As Exception
            CERPTracing.GetInstance.Trace("Die Preloaded Settings konnten nicht geladen werden. " & ex.Message, CERPTracing.TraceLevels.LEVEL_CRITICAL, 1, False)
        End Try
        ' Clear and refill happen inside one lock, so GetSettingValue sees either the old set or
        ' the new one.
        SyncLock m_PreloadedSettings
            m_PreloadedSettings.Clear()
            For Each kv As KeyValuePair(Of String, Object) In loaded
                m_PreloadedSettings(kv.Key) = kv.Value
            Next
        End SyncLock


    End Sub

    ''' <summary>
    ''' Uses sc when it is given. Otherwise it creates a SharedConnection and disposes it in
    ''' Finally, whether or not GetData succeeded. The key is escaped with SqlText.
    ''' </summary>
    Function GetSetting(key As String, Optional sc As SharedConnection = Nothing) As CERPSqlDataObject
        Dim bShared As Boolean = Not sc Is Nothing
        If Not bShared Then
            sc = New SharedConnection(Me, ConnectionModes.Standard, False)
        End If
        Dim erg As CERPSqlDataObject = Nothing
        Try
            erg = Me.GetData(sc, "exec cerp_public.usr_data_get '" & SqlText(key) & "'")
        Finally
            If Not bShared Then
                sc.Dispose()
            End If
        End Try
        Return erg
    End Function

    ''' <summary>
    ''' value goes through SqlText and so through CStr, and is sent as quoted text; a Boolean True
    ''' is sent as 'True'.
    ''' </summary>
    Function SaveSetting(key As String, value As Object, Optional sc As SharedConnection = Nothing) As CERPSqlDataObject
        Dim bShared As Boolean = Not sc Is Nothing
        If Not bShared Then
            sc = New SharedConnection(Me, ConnectionModes.Standard, False)
        End If
        Dim erg As CERPSqlDataObject = Nothing
        Try
            erg = Me.GetData(sc, "exec cerp_public.usr_data_set '" & SqlText(key) & "','" & SqlText(value) & "'")
        Finally
            If Not bShared Then
                sc.Dispose()
            End If
        End Try
        Return erg
    End Function

    ''' <summary>
    ''' DBNull, which GetSettingValue returns for a missing key, return code 500 or a
    ''' CERPDatabaseException, gives defaultValue. Any other value goes through Conv.ToBool with
    ''' False as fallback.
    ''' </summary>
    Function GetSettingBoolValue(key As String, Optional sc As SharedConnection = Nothing, Optional defaultValue As Boolean = False) As Boolean
        Dim res As Object = Me.GetSettingValue(key, sc, ConnectionModes.Standard)
        If IsDBNull(res) Then
            Return defaultValue
        Else
            Return Conv.ToBool(res, False)
        End If
    End Function
    Function GetSettingStringValue(key As String, Optional sc As SharedConnection = Nothing, Optional defaultValue As String = "") As String
        Dim res As Object = Me.GetSettingValue(key, sc, ConnectionModes.Standard)
        If IsDBNull(res) Then
            Return defaultValue
        Else
            Return Conv.ToString(res, "")
        End If
    End Function

    Function GetSettingIntValue(key As String, Optional sc As SharedConnection = Nothing, Optional defaultValue As Integer = 0) As Integer
        Dim res As Object = Me.GetSettingValue(key, sc, ConnectionModes.Standard)
        If IsDBNull(res) Then
            Return defaultValue
        Else
            Return Conv.ToInteger(res, 0)
        End If
    End Function

    Function GetSettings(ByVal sc As SharedConnection, Optional ByVal mode As ConnectionModes = ConnectionModes.Standard) As CERPSqlDataObject
        Return Me.GetData(sc, "[cerp_public].[usr_data_getall]", Nothing, "Datenobjekt", ConnectionModes.Standard)
    End Function

    ''' <summary>
    ''' Looks in the preloaded list first by lowercased key, so a preloaded key is never read from
    ''' the database. Otherwise it queries usr_data_get: no row or return_code 500 gives
    ''' DBNull.Value, and any other code gives data_value. A CERPDatabaseException also becomes
    ''' DBNull.Value. Other exceptions propagate, after any connection created here has been
    ''' disposed.
    ''' </summary>
    Function GetSettingValue(key As String, Optional sc As SharedConnection = Nothing, Optional mode As ConnectionModes = ConnectionModes.Standard) As Object
        Dim erg As Object = Nothing
        Dim bPreloaded As Boolean
        SyncLock m_PreloadedSettings
            bPreloaded = m_PreloadedSettings.TryGetValue(key.ToLower, erg)
        End SyncLock
        If Not bPreloaded Then
            Dim bShared As Boolean = Not sc Is Nothing
            Try
                If Not bShared Then
                    sc = New SharedConnection(Me, mode, False)
                End If
                Using sldata As CERPSqlDataObject = Me.GetData(sc, "exec cerp_public.usr_data_get '" & SqlText(key) & "'", mode:=mode)
                    If sldata.Dataset.Tables(0).Rows.Count > 0 Then
                        Dim m As DataRow = sldata.Dataset.Tables(0).Rows(0)
                        Select Case Conv.ToInteger(m("return_code"), 0)
                            Case 500 'Fehler (varchar übergeben)
                                erg = DBNull.Value
                            Case 250 'Daten vorhanden (eingetragen)
                                erg = m("data_value")
                            Case Else
                                erg = m("data_value")
                        End Select
                    Else
                        erg = DBNull.Value
                    End If
                End Using
            Catch ex As CERPDatabaseException
                erg = DBNull.Value
            Finally
                If Not bShared AndAlso Not sc Is Nothing Then
                    sc.Dispose()
                End If
            End Try
        End If

        Return erg

    End Function

    ''' <summary>
    ''' defaultValue is converted with Conv.ToString and sent as a second quoted, escaped argument,
    ''' next to the key.
    ''' </summary>
    Function GetUserSetting(key As String, defaultValue As Object, Optional sc As SharedConnection = Nothing) As CERPSqlDataObject
        Dim bShared As Boolean = Not sc Is Nothing
        If Not bShared Then sc = New SharedConnection(Me, ConnectionModes.Standard, False)
        Dim erg As CERPSqlDataObject = Nothing
        Try
            erg = Me.GetData(sc, "exec cerp_public.usr_userdata_get '" & SqlText(key) & "','" & SqlText(Conv.ToString(defaultValue, "")) & "'")
        Finally
            If Not bShared Then sc.Dispose()
        End Try
        Return erg
    End Function

    Function SaveUserSetting(key As String, value As Object, Optional sc As SharedConnection = Nothing) As CERPSqlDataObject
        Dim bShared As Boolean = Not sc Is Nothing
        If Not bShared Then
            sc = New SharedConnection(Me, ConnectionModes.Standard, False)
        End If
        Dim erg As CERPSqlDataObject = Nothing
        Try
            erg = Me.GetData(sc, "exec cerp_public.usr_userdata_set '" & SqlText(key) & "','" & SqlText(value) & "'")
        Finally
            If Not bShared Then sc.Dispose()
        End Try
        Return erg
    End Function

    ''' <summary>
    ''' No preload lookup here, so every call queries the database. The return-code rules match
    ''' GetSettingValue; defaultValue is sent to the procedure as text.
    ''' </summary>
    Function GetUserSettingValue(key As String, defaultValue As Object, Optional sc As SharedConnection = Nothing, Optional mode As ConnectionModes = ConnectionModes.Standard) As Object
        Dim erg As Object

        Dim bShared As Boolean = Not sc Is Nothing
        Try
            If Not bShared Then
                sc = New SharedConnection(Me, mode, False)
            End If
            Using sldata As CERPSqlDataObject = Me.GetData(sc, "exec cerp_public.usr_userdata_get '" & SqlText(key) & "','" & SqlText(Conv.ToString(defaultValue, "")) & "'", mode:=mode)
                If sldata.Dataset.Tables(0).Rows.Count > 0 Then
                    Dim m As DataRow = sldata.Dataset.Tables(0).Rows(0)
                    Select Case Conv.ToInteger(m("return_code"), 0)
                        Case 500 'Fehler (varchar übergeben)
                            erg = DBNull.Value
                        Case 250 'Daten vorhanden (eingetragen)
                            erg = m("data_value")
                        Case Else
                            erg = m("data_value")
                    End Select
                Else
                    erg = DBNull.Value
                End If

            End Using
        Catch ex As CERPDatabaseException
            erg = DBNull.Value
        Finally
            If Not bShared AndAlso Not sc Is Nothing Then
                sc.Dispose()
            End If
        End Try
        Return erg

    End Function

    Function GetuserSettingBoolValue(key As String, Optional sc As SharedConnection = Nothing, Optional defaultValue As Boolean = False) As Boolean
        ' The Boolean default is sent to the procedure as 1 or 0. A DBNull answer still gives
        ' defaultValue.
        Dim res As Object = Me.GetUserSettingValue(key, If(defaultValue, 1, 0), sc, ConnectionModes.Standard)
        If IsDBNull(res) Then
            Return defaultValue
        Else
            Return Conv.ToBool(res, False)
        End If
    End Function

    Function GetUserSettingStringValue(key As String, Optional sc As SharedConnection = Nothing, Optional defaultValue As String = "") As String
        Dim res As Object = Me.GetUserSettingValue(key, defaultValue, sc, ConnectionModes.Standard)
        If IsDBNull(res) Then
            Return defaultValue
        Else
            Return Conv.ToString(res, "")
        End If
    End Function

    Function GetUserSettingIntValue(key As String, Optional sc As SharedConnection = Nothing, Optional defaultValue As Integer = 0) As Integer
        Dim res As Object = Me.GetUserSettingValue(key, defaultValue, sc, ConnectionModes.Standard)
        If IsDBNull(res) Then
            Return defaultValue
        Else
            Return Conv.ToInteger(res, 0)
        End If
    End Function


#End Region

#Region "Object function (common)"
    ''' <summary>
    ''' Unlike GetExecString, this takes a ParamArray, maps Nothing to NULL, and the caller supplies
    ''' the whole command prefix. Example: "exec p" with "a'b", 5, True and Nothing gives "exec p
    ''' 'a''b',5,1,NULL".
    ''' </summary>
    Public Function CreateExecCommand(cmd As String, ParamArray params() As Object) As String
        Const sqlquotechar As String = "'"
        Dim execparams As String = ""
        Dim o As Object
        For Each o In params
            If o Is Nothing Then
                o = DBNull.Value
            End If
            If execparams.Length > 0 Then
                execparams &= ","
            End If
            Select Case True
                Case TypeOf (o) Is String
                    execparams &= sqlquotechar & QuoteString(o.ToString) & sqlquotechar
                ' Only Integer (Int32) is written as a bare number. Long and Short fall through to
                ' the quoted Case Else.
                Case TypeOf (o) Is Integer
                    execparams &= CStr(CInt(o))
                Case TypeOf (o) Is Boolean
                    ' CInt(True) is -1 in Visual Basic, so Math.Abs turns it into 1; False gives
                    ' 0.
                    execparams &= CStr(Math.Abs(CInt(o)))
                Case TypeOf (o) Is Double
                    execparams &= CDbl(o).ToString.Replace(",", ".")
                Case TypeOf (o) Is Decimal
                    execparams &= CDec(o).ToString.Replace(",", ".")
                Case TypeOf (o) Is DBNull
                    execparams &= "NULL"
                Case TypeOf (o) Is Date
                    Dim d As Date = CDate(o)
                    ' A date whose date part is before the limit in the code is moved to that
                    ' limit, keeping its hour, minute and second. A time on the limit day itself
                    ' is left unchanged.
                    If d.Date < #1/1/1761# Then
                        d = #1/1/1761#               'Datum auf den 1.1.1761 begrenzen und die Zeitkomponente übernehmen
                        d = d.AddHours(CDate(o).Hour)
                        d = d.AddMinutes(CDate(o).Minute)
                        o = d.AddSeconds(CDate(o).Second)
                    End If
                    execparams &= sqlquotechar & Format(o, "dd.MM.yyyy HH:mm:ss") & sqlquotechar
                Case Else
                    execparams &= sqlquotechar & QuoteString(o.ToString) & sqlquotechar
            End Select
        Next
        ' With no parameters the result ends in a space after cmd.
        Return cmd & " " & execparams
    End Function

#End Region

#Region "Object methods"

    ''' <summary>
    ''' Both branches run the same lookup, either on sc or on the data object's own connection. A
    ''' non-empty sourcefield names the column to return; otherwise isreadable chooses name_readable
    ''' over name. No table or no row gives the text "(kein Name)".
    ''' </summary>
    Function Object_GetName(id As Integer, objecttype As String, Optional sc As SharedConnection = Nothing, Optional activityid As Integer = 0, Optional isreadable As Boolean = False, Optional sourcefield As String = "") As String
        If Not sc Is Nothing Then
            Using resultdata As CERPSqlDataObject = Me.GetData(sc, "exec cerp_userconf.xsel_objectname " & id.ToString & ",'" & SqlText(objecttype) & "'" & "," & activityid.ToString)
                If resultdata.Dataset.Tables.Count > 0 AndAlso resultdata.Dataset.Tables(0).Rows.Count > 0 Then
                    If sourcefield.Length > 0 Then
                        Return resultdata.Dataset.Tables(0).Rows(0)(sourcefield).ToString
                    Else
                        If Not isreadable Then
                            Return resultdata.Dataset.Tables(0).Rows(0)("name").ToString
                        Else
                            Return resultdata.Dataset.Tables(0).Rows(0)("name_readable").ToString
                        End If
                    End If
                Else
                    Return "(kein Name)"
                End If
            End Using
        Else
            Using resultdata As CERPSqlDataObject = Me.GetData("exec cerp_userconf.xsel_objectname " & id.ToString & ",'" & SqlText(objecttype) & "'" & "," & activityid.ToString, Nothing, "Datenobjekt", ConnectionModes.Standard, False, "", False, False)
                If resultdata.Dataset.Tables.Count > 0 AndAlso resultdata.Dataset.Tables(0).Rows.Count > 0 Then
                    If sourcefield.Length > 0 Then
                        Return resultdata.Dataset.Tables(0).Rows(0)(sourcefield).ToString
                    Else
                        If Not isreadable Then
                            Return resultdata.Dataset.Tables(0).Rows(0)("name").ToString
                        Else
                            Return resultdata.Dataset.Tables(0).Rows(0)("name_readable").ToString
                        End If
                    End If
                Else
                    Return "(kein Name)"
                End If
            End Using
        End If
    End Function

    ''' <summary>
    ''' Sends contextkey, valuekey, 1 or 0 for useUserCulture, and the trimmed culture code. A blank
    ''' code stays DBNull, which GetExecString writes as NULL. The first table's value column is
    ''' returned, with an empty string as fallback.
    ''' </summary>
    Function Translate(contextkey As String, valuekey As String, Optional useUserCulture As Boolean = True, Optional cultureCode As String = "") As String
        Dim v0 As Object = DBNull.Value
        If cultureCode.Trim.Length > 0 Then
            v0 = cultureCode.Trim
        End If
        Dim a() As Object = {contextkey, valuekey, If(useUserCulture, 1, 0), v0}
        Dim erg As String = ""
        Using resultdata As CERPSqlDataObject = Me.GetData("cerp_userconf.xsel_translate", a, Nothing, "Datenobjekt", ConnectionModes.Standard, False, "", False)
            erg = Conv.ToString(resultdata.GetFirstTableValue("value"), "")
        End Using
        Return erg
    End Function

#End Region

    Public Function GetSqlBool(ByVal b As Boolean) As String
        If b Then
            Return "1"
        Else
            Return "0"
        End If
    End Function

    ''' <summary>
    ''' Doubles single quotes for use inside a T-SQL string literal; a'b becomes a''b. It adds no
    ''' surrounding quotes, and Nothing throws because Replace is called on it.
    ''' </summary>
    Public Shared Function QuoteString(ByVal s As String) As String

        s = s.Replace("'", "''")
        Return s

    End Function

    ''' <summary>
    ''' Like QuoteString, but takes any object through CStr and maps Nothing to an empty string.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As Object) As String
        If value Is Nothing Then Return ""
        Return CStr(value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Doubles ] for use inside a bracketed identifier; a]b is written as [a]]b].
    ''' </summary>
    Private Shared Function SqlName(ByVal name As String) As String
        If name Is Nothing Then Return ""
        Return name.Replace("]", "]]")
    End Function


End Class
End Namespace
