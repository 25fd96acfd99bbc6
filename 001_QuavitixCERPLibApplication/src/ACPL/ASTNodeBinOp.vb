' Binary-operation node made of an operator token and left and right operand subtrees, each of
' which may be any node.
Namespace ACPL
Public Class ASTNodeBinOp
    Inherits ASTNode

    Property Left As ASTNode
    Property Right As ASTNode
    Property Op As Token

    Sub New(ByVal position As Integer, ByVal scope As String, ByVal left As ASTNode, ByVal op As Token, ByVal right As ASTNode)
        MyBase.New(position, scope)
        Me.Left = left
        Me.Right = right
        Me.Op = op
    End Sub

End Class
End Namespace
