' Wraps a web view in a user control with an address box and back, forward, reload and home
' picture buttons, and each button just calls the matching public method. Loading a page goes
' through WebControl.WebView.Url, taken from the address box text on Enter or from Navigate. Links
' with the cerp scheme are not loaded but raised as the Navigating event for the host to handle.
' PrepareHide and PrepareShow put a cover panel over the control and take it away again.
Imports Janus.Windows.UI.Tab
Imports Quavitix.CERP.LibSystem.CERPAppearance
Imports Janus.Windows.UI.Dock
Namespace CERP.LibControls
Public Class CERPBrowserEO
    Implements Quavitix.CERP.LibSystem.IAppearanceCustom

    Public Event Navigating(ByVal target As String)
    ''' <summary>
    ''' Used as is by GoHome, and an empty value is passed straight to the web view.
    ''' </summary>
    Property HomePageURL As String = ""

    ReadOnly Property CurrentURL() As String
        Get
            ' Returns the address box text, which may be typed but not yet loaded.
            Return txtUrl.Text
        End Get
    End Property

    Property ShowNavBar() As Boolean
        Get
            Return PanelNavBar.Visible
        End Get
        Set(ByVal value As Boolean)
            PanelNavBar.Visible = value
        End Set
    End Property

    Private Sub Browser_Navigating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs)
        If e.Url.Scheme = "cerp" Then
            RaiseEvent Navigating(e.Url.Host & e.Url.PathAndQuery)
            e.Cancel = True
        Else
            If e.Url.OriginalString.ToLower.StartsWith("http") Then
                txtUrl.Text = e.Url.OriginalString
            End If
        End If
    End Sub

    Private Sub txtUrl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUrl.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            WebControl.WebView.Url = txtUrl.Text
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Sets the box first so the shown address and the loaded one match.
    ''' </summary>
    Sub Navigate(ByVal url As String)
        txtUrl.Text = url
        WebControl.WebView.Url = txtUrl.Text
    End Sub
    Sub GoHome()
        ' Leaves the address box alone; it changes only when a later http navigation comes through
        ' Browser_Navigating.
        WebControl.WebView.Url = HomePageURL
    End Sub

    Sub Reload()
        WebControl.WebView.Reload()
    End Sub
    Private Sub picReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picReload.Click
        Reload()
    End Sub

    Public Sub GoBack()
        WebControl.WebView.GoBack()
    End Sub
    Private Sub picBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBack.Click
        GoBack()
    End Sub
    Public Sub GoForward()
        WebControl.WebView.GoForward()
    End Sub
    Private Sub picForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picForward.Click
        GoForward()
    End Sub
    ''' <summary>
    ''' bDontStyle is ignored here.
    ''' </summary>
    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements Quavitix.CERP.LibSystem.IAppearanceCustom.OnSetAppearance
        Me.BackColor = RefPanelManager.GetDefaultColor(PanelColors.CommandBarItemBorder)

    End Sub
    Public Sub OnSetAppearanceFinished() Implements Quavitix.CERP.LibSystem.IAppearanceCustom.OnSetAppearanceFinished

    End Sub

    Private Sub txtUrl_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUrl.KeyDown
        If e.KeyCode = Keys.Enter Then
            WebControl.WebView.Url = txtUrl.Text
            e.Handled = True
        End If

    End Sub

    Private Sub picHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picHome.Click
        GoHome()
    End Sub

    ''' <summary>
    ''' Shared by all four picture buttons so each gets a hand cursor.
    ''' </summary>
    Private Sub picHome_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBack.MouseHover, picForward.MouseHover, picReload.MouseHover, picHome.MouseHover
        CType(sender, Control).Cursor = Cursors.Hand


    End Sub

    Private Sub txtUrl_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUrl.TextChanged

    End Sub

    ''' <summary>
    ''' Selecting all on focus or click lets a new address replace the old one by typing.
    ''' </summary>
    Private Sub txtUrl_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUrl.GotFocus
        txtUrl.SelectionStart = 0
        txtUrl.SelectionLength = txtUrl.Text.Length
    End Sub

    Private Sub txtUrl_Click(sender As Object, e As EventArgs) Handles txtUrl.Click
        txtUrl.SelectionStart = 0
        txtUrl.SelectionLength = txtUrl.Text.Length
    End Sub

    Public Sub PrepareHide()
        ' Sized to the control at call time, so it covers it even after a resize; Refresh paints
        ' it at once.
        PanelCover.Size = Me.Size
        PanelCover.Show()
        Me.Refresh()
    End Sub

    Public Sub PrepareShow()
        ' Resets the cover colour before hiding so its next showing uses the window colour.
        PanelCover.BackColor = System.Drawing.SystemColors.Window
        PanelCover.Hide()
        Me.Refresh()
    End Sub
End Class
End Namespace
