''' <summary>
''' Helpers for the files on disk below a file storage path.
''' </summary>
Public Class FilestorageUtil

    ''' <summary>
    ''' Creates the next pointer folder below basePath\subPath and, with copyFile, copies sourceFile
    ''' into it as targetFilename. Returns the pointer (the new folder's name): prefix and a new
    ''' GUID for EncryptedFolders, else prefix and the next free number.
    ''' </summary>
    Public Shared Function CreateNextFilepointer(ByVal basePath As String, ByVal sourceFile As String, ByVal targetFilename As String, ByVal displayName As String, ByVal subPath As String,
                                                 ByVal structureType As FilestorageDataProvider.FileStorageStructureTypes, ByVal prefix As String, ByVal copyFile As Boolean) As String
        Dim dir As String = IO.Path.Combine(basePath, subPath)
        Dim pointer As String
        If structureType = FilestorageDataProvider.FileStorageStructureTypes.EncryptedFolders Then
            pointer = prefix & Guid.NewGuid.ToString("N")
        Else
            Dim n As Integer = 1
            While IO.Directory.Exists(IO.Path.Combine(dir, prefix & n.ToString))
                n += 1
            End While
            pointer = prefix & n.ToString
        End If
        IO.Directory.CreateDirectory(IO.Path.Combine(dir, pointer))
        If copyFile Then IO.File.Copy(sourceFile, IO.Path.Combine(dir, pointer, targetFilename))
        Return pointer
    End Function
End Class
