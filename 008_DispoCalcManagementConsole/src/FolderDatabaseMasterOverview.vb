''' <summary>
''' Handles its base class's Load event, but that handler runs no code.
''' </summary>
Public Class FolderDatabaseMasterOverview


    ''' <summary>
    ''' The Handles clause wires this to Load without manual subscription.
    ''' </summary>
    Private Sub FolderDatabaseMasterOverview_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
