' Styles the command manager and sets 4-pixel panel padding after the base styling, and closes an
' MDI tab when it is middle-clicked.
Imports Janus.Windows.GridEX
Imports Quavitix.CERP.LibControls.ShellControl
Imports Quavitix.CERP.LibControls
Imports Quavitix.CERP.LibDatabase
Imports Quavitix.CERP.LibSystem
Imports System.Windows.Forms
Namespace ACPL
Partial Public Class WinIDE
    Inherits CERPWindowOffice2016Ex

    Public Property Data As String
    Public Property Environment As Environment

    Public Overrides Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False)
        MyBase.OnSetAppearance(bDontStyle)
        CERPAppearance.Set(CommandManager, False)
        Me.PanelManager.PanelPadding.All = 4
    End Sub

    Protected Sub MdiTabMouseUp(sender As Object, e As Janus.Windows.UI.Dock.MdiTabMouseEventArgs)
        If e.Button = System.Windows.Forms.MouseButtons.Middle Then
            ' Activating first makes ActiveMdiChild and the fileclose command act on the clicked
            ' tab rather than on the previously active one.
            Me.ActivateMdiChild(e.Tab.Form)

            ' The start page is closed directly, while other documents go through the fileclose
            ' command.
            If TypeOf Me.ActiveMdiChild Is WinIDEStartPage Then
                Me.ActiveMdiChild.Close()
            Else
                ExecuteCommand("fileclose")
            End If
        End If

    End Sub

End Class
End Namespace
