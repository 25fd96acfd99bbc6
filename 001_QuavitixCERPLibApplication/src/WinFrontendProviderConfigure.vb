''' <summary>
''' Configures a user's login for a frontend provider in an OK/Cancel dialog. On load,
''' UpdatePasswordMode sets up the password panel and description, and it runs again each time
''' chkNewPassword changes. A timer keeps re-checking the inputs and turns OK on or off.
''' </summary>
Public Class WinFrontendProviderConfigure
    Inherits LibSystem.CERPWindowOffice2016ExDialog_OKCancel

    Private m_username As String
    Public Property FrontendProvider() As FrontEndProvider

    Protected Overrides Sub OnLoadInternal()
        MyBase.OnLoadInternal()
        UpdatePasswordMode()
    End Sub
    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        txtUserName.Focus()
    End Sub
    ''' <summary>
    ''' The local password panel shows only while txtPassword is disabled. A disabled chkNewPassword
    ''' marks a first-time setup, so its note goes before the checked or unchecked description.
    ''' </summary>
    Public Sub UpdatePasswordMode()
        If txtPassword.Enabled Then
            PanelPasswordLocal.Hide()
        Else
            PanelPasswordLocal.Show()
        End If

        If chkNewPassword.Checked Then
            lblNewPasswordDescription.Text = "Für den Benutzer wird ein neues Kennwort generiert und ihm per mail zugesendet."
        Else
            lblNewPasswordDescription.Text = "Für den Benutzer wird kein neues Kennwort generiert."
        End If

        If Not chkNewPassword.Enabled Then
            lblNewPasswordDescription.Text = "Der Benutzer wird zum ersten Mal konfiguriert. " + lblNewPasswordDescription.Text
        End If

    End Sub
    Private Sub chkNewPassword_CheckedChanged(sender As Object, e As EventArgs) Handles chkNewPassword.CheckedChanged
        UpdatePasswordMode()

    End Sub
    Private Sub linkUrlPortal_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles linkUrlPortal.LinkClicked
        LibSystem.ProcessManager.StartProcess(linkUrlPortal.Text)
    End Sub

    Private Sub m_updatetimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_updatetimer.Tick
        ' Both checks apply only while PanelLogin is visible. An enabled user needs an email that
        ' CheckMail accepts, and a username of "  " trims to length 0, so it also disables OK.
        If (chkEnabled.Checked = True) AndAlso (Not LibSystem.UtilEMail.CheckMail(txtUserEMail.Text) And PanelLogin.Visible) Then
            cmdOk.Enabled = False
        ElseIf (txtUserName.Text.Trim.Length = 0) And PanelLogin.Visible Then
            cmdOk.Enabled = False
        Else
            cmdOk.Enabled = True
        End If

    End Sub
End Class
