' Each start-page link passes a fixed command name (open or create, client or server) to the
' ExecuteCommand of the hosting IDE window.
Imports Quavitix.CERP.LibDatabase

Namespace ACPL
Partial Public Class WinIDEStartPage

    ''' <summary>
    ''' The page must be an MDI child of a WinIDE; with any other parent DirectCast throws, and with
    ''' no parent the call fails on Nothing.
    ''' </summary>
    Private Sub LinkOpenClient_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkOpenClient.LinkClicked

        DirectCast(Me.MdiParent, WinIDE).ExecuteCommand("fileopen_client")

    End Sub

    Private Sub LinkOpenServer_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkOpenServer.LinkClicked

        DirectCast(Me.MdiParent, WinIDE).ExecuteCommand("fileopen_server")

    End Sub

    Private Sub LinkCreateClient_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkCreateClient.LinkClicked

        DirectCast(Me.MdiParent, WinIDE).ExecuteCommand("filenew_client")

    End Sub

    Private Sub LinkCreateServer_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkCreateServer.LinkClicked

        DirectCast(Me.MdiParent, WinIDE).ExecuteCommand("filenew_server")

    End Sub


End Class
End Namespace
