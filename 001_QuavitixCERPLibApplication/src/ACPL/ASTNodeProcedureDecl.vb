' Syntax-tree node for a named procedure declaration. Its body nodes are appended to the inherited
' Children list.
Namespace ACPL

Public Class ASTNodeProcedureDecl
	Inherits ASTNodeCompound

Public Property Identifier As String

Public Sub New(position As Integer, scope As String, identifier As String, nodes As List(Of ASTNode))
    MyBase.New(position, scope)
    Me.Children.AddRange(nodes)
    Me.Identifier = identifier
	End Sub
End Class
End Namespace
