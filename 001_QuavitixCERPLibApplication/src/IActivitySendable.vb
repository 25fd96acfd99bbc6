' Contract for activities that can be sent now or later, with a mail message passed by reference.
Imports Quavitix.CERP.LibSystem

Public Interface IActivitySendable
    Function Send(Optional ByVal IsSendLater As Boolean = False, Optional ByRef dcm2 As ApplicationMailMessage = Nothing) As Boolean
End Interface
