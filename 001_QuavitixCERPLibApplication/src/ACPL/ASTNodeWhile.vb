' Syntax-tree node that pairs a loop condition expression with its body statement. Its constructor
' takes the condition first.
Namespace ACPL

	Public Class ASTNodeWhile
		Inherits ASTNode

Public Property Condition As ASTNode
Public Property Statement As ASTNode

Public Sub New(position As Integer, scope As String, condition As ASTNode, statement As ASTNode)
	MyBase.New(position, scope)
	Me.Condition = condition
	Me.statement = statement
End Sub
End Class
End Namespace
