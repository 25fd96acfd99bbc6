''' <summary>
''' Database-layer exception that hands its id, message and optional inner exception to
''' CERPException, always passing False as the fourth argument.
''' </summary>
Public Class CERPDatabaseException
    Inherits LibSystem.CERPException

    Public Sub New(id As Integer, message As String, Optional innerexception As Exception = Nothing)
        MyBase.New(id, message, innerexception, False)
    End Sub

End Class
