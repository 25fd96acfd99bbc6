' Stand-in for Essential Objects' EO.WebBrowser / EO.WinForm (a Chromium rendering engine): there is no
' engine here, so WebControl is a plain read-only text box that shows the address of the page and keeps
' the back/forward history of the WebView.
Namespace EO.WebBrowser
    Public Class WebView
        Private ReadOnly m_history As New List(Of String)
        Private m_pos As Integer = -1
        Public Property InputMsgFilter As Object
        Public Property ObjectForScripting As Object
        Public Property Title As String
        Public Event UrlChanged As EventHandler

        Public Property Url As String
            Get
                Return If(m_pos >= 0, m_history(m_pos), "")
            End Get
            Set(value As String)
                If m_pos < m_history.Count - 1 Then m_history.RemoveRange(m_pos + 1, m_history.Count - m_pos - 1)
                m_history.Add(value)
                m_pos = m_history.Count - 1
                RaiseEvent UrlChanged(Me, EventArgs.Empty)
            End Set
        End Property
        ''' <summary>
        ''' Reload loads nothing here and only raises UrlChanged again, so the control shows the
        ''' same address, whereas the real WebView reloads the page.
        ''' </summary>
        Public Sub Reload()
            RaiseEvent UrlChanged(Me, EventArgs.Empty)
        End Sub
        Public Sub GoBack()
            If m_pos > 0 Then m_pos -= 1 : RaiseEvent UrlChanged(Me, EventArgs.Empty)
        End Sub
        Public Sub GoForward()
            If m_pos < m_history.Count - 1 Then m_pos += 1 : RaiseEvent UrlChanged(Me, EventArgs.Empty)
        End Sub
    End Class
End Namespace

Namespace EO.WinForm
    Public Class WebControl
        Inherits TextBox
        Private WithEvents m_view As EO.WebBrowser.WebView
        Public Sub New()
            Multiline = True
            [ReadOnly] = True
        End Sub
        Public Property WebView As EO.WebBrowser.WebView
            Get
                Return m_view
            End Get
            Set(value As EO.WebBrowser.WebView)
                m_view = value
                If value IsNot Nothing Then Text = value.Url
            End Set
        End Property
        Private Sub m_view_UrlChanged(sender As Object, e As EventArgs) Handles m_view.UrlChanged
            Text = m_view.Url
        End Sub
    End Class
End Namespace
