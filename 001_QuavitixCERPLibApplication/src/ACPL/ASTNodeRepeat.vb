' Syntax-tree node for a loop that holds a body statement and a condition expression.
Namespace ACPL

Public Class ASTNodeRepeat
	Inherits ASTNode

Public Property Statement As ASTNode
Public Property Condition As ASTNode

''' <summary>
''' Takes the statement before the condition, which is the opposite order to the If and While
''' constructors.
''' </summary>
Public Sub New(position As Integer, scope As String, statement As ASTNode, condition As ASTNode)
	MyBase.New(position, scope)
	Me.Condition = condition
	Me.Statement = statement
End Sub
End Class
End Namespace
