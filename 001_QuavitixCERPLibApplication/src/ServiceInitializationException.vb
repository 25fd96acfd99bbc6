' Exception raised when a service fails to initialize, always built with code 7392 and no inner
' exception.
Imports Quavitix.CERP.LibSystem

Public Class ServiceInitializationException
	Inherits CERPException

	Public Sub New(ByVal msg As String)
		MyBase.New(7392, msg, Nothing, False)
	End Sub
End Class
