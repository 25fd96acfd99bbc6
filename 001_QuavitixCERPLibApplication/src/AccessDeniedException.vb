''' <summary>
''' Exception that carries only a message supplied by the caller.
''' </summary>
Public Class AccessDeniedException
  Inherits ApplicationException

  Public Sub New(msg As String)
    MyBase.New(msg)
  End Sub

End Class
