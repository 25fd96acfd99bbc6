' Stand-in for CefSharp (the Chromium browser control CefSharp.WinForms.ChromiumWebBrowser): there is no
' engine here, so the control is a plain read-only text box showing the address or the HTML it was given,
' with back/forward history and the AddressChanged event.
Namespace CefSharp
    Public Class AddressChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Address As String
        Public Sub New(address As String)
            Me.Address = address
        End Sub
    End Class

    Public Interface IWebBrowser
    End Interface
    Public Interface IBrowser
    End Interface
    Public Class DownloadItem
        Public Property Id As Integer
        Public Property SuggestedFileName As String
        Public Property IsComplete As Boolean
    End Class
    Public Interface IBeforeDownloadCallback
        ReadOnly Property IsDisposed As Boolean
        Sub [Continue](downloadPath As String, showDialog As Boolean)
    End Interface
    Public Interface IDownloadItemCallback
    End Interface

    ''' <summary>Handler of downloads; the stand-in browser never downloads, so it is never called.</summary>
    Public Interface IDownloadHandler
        Sub OnBeforeDownload(chromiumWebBrowser As IWebBrowser, browser As IBrowser, downloadItem As DownloadItem, callback As IBeforeDownloadCallback)
        Sub OnDownloadUpdated(chromiumWebBrowser As IWebBrowser, browser As IBrowser, downloadItem As DownloadItem, callback As IDownloadItemCallback)
    End Interface
End Namespace

Namespace CefSharp.WinForms
    Public Class ChromiumWebBrowser
        Inherits TextBox
        Implements IWebBrowser
        Private ReadOnly m_history As New List(Of String)
        Private m_pos As Integer = -1
        Public Event AddressChanged As EventHandler(Of AddressChangedEventArgs)
        Public Property DownloadHandler As IDownloadHandler

        Public Sub New(address As String)
            Multiline = True
            [ReadOnly] = True
            ScrollBars = ScrollBars.Both
            If Not String.IsNullOrEmpty(address) Then Load(address)
        End Sub
        Public ReadOnly Property Address As String
            Get
                Return If(m_pos >= 0, m_history(m_pos), "")
            End Get
        End Property
        Private Sub ShowEntry(pos As Integer)
            m_pos = pos
            Text = Address
            ' Raised synchronously on the caller's thread; CefSharp raises AddressChanged on a CEF
            ' thread, not the UI thread.
            RaiseEvent AddressChanged(Me, New AddressChangedEventArgs(Address))
        End Sub
        Public Sub Load(url As String)
            If m_pos < m_history.Count - 1 Then m_history.RemoveRange(m_pos + 1, m_history.Count - m_pos - 1)
            m_history.Add(url)
            ShowEntry(m_history.Count - 1)
        End Sub
        Public Sub LoadHtml(html As String, base64Encode As Boolean)
            ' base64Encode is ignored and Address and the history are unchanged, unlike CefSharp,
            ' which navigates to a data: address.
            Text = html
        End Sub
        Public Sub Back()
            If m_pos > 0 Then ShowEntry(m_pos - 1)
        End Sub
        Public Sub Forward()
            If m_pos < m_history.Count - 1 Then ShowEntry(m_pos + 1)
        End Sub
        Public Sub Reload()
            If m_pos >= 0 Then ShowEntry(m_pos)
        End Sub
    End Class
End Namespace
