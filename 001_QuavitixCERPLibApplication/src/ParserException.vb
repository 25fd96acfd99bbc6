' Defines the parser's error type, an ACPLException that carries an error kind, optional string
' values and a source position. The German Message text is rebuilt on every read from the kind,
' with placeholders filled from the values array. For that reason, the fixed text given to the
' base constructor is not what Message returns.
Imports Quavitix.CERP.LibApplication.ACPL

Namespace ACPL

Public Class ParserException

    Inherits ACPL.ACPLException

    ''' <summary>
    ''' Selects which message template Message builds.
    ''' </summary>
    Private m_type As ParserExceptionTypes
    ''' <summary>
    ''' Values for the template placeholders, in order; may be Nothing.
    ''' </summary>
    Private m_values As String()

    ''' <summary>
    ''' Codes are grouped by range: 1 and 2 are syntax errors, the 100s are expected elements, the
    ''' 200s are identifier and parameter problems, and the 300s are illegal casts, constants and
    ''' type declarations.
    ''' </summary>
    Public Enum ParserExceptionTypes
        UNKNOWN = 0

        SYNTAX_ERROR_TERM = 1
        SYNTAX_ERROR_STATEMENT = 2

        EXPECTED_TOKEN = 100
        EXPECTED_PROCEDURE = 101
        EXPECTED_FUNCTION = 102
        EXPECTED_ASSIGNMENT = 103

        IDENTIFIER_UNDEFINED = 200
        IDENTIFIER_UNDEFINED_PROCEDURE = 201
        IDENTIFIER_ALREADY_DEFINED = 210

        PARAMETERS_MISSING = 220
        PARAMETERS_TOOMANY = 221

        ILLEGAL_CAST = 300
        ILLEGAL_CONST_ASSIGN = 301
        ILLEGAL_CONST_TYPE = 302
        ILLEGAL_DECLTYPE = 303

    End Enum

    Public Overrides ReadOnly Property Message() As String
        Get
            Dim ret As String = ""

            Select Case m_type
                Case ParserExceptionTypes.SYNTAX_ERROR_TERM
                    ret = "Syntaxfehler in Ausdruck"
                Case ParserExceptionTypes.SYNTAX_ERROR_STATEMENT
                    ret = "Syntaxfehler in Anweisung"

                Case ParserExceptionTypes.EXPECTED_TOKEN
                    ret = "{0} erwartet"
                    ' Placeholders are filled only when a value exists. Otherwise the template is
                    ' returned with "{0}" still in it.
                    If Not m_values Is Nothing AndAlso m_values.Count > 0 Then
                        ' The first value is treated as a token and turned into a readable name by
                        ' the lexer before it is inserted.
                        ret = String.Format(ret, ACPL.Lexer.GetTokenReadableName(m_values(0)))
                    End If
                Case ParserExceptionTypes.EXPECTED_PROCEDURE
                    ret = "Prozedur erwartet"
                Case ParserExceptionTypes.EXPECTED_FUNCTION
                    ret = "Funktion erwartet"
                Case ParserExceptionTypes.EXPECTED_ASSIGNMENT
                    ret = "Zuweisung erwartet"

                Case ParserExceptionTypes.IDENTIFIER_UNDEFINED
                    ret = "Bezeichner '{0}' nicht definiert"
                    If Not m_values Is Nothing AndAlso m_values.Count > 0 Then
                        ret = String.Format(ret, m_values(0))
                    End If
                Case ParserExceptionTypes.IDENTIFIER_ALREADY_DEFINED
                    ret = "Bezeichner '{0}' bereits definiert"
                    If Not m_values Is Nothing AndAlso m_values.Count > 0 Then
                        ret = String.Format(ret, m_values(0))
                    End If
                Case ParserExceptionTypes.IDENTIFIER_UNDEFINED_PROCEDURE
                    ret = "Prozedur oder Funktion '{0}' nicht definiert"
                    If Not m_values Is Nothing AndAlso m_values.Count > 0 Then
                        ret = String.Format(ret, m_values(0))
                    End If

                Case ParserExceptionTypes.ILLEGAL_CAST
                    ret = "Ungültige Typumwandlung von '{0}' für Variable '{1}'"
                    ' This kind needs two values: the source of the cast first, then the variable
                    ' name. With only one value, the template is returned unformatted.
                    If Not m_values Is Nothing AndAlso m_values.Count > 1 Then
                        ret = String.Format(ret, m_values(0), m_values(1))
                    End If
                Case ParserExceptionTypes.ILLEGAL_CONST_ASSIGN
                    ret = "Ungültige Zuweisung eines Wertes zu der Konstante '{0}'"
                    If Not m_values Is Nothing AndAlso m_values.Count > 0 Then
                        ret = String.Format(ret, m_values(0))
                    End If
                Case ParserExceptionTypes.ILLEGAL_DECLTYPE
                    ' ILLEGAL_DECLTYPE and the kinds without placeholders ignore m_values
                    ' entirely.
                    ret = "Ungültige oder fehlende Typdeklaration"
                Case ParserExceptionTypes.ILLEGAL_CONST_TYPE
                    ret = "Ungültige oder fehlende Typdeklaration für Konstante"

                Case ParserExceptionTypes.PARAMETERS_MISSING
                    ret = "Fehlende(r) Parameter für Prozedur oder Funktion"
                Case ParserExceptionTypes.PARAMETERS_TOOMANY
                    ret = "Zu viele Parameter für Prozedur oder Funktion"

                ' UNKNOWN and any value not listed above end here, including integers cast to the
                ' enum that match no member.
                Case Else
                    ret = "Unbekannter Fehler"
            End Select

            Return ret
        End Get
    End Property

    Public Sub New(ByVal pt As ParserExceptionTypes, values As String(), pos As Integer)
        MyBase.New("ACPL Parser Exception")

        m_type = pt
        m_values = values
        ' The position goes into the exception's Data dictionary under "position", the same key
        ' that RuntimeException uses, so a handler can read it from either type.
        Data.Add("position", pos)
    End Sub

End Class

End Namespace
