Imports Quavitix.CERP.LibSystem

Public Class WinActivityEMailSendWithPassword

    Public Sub New()

        ' This call is required by the designer.
        AutoScaleMode = FrameWork.GetAutoScaleMode()
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub LinkShowPassword_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkShowPassword.LinkClicked
        ' The link hides itself, so once the password is shown it stays visible.
        linkShowPassword.Hide()
        txtPassword.Show()
    End Sub
End Class
