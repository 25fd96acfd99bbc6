' Hosts a WebBrowser that fills the control and turns cerp-scheme links into Navigating events
' instead of page loads.
Namespace CERP.LibControls
Public Class CERPBrowser

    Public Event Navigating(ByVal target As String)

    Private Sub CERPBrowser_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The browser is two pixels larger on each side, so a 100x50 client area gives a 104x54
        ' browser at (-2,-2).
        Browser.SetBounds(-2, -2, Me.ClientSize.Width + 4, Me.ClientSize.Height + 4)
    End Sub

    Private Sub CERPBrowser_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        CERPBrowser_Resize(Nothing, Nothing)
    End Sub

    Private Sub Browser_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles Browser.Navigating
        If e.Url.Scheme = "cerp" Then
            ' The target joins host and path, without the scheme.
            RaiseEvent Navigating(e.Url.Host & e.Url.PathAndQuery)
            e.Cancel = True
        End If
    End Sub

End Class
End Namespace
