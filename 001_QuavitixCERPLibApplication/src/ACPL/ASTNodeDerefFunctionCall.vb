' Call node naming a function by identifier; the arguments are copied into the node's own list.
Namespace ACPL
Public Class ASTNodeDerefFunctionCall
    Inherits ASTNode

    Property Identifier As String
    Property Parameters As New List(Of ASTNode)

    Sub New(ByVal position As Integer, ByVal scope As String, ByVal identifier As String, ByVal parameters As List(Of ASTNode))
		MyBase.New(position, scope)
		Me.Identifier = identifier
		Me.Scope = scope
		Me.Parameters.AddRange(parameters)
	End Sub

End Class
End Namespace
