''' <summary>
''' Relays ribbon command clicks to subscribers as lowercase command-key strings through
''' OnExecuteCommand.
''' </summary>
Public Class MailClientMessagesPanel_Ribbon

    Public Event OnExecuteCommand(ByVal cmd As String)
    Private Sub Ribbon_CommandClick(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles Ribbon.CommandClick
        ' Handlers must compare against lowercase keys.
        RaiseEvent OnExecuteCommand(e.Command.Key.ToLower)
    End Sub

End Class
