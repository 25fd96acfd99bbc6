' Splits source text into Token objects by trying one regular expression per Tokens kind at the
' current offset and taking the first kind that matches there. Callers assign InputString and then
' call GetToken repeatedly. Each call advances the shared offset _index past the text it consumed,
' and returns Nothing once the offset reaches the end of the text. Peek matches the same table
' from a given offset but restores _index, returning a PeekToken whose TokenIndex can be passed to
' the next Peek. Assigning InputString leaves _index unchanged, so Reset comes first when a new
' text is lexed.
Option Strict On
Option Explicit On

Imports System.Text.RegularExpressions

Namespace ACPL
Public Class Lexer

    ''' <summary>
    ''' Members without an explicit value count up from the previous one: SYM_IF = 200 runs to
    ''' SYM_CREATEOBJECT = 232, and MUL = 550 runs to MINUS = 553. Keep the values distinct, because
    ''' GetTokenReadableName compares ToString names, and ToString cannot tell apart members that
    ''' share a value.
    ''' </summary>
    Public Enum Tokens
        'Grundsymbole
        UNDEFINED
        PROGRAM
        SYM_BEGIN
        SYM_END
        DOT
        SEMICOLON
        COLON
        COMMA
        COMMENT
        COMMENT2
        COMMENT3
        IDENTIFIER
        NEWLINE
        WHITESPACE
        APOSTROPHE
        LPAREN
        RPAREN

        'Schlüsselwörter
        SYM_VAR = 100
        SYM_CONST
        'Entscheidung
        SYM_IF = 200
        SYM_THEN
        SYM_MESSAGE
        'Datentypen
        SYM_STRING
        SYM_REAL
        SYM_INTEGER
        SYM_BOOLEAN
        SYM_OBJECT
        ' Procedure oder Funktion
        SYM_PROCEDURE
        SYM_FUNCTION
        'Boolen
        SYM_TRUE
        SYM_FALSE
        'Wiederholende Anweisungen
        SYM_WHILE
        SYM_DO
        SYM_FOR
        SYM_TO
        SYM_REPEAT
        SYM_UNTIL
        'System Function
        SYM_INTTOSTR
        SYM_GETOBJECT
        SYM_WRITELN
        SYM_WRITE
        SYM_SLEEP
        SYM_READLN
        SYM_ROUND
        SYM_ADDCHAR
        SYM_GETOBJECTVALUE
        SYM_CREATEINSTANCE
        SYM_STRTOREAL
        SYM_STRTOREALEX
        SYM_GETINSTANCE
        SYM_GETINSTANCEVALUE
        SYM_CREATEOBJECT

        'Zuweisung
        BECOMES = 500
        'Mathematische Operatoren
        MUL = 550
        DIVREAL
        PLUS
        MINUS
        'Relationale Operatoren
        EQUAL = 560
        LESS
        GREATER
        LESSEQUAL
        GREATEREQUAL
        NOTEQUAL
        'Datentypen
        [STRING] = 700
        REAL = 710
        [INTEGER] = 720
        BOOL = 730
        [OBJECT] = 740

    End Enum

    ''' <summary>
    ''' Holds one pattern per token kind and is filled only by the constructor. The first kind in
    ''' enumeration order whose pattern matches at the offset wins, so the Add order decides between
    ''' overlapping patterns.
    ''' </summary>
    Private ReadOnly _tokens As Dictionary(Of Tokens, String)
    ''' <summary>
    ''' Holds all matches of each pattern over the whole input, built once per InputString
    ''' assignment. GetToken takes only its keys, in order, and matches at _index itself.
    ''' </summary>
    Private ReadOnly _regExMatchCollection As Dictionary(Of Tokens, MatchCollection)
    ''' <summary>
    ''' Each pattern anchored with \G, built once per kind on first use by GetToken.
    ''' </summary>
    Private ReadOnly _anchoredRegex As New Dictionary(Of Tokens, Regex)

    Private _inputString As String
    ''' <summary>
    ''' Offset of the next unread character. GetToken advances it; Peek moves it and puts it back
    ''' before returning.
    ''' </summary>
    Private _index As Int32

    ''' <summary>
    ''' Assigning Nothing makes Regex.Matches in PrepareRegex throw.
    ''' </summary>
    Public WriteOnly Property InputString() As String
        Set(ByVal value As String)
            _inputString = value
            PrepareRegex()
        End Set
    End Property

    Public Sub New()
        _tokens = New Dictionary(Of Tokens, String)
        _regExMatchCollection = New Dictionary(Of Tokens, MatchCollection)

        _index = 0
        _inputString = String.Empty


        ' The \b on both sides stops a keyword from matching the start of a longer word, e.g.
        ' "int" in "integer" or "IntToStr", which then fall to their own pattern or to IDENTIFIER.
        _tokens.Add(Tokens.PROGRAM, "\b[Pp][Rr][Oo][Gg][Rr][Aa][Mm]\b")
        _tokens.Add(Tokens.SYM_VAR, "\b[Vv][Aa][Rr]\b")
        _tokens.Add(Tokens.SYM_CONST, "\b[Cc][Oo][Nn][Ss][Tt]\b")
        _tokens.Add(Tokens.SYM_IF, "\b[Ii][Ff]\b")
        _tokens.Add(Tokens.SYM_THEN, "\b[Tt][Hh][Ee][Nn]\b")
        _tokens.Add(Tokens.SYM_MESSAGE, "\b[Mm][Ee][Ss][Ss][Aa][Gg][Ee]\b")
        _tokens.Add(Tokens.SYM_STRING, "\b[Ss][Tt][Rr][Ii][Nn][Gg]\b")
        _tokens.Add(Tokens.SYM_REAL, "\b[Ff][Ll][Oo][Aa][Tt]\b")
        _tokens.Add(Tokens.SYM_INTEGER, "\b[Ii][Nn][Tt]\b")
        _tokens.Add(Tokens.SYM_BOOLEAN, "\b[Bb][Oo][Oo][Ll][Ee][Aa][Nn]\b")
        _tokens.Add(Tokens.SYM_BEGIN, "\b[Bb][Ee][Gg][Ii][Nn]\b")
        _tokens.Add(Tokens.SYM_END, "\b[Ee][Nn][Dd]\b")
        _tokens.Add(Tokens.SYM_PROCEDURE, "\b[Pp][Rr][Oo][Cc][Ee][Dd][Uu][Rr][Ee]\b")
        _tokens.Add(Tokens.SYM_FUNCTION, "\b[Ff][Uu][Nn][Cc][Tt][Ii][Oo][Nn]\b")
        _tokens.Add(Tokens.SYM_TRUE, "\b[Tt][Rr][Uu][Ee]\b")
        _tokens.Add(Tokens.SYM_FALSE, "\b[Ff][Aa][Ll][Ss][Ee]\b")
        _tokens.Add(Tokens.SYM_WHILE, "\b[Ww][Hh][Ii][Ll][Ee]\b")
        _tokens.Add(Tokens.SYM_DO, "\b[Dd][Oo]\b")
        _tokens.Add(Tokens.SYM_FOR, "\b[Ff][Oo][Rr]\b")
        _tokens.Add(Tokens.SYM_TO, "\b[Tt][Oo]\b")
        _tokens.Add(Tokens.SYM_REPEAT, "\b[Rr][Ee][Pp][Ee][Aa][Tt]\b")
        _tokens.Add(Tokens.SYM_UNTIL, "\b[Uu][Nn][Tt][Ii][Ll]\b")
        _tokens.Add(Tokens.SYM_OBJECT, "\b[Oo][Bb][Jj][Ee][Cc][Tt]\b")
        _tokens.Add(Tokens.SYM_INTTOSTR, "\b[Ii][Nn][Tt][Tt][Oo][Ss][Tt][Rr]\b")
        _tokens.Add(Tokens.SYM_STRTOREAL, "\b[Ss][Tt][Rr][Tt][Oo][Rr][Ee][Aa][Ll]\b")
        _tokens.Add(Tokens.SYM_STRTOREALEX, "\b[Ss][Tt][Rr][Tt][Oo][Rr][Ee][Aa][Ll][Ee][Xx]\b")
        _tokens.Add(Tokens.SYM_GETOBJECT, "\b[Gg][Ee][Tt][Oo][Bb][Jj][Ee][Cc][Tt]\b")
        _tokens.Add(Tokens.SYM_GETOBJECTVALUE, "\b[Gg][Ee][Tt][Oo][Bb][Jj][Ee][Cc][Tt][Vv][Aa][Ll][Uu][Ee]\b")
        _tokens.Add(Tokens.SYM_GETINSTANCE, "\b[Gg][Ee][Tt][Ii][Nn][Ss][Tt][Aa][Nn][Cc][Ee]\b")
        _tokens.Add(Tokens.SYM_GETINSTANCEVALUE, "\b[Gg][Ee][Tt][Ii][Nn][Ss][Tt][Aa][Nn][Cc][Ee][Vv][Aa][Ll][Uu][Ee]\b")
        _tokens.Add(Tokens.SYM_CREATEINSTANCE, "\b[Cc][Rr][Ee][Aa][Tt][Ee][Ii][Nn][Ss][Tt][Aa][Nn][Cc][Ee]\b")
        _tokens.Add(Tokens.SYM_CREATEOBJECT, "\b[Cc][Rr][Ee][Aa][Tt][Ee][Oo][Bb][Jj][Ee][Cc][Tt]\b")
        _tokens.Add(Tokens.SYM_WRITE, "\b[Ww][Rr][Ii][Tt][Ee]\b")
        _tokens.Add(Tokens.SYM_WRITELN, "\b[Ww][Rr][Ii][Tt][Ee][Ll][Nn]\b")
        _tokens.Add(Tokens.SYM_SLEEP, "\b[Ss][Ll][Ee][Ee][Pp]\b")
        _tokens.Add(Tokens.SYM_READLN, "\b[Rr][Ee][Aa][Dd][Ll][Nn]\b")
        _tokens.Add(Tokens.SYM_ROUND, "\b[Rr][Oo][Uu][Nn][Dd]\b")
        _tokens.Add(Tokens.SYM_ADDCHAR, "\b[Aa][Dd][Dd][Cc][Hh][Aa][Rr]\b")


        _tokens.Add(Tokens.BECOMES, "\:=")
        _tokens.Add(Tokens.MUL, "\*")
        ' The lookahead leaves "//" to COMMENT3 instead of reading it as a division.
        _tokens.Add(Tokens.DIVREAL, "\/(?!\/)")
        _tokens.Add(Tokens.PLUS, "\+")
        _tokens.Add(Tokens.MINUS, "\-")
        ' Added before "<" and ">" so that, being tried first, "<=" yields one LESSEQUAL rather
        ' than LESS followed by EQUAL.
        _tokens.Add(Tokens.NOTEQUAL, "<>")
        _tokens.Add(Tokens.LESSEQUAL, "<=")
        _tokens.Add(Tokens.GREATEREQUAL, ">=")
        _tokens.Add(Tokens.LESS, "<")
        _tokens.Add(Tokens.GREATER, ">")
        _tokens.Add(Tokens.EQUAL, "=")


        ' The pattern is lazy, so it ends at the first closing quote, and "." excludes \n, so a
        ' string cannot span lines. Token.TokenValue strips the quotes on read.
        _tokens.Add(Tokens.STRING, """.*?""") ' Evtl Falsch
        ' The (.|\n) part lets brace comments span lines; they end at the first "}" and GetToken
        ' drops them.
        _tokens.Add(Tokens.COMMENT, "{(.|\n)*?}") 'geändert
        _tokens.Add(Tokens.COMMENT2, "\(\*(.|\n)*?\*\)")
        ' Runs to the end of the line. Because "." stops before \n, the \r of a CRLF ending joins
        ' the comment and the \n is left for NEWLINE.
        _tokens.Add(Tokens.COMMENT3, "\/\/.*")
        ' Matches forms such as "3.14" or ".5". It is added before INTEGER so that, being tried
        ' first, "3.14" becomes one REAL rather than INTEGER, DOT and INTEGER.
        _tokens.Add(Tokens.REAL, "[0-9]*?\.+[0-9]+")
        _tokens.Add(Tokens.INTEGER, "[0-9]+")
        _tokens.Add(Tokens.BOOL, "([Tt][Rr][Uu][Ee]|[Ff][Aa][Ll][Ss][Ee])")


        _tokens.Add(Tokens.DOT, "\.")
        _tokens.Add(Tokens.COMMA, ",")
        _tokens.Add(Tokens.SEMICOLON, ";")
        _tokens.Add(Tokens.COLON, ":")

        '#### Sonstiges add. #####
        _tokens.Add(Tokens.WHITESPACE, "[ \t]+")
        _tokens.Add(Tokens.NEWLINE, "[\r\n]+")
        ' Takes the rest of the line, but unlike the comment kinds it is returned by GetToken, not
        ' dropped.
        _tokens.Add(Tokens.APOSTROPHE, "'.*")
        _tokens.Add(Tokens.LPAREN, "\(")
        _tokens.Add(Tokens.RPAREN, "\)")
        ' Added last, so reserved words are taken by their keyword patterns before this one is
        ' tried.
        _tokens.Add(Tokens.IDENTIFIER, "[a-zA-Z_][a-zA-Z0-9_]*")
    End Sub

    ''' <summary>
    ''' Maps the ToString name of a Tokens member to a German label. A name with no case, e.g.
    ''' "SYM_IF", is returned as given.
    ''' </summary>
    Public Shared Function GetTokenReadableName(ByVal tokenname As String) As String
        Select Case tokenname
            Case Tokens.APOSTROPHE.ToString : Return "Apostroph"
            Case Tokens.BECOMES.ToString : Return "Zuweisung"
            Case Tokens.BOOL.ToString : Return "Boolean-Wert"
            Case Tokens.COLON.ToString : Return "Doppelpunkt"
            Case Tokens.COMMA.ToString : Return "Komma"
            Case Tokens.DOT.ToString : Return "Punkt"
            Case Tokens.EQUAL.ToString : Return "Gleichheitszeichen"
            Case Tokens.IDENTIFIER.ToString : Return "Bezeichner"
            Case Tokens.INTEGER.ToString : Return "Intener-Wert"
            Case Tokens.LPAREN.ToString : Return "Öffnende Klammer"
            Case Tokens.OBJECT.ToString : Return "Objekt-Wert"
            Case Tokens.PROGRAM.ToString : Return "PROGRAM-Schlüsselwort"
            Case Tokens.REAL.ToString : Return "Fließkomma-Wert"
            Case Tokens.RPAREN.ToString : Return "Schließende Klammer"
            Case Tokens.SEMICOLON.ToString : Return "Strichpunkt"
            Case Tokens.STRING.ToString : Return "Zeichenkette"
            Case Else : Return tokenname
        End Select
    End Function

    ''' <summary>
    ''' Clearing first lets a second InputString assignment refill the dictionary without
    ''' Dictionary.Add throwing on duplicate keys.
    ''' </summary>
    Private Sub PrepareRegex()
        _regExMatchCollection.Clear()

        Dim regExKeyValuePair As KeyValuePair(Of Tokens, String)
        For Each regExKeyValuePair In _tokens
            _regExMatchCollection.Add(regExKeyValuePair.Key, Regex.Matches(_inputString, regExKeyValuePair.Value))
        Next regExKeyValuePair
    End Sub

    ''' <summary>
    ''' Until InputString is set again, GetToken and Peek return Nothing because the input is empty.
    ''' _anchoredRegex is kept, since it depends only on _tokens.
    ''' </summary>
    Public Sub Reset()
        _index = 0
        _inputString = String.Empty
        _regExMatchCollection.Clear()
    End Sub

    ''' <summary>
    ''' The flags drop NEWLINE and WHITESPACE runs. With ignoreWhiteSpace set, "x := 5" gives
    ''' IDENTIFIER "x" at 0, BECOMES ":=" at 2 and INTEGER "5" at 5, then Nothing.
    ''' </summary>
    Public Function GetToken(Optional ByVal ignoreNewLine As Boolean = False, Optional ByVal ignoreWhiteSpace As Boolean = False) As Token
        Dim regExKeyValuePair As KeyValuePair(Of Tokens, MatchCollection)

        If _index >= _inputString.Length Then Return Nothing

        For Each regExKeyValuePair In _regExMatchCollection

            Dim match As Match
            ' \G anchors the match at _index, so an earlier overlapping match cannot hide a token
            ' here and the rest of the text is not scanned.
            If Not _anchoredRegex.ContainsKey(regExKeyValuePair.Key) Then _anchoredRegex.Add(regExKeyValuePair.Key, New Regex("\G(?:" & _tokens(regExKeyValuePair.Key) & ")"))
            For Each match In _anchoredRegex(regExKeyValuePair.Key).Matches(_inputString, _index)

                If match.Index = _index Then
                    _index += match.Length
                    ' Only COMMENT, COMMENT2 and COMMENT3 are always dropped; every other kind is
                    ' returned unless a flag skips it.
                    If regExKeyValuePair.Key = Tokens.COMMENT Or regExKeyValuePair.Key = Tokens.COMMENT2 Or regExKeyValuePair.Key = Tokens.COMMENT3 Then
                        ' A dropped token is consumed and the search restarts by recursion, so the
                        ' caller gets the next kept token, or Nothing if the text ends.
                        Return Me.GetToken(ignoreNewLine, ignoreWhiteSpace)
                    ElseIf ignoreNewLine AndAlso regExKeyValuePair.Key = Tokens.NEWLINE Then
                        Return Me.GetToken(ignoreNewLine, ignoreWhiteSpace)
                    ElseIf ignoreWhiteSpace AndAlso regExKeyValuePair.Key = Tokens.WHITESPACE Then
                        Return Me.GetToken(ignoreNewLine, ignoreWhiteSpace)
                    Else
                        ' The position is the start offset, recovered by subtracting the match
                        ' length that _index has just advanced by.
                        Return New Token(regExKeyValuePair.Key, match.Value, _index - match.Length)
                    End If
                ElseIf match.Index > _index Then
                    ' we allready stepped to far ... SyntaxError or undefined String 
                    Exit For
                End If
            Next
        Next regExKeyValuePair

        ' No kind matched here, so one character is skipped. An empty UNDEFINED token is returned
        ' with the offset after that character, e.g. 1 for "#" at 0.
        _index += 1
        Return New Token(Tokens.UNDEFINED, String.Empty, _index)
    End Function

    ''' <summary>
    ''' Peeks at the current offset; the overload reads only the seed's TokenIndex.
    ''' </summary>
    Public Function Peek() As PeekToken
        Return Peek(New PeekToken(_index, New Token(Tokens.UNDEFINED, String.Empty, _index)))
    End Function

    ''' <summary>
    ''' Lexes one token at peekToken.TokenIndex without consuming it, and returns the offset after
    ''' that token for chained look-ahead; it returns Nothing past the end. Comments, whitespace and
    ''' newlines come back as their own kinds.
    ''' </summary>
    Public Function Peek(ByVal peekToken As PeekToken) As PeekToken
        Dim currentIndex As Int32 = _index
        _index = peekToken.TokenIndex

        If _index >= _inputString.Length Then
            _index = currentIndex
            Return Nothing
        End If

        For Each regExKeyValuePair As KeyValuePair(Of Tokens, String) In _tokens
            ' This is compiled per call and matched from _index onward, so an earlier overlapping
            ' match cannot hide a token here, as in GetToken.
            Dim regex As New Regex(regExKeyValuePair.Value)
            Dim match As Match = regex.Match(_inputString, _index)
            If match.Success AndAlso match.Index = _index Then
                _index += match.Length
                ' Here the Token position is the match's end offset, unlike the start offset that
                ' GetToken stores.
                Dim newPeekToken As New PeekToken(_index, New Token(regExKeyValuePair.Key, match.Value, _index))
                _index = currentIndex
                Return newPeekToken
            End If
        Next regExKeyValuePair

        ' The next chained peek starts one character further on, while the UNDEFINED token carries
        ' the offset of the unmatched character.
        Dim returnValue As New PeekToken(_index + 1, New Token(Tokens.UNDEFINED, String.Empty, _index))
        _index = currentIndex
        Return returnValue
    End Function

End Class
End Namespace
