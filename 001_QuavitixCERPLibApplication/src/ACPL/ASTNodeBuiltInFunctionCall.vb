' Node for a built-in call, marked by a lexer token, with argument subtrees and the symbol type of
' its result.
Imports Quavitix.CERP.LibApplication.ACPL.Lexer

Namespace ACPL
Public Class ASTNodeBuiltInFunctionCall
    Inherits ASTNode

    Property Statement As Lexer.Tokens
    Property Parameters As New List(Of ASTNode)
    Property RetValType As Symbol.SymbolTypes

    Public Sub New(ByVal position As Integer, ByVal scope As String, ByVal statement As Tokens, ByVal parameters As List(Of ASTNode), ByVal retvaltype As Symbol.SymbolTypes)
        MyBase.New(position, scope)
        Me.Statement = statement
        Me.Scope = scope
        Me.RetValType = retvaltype

        ' AddRange copies the arguments into this node's own list, so later changes to the
        ' caller's list do not reach it.
        Me.Parameters.AddRange(parameters)
    End Sub

End Class
End Namespace
