' Pairs a peeked Token with the offset where the next Lexer.Peek starts.
Namespace ACPL
Public Class PeekToken
    Public Property TokenIndex() As Integer
    Public Property TokenPeek() As Token

    Public Sub New(ByVal index As Int32, ByVal value As Token)
        TokenIndex = index
        TokenPeek = value
    End Sub
End Class
End Namespace
