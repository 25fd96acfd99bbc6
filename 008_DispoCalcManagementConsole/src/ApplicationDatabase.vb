' Connects the program to its application database and tracks whether the database schema version
' fits the version this build expects. The constructor reads the expected major, minor and
' revision from resources. GetDatabaseVersion queries the actual version and caches it with a
' timestamp. CheckDatabaseVersionState refreshes that cache at most every 15 seconds and then
' classifies it. InitializeSysColumns fills the audit columns on new rows after the base class has
' done its own initialization.
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem

<ClassVersion("Application Database Class", 5, 3, 873)>
Public Class ApplicationDatabase
    Inherits CERPSqlDatabase
    ''' <summary>
    ''' Marks which kind of database an instance points at; within this class the value is only
    ''' stored and returned, never acted on.
    ''' </summary>
    Public Enum DatabaseTypes As Integer
        Topology_Database = 1
        Content_Database = 2
    End Enum

    Private _DatabaseType As DatabaseTypes
    Public Property DatabaseType As DatabaseTypes
        Get
            Return _DatabaseType
        End Get
        Set(value As DatabaseTypes)
            _DatabaseType = value
        End Set
    End Property


    Sub New()
        MyBase.New()
        ' Stored procedure name handed to the base class for checking schema rights.
        m_proc_checkschemarights = "cerp_userconf.database_checkschemarights"
        ' The database version this program works with.
        ExpectedVersion_Major = Conv.ToInteger(My.Resources.DatabaseVersionExpectedMajor, 0)
        ExpectedVersion_Minor = Conv.ToInteger(My.Resources.DatabaseVersionExpectedMinor, 0)
        ExpectedVersion_Revision = Conv.ToInteger(My.Resources.DatabaseVersionExpectedRevision, 0)
    End Sub

    ''' <summary>
    ''' Each audit column is set only when the row's table has it, so tables lacking some of them
    ''' are still accepted; a new row gets sysusn 0 and the current time and user as both creator
    ''' and last changer.
    ''' </summary>
    Public Overrides Sub InitializeSysColumns(row As System.Data.DataRow)
        MyBase.InitializeSysColumns(row)

        If row.Table.Columns.Contains("sysusn") Then row("sysusn") = 0
        If row.Table.Columns.Contains("sysdatechanged") Then row("sysdatechanged") = Date.Now
        If row.Table.Columns.Contains("sysdatecreated") Then row("sysdatecreated") = Date.Now
        If row.Table.Columns.Contains("sysusercreated") Then row("sysusercreated") = My.Application.UserInfo.UserSystemName
        If row.Table.Columns.Contains("sysuserchanged") Then row("sysuserchanged") = My.Application.UserInfo.UserSystemName
    End Sub

    Public Sub GetDatabaseVersion()
        Dim Obj As CERPSqlDataObject = Nothing
        Try
            ' Major, minor and revision are read from the first row of the first table returned by
            ' the version procedure, queried with ConnectionModes.NoChecks.
            Obj = GetData("exec cerp_public.usr_getversion", Nothing, "Datenobjekt", CERPSqlDatabase.ConnectionModes.NoChecks)
            Dim iVersMajor As Integer = Obj.Dataset.Tables(0).Rows(0).Item("major")
            Dim iVersMinor As Integer = Obj.Dataset.Tables(0).Rows(0).Item("minor")
            Dim iVersRevision As Integer = Obj.Dataset.Tables(0).Rows(0).Item("revision")
            ' When the version read differs from the cached one, or the cache was invalid, the
            ' version trace flags are cleared because they describe the previous version state.
            If iVersMajor <> m_dbversionMajor _
                Or iVersMinor <> m_dbversionMinor _
                Or iVersRevision <> m_dbversionRevision _
                Or Not m_dbversionValid Then
                CERPTracing.GetInstance.Trace("Database: Die Datenbankversion wurde neu ermittelt. Die verbundene Datenbank hat den Versionsstand " & iVersMajor & "." & iVersMinor & "." & iVersRevision & ".", CERPTracing.TraceLevels.Verbose, 1, False)

                m_traceVersionHigher = False
                m_traceVersionLower = False
                m_traceVersionRevision = False
                m_traceVersionValid = False
            End If
            m_dbversionMajor = iVersMajor
            m_dbversionMinor = iVersMinor
            m_dbversionRevision = iVersRevision
            m_dbversionValid = True
            m_dbversionError = False
        Catch ex As Exception
            ' m_dbversionError keeps repeated failures from tracing the warning each time; only a
            ' successful read resets it, so the next failure after a success is traced again.
            If Not m_dbversionError Then
                CERPTracing.GetInstance.Trace("Database: Bei der Ermittlung der Datenbankversion ist ein Fehler aufgetreten. Die Fehlernachricht ist '" & ex.Message & "'. Die Datenbankversion konnte nicht ermittelt werden. Diese Meldung wird nur einmal angezeigt, bis die Datenbankversion wieder ermittelt werden kann.", CERPTracing.TraceLevels.Warning, 1, False)
                m_dbversionValid = False
                m_dbversionError = True
            End If

        Finally
            ' Stamped on success and on failure alike, so a failing database is queried again only
            ' after the 15-second interval in CheckDatabaseVersionState.
            m_dbversionLastcheck = Date.Now
            If Not Obj Is Nothing Then Obj.Dispose()
        End Try
    End Sub

    Protected Overrides Function CheckDatabaseVersionState() As CheckDatabaseVersionResult

        If (Date.Now - m_dbversionLastcheck).TotalSeconds > 15 Then
            GetDatabaseVersion()
        End If

        ' Only major and minor are compared, never revision. With expected 5.3, database 5.3 or
        ' 5.7 gives VersionIdentical, 5.2 or 4.9 gives VersionLower, and 6.0 gives VersionHigher.
        ' If the refresh failed, the last cached numbers are classified.
        If (m_dbversionMajor = m_expDbversionMajor And m_dbversionMinor >= m_expDbversionMinor) Then
            'Datenbankversion in Ordnung
            Return CheckDatabaseVersionResult.VersionIdentical
        ElseIf m_dbversionMajor < m_expDbversionMajor Or (m_dbversionMajor = m_expDbversionMajor And m_dbversionMinor < m_expDbversionMinor) Then
            'Version zu niedrig
            Return CheckDatabaseVersionResult.VersionLower
        Else
            'Version zu hoch
            Return CheckDatabaseVersionResult.VersionHigher
        End If
    End Function

End Class
