Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem
Imports Xunit

''' <summary>
''' The exec command that 001's callers build from loose arguments as well as from an array.
''' </summary>
Public Class LibDatabaseCommandTests

    <Fact>
    Public Sub CreateExecCommand_QuotesLooseArgumentsAndArrays()
        If Not CERPTracing.IsInitialized Then CERPTracing.Initialize("libdatabasecommandtests", TempDirs.CreateLocalTempDir())
        Using db As New CERPSqlDatabase()
            Assert.Equal("exec cerp_userconf.xupd_activity_like 5,'O''Neil',NULL", db.CreateExecCommand("exec cerp_userconf.xupd_activity_like", 5, "O'Neil", Nothing))
            Assert.Equal("exec x 1,1", db.CreateExecCommand("exec x", New Object() {1, True}))
        End Using
    End Sub

End Class
