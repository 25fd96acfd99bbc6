Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem
Imports Xunit

''' <summary>
''' The jobs of part 004 (LibDatabase) against the SQL Server stand-in: a data object reads a table,
''' writes a changed row back through its SqlCommandBuilder, and a database setting is read.
''' The connection string (System.Data.SqlClient) comes from the environment variable CERP_TEST_SQLSERVER.
''' </summary>
Public Class LibDatabaseTests
    Implements IDisposable

    Private ReadOnly m_db As CERPSqlDatabase

    Public Sub New()
        If Not CERPTracing.IsInitialized Then CERPTracing.Initialize("libdatabasetests", TempDirs.CreateLocalTempDir())
        m_db = New CERPSqlDatabase()
        Dim cs As String = Environment.GetEnvironmentVariable("CERP_TEST_SQLSERVER")
        Assert.False(String.IsNullOrEmpty(cs), "CERP_TEST_SQLSERVER (SqlClient connection string of the SQL Server stand-in) is not set")
        m_db.ConnectionString = cs
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_db.Dispose()
    End Sub

    ' Opens the user row as the user list of the Management Console does (FolderListDatabaseContentUser).
    Private Function OpenUser(id As Integer) As CERPSqlDataObject
        Dim ds As New CERPSqlDataObject(m_db, m_db.ConnectionString, "user", CERPSqlDatabase.ConnectionModes.NoChecks)
        ds.AddQuery("select * from cerp_admin.cerpuser where id=" & id.ToString, "id", New String() {"user"}, "user", True)
        ds.Open()
        Return ds
    End Function

    <Fact>
    Public Sub DataObject_Query_ReadsTableRows()
        Using dob As CERPSqlDataObject = m_db.GetData("select id, usersystemname from cerp_admin.cerpuser order by id", New String() {"users"}, "users", CERPSqlDatabase.ConnectionModes.NoChecks)
            Assert.True(dob.Dataset.Tables("users").Rows.Count > 0)
            Dim id As Integer = Conv.ToInteger(dob.GetFirstTableValue(0, "id"), 0)
            Using one As CERPSqlDataObject = OpenUser(id)
                Assert.Equal(1, one.Dataset.Tables("user").Rows.Count)
                Assert.Equal(dob.GetFirstTableValueAsString(0, "usersystemname"), Conv.ToString(one.GetFirstTableRow()("usersystemname"), ""))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub DataObject_Update_WritesChangedRowBack()
        Dim id As Integer
        Using dob As CERPSqlDataObject = m_db.GetData("select min(id) as id from cerp_admin.cerpuser", Nothing, "minid", CERPSqlDatabase.ConnectionModes.NoChecks)
            id = Conv.ToInteger(dob.GetFirstTableValue(0, "id"), 0)
        End Using
        Dim phone As String = "+49 " & Date.Now.Ticks.ToString.Substring(10)
        Dim old As Object
        Using ds As CERPSqlDataObject = OpenUser(id)
            Dim row As DataRow = ds.GetFirstTableRow()
            old = row("userphone")
            row.BeginEdit()
            row("userphone") = phone
            row.EndEdit()
            Assert.True(ds.HasChanges())
            ds.Update()
        End Using
        Using ds As CERPSqlDataObject = OpenUser(id)
            Assert.Equal(phone, Conv.ToString(ds.GetFirstTableRow()("userphone"), ""))
            ds.GetFirstTableRow()("userphone") = old
            ds.Update()
        End Using
    End Sub

    ' The older data object over a select of two result sets with the same columns (cost centres, then cost
    ' carriers): a changed cost carrier is not written into the cost centres by the commands built for them, and
    ' stays pending. The function in the select sends the info message SQL002, as the server's objects do, so that
    ' the object saves at all; it lives in this session only, so the object uses this connection.
    <Fact>
    Public Sub DataObjectOld_Update_WritesNoOtherTableIntoTheFirst()
        Using con As New System.Data.SqlClient.SqlConnection(m_db.ConnectionString)
            con.Open()
            Using cmd As New System.Data.SqlClient.SqlCommand("create or replace function pg_temp.sql002() returns int language plpgsql as 'begin raise notice ''SQL002''; return 1; end'", con)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New System.Data.SqlClient.SqlCommand("select name from cerp_admin.costcenters where id = @id", con)
                cmd.Parameters.AddWithValue("@id", 1)
                Dim name As String = CStr(cmd.ExecuteScalar())
                Try
                    Using dob As New CERPSqlDataObjectOld(m_db.ConnectionString, "select * from cerp_admin.costcenters where pg_temp.sql002() = 1;select * from cerp_admin.costcarriers", "costs", New String() {"costcenters", "costcarriers"})
                        dob.SetOpenConnection(con)
                        dob.Open()
                        Assert.True(dob.IsUpdatable)
                        dob.Tables("costcarriers").Select("id=1")(0)("name") = "Transporte neu"
                        dob.Update()
                        Assert.Equal(name, CStr(cmd.ExecuteScalar()))
                        Assert.True(dob.HasChanges)
                    End Using
                Finally
                    Using undo As New System.Data.SqlClient.SqlCommand("update cerp_admin.costcenters set name = @name where id = @id", con)
                        undo.Parameters.AddWithValue("@name", name)
                        undo.Parameters.AddWithValue("@id", 1)
                        undo.ExecuteNonQuery()
                    End Using
                End Try
            End Using
        End Using
    End Sub

    ' A stored procedure call of a data object with a Decimal and a Guid parameter.
    <Fact>
    Public Sub DataObject_GetExecString_TakesDecimalAndGuidParameters()
        Dim g As Guid = Guid.NewGuid()
        Assert.Equal("exec p 1,'1.5','" & g.ToString & "'", CERPSqlDataObject.GetExecString("p", New Object() {1, 1.5D, g}))
    End Sub

    <Fact>
    Public Sub Connect_ServerCheckReachesConnectedAndPreloadsSettings()
        Dim csb As New System.Data.SqlClient.SqlConnectionStringBuilder(m_db.ConnectionString)
        Using db As New CERPSqlDatabase()
            db.IgnoreVersionConflict = True
            db.DatabaseIsIntegratedSecurity = False
            db.DatabaseUser = csb.UserID
            db.DatabasePassword = csb.Password
            db.ServerName = csb.DataSource
            db.DatabaseName = csb.InitialCatalog
            Dim t As Date = Date.Now
            Do While db.PreloadedSettings.Count = 0 AndAlso (Date.Now - t).TotalSeconds < 15
                Threading.Thread.Sleep(100)
            Loop
            Assert.Equal(CERPSqlDatabase.ServerState.Connected, db.ServerStatus)
            Assert.True(db.PreloadedSettings.ContainsKey("system.databasetype"))
        End Using
    End Sub

    ' A login password with a semicolon stays one value of the connection string that the database builds.
    <Fact>
    Public Sub ConnectionString_KeepsPasswordWithSemicolon()
        Using db As New CERPSqlDatabase()
            db.DatabaseIsIntegratedSecurity = False
            db.DatabasePassword = "pa;ss"
            Assert.Equal("pa;ss", New System.Data.SqlClient.SqlConnectionStringBuilder(db.ConnectionString).Password)
        End Using
    End Sub

    <Fact>
    Public Sub Settings_ReadDatabaseType()
        Dim value As Object = m_db.GetSettingValue("system.databasetype", Nothing, CERPSqlDatabase.ConnectionModes.NoChecks)
        Assert.Contains(Conv.ToString(value, ""), New String() {"dispocalc_content", "dispocalc_master"})
        Assert.True(IsDBNull(m_db.GetSettingValue("test.key.that.is.not.set", Nothing, CERPSqlDatabase.ConnectionModes.NoChecks)))
    End Sub

End Class
