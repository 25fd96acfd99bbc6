' Syntax-tree node that pairs a condition expression with the single statement node it guards. No
' else branch is stored.
Namespace ACPL

	Public Class ASTNodeIf
		Inherits ASTNode

Public Property Condition As ASTNode
Public Property Statement As ASTNode


Public Sub New(position As Integer, scope As String, condition As ASTNode, statement As ASTNode)
	MyBase.New(position, scope)
	Me.Condition = condition
	Me.Statement = statement
End Sub
End Class
End Namespace
