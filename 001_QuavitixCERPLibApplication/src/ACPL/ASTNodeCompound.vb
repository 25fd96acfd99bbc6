' Node whose children start as an empty list and are appended one at a time through AddNode, in
' insertion order.
Namespace ACPL
Public Class ASTNodeCompound
    Inherits ASTNode

    Property Children As List(Of ASTNode)

    Public Sub New(ByVal position As Integer, ByVal scope As String)
        MyBase.New(position, scope)
        Me.Children = New List(Of ASTNode)
    End Sub

    Public Sub AddNode(ByVal node As ASTNode)
        Me.Children.Add(node)
    End Sub
End Class
End Namespace
