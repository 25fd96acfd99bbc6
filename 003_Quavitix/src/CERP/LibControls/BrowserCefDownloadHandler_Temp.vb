Imports CefSharp
Imports Quavitix.CERP.LibSystem

Namespace CERP.LibControls
''' <summary>
''' Download handler of CERPBrowserCef: every download goes without a dialog into a new TempFile
''' named like the download; DownloadCompleted hands that file on once the download is complete.
''' </summary>
Public Class BrowserCefDownloadHandler_Temp
    Implements IDownloadHandler

    Public Event DownloadCompleted(tf As TempFile)

    Private m_files As New Dictionary(Of Integer, TempFile)

    Public Sub OnBeforeDownload(chromiumWebBrowser As IWebBrowser, browser As IBrowser, downloadItem As DownloadItem, callback As IBeforeDownloadCallback) Implements IDownloadHandler.OnBeforeDownload
        If callback.IsDisposed Then Return
        Dim tf As New TempFile("", downloadItem.SuggestedFileName)
        m_files(downloadItem.Id) = tf
        callback.Continue(tf.Path, False)
    End Sub

    Public Sub OnDownloadUpdated(chromiumWebBrowser As IWebBrowser, browser As IBrowser, downloadItem As DownloadItem, callback As IDownloadItemCallback) Implements IDownloadHandler.OnDownloadUpdated
        If downloadItem.IsComplete AndAlso m_files.ContainsKey(downloadItem.Id) Then
            Dim tf As TempFile = m_files(downloadItem.Id)
            m_files.Remove(downloadItem.Id)
            RaiseEvent DownloadCompleted(tf)
        End If
    End Sub
End Class
End Namespace
