''' <summary>
''' Exception carrying only a message, signalling that a component is not licensed.
''' </summary>
Public Class ComponentNotLicensedException
	Inherits System.ApplicationException

	Public Sub New(ByVal msg As String)
		MyBase.New(msg)
	End Sub
End Class
