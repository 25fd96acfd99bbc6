' For-loop node made of an initial assignment, the expression after To held in ToExpr, and the
' body subtree held in Statement.
Namespace ACPL
Public Class ASTNodeFor
    Inherits ASTNode

    Property Assignment As ASTNodeAssignment
    Property ToExpr As ASTNode
    Property Statement As ASTNode

    Sub New(ByVal position As Integer, ByVal scope As String, ByVal assignment As ASTNodeAssignment, ByVal toexpr As ASTNode, ByVal Statement As ASTNode)
        MyBase.New(position, scope)
        Me.Assignment = assignment
        Me.ToExpr = toexpr
        Me.Statement = Statement
    End Sub

End Class
End Namespace
