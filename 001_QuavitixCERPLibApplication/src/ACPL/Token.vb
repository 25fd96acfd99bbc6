' Carries one lexed token: its kind, its matched text and a character offset. The offset's meaning
' depends on the creator: GetToken stores the start of the match, Peek the end.
Namespace ACPL
Public Class Token
    Private m_TokenName As Lexer.Tokens
    Private m_TokenValue As String
    Private m_TokenPosition As Integer

    Public Property TokenName() As Lexer.Tokens
        Get
            Return m_TokenName
        End Get
        Set(ByVal Value As Lexer.Tokens)
            m_TokenName = Value
        End Set
    End Property

    Public Property TokenValue() As String
        Get
            ' The raw match keeps its quotes. For STRING tokens, one leading and one trailing
            ' quote are dropped on read, so "abc" reads as abc while the stored text stays
            ' unchanged.
            If m_TokenName = Lexer.Tokens.STRING Then
                Dim tokenText As String = Me.m_TokenValue
                If tokenText.StartsWith("""") Then tokenText = tokenText.Substring(1)
                If tokenText.EndsWith("""") Then tokenText = tokenText.Substring(0, tokenText.Length - 1)
                Return tokenText
            Else
                Return Me.m_TokenValue
            End If
        End Get
        Set(ByVal Value As String)
            m_TokenValue = Value
        End Set
    End Property

    Public Property TokenPosition() As Integer
        Get
            Return m_TokenPosition
        End Get
        Set(ByVal Value As Integer)
            m_TokenPosition = Value
        End Set
    End Property

    Public Sub New(ByVal name As Lexer.Tokens, ByVal value As String, ByVal Position As Integer)
        TokenName = name
        TokenValue = value
        TokenPosition = Position
    End Sub
End Class
End Namespace
