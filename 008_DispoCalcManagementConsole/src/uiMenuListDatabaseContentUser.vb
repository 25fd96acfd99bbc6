Public Class uiMenuListDatabaseContentUser

#Region "Events"

    ''' <summary>
    ''' Occurs when a command is clicked.
    ''' </summary>
    ''' <param name="cmd">The key of the clicked command.</param>
    Public Event OnCommandClicked(ByVal cmd As String)

#End Region

#Region "Eventhandler"

    ''' <summary>
    ''' Raises OnCommandClicked with the key of the changed command.
    ''' </summary>
    ''' <param name="sender">The sender.</param>
    ''' <param name="e">The <see cref="Janus.Windows.Ribbon.CommandEventArgs"/> instance containing the event data.</param>
    Private Sub CheckBoxes_CheckedChanged(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs)
        ' DirectCast throws InvalidCastException if sender is not a CommandBase.
        RaiseEvent OnCommandClicked(DirectCast(sender, Janus.Windows.Ribbon.CommandBase).Key)
    End Sub

    ''' <summary>
    ''' Handles the CommandClick event of the Ribbon control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="Janus.Windows.Ribbon.CommandEventArgs"/> instance containing the event data.</param>
    Private Sub Ribbon_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles Ribbon.CommandClick
        ' The host sees only the key string, such as "startnewuser" from the designer, so renaming
        ' a command's Key changes what the host receives.
        RaiseEvent OnCommandClicked(e.Command.Key)
    End Sub

    ''' <summary>
    ''' Handles the CommandClick event of the CommandManager control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="Janus.Windows.UI.CommandBars.CommandEventArgs"/> instance containing the event data.</param>
    Private Sub CommandManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles CommandManager.CommandClick
        ' Command-bar clicks raise the same event as ribbon clicks, so a key used in both places
        ' cannot be told apart by the host.
        RaiseEvent OnCommandClicked(e.Command.Key)
    End Sub

#End Region

End Class
