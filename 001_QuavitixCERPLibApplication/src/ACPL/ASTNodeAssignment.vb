' Assignment node that pairs an identifier name with a value subtree, which may be any ASTNode, so
' expressions nest.
Namespace ACPL
Public Class ASTNodeAssignment
    Inherits ASTNode

    Property Identifier As String
    Property Value As ASTNode

    Sub New(ByVal position As Integer, ByVal scope As String, ByVal identifier As String, ByVal value As ASTNode)
        MyBase.New(position, scope)
        Me.Identifier = identifier
        Me.Value = value
    End Sub

End Class
End Namespace
