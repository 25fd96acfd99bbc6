' Exception type that carries only a message string.
Namespace ACPL
Public Class ACPLException
    Inherits Exception

    Sub New(ByVal msg As String)
        MyBase.New(msg)
    End Sub

End Class
End Namespace
