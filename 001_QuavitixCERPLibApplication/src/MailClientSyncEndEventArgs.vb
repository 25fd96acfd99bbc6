''' <summary>
''' Signals that a sync has ended, and SyncCancelled defaults to False.
''' </summary>
Public Class MailClientSyncEndEventArgs
    Inherits EventArgs

    Public Property SyncCancelled As Boolean = False

End Class
