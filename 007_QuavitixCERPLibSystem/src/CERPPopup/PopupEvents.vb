' Handler signatures for popup closed and cancel notifications, each with typed arguments.
Namespace CERPPopup
    Public Delegate Sub PopupClosedEventHandler(sender As Object, e As PopupClosedEventArgs)
    Public Delegate Sub PopupCancelEventHandler(sender As Object, e As PopupCancelEventArgs)
End Namespace
