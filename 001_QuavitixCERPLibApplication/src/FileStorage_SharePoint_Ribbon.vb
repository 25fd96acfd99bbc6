''' <summary>
''' Passes each ribbon command click to subscribers through CommandClicked, giving the key in
''' lowercase whatever case the command was defined with.
''' </summary>
Public Class FileStorage_SharePoint_Ribbon
    Public Event CommandClicked(ByVal cmd As String)

    Private Sub Ribbon_CommandClick(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles Ribbon.CommandClick
        RaiseEvent CommandClicked(e.Command.Key.ToLower)
    End Sub
End Class
