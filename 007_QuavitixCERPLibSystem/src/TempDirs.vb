''' <summary>
''' Lokale temporäre Verzeichnisse der Anwendung.
''' </summary>
Public Class TempDirs

    ''' <summary>
    ''' Creates a new empty folder with a random name in the user's temp folder and returns its
    ''' path.
    ''' </summary>
    Public Shared Function CreateLocalTempDir() As String
        Dim path As String
        Do
            path = IO.Path.Combine(IO.Path.GetTempPath, "CERP_" & UtilString.GetRandomString(8))
        Loop While IO.Directory.Exists(path)
        IO.Directory.CreateDirectory(path)
        Return path
    End Function

    ''' <summary>
    ''' Deletes the folder with all it holds; a folder that is not there is ignored.
    ''' </summary>
    Public Shared Sub DeleteLocalTempDir(ByVal path As String)
        If IO.Directory.Exists(path) Then IO.Directory.Delete(path, True)
    End Sub

End Class
