''' <summary>
''' Exception carrying only a message, raised when placing a TAPI call is unsupported.
''' </summary>
Public Class TAPIMakeCallNotSupportedException
    Inherits System.ApplicationException

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

End Class
