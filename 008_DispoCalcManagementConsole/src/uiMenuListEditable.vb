''' <summary>
''' Funnels ribbon command clicks, command-bar clicks and checkbox changes into the single
''' OnCommandClicked event, passing only the command's key string, so a host handles every menu
''' action in one place.
''' </summary>
Public Class uiMenuListEditable
    Event OnCommandClicked(ByVal cmd As String)

    ''' <summary>
    ''' The key comes from the sender, which must be a ribbon CommandBase, or the cast throws.
    ''' </summary>
    Private Sub CheckBoxes_CheckedChanged(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs)
        RaiseEvent OnCommandClicked(DirectCast(sender, Janus.Windows.Ribbon.CommandBase).Key)
    End Sub

    Private Sub Ribbon_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles Ribbon.CommandClick
        RaiseEvent OnCommandClicked(e.Command.Key)
    End Sub

    Private Sub CommandManager_CommandClick(sender As Object, e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles CommandManager.CommandClick
        RaiseEvent OnCommandClicked(e.Command.Key)
    End Sub

End Class
