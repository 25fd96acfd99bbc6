' Wraps a WebBrowser in a small navigator bar made of an address text box and picture buttons for
' back, forward, reload and home. Links using the "cerp" scheme never load in the browser: they
' are cancelled and handed to the host through the control's own Navigating event. Other http
' addresses are mirrored into the address box, and that box is the shared state that Reload and
' CurrentURL read from.
Imports System.Windows.Forms

Namespace CERP.LibControls
Public Class CERPBrowserEx
    Implements Quavitix.CERP.LibSystem.IAppearanceCustom


    Public Event Navigating(ByVal target As String)
    ''' <summary>
    ''' Starts empty, and GoHome passes it to the browser unchanged.
    ''' </summary>
    Public Property HomePageURL As String = ""

    ''' <summary>
    ''' Reads the address box, so this also returns text the user typed but has not submitted yet.
    ''' </summary>
    Public ReadOnly Property CurrentURL As String
        Get
            Return txtUrl.Text
        End Get
    End Property

    Private Sub Browser_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles Browser.Navigating
        If e.Url.Scheme = "cerp" Then
            RaiseEvent Navigating(e.Url.Host & e.Url.PathAndQuery)
            ' Cancelling stops the browser from trying to load a scheme it cannot handle, which
            ' leaves the host to act on the raised event.
            e.Cancel = True
        Else
            ' ToLower lets "HTTP" match, and the prefix test also accepts https. Other schemes
            ' such as about: leave the box showing the previous address.
            If e.Url.OriginalString.ToLower.StartsWith("http") Then
                txtUrl.Text = e.Url.OriginalString
            End If
        End If

    End Sub

    Private Sub txtUrl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUrl.KeyPress
        If e.KeyChar = Chr(13) Then
            Browser.Navigate(txtUrl.Text)
            e.Handled = True
        End If
    End Sub

    Public Sub Navigate(ByVal url As String)
        ' The box is set first so that CurrentURL and Reload already see the new address while the
        ' navigation runs.
        txtUrl.Text = url
        Browser.Navigate(txtUrl.Text)

    End Sub

    Public Sub GoBack()
        Browser.GoBack()
    End Sub

    Public Sub GoForward()
        Browser.GoForward()
    End Sub

    Public Sub GoHome()
        Browser.Navigate(HomePageURL)
    End Sub


    Public Sub Reload()
        ' Loads whatever the address box holds, so an edited but unsubmitted address is loaded
        ' instead of the current page.
        Browser.Navigate(txtUrl.Text)
    End Sub
    Private Sub picReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picReload.Click
        Reload()
    End Sub

    Private Sub picBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBack.Click
        Browser.GoBack()

    End Sub

    Private Sub picForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picForward.Click
        Browser.GoForward()

    End Sub

    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements Quavitix.CERP.LibSystem.IAppearanceCustom.OnSetAppearance
        Me.BackColor = Quavitix.CERP.LibSystem.CERPAppearance.RefPanelManager.GetDefaultColor(Janus.Windows.UI.Dock.PanelColors.LightControl)
    End Sub

    Public Sub OnSetAppearanceFinished() Implements Quavitix.CERP.LibSystem.IAppearanceCustom.OnSetAppearanceFinished

    End Sub

    Private Sub txtUrl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUrl.KeyDown
        If e.KeyCode = Keys.Enter Then
            Browser.Navigate(txtUrl.Text)
            e.Handled = True
        End If

    End Sub

    Private Sub picHome_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picHome.Click
        GoHome()

    End Sub

    ''' <summary>
    ''' One handler serves all four picture buttons, giving each a hand cursor.
    ''' </summary>
    Private Sub picHome_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles picHome.MouseHover, picReload.MouseHover, picForward.MouseHover, picBack.MouseHover
        CType(sender, Control).Cursor = Cursors.Hand
    End Sub

    Private Sub txtUrl_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUrl.TextChanged

    End Sub

    Private Sub txtUrl_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUrl.GotFocus
        ' Selecting the whole address lets typing replace it outright.
        txtUrl.SelectionStart = 0
        txtUrl.SelectionLength = txtUrl.Text.Length
    End Sub

    Private Sub txtUrl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUrl.Click
        txtUrl.SelectionStart = 0
        txtUrl.SelectionLength = txtUrl.Text.Length

    End Sub
End Class
End Namespace
