' Base syntax-tree node holding a source position and a scope string.
Namespace ACPL
Public Class ASTNode
    Property Scope As String
    Property Position As Integer

    Public Sub New(ByVal position As Integer, ByVal scope As String)
        Me.Scope = scope
        Me.Position = position
    End Sub
End Class
End Namespace
