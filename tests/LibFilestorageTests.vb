Imports System.IO
Imports Quavitix.CERP.LibFilestorage
Imports Xunit

''' <summary>
''' The job of part 005 (LibFilestorage) that needs no database: storing a file under the next file pointer.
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
End Class
