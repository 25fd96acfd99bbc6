' Node grouping child nodes; the list passed in is stored by reference, not copied.
Namespace ACPL
Public Class ASTNodeBlock
    Inherits ASTNode

    Public Property Children As List(Of ASTNode)

    Public Sub New(ByVal position As Integer, ByVal scope As String, ByVal nodes As List(Of ASTNode))
        MyBase.New(position, scope)
        Me.Children = nodes

    End Sub
End Class
End Namespace
