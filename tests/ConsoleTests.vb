Imports System.Reflection
Imports DispoCalc_Management_Console
Imports Quavitix.CERP.LibSystem
Imports Xunit

''' <summary>
''' The jobs of part 008 (the Management Console) against the SQL Server stand-in: the version of the
''' connected database is read, and a folder class of the navigation tree is created the way
''' FolderBase.LoadSubfoldersInternal creates it (reflectively, with the folder's parameters and filter).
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

    <Fact>
    Public Sub FolderListEditableDatabaseTable_CreatedAsFolderBaseCreatesFolders()
        ' FolderBase passes {parameters, folder_filter} and no third argument; the constructor is found
        ' and runs (outside the running program it stops where it asks for the main window).
        Dim p As New SortedList From {{"id", "5"}, {"title", "Kostenstellen"}, {"table", "cerp_admin.costcenters"}}
        Dim ex As Exception = Record.Exception(Sub() Activator.CreateInstance(GetType(FolderListEditableDatabaseTable), BindingFlags.CreateInstance, Nothing, New Object() {p, "x"}, Nothing))
        Assert.False(TypeOf ex Is MissingMethodException, If(ex Is Nothing, "", ex.Message))
    End Sub

End Class
