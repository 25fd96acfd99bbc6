''' <summary>
''' Contract for objects that handle an ApplicationMessage and may set the ByRef flag to request
''' that processing be cancelled.
''' </summary>
Public Interface IApplicationMessageHandlingObject
    Sub ProcessApplicationMessage(ByVal am As ApplicationMessage, ByRef isCancelProcessing As Boolean)
End Interface
