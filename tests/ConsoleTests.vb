Imports DispoCalc_Management_Console
Imports Quavitix.CERP.LibSystem
Imports Xunit

''' <summary>
''' The job of part 008 (the Management Console) against the SQL Server stand-in: the version of the
''' connected database is read and checked, as the connect dialog does before the start.
''' The connection string (System.Data.SqlClient) comes from the environment variable CERP_TEST_SQLSERVER.
''' </summary>
Public Class ConsoleTests

    Public Sub New()
        If Not CERPTracing.IsInitialized Then CERPTracing.Initialize("consoletests", TempDirs.CreateLocalTempDir())
    End Sub

    <Fact>
    Public Sub ApplicationDatabase_GetDatabaseVersion_ReadsVersion()
        Dim cs As String = Environment.GetEnvironmentVariable("CERP_TEST_SQLSERVER")
        Assert.False(String.IsNullOrEmpty(cs), "CERP_TEST_SQLSERVER (SqlClient connection string of the SQL Server stand-in) is not set")
        Using db As New ApplicationDatabase With {.ConnectionString = cs}
            db.GetDatabaseVersion()
            Assert.True(db.DatabaseVersionValid)
            Assert.Equal({5, 3, 873}, {db.DatabaseVersionMajor, db.DatabaseVersionMinor, db.DatabaseVersionRevision})
        End Using
    End Sub

End Class
