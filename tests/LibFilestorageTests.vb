Imports System.IO
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibFilestorage
Imports Quavitix.CERP.LibSystem
Imports Xunit

''' <summary>
''' The jobs of part 005 (LibFilestorage): storing a file under the next file pointer, and an object's folder
''' tree in cerp_userconf.filestorage through the SQL Server stand-in (connection string in CERP_TEST_SQLSERVER).
''' </summary>
Public Class LibFilestorageTests

    <Fact>
    Public Sub CreateNextFilepointer_CopiesTheFileIntoTheNextNumberedFolder()
        Dim root As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath, "libfilestoragetests_" & Guid.NewGuid.ToString("N"))).FullName
        Dim src As String = Path.Combine(root, "brief.txt")
        File.WriteAllText(src, "Inhalt")
        Dim p1 As String = FilestorageUtil.CreateNextFilepointer(root, src, "brief.txt", "brief.txt", "order/_PredefinedFiles", FilestorageDataProvider.FileStorageStructureTypes.NumberedFolders, "", True)
        Dim p2 As String = FilestorageUtil.CreateNextFilepointer(root, src, "kopie.txt", "kopie.txt", "order/_PredefinedFiles", FilestorageDataProvider.FileStorageStructureTypes.NumberedFolders, "", True)
        Assert.Equal({"1", "2"}, {p1, p2})
        Assert.Equal("Inhalt", File.ReadAllText(Path.Combine(root, "order", "_PredefinedFiles", "2", "kopie.txt")))
    End Sub

    <Fact>
    Public Sub FilestorageDataProvider_CreatesFoldersAndFindsThemByPath()
        If Not CERPTracing.IsInitialized Then CERPTracing.Initialize("libfilestoragetests", TempDirs.CreateLocalTempDir())
        Dim db As New CERPSqlDatabase With {.ConnectionString = Environment.GetEnvironmentVariable("CERP_TEST_SQLSERVER")}
        Dim id As Integer = New Random().Next(100000, 999999)
        Dim p As New FilestorageDataProvider(id, "testobject", db, Path.GetTempPath, Path.GetTempPath, FilestorageDataProvider.FileStorageStructureTypes.EncryptedFolders)
        p.CreateFolder(p.CreateFolder(p.FolderGuidRoot, "Verkauf"), "Angebote")
        Dim q As New FilestorageDataProvider(id, "testobject", db, Path.GetTempPath, Path.GetTempPath, FilestorageDataProvider.FileStorageStructureTypes.EncryptedFolders)
        q.FolderGuidCurrent = q.GetElementByPath("verkauf/Angebote").GUID
        Assert.Equal(3, q.Folders.Count)
        Assert.Equal("Verkauf/Angebote", q(True))
        Assert.Equal({"Basisordner", "Verkauf", "Angebote"}, q.PathCurrentFolder.Select(Function(f) f.Name).ToArray)
    End Sub
End Class
