' Opens the archive browser window for either an activity or a stored file, and opens a single
' archived file by its ID. Each browser overload sets the window heading and one key, ActivityID
' or FileGUID, then shows the window modally or modelessly depending on isModal.
Partial Public Class Archiver
    Public Shared Sub ShowArchiveBrowser(ByVal activityid As Integer, Optional ByVal owner As System.Windows.Forms.IWin32Window = Nothing, Optional ByVal isModal As Boolean = False)
        Dim acty As Activity = Activity.LoadActivity(activityid)
        Dim dialog As New WinArchiveBrowser
        dialog.PanelContent.Text = "Archivierte Versionen von " & acty.ActivityTypeName & "/" & acty.Subject.ToString
        dialog.ActivityID = activityid
        If isModal Then
            dialog.ShowDialog(owner)
        Else
            dialog.Show(owner)
        End If
    End Sub
    Public Shared Sub ShowArchiveBrowser(ByVal fsi As FileStorageItem, Optional ByVal owner As System.Windows.Forms.IWin32Window = Nothing, Optional ByVal isModal As Boolean = False)
        Dim dialog As New WinArchiveBrowser
        dialog.PanelContent.Text = "Archivierte Versionen von " & fsi.Name
        dialog.FileGUID = fsi.UniqueId
        If isModal Then
            dialog.ShowDialog(owner)
        Else
            dialog.Show(owner)
        End If
    End Sub
    ''' <summary>
    ''' Builds the archive record for the ID through LoadArchive and hands the path of its file to
    ''' the process manager to launch.
    ''' </summary>
    Public Shared Sub OpenArchive(ByVal id As Integer)
        Dim archive As ArchiveFile = LoadArchive(id)
        LibSystem.ProcessManager.StartProcess(archive.File.Path)
    End Sub
    Public Shared Function LoadArchive(ByVal id As Integer) As ArchiveFile
        Return New ArchiveFile(id)
    End Function
End Class
