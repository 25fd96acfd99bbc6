''' <summary>
''' Re-raises each ribbon command click as CommandClicked with the command key lowercased, so
''' handlers can match keys regardless of their casing.
''' </summary>
Public Class MailClientPanel_Ribbon
    Public Event CommandClicked(ByVal cmd As String)

    Private Sub Ribbon_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles Ribbon.CommandClick
        RaiseEvent CommandClicked(e.Command.Key.ToLower)
    End Sub
End Class
