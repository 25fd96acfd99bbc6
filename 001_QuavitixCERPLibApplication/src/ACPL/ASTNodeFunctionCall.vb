' Syntax-tree node for a named function call, holding its argument nodes in call order.
Namespace ACPL

	Public Class ASTNodeFunctionCall
		Inherits ASTNode

Public Property Identifier As String
Public Property Parameters As New List(Of ASTNode)


Public Sub new(position As Integer, scope As String, identifier As String, parameters As List(Of ASTNode))
	MyBase.New(position, scope)
	Me.Identifier = identifier
    Me.Scope = scope
    ' AddRange copies the elements into this node's own list, and passing Nothing throws
    ' ArgumentNullException.
    Me.Parameters.AddRange(parameters)
    End Sub
End Class
End Namespace
