' Syntax-tree node that applies one operator token to a single operand expression.
Namespace ACPL

Public Class ASTNodeUnOp
	Inherits ASTNode

Public Property Expr As ASTNode
Public Property Op As Token

Public Sub New(position As Integer, scope As String, op As Token, expr As ASTNode)
	MyBase.New(position, scope)
	Me.Op = op
	Me.Expr = expr
End Sub
End Class
End Namespace
