''' <summary>
''' Neuer Synchronisationsstatus eines Postfachs; leer, wenn die Synchronisation beendet ist.
''' </summary>
Public Class MailClientPanelSyncStatusChangedEventArgs
    Inherits EventArgs

    Public Property NewStatus As String = ""

End Class
