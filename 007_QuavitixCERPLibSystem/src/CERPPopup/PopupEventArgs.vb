Namespace CERPPopup
    ''' <summary>
    ''' Details of a closed popup: whether it was closed by the user's choice (OK) or dismissed.
    ''' </summary>
    Public Class PopupClosedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Result As DialogResult
        Public Sub New(ByVal result As DialogResult)
            Me.Result = result
        End Sub
    End Class

    ''' <summary>
    ''' Raised before a popup closes; setting Cancel keeps it open.
    ''' </summary>
    Public Class PopupCancelEventArgs
        Inherits ComponentModel.CancelEventArgs
    End Class
End Namespace
