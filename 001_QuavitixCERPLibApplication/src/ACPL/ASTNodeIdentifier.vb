' Syntax-tree leaf that holds a referenced name along with its source position and scope.
Namespace ACPL

	Public Class ASTNodeIdentifier
		Inherits ASTNode

Public Property Identifier As String

	Public Sub New(position As Integer, scope As String, identifier As String)
		MyBase.New(position, scope)
		Me.Identifier = identifier
	End Sub
End Class
End Namespace
