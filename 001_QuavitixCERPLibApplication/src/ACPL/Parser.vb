' Turns the preprocessed source text of a Pascal-like program into an abstract syntax tree by
' recursive descent, and builds a per-scope symbol table along the way. Parse resets all state and
' feeds the lexer. It then walks the header, then a block made of declarations, nested procedures
' and functions, and one statement, and finally the closing dot. Every Parse* method reads the
' shared one-token lookahead through Accept and Expect, and looks up or adds names in mSymbols
' under the scope string of mScope. Syntax and name errors are collected rather than thrown, so
' parsing carries on after a fault and all errors are copied to the program at the end.
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibApplication.ACPL.Lexer
Imports Quavitix.CERP.LibApplication.ACPL.Lexer.Tokens
Imports Quavitix.CERP.LibApplication.ACPL.ParserException
Imports Quavitix.CERP.LibApplication.ACPL.ParserException.ParserExceptionTypes

Namespace ACPL
    Public Class Parser
        Private mProgram As Program
        Private mLexer As Lexer
        ''' <summary>
        ''' Holds the lookahead token: the next token not yet consumed. It is Nothing once the lexer
        ''' has run out of input.
        ''' </summary>
        Private mNextToken As Token 'x-tes Token aus dem Programm
        ''' <summary>
        ''' The token consumed most recently. GetNextToken shifts mNextToken into it, so after a
        ''' successful Accept it holds the token that just matched, and its value and position are
        ''' read from here.
        ''' </summary>
        Private mCurrentToken As Token
        ''' <summary>
        ''' Root node of the tree. Parse creates it afresh on every run and appends the top-level
        ''' block's nodes to its Children.
        ''' </summary>
        Private mAST As ASTNodeCompound
        Private mErrors As List(Of ACPLException)
        ''' <summary>
        ''' Two-level symbol table: the outer key is a scope string from mScope, the inner key is a
        ''' lower-cased identifier. Each procedure or function gets its own inner table when it is
        ''' declared, and the tables stay after the scope is popped, so later lookups can still
        ''' reach them by scope string.
        ''' </summary>
        Private mSymbols As SortedList(Of String, SortedList(Of String, Symbol))
        ''' <summary>
        ''' The current nesting of procedure and function names. ParseProcedureDecl pushes on entry
        ''' and pops on exit, and every AST node records the ScopeString that is current when it is
        ''' built.
        ''' </summary>
        Private mScope As Scope

        Public Property ProgramCode As String

        Public ReadOnly Property Symbols As SortedList(Of String, SortedList(Of String, Symbol))
            Get
                Return Me.mSymbols
            End Get
        End Property

        Public ReadOnly Property Errors As List(Of ACPLException)
            Get
                Return Me.mErrors
            End Get
        End Property

        Public ReadOnly Property AST As ASTNode
            Get
                Return Me.mAST
            End Get
        End Property

        ''' <summary>
        ''' Is true only after Parse has run and recorded no errors. Before the first Parse, mAST is
        ''' Nothing, so AndAlso never touches mErrors, which is also still Nothing then.
        ''' </summary>
        Public ReadOnly Property IsSuccess As Boolean
            Get
                If Me.mAST IsNot Nothing AndAlso Me.mErrors.Count = 0 Then
                    Return True
                Else
                    Return False
                End If
            End Get
        End Property

        ''' <summary>
        ''' By default the error also consumes one token, so that loops calling this on bad input
        ''' keep moving forward. Expect passes True instead, so the caller can go on matching
        ''' against the same lookahead.
        ''' </summary>
        Public Sub AddError(ByVal ex As ACPLException, Optional ByVal dontGetNextToken As Boolean = False)
            Me.mErrors.Add(ex)
            If Not dontGetNextToken Then GetNextToken()
        End Sub

        ''' <summary>
        ''' Only stores the program. All parser state is set up in Parse, so the same instance can
        ''' parse again.
        ''' </summary>
        Public Sub New(ByVal p As Program)
            mProgram = p
        End Sub

        ''' <summary>
        ''' Each call starts from an empty error list, a fresh scope, a new root node and a symbol
        ''' table holding only the root scope. A minimal accepted input is "program demo; begin
        ''' end.".
        ''' </summary>
        Public Sub Parse()
            mCurrentToken = Nothing
            mNextToken = Nothing
            mErrors = New List(Of ACPLException)
            mScope = New Scope
            mAST = New ASTNodeProgram(0, mScope.ScopeString)
            mSymbols = New SortedList(Of String, SortedList(Of String, Symbol))
            mSymbols.Add(mScope.ScopeString, New SortedList(Of String, Symbol))
            mLexer = New Lexer
            mLexer.InputString = mProgram.ProgramCodePreProcessed

            ' The header must be "program <name>;". Each missing part adds its own EXPECTED_TOKEN
            ' error without consuming anything.
            ParseHeader()

            ' The block and the closing DOT are parsed only while the lexer's Peek still returns a
            ' token after the header.
            If Me.mLexer.Peek() IsNot Nothing Then
                mAST.Children.AddRange(ParseBlock())

                Expect(DOT)
            End If

            ' The errors are appended to the program's list. Calling Parse several times therefore
            ' accumulates errors there, even though mErrors itself is reset.
            mProgram.Errors.AddRange(mErrors)
        End Sub

        ''' <summary>
        ''' Advances the one-token window. Both parameters passed to GetToken are always True here.
        ''' </summary>
        Protected Sub GetNextToken()
            mCurrentToken = mNextToken
            mNextToken = mLexer.GetToken(True, True)
        End Sub

        ''' <summary>
        ''' Consumes the lookahead only when it has the given token kind, and reports whether it
        ''' did. On a mismatch nothing is consumed, so callers can try several kinds in a row.
        ''' </summary>
        Protected Function Accept(ByVal tokenName As Tokens) As Boolean
            ' Both tokens are Nothing only before the first read of a parse, so this primes the
            ' lookahead exactly once. At end of input mCurrentToken is still set, so no further
            ' reads happen here.
            If mNextToken Is Nothing And mCurrentToken Is Nothing Then
                GetNextToken()
            End If

            If mNextToken Is Nothing Then
                Return False
            End If

            If tokenName = Me.mNextToken.TokenName Then
                GetNextToken()
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Like Accept, but a mismatch records EXPECTED_TOKEN naming the wanted kind. The False
        ''' result lets callers skip dependent parsing, as the built-in WRITELN branch does.
        ''' </summary>
        Protected Function Expect(ByVal tokenName As Tokens) As Boolean
            If Accept(tokenName) Then
                Return True
            Else
                ' The error sits at the offending lookahead. At end of input it is placed at the
                ' length of the program code, and no token is skipped.
                AddError(New ParserException(EXPECTED_TOKEN, New String() {tokenName.ToString()}, If(Me.mNextToken Is Nothing, Me.mProgram.ProgramCode.Length, Me.mNextToken.TokenPosition)), True)
                Return False
            End If
        End Function

        Protected Sub ParseHeader()
            Expect(Tokens.PROGRAM)
            Expect(IDENTIFIER)
            Expect(SEMICOLON)
        End Sub

        ''' <summary>
        ''' A block is zero or more VAR/CONST sections, then zero or more procedure/function
        ''' declarations, then exactly one statement, usually a BEGIN...END compound. Variable
        ''' declarations add only symbols and no nodes, so the returned list holds the declarations
        ''' followed by the statement.
        ''' </summary>
        Protected Function ParseBlock() As List(Of ASTNode)
            Dim li_temp As New List(Of ASTNode)

            ParseVarDeclaration()
            li_temp.AddRange(ParseProcedureDecl())
            li_temp.Add(ParseStatement())

            Return li_temp
        End Function

        ''' <summary>
        ''' Parses each declaration in turn. For example, "function sq(x integer) : integer; begin
        ''' sq := x * x end;" registers sq in the current scope, opens a scope for its parameters
        ''' and result, parses its body block, and yields an ASTNodeFunctionDecl. A parameter type
        ''' follows its name directly, with no colon.
        ''' </summary>
        Protected Function ParseProcedureDecl() As List(Of ASTNode)
            Dim funcs As New List(Of ASTNode)

            While Accept(SYM_PROCEDURE) Or Accept(SYM_FUNCTION)
                ' Records which keyword started the declaration, because the branches below differ
                ' for functions (return type, result symbol) and procedures.
                Dim decltoken As Tokens = mCurrentToken.TokenName

                Expect(IDENTIFIER)

                ' Identifiers are lower-cased everywhere they are stored or looked up, which makes
                ' names case-insensitive.
                Dim ident As String = mCurrentToken.TokenValue.ToLower

                ' A name already present in the current scope is rejected. AddError then skips one
                ' token and the rest of the declaration is not parsed in this pass.
                If mSymbols(mScope.ScopeString).ContainsKey(ident) Then
                    AddError(New ParserException(IDENTIFIER_ALREADY_DEFINED, New String() {ident}, mCurrentToken.TokenPosition)) 'Fehler

                Else
                    Dim cScope As String = mScope.ScopeString

                    If decltoken = Tokens.SYM_FUNCTION Then
                        ' The symbol starts with an empty signature. Parameters and, for
                        ' functions, the return value are filled in below while the header is
                        ' read.
                        mSymbols(cScope).Add(ident, New Symbol(ident, Symbol.SymbolTypes.Function, New Symbol.SymbolSignatureDescriptor, Symbol.UsageTypes.Function, False)) 'Hinzufügen zur Symbolliste
                    Else
                        mSymbols(cScope).Add(ident, New Symbol(ident, Symbol.SymbolTypes.Procedure, New Symbol.SymbolSignatureDescriptor, Symbol.UsageTypes.Procedure, False)) 'Hinzufügen zur Symbolliste
                    End If

                    ' This second check looks among the scope-table keys instead of the
                    ' identifiers, before the name is pushed and its scope string is registered.
                    If mSymbols.ContainsKey(ident) Then
                        AddError(New ParserException(IDENTIFIER_ALREADY_DEFINED, New String() {ident}, mCurrentToken.TokenPosition)) 'Fehler
                    Else
                        ' From here until the matching Pop, parameters, the result symbol and the
                        ' body's own declarations all go into the new scope's table.
                        mScope.Push(ident) 'neuen scope pushen

                        mSymbols.Add(mScope.ScopeString, New SortedList(Of String, Symbol))

                        Expect(LPAREN)

                        If Accept(RPAREN) Then
                            'kein Parameter
                        Else
                            'parameter
                            Do

                                ' Each parameter has the form "name [type]", for example "a
                                ' integer, b string". When the type keyword is missing, the
                                ' parameter keeps the type Undefined.
                                Expect(IDENTIFIER)

                                Dim identtoken = mCurrentToken

                                ' Duplicate parameter names in the same list are reported, and the
                                ' duplicate is left out of the signature.
                                If mSymbols(mScope.ScopeString).ContainsKey(identtoken.TokenValue.ToLower) Then
                                    AddError(New ParserException(IDENTIFIER_ALREADY_DEFINED, New String() {identtoken.TokenValue}, identtoken.TokenPosition)) 'Fehler
                                Else
                                    Dim decltype As Symbol.SymbolTypes = Symbol.SymbolTypes.Undefined

                                    If Accept(Lexer.Tokens.SYM_STRING) Then
                                        decltype = Symbol.SymbolTypes.Var_String
                                    End If

                                    If Accept(Lexer.Tokens.SYM_INTEGER) Then
                                        decltype = Symbol.SymbolTypes.Var_Integer
                                    End If

                                    If Accept(Lexer.Tokens.SYM_REAL) Then
                                        decltype = Symbol.SymbolTypes.Var_Real
                                    End If

                                    If Accept(Lexer.Tokens.SYM_BOOLEAN) Then
                                        decltype = Symbol.SymbolTypes.Var_Boolean
                                    End If

                                    If Accept(Lexer.Tokens.SYM_OBJECT) Then
                                        decltype = Symbol.SymbolTypes.Var_Object
                                    End If

                                    mSymbols(mScope.ScopeString).Add(identtoken.TokenValue.ToLower, New Symbol(identtoken.TokenValue.ToLower, decltype, Nothing, Symbol.UsageTypes.Parameter, False)) 'Parameter zur Hashtable hinzufügen

                                    ' The same parameter symbol is appended to the signature
                                    ' stored in the enclosing scope. Its order there is the
                                    ' declaration order, which ParseStatement later uses to match
                                    ' call arguments one by one.
                                    mSymbols(cScope).Item(ident).SymbolSignature.Parameters.Add(mSymbols(mScope.ScopeString).Item(identtoken.TokenValue.ToLower))
                                End If

                            Loop While Accept(COMMA)

                            Expect(RPAREN)
                        End If

                        If decltoken = Tokens.SYM_FUNCTION Then
                            'Token ist eine Funktion
                            Expect(Tokens.COLON)

                            ' The return type follows the colon, for example ": integer". A
                            ' missing keyword leaves Undefined.
                            Dim returnvalue_decltype As Symbol.SymbolTypes = Symbol.SymbolTypes.Undefined

                            If Accept(Lexer.Tokens.SYM_STRING) Then
                                returnvalue_decltype = Symbol.SymbolTypes.Var_String
                            End If

                            If Accept(Lexer.Tokens.SYM_INTEGER) Then
                                returnvalue_decltype = Symbol.SymbolTypes.Var_Integer
                            End If

                            If Accept(Lexer.Tokens.SYM_REAL) Then
                                returnvalue_decltype = Symbol.SymbolTypes.Var_Real
                            End If

                            If Accept(Lexer.Tokens.SYM_BOOLEAN) Then
                                returnvalue_decltype = Symbol.SymbolTypes.Var_Boolean
                            End If

                            If Accept(Lexer.Tokens.SYM_OBJECT) Then
                                returnvalue_decltype = Symbol.SymbolTypes.Var_Object
                            End If

                            ' The function's return type is recorded on its signature in the
                            ' enclosing scope.
                            mSymbols(cScope).Item(ident).SymbolSignature.ReturnValue = New Symbol(ident, returnvalue_decltype, Nothing, Nothing, False)
                            ' A second symbol with the function's own name is placed inside the
                            ' function's scope, marked RetValue. This lets the body assign its
                            ' result with "sq := ...", which ParseStatement tells apart from a
                            ' recursive call.
                            mSymbols(mScope.ScopeString).Add(ident, New Symbol(ident, returnvalue_decltype, Nothing, Symbol.UsageTypes.RetValue, False)) 'Parameter zur Hashtable hinzufügen


                            Expect(SEMICOLON)

                            Dim procBlockStatements As List(Of ASTNode) = ParseBlock()

                            Expect(SEMICOLON)

                            ' The scope is popped before the node is built, so the declaration
                            ' node carries the enclosing scope's string and not its own.
                            mScope.Pop() 'scope poppen

                            ' The node's position is that of the last consumed token, normally the
                            ' semicolon after the body.
                            funcs.Add(New ASTNodeFunctionDecl(mCurrentToken.TokenPosition, mScope.ScopeString, ident, procBlockStatements))

                        Else
                            'Token ist eine Procedure
                            Expect(SEMICOLON)

                            Dim procBlockStatements As List(Of ASTNode) = ParseBlock()

                            Expect(SEMICOLON)

                            mScope.Pop() 'scope poppen

                            ' Same as the function case, except there is no colon, no return type
                            ' and no result symbol.
                            funcs.Add(New ASTNodeProcedureDecl(mCurrentToken.TokenPosition, mScope.ScopeString, ident, procBlockStatements))

                        End If
                    End If
                End If

            End While

            ' The list is empty when no PROCEDURE or FUNCTION keyword follows.
            Return funcs
        End Function
        ''' <summary>
        ''' Handles sections such as "var a, b : integer;" and "const max : integer = 10;". For a
        ''' constant the type comes first and the literal after "=". Each section adds one symbol
        ''' per listed name to the current scope and produces no AST node.
        ''' </summary>
        Protected Sub ParseVarDeclaration()
            Dim constvar As Token

            While Accept(SYM_VAR) Or Accept(SYM_CONST)
                ' The keyword is kept so that the CONST-only steps below, and the symbol's usage
                ' kind, can tell the two forms apart.
                constvar = Me.mCurrentToken
                Dim identList As New List(Of String)

                Do
                    Expect(IDENTIFIER)

                    ' A name listed twice within the same section is reported once and stored
                    ' once.
                    If identList.Contains(mCurrentToken.TokenValue.ToLower) Then
                        AddError(New ParserException(IDENTIFIER_ALREADY_DEFINED, New String() {mCurrentToken.TokenValue.ToLower}, mCurrentToken.TokenPosition))
                    Else
                        identList.Add(mCurrentToken.TokenValue.ToLower)
                    End If

                Loop While Accept(COMMA)

                Expect(COLON)

                Dim decltype As Symbol.SymbolTypes = Symbol.SymbolTypes.Undefined

                If Accept(Lexer.Tokens.SYM_STRING) Then
                    decltype = Symbol.SymbolTypes.Var_String
                End If

                If Accept(Lexer.Tokens.SYM_INTEGER) Then
                    decltype = Symbol.SymbolTypes.Var_Integer
                End If

                If Accept(Lexer.Tokens.SYM_REAL) Then
                    decltype = Symbol.SymbolTypes.Var_Real
                End If

                If Accept(Lexer.Tokens.SYM_BOOLEAN) Then
                    decltype = Symbol.SymbolTypes.Var_Boolean
                End If

                If Accept(Lexer.Tokens.SYM_OBJECT) Then
                    decltype = Symbol.SymbolTypes.Var_Object
                End If

                ' Stays Nothing for VAR sections, and is then stored as the symbol's constant
                ' value.
                Dim constval As MemoryValue = Nothing

                If constvar.TokenName = Tokens.SYM_CONST Then
                    Expect(EQUAL)

                    If Accept(Tokens.STRING) Then
                        constval = New MemoryValue(ValueTypes.Kind.String, Conv.ToString(mCurrentToken.TokenValue, ""))
                    End If

                    If Accept(Tokens.INTEGER) Then
                        ' Any comma in an integer literal's text is replaced by a dot before
                        ' conversion.
                        constval = New MemoryValue(ValueTypes.Kind.Integer, Conv.ToInteger(mCurrentToken.TokenValue.Replace(",", "."), 0))
                    End If

                    If Accept(REAL) Then
                        ' Dots in a real literal's text are replaced by commas before conversion.
                        ' ParseFactor does the same for real literals in expressions.
                        constval = New MemoryValue(ValueTypes.Kind.Real, Conv.ToDouble(mCurrentToken.TokenValue.Replace(".", ","), 0.0))
                    End If

                    If Accept(BOOL) Then
                        ' The boolean literal is true only when its text equals "true" in any
                        ' letter case. Anything else gives False.
                        constval = New MemoryValue(ValueTypes.Kind.Boolean, If(mCurrentToken.TokenValue.ToLower = "true", True, False))
                    End If

                    ' No literal kind matched after "=". Returning here ends the whole VAR/CONST
                    ' loop, not only this section, and the names of this section are not
                    ' registered.
                    If constval Is Nothing Then
                        AddError(New ParserException(ILLEGAL_CONST_TYPE, Nothing, mCurrentToken.TokenPosition))
                        Return
                    End If

                End If

                If decltype = Symbol.SymbolTypes.Undefined Then
                    AddError(New ParserException(ILLEGAL_DECLTYPE, Nothing, mCurrentToken.TokenPosition))
                Else
                    ' The names are checked only against the current scope, so a procedure may
                    ' declare a local that shadows an outer variable of the same name.
                    For Each ident As String In identList
                        If mSymbols(mScope.ScopeString).ContainsKey(ident) Then
                            AddError(New ParserException(IDENTIFIER_ALREADY_DEFINED, New String() {ident}, mCurrentToken.TokenPosition))
                        Else
                            mSymbols(mScope.ScopeString).Add(ident, New Symbol(ident, decltype, Nothing, If(constvar.TokenName = Tokens.SYM_CONST, Symbol.UsageTypes.Const, Symbol.UsageTypes.Variable), False))
                            mSymbols(mScope.ScopeString)(ident).SymbolConstantValue = constval
                        End If
                    Next
                End If

                ' Every section must end with a semicolon. A missing one is reported without
                ' consuming, and the loop then checks for another VAR or CONST.
                Expect(SEMICOLON)
            End While
        End Sub

        ''' <summary>
        ''' Two precedence levels sit above ParseTerm. "+" and "-" fold left, so "a - b + c" becomes
        ''' (a - b) + c. A comparison takes the whole rest of the expression as its right side, so
        ''' "a + b &lt; c + d" becomes (a + b) &lt; (c + d), and "a &lt; b = c" groups to the right
        ''' as a &lt; (b = c).
        ''' </summary>
        Protected Function ParseExpression() As ASTNode
            Dim t As ASTNode = ParseTerm()

            While Me.mNextToken IsNot Nothing AndAlso ((Me.mNextToken.TokenName = PLUS) Or (Me.mNextToken.TokenName = Tokens.MINUS))
                Accept(Me.mNextToken.TokenName)
                ' VB evaluates the arguments left to right, so mCurrentToken, the operator just
                ' accepted, is read before the ParseTerm call moves it on. The node therefore
                ' stores the operator and its position.
                t = New ASTNodeBinOp(mCurrentToken.TokenPosition, mScope.ScopeString, t, mCurrentToken, ParseTerm)
            End While

            While Me.mNextToken IsNot Nothing AndAlso ((Me.mNextToken.TokenName = EQUAL) Or (Me.mNextToken.TokenName = NOTEQUAL) Or (Me.mNextToken.TokenName = LESS) Or (Me.mNextToken.TokenName = GREATER) Or (Me.mNextToken.TokenName = LESSEQUAL) Or (Me.mNextToken.TokenName = GREATEREQUAL))
                Accept(Me.mNextToken.TokenName)
                ' The recursive call consumes every further operator, including additions, so this
                ' loop body runs at most once per level.
                t = New ASTNodeBinOp(mCurrentToken.TokenPosition, mScope.ScopeString, t, mCurrentToken, ParseExpression())
            End While

            Return t
        End Function

        ''' <summary>
        ''' "*" and DIVREAL bind tighter than the operators in ParseExpression and fold left, so "a
        ''' * b * c" becomes (a * b) * c.
        ''' </summary>
        Protected Function ParseTerm() As ASTNode
            Dim f As ASTNode = ParseFactor()

            While Me.mNextToken IsNot Nothing AndAlso ((Me.mNextToken.TokenName = Tokens.MUL) Or (Me.mNextToken.TokenName = Tokens.DIVREAL))
                Accept(Me.mNextToken.TokenName)
                f = New ASTNodeBinOp(mCurrentToken.TokenPosition, mScope.ScopeString, f, mCurrentToken, ParseFactor)
            End While

            Return f
        End Function

        ''' <summary>
        ''' Parses the smallest expression unit: a signed factor, a function call, a variable or an
        ''' object chain, a literal, a parenthesized expression, or a built-in call. An unknown name
        ''' or a token that starts none of these is reported, and a bare ASTNode placeholder is
        ''' returned so that the callers can still build their nodes.
        ''' </summary>
        Protected Function ParseFactor() As ASTNode
            If Accept(Tokens.PLUS) Then
                ' The unary sign applies to a whole factor, so "-(a + b)" and "--x" nest as unary
                ' nodes.
                Return New ASTNodeUnOp(Me.mCurrentToken.TokenPosition, mScope.ScopeString, Me.mCurrentToken, ParseFactor())
            ElseIf Accept(Tokens.MINUS) Then
                Return New ASTNodeUnOp(Me.mCurrentToken.TokenPosition, mScope.ScopeString, Me.mCurrentToken, ParseFactor())

            ElseIf mNextToken.TokenName = IDENTIFIER Then
                ' The identifier is only peeked at here. Whichever branch handles it consumes it
                ' later.
                Dim identToken As Token = mNextToken

                'Prüfen, ob Bezeichner eine Funktion ist
                Dim tempScope As Scope = mScope.Copy
                Dim isfunction As Boolean = False

                ' Searches from the current scope outward for a Function symbol with this name,
                ' and stops once a pop leaves the scope stack empty.
                While True
                    If mSymbols(tempScope.ScopeString).ContainsKey(identToken.TokenValue.ToLower) Then
                        If mSymbols(tempScope.ScopeString).Item(identToken.TokenValue.ToLower).SymbolType = Symbol.SymbolTypes.Function Then
                            isfunction = True
                            Exit While
                        End If
                    End If

                    tempScope.Pop()

                    If tempScope.ScopeStack.Count = 0 Then Exit While
                End While

                If isfunction Then
                    ' A function call in an expression is parsed by ParseStatement's identifier
                    ' branch, which also checks the arguments against the signature.
                    Dim asttemp As ASTNode = ParseStatement()

                    ' A statement that turns out not to be a function call, such as an assignment,
                    ' is still returned, with EXPECTED_FUNCTION recorded.
                    If TypeOf asttemp IsNot ASTNodeFunctionCall Then
                        AddError(New ParserException(EXPECTED_FUNCTION, Nothing, asttemp.Position))
                    End If

                    Return asttemp
                Else
                    'Ist Bezeichner eine Variable oder Konstante?
                    If mSymbols(mScope.ScopeString).ContainsKey(identToken.TokenValue.ToLower) Then
                        ' Unlike the function search, variables and constants are looked up only
                        ' in the current scope's table. Object variables continue into
                        ' ParseObjectVar so that chains like "obj.name" are read as one factor.
                        If mSymbols(mScope.ScopeString).Item(identToken.TokenValue.ToLower).SymbolType = Symbol.SymbolTypes.Var_Object Then
                            Return ParseObjectVar()
                        Else
                            Accept(Tokens.IDENTIFIER)

                            'Bezeichner ist deklariert
                            Return New ASTNodeIdentifier(mCurrentToken.TokenPosition, mScope.ScopeString, mCurrentToken.TokenValue.ToLower)
                        End If
                    Else
                        ' AddError also consumes the unknown identifier, so mCurrentToken on the
                        ' next line is that identifier and the placeholder takes its position.
                        AddError(New ParserException(IDENTIFIER_UNDEFINED, New String(0) {identToken.TokenValue.ToLower}, identToken.TokenPosition))
                        Return New ASTNode(mCurrentToken.TokenPosition, mScope.ScopeString)
                    End If
                End If

            ElseIf Accept(Tokens.INTEGER) Then
                Return New ASTNodeValue(mCurrentToken.TokenPosition, mScope.ScopeString, ValueTypes.Kind.Integer, Conv.ToInteger(mCurrentToken.TokenValue, 0))
            ElseIf Accept(Tokens.REAL) Then
                ' As in constant declarations, dots are replaced by commas before the real literal
                ' is converted.
                Return New ASTNodeValue(mCurrentToken.TokenPosition, mScope.ScopeString, ValueTypes.Kind.Real, Conv.ToDouble(mCurrentToken.TokenValue.Replace(".", ","), 0.0))
            ElseIf Accept(Tokens.STRING) Then
                Return New ASTNodeValue(mCurrentToken.TokenPosition, mScope.ScopeString, ValueTypes.Kind.String, Conv.ToString(mCurrentToken.TokenValue, ""))
            ElseIf Accept(Tokens.BOOL) Then
                Return New ASTNodeValue(mCurrentToken.TokenPosition, mScope.ScopeString, ValueTypes.Kind.Boolean, Conv.ToBool(mCurrentToken.TokenValue, False))
            ElseIf Accept(Tokens.SYM_TRUE) Then
                Return New ASTNodeValue(mCurrentToken.TokenPosition, mScope.ScopeString, ValueTypes.Kind.Boolean, True)
            ElseIf Accept(Tokens.SYM_FALSE) Then
                Return New ASTNodeValue(mCurrentToken.TokenPosition, mScope.ScopeString, ValueTypes.Kind.Boolean, False)
            ElseIf Accept(Tokens.LPAREN) Then
                Dim t As ASTNode = ParseExpression()
                Expect(Tokens.RPAREN)
                Return t
            Else
                ' Built-ins are tried last, so calls such as "inttostr(5)" can be used as values.
                ' Nothing back means the token starts no factor at all.
                Dim astDummy As ASTNode = ParseBuiltInStatement()
                If Not astDummy Is Nothing Then
                    Return astDummy
                Else
                    ' Recorded at the last consumed token, and AddError skips the offending
                    ' lookahead.
                    AddError(New ParserException(SYNTAX_ERROR_TERM, Nothing, mCurrentToken.TokenPosition))
                    Return New ASTNode(mCurrentToken.TokenPosition, mScope.ScopeString)
                End If
            End If
        End Function

        ''' <summary>
        ''' Returns Nothing for a comment, for an assignment rejected because of its target, and for
        ''' a statement that cannot be recognized. Callers such as the BEGIN loop and FOR must cope
        ''' with that.
        ''' </summary>
        Protected Function ParseStatement() As ASTNode
            'This function returns an AST of ASTNode
            Dim result As ASTNode = Nothing

            ' Built-in keywords are matched before everything else, so "writeln(x)" is taken as a
            ' statement without any symbol lookup.
            Dim builtIn As ASTNode = ParseBuiltInStatement()

            If builtIn IsNot Nothing Then

                result = builtIn

            Else

                ' A comment token is consumed and yields no node.
                If Accept(COMMENT) Then

                ElseIf Accept(Tokens.SYM_IF) Then

                    ' There is no ELSE branch. The body is a single statement, so several
                    ' statements need BEGIN...END.
                    Dim expr As ASTNode = ParseExpression()
                    Expect(Tokens.SYM_THEN)
                    Dim stmt As ASTNode = ParseStatement()

                    ' The position is the last token consumed by the body, not the IF keyword.
                    result = New ASTNodeIf(mCurrentToken.TokenPosition, mScope.ScopeString, expr, stmt)

                ElseIf Accept(Tokens.SYM_WHILE) Then

                    Dim expr As ASTNode = ParseExpression()
                    Expect(Tokens.SYM_DO)
                    Dim stmt As ASTNode = ParseStatement()

                    result = New ASTNodeWhile(mCurrentToken.TokenPosition, mScope.ScopeString, expr, stmt)

                ElseIf Accept(Tokens.SYM_REPEAT) Then

                    ' REPEAT takes exactly one statement before UNTIL, unlike Pascal's statement
                    ' list.
                    Dim stmt As ASTNode = ParseStatement()
                    Expect(Tokens.SYM_UNTIL)
                    Dim expr As ASTNode = ParseExpression()

                    result = New ASTNodeRepeat(mCurrentToken.TokenPosition, mScope.ScopeString, stmt, expr)

                ElseIf Accept(Tokens.SYM_FOR) Then

                    ' The loop variable's initial assignment is parsed as an ordinary statement,
                    ' as in "for i := 1 to 10 do ...". Anything other than an assignment is
                    ' reported but still used as the FOR node's first child.
                    Dim stmt As ASTNode = ParseStatement()

                    ' When the first statement yields Nothing, TO, the limit and the body are not
                    ' parsed, and the FOR yields Nothing.
                    If stmt IsNot Nothing Then
                        If TypeOf stmt IsNot ASTNodeAssignment Then
                            AddError(New ParserException(EXPECTED_ASSIGNMENT, Nothing, mCurrentToken.TokenPosition))
                        End If
                        Expect(Tokens.SYM_TO)
                        Dim expr As ASTNode = ParseExpression()
                        Expect(Tokens.SYM_DO)
                        Dim stmt2 As ASTNode = ParseStatement()
                        result = New ASTNodeFor(mCurrentToken.TokenPosition, mScope.ScopeString, stmt, expr, stmt2)
                    Else
                        result = Nothing
                    End If
                ElseIf mNextToken IsNot Nothing AndAlso mNextToken.TokenName = IDENTIFIER Then

                    ' Decides between a procedure or function call and an assignment. Both start
                    ' with an identifier.
                    Dim identToken As Token = mNextToken

                    'Prüfen, ob statement die prozederuralen begin end Variante ist (Zuweisung)
                    Dim tempScope As Scope = mScope.Copy
                    ' The search runs outward through the scopes. A RetValue symbol ends it as an
                    ' assignment target, because inside a function its own name refers to the
                    ' result. A Procedure or Function symbol ends it as a call.
                    Dim isProcedureCall As Boolean = False
                    'Schauen ob es ein Returnvalue einer Funktion zugewiesen werden soll. Wenn ja, dann ein Assignment
                    While True
                        If mSymbols(tempScope.ScopeString).ContainsKey(identToken.TokenValue.ToLower) AndAlso mSymbols(tempScope.ScopeString).Item(identToken.TokenValue.ToLower).Usage = Symbol.UsageTypes.RetValue Then
                            isProcedureCall = False
                            Exit While
                        End If
                        If mSymbols(tempScope.ScopeString).ContainsKey(identToken.TokenValue.ToLower) AndAlso (mSymbols(tempScope.ScopeString).Item(identToken.TokenValue.ToLower).SymbolType = Symbol.SymbolTypes.Procedure Or mSymbols(tempScope.ScopeString).Item(identToken.TokenValue.ToLower).SymbolType = Symbol.SymbolTypes.Function) Then
                            isProcedureCall = True
                            Exit While
                        End If

                        tempScope.Pop()

                        If tempScope.ScopeStack.Count = 0 Then Exit While
                    End While

                    'Schauen ob die nachfolgende Klammer eine Prozedur ist, oder ob "()" eine leere bedeutungslose Klammer ist
                    If isProcedureCall Or mLexer.Peek.TokenPeek.TokenName = Tokens.LPAREN Then
                        'Prüfen, ob Bezeichner eine Prozedur ist
                        Expect(IDENTIFIER)

                        ' Inside a function f, a recursive call "f(n - 1)" is found first as f's
                        ' RetValue symbol, and only the following "(" sends it into this branch.
                        ' Popping once more reaches the enclosing scope, where f's Function symbol
                        ' and signature are stored.
                        If mSymbols.ContainsKey(tempScope.ScopeString) AndAlso mSymbols(tempScope.ScopeString).ContainsKey(identToken.TokenValue.ToLower) AndAlso mSymbols(tempScope.ScopeString).Item(identToken.TokenValue.ToLower).Usage = Symbol.UsageTypes.RetValue Then
                            tempScope.Pop()
                        End If

                        ' The name is not callable in the scope reached. After the error, which
                        ' also skips one token, everything up to the closing parenthesis is
                        ' discarded so that parsing resumes after the call.
                        If Not mSymbols.ContainsKey(tempScope.ScopeString) OrElse Not mSymbols(tempScope.ScopeString).ContainsKey(identToken.TokenValue.ToLower) Then
                            AddError(New ParserException(IDENTIFIER_UNDEFINED_PROCEDURE, New String() {identToken.TokenValue}, identToken.TokenPosition))

                            Do Until mNextToken Is Nothing OrElse Me.mNextToken.TokenName = Tokens.RPAREN
                                GetNextToken()
                            Loop

                            Expect(Tokens.RPAREN)
                        Else
                            Expect(LPAREN)

                            ' Counts the arguments parsed so far. From the second argument on, a
                            ' comma is required before each one.
                            Dim cParByte As Integer = 0
                            Dim returnStmts As New List(Of ASTNode)

                            ' Exactly one expression is read per declared parameter, in
                            ' declaration order. Types are not compared here.
                            For Each e As Symbol In mSymbols(tempScope.ScopeString)(identToken.TokenValue.ToLower).SymbolSignature.Parameters

                                If cParByte > 0 Then
                                    Expect(COMMA)
                                End If

                                ' A ")" before all declared parameters have been given is
                                ' reported, and the remaining parameters are not read.
                                If mNextToken.TokenName = Tokens.RPAREN Then
                                    AddError(New ParserException(EXPECTED_TOKEN, New String() {Tokens.IDENTIFIER.ToString}, mCurrentToken.TokenPosition))
                                    Exit For
                                End If

                                returnStmts.Add(ParseExpression())

                                cParByte += 1
                            Next

                            ' Extra arguments beyond the declared ones show up here as
                            ' EXPECTED_TOKEN for ")", because the comma is still the lookahead.
                            Expect(RPAREN)

                            ' The node kind follows the symbol's type. The scope string is the one
                            ' where the symbol was found, not the caller's own scope.
                            If mSymbols(tempScope.ScopeString)(identToken.TokenValue.ToLower).SymbolType = Symbol.SymbolTypes.Function Then

                                result = New ASTNodeFunctionCall(mCurrentToken.TokenPosition, tempScope.ScopeString, identToken.TokenValue.ToLower, returnStmts)

                            Else

                                result = New ASTNodeProcedureCall(mCurrentToken.TokenPosition, tempScope.ScopeString, identToken.TokenValue.ToLower, returnStmts)

                            End If
                        End If
                    Else
                        'Prozedurale Zuweisung mit BEGIN END
                        If Not mSymbols(mScope.ScopeString).ContainsKey(identToken.TokenValue.ToLower) Then
                            'Bezeichner ist nicht deklariert
                            AddError(New ParserException(IDENTIFIER_UNDEFINED, New String() {identToken.TokenValue}, identToken.TokenPosition))
                        ElseIf mSymbols(mScope.ScopeString).Item(identToken.TokenValue.ToLower).Usage = Symbol.UsageTypes.Const Then
                            'Konstante darf nicht geändert werden
                            AddError(New ParserException(ILLEGAL_CONST_ASSIGN, New String() {identToken.TokenValue}, identToken.TokenPosition))
                        Else
                            ' Zuweisung

                            If mSymbols(mScope.ScopeString).Item(identToken.TokenValue.ToLower).SymbolType = Symbol.SymbolTypes.Var_Object Then

                                ' ParseObjectVar consumes the identifier and any ".member(...)"
                                ' chain. A chain stands alone as a statement, while a bare object
                                ' name must be followed by ":=".
                                Dim dc As ASTNode = ParseObjectVar()

                                If TypeOf dc Is ASTNodeDerefCall Then
                                    Return dc
                                Else
                                    Expect(Tokens.BECOMES)
                                    If mSymbols(mScope.ScopeString).Item(identToken.TokenValue.ToLower).SymbolType = Symbol.SymbolTypes.Var_Object Then
                                        'objekt zuweisung eines anderen types

                                        result = New ASTNodeAssignment(mCurrentToken.TokenPosition, mScope.ScopeString, identToken.TokenValue.ToLower, ParseExpression())
                                    Else
                                        AddError(New ParserException(ILLEGAL_CAST, New String() {mSymbols(mScope.ScopeString).Item(identToken.TokenValue.ToLower).SymbolType.ToString(), identToken.TokenValue}, mCurrentToken.TokenPosition))
                                    End If
                                End If
                            Else

                                ' Plain assignments take the form "name := expression". The target
                                ' is looked up only in the current scope, which includes a
                                ' function's RetValue symbol inside its own body.
                                Expect(Tokens.IDENTIFIER)
                                Expect(Tokens.BECOMES)

                                If mSymbols(mScope.ScopeString).Item(identToken.TokenValue.ToLower).SymbolType = Symbol.SymbolTypes.Var_String Then
                                    result = New ASTNodeAssignment(mCurrentToken.TokenPosition, mScope.ScopeString, identToken.TokenValue.ToLower, ParseExpression())
                                ElseIf mSymbols(mScope.ScopeString).Item(identToken.TokenValue.ToLower).SymbolType = Symbol.SymbolTypes.Var_Integer Then
                                    result = New ASTNodeAssignment(mCurrentToken.TokenPosition, mScope.ScopeString, identToken.TokenValue.ToLower, ParseExpression())
                                ElseIf mSymbols(mScope.ScopeString).Item(identToken.TokenValue.ToLower).SymbolType = Symbol.SymbolTypes.Var_Real Then
                                    result = New ASTNodeAssignment(mCurrentToken.TokenPosition, mScope.ScopeString, identToken.TokenValue.ToLower, ParseExpression())
                                ElseIf mSymbols(mScope.ScopeString).Item(identToken.TokenValue.ToLower).SymbolType = Symbol.SymbolTypes.Var_Boolean Then
                                    result = New ASTNodeAssignment(mCurrentToken.TokenPosition, mScope.ScopeString, identToken.TokenValue.ToLower, ParseExpression())
                                Else
                                    ' Targets of any other type, for example an untyped parameter
                                    ' or a function whose return type is Undefined, are rejected
                                    ' after "name :=" has been consumed. AddError then skips one
                                    ' more token.
                                    AddError(New ParserException(ILLEGAL_CAST, New String() {mSymbols(mScope.ScopeString).Item(identToken.TokenValue.ToLower).SymbolType.ToString(), identToken.TokenValue}, mCurrentToken.TokenPosition))
                                End If
                            End If
                        End If
                    End If

                ElseIf Accept(Tokens.SYM_BEGIN) Then

                    ' Statements between BEGIN and END are collected in source order. Entries that
                    ' yield Nothing, such as comments, are left out.
                    Dim block As New ASTNodeCompound(mCurrentToken.TokenPosition, mScope.ScopeString)

                    Do
                        ' Stops at END, or at end of input, where the Expect below then reports
                        ' the missing END.
                        If Me.mNextToken Is Nothing OrElse Me.mNextToken.TokenName = Tokens.SYM_END Then
                            Exit Do
                        End If

                        Dim st As ASTNode = ParseStatement()

                        If st IsNot Nothing Then
                            block.AddNode(st)
                        End If

                        ' Every statement, including a comment and the last one before END, must
                        ' be followed by a semicolon. Otherwise EXPECTED_TOKEN is recorded and the
                        ' loop goes on with the same lookahead.
                        Expect(Tokens.SEMICOLON)

                    Loop While mNextToken IsNot Nothing

                    Expect(Tokens.SYM_END)

                    result = block


                Else

                    ' At end of input the error is placed at position 0. The error also skips one
                    ' token, if there is one.
                    AddError(New ParserException(SYNTAX_ERROR_TERM, Nothing, If(Me.mNextToken Is Nothing, 0, Me.mNextToken.TokenPosition)), Me.mNextToken Is Nothing)

                End If
            End If

            ' May be Nothing. The cases are listed at the top of this method.
            Return result
        End Function

        ''' <summary>
        ''' Reads an object variable followed by any number of ".member" or ".member(args)" steps.
        ''' With no steps it returns just the identifier node. Otherwise it returns the head of a
        ''' linked chain. For example, "obj.item(1).name" gives DerefCall(obj), then DerefCall(call
        ''' item [1]), then DerefCall(call name []), linked through NextCall.
        ''' </summary>
        Public Function ParseObjectVar() As ASTNode
            Expect(Tokens.IDENTIFIER)
            Dim object_ident As New ASTNodeIdentifier(mCurrentToken.TokenPosition, mScope.ScopeString, mCurrentToken.TokenValue.ToLower)

            ' The head of the chain wraps the object identifier. Its NextCall is filled in once
            ' the first member is read.
            Dim compilingObjIdent As New ASTNodeDerefCall(mCurrentToken.TokenPosition, mScope.ScopeString, object_ident, Nothing)
            Dim firstCall = compilingObjIdent

            ' Parentheses after a member name are optional. ".name" and ".name()" both yield a
            ' call with an empty argument list.
            While Accept(Tokens.DOT)

                Expect(IDENTIFIER)
                Dim dereffuncName = mCurrentToken
                Dim targs As New List(Of ASTNode)

                If Accept(Tokens.LPAREN) Then
                    If Not Accept(Tokens.RPAREN) Then
                        ' Reads comma-separated expressions until ")" follows one of them.
                        Do Until mNextToken Is Nothing

                            targs.Add(ParseExpression())

                            If mNextToken.TokenName = Tokens.RPAREN Then
                                Exit Do
                            End If

                            Expect(Tokens.COMMA)
                        Loop

                        Expect(Tokens.RPAREN)
                    End If
                End If

                Dim aDerefFunc As New ASTNodeDerefFunctionCall(mCurrentToken.TokenPosition, mScope.ScopeString, dereffuncName.TokenValue.ToLower, targs)
                Dim nextcall As New ASTNodeDerefCall(mCurrentToken.TokenPosition, mScope.ScopeString, aDerefFunc, Nothing)

                ' Links the new step behind the previous one and makes it the tail, so the order
                ' of the links matches the source order.
                compilingObjIdent.NextCall = nextcall
                compilingObjIdent = nextcall

            End While

            ' No member step was read, so only the identifier node is returned. ParseStatement and
            ' ParseFactor depend on this to tell an object value from a method chain.
            If firstCall.NextCall Is Nothing Then
                Return object_ident
            Else
                Return firstCall
            End If
        End Function

        ''' <summary>
        ''' Matches one built-in keyword and its parenthesized arguments, and returns a node
        ''' carrying the keyword, the argument expressions and the result type. It returns Nothing
        ''' without consuming anything when the lookahead is not a built-in. The symbol lists only
        ''' describe how many arguments are expected and which ones are optional. ParseParams reads
        ''' no types from them.
        ''' </summary>
        Protected Function ParseBuiltInStatement() As ASTNode
            Dim ASTlist As List(Of ASTNode) = Nothing

            Dim f As Tokens

            ' Stays Undefined for built-ins used as plain statements, such as message and writeln.
            Dim ReturnType As Symbol.SymbolTypes = Symbol.SymbolTypes.Undefined

            If Accept(Tokens.SYM_MESSAGE) Then
                f = mCurrentToken.TokenName
                Expect(Tokens.LPAREN)
                Dim symbollist As New List(Of Symbol)
                symbollist.Add(New Symbol("message", Symbol.SymbolTypes.Var_String, Nothing, Nothing, False))
                symbollist.Add(New Symbol("title", Symbol.SymbolTypes.Var_String, Nothing, Nothing, False))
                symbollist.Add(New Symbol("icon", Symbol.SymbolTypes.Var_Integer, Nothing, Nothing, False))
                ' message takes exactly three arguments, for example "message('Text', 'Title',
                ' 0)". Missing ones are reported by ParseParams.
                ASTlist = ParseParams(symbollist)

                Expect(Tokens.RPAREN)
            ElseIf Accept(Tokens.SYM_INTTOSTR) Then
                f = mCurrentToken.TokenName
                Expect(Tokens.LPAREN)
                Dim symbollist As New List(Of Symbol)
                symbollist.Add(New Symbol("valueint", Symbol.SymbolTypes.Var_Integer, Nothing, Nothing, False))
                ASTlist = ParseParams(symbollist)

                ReturnType = Symbol.SymbolTypes.Var_String
                Expect(Tokens.RPAREN)
            ElseIf Accept(Tokens.SYM_STRTOREAL) Then
                f = mCurrentToken.TokenName
                Expect(Tokens.LPAREN)
                Dim symbollist As New List(Of Symbol)
                symbollist.Add(New Symbol("valuestring", Symbol.SymbolTypes.Var_String, Nothing, Nothing, False))
                ASTlist = ParseParams(symbollist)

                ReturnType = Symbol.SymbolTypes.Var_Real
                Expect(Tokens.RPAREN)

            ElseIf Accept(Tokens.SYM_STRTOREALEX) Then
                f = mCurrentToken.TokenName
                Expect(Tokens.LPAREN)
                Dim symbollist As New List(Of Symbol)
                symbollist.Add(New Symbol("valuestring", Symbol.SymbolTypes.Var_String, Nothing, Nothing, False))
                symbollist.Add(New Symbol("interpretation", Symbol.SymbolTypes.Var_String, Nothing, Nothing, False))
                ASTlist = ParseParams(symbollist)

                ReturnType = Symbol.SymbolTypes.Var_Real
                Expect(Tokens.RPAREN)
            ElseIf Accept(Tokens.SYM_READLN) Then
                f = mCurrentToken.TokenName
                Expect(Tokens.LPAREN)
                Dim symbollist As New List(Of Symbol)
                ' readln expects no arguments, so "readln()" is the valid form. Any argument
                ' inside the parentheses is reported as PARAMETERS_TOOMANY.
                ASTlist = ParseParams(symbollist)

                ReturnType = Symbol.SymbolTypes.Var_String
                Expect(Tokens.RPAREN)
            ElseIf Accept(SYM_WRITELN) Then
                f = mCurrentToken.TokenName

                ' From here on the arguments are parsed only when "(" is present.
                If Expect(LPAREN) Then
                    Dim newparams As New List(Of Symbol)
                    newparams.Add(New Symbol("msg", Symbol.SymbolTypes.Var_String, Nothing, Nothing, False))
                    ASTlist = ParseParams(newparams)

                    ReturnType = Symbol.SymbolTypes.Undefined

                End If

                Expect(RPAREN)

            ElseIf Accept(SYM_WRITE) Then
                f = mCurrentToken.TokenName
                If Expect(LPAREN) Then
                    Dim newparams As New List(Of Symbol)
                    newparams.Add(New Symbol("msg", Symbol.SymbolTypes.Var_String, Nothing, Nothing, False))
                    ASTlist = ParseParams(newparams)

                    ReturnType = Symbol.SymbolTypes.Undefined

                    Expect(RPAREN)
                End If

            ElseIf Accept(SYM_ROUND) Then
                f = mCurrentToken.TokenName
                If Expect(LPAREN) Then
                    Dim newparams As New List(Of Symbol)
                    newparams.Add(New Symbol("valuereal", Symbol.SymbolTypes.Var_Real, Nothing, Nothing, False))
                    ASTlist = ParseParams(newparams)

                    ReturnType = Symbol.SymbolTypes.Var_Integer

                    Expect(RPAREN)
                End If

            ElseIf Accept(SYM_ADDCHAR) Then
                f = mCurrentToken.TokenName
                If Expect(LPAREN) Then
                    Dim newparams As New List(Of Symbol)
                    newparams.Add(New Symbol("valuechar", Symbol.SymbolTypes.Var_String, Nothing, Nothing, False))
                    newparams.Add(New Symbol("valuestring", Symbol.SymbolTypes.Var_String, Nothing, Nothing, False))
                    newparams.Add(New Symbol("valuelen", Symbol.SymbolTypes.Var_Integer, Nothing, Nothing, False))
                    ASTlist = ParseParams(newparams)

                    ReturnType = Symbol.SymbolTypes.Var_String

                    Expect(RPAREN)
                End If
            ElseIf Accept(SYM_SLEEP) Then
                f = mCurrentToken.TokenName
                If Expect(LPAREN) Then
                    Dim newparams As New List(Of Symbol)
                    newparams.Add(New Symbol("wait", Symbol.SymbolTypes.Var_Integer, Nothing, Nothing, False))
                    ASTlist = ParseParams(newparams)

                    ReturnType = Symbol.SymbolTypes.Undefined

                    Expect(RPAREN)
                End If

            ElseIf Accept(SYM_GETOBJECT) Then
                f = mCurrentToken.TokenName
                If Expect(LPAREN) Then
                    Dim newparams As New List(Of Symbol)
                    newparams.Add(New Symbol("instanceidentifier", Symbol.SymbolTypes.Var_String, Nothing, Nothing, False))
                    ASTlist = ParseParams(newparams)

                    ReturnType = Symbol.SymbolTypes.Var_Object

                    Expect(RPAREN)
                End If

            ElseIf Accept(SYM_GETINSTANCE) Then
                f = mCurrentToken.TokenName
                If Expect(LPAREN) Then
                    Dim newparams As New List(Of Symbol)
                    newparams.Add(New Symbol("instanceidentifier", Symbol.SymbolTypes.Var_String, Nothing, Nothing, False))
                    ASTlist = ParseParams(newparams)

                    ReturnType = Symbol.SymbolTypes.Var_Object

                    Expect(RPAREN)
                End If

            ElseIf Accept(SYM_CREATEINSTANCE) Then
                f = mCurrentToken.TokenName
                If Expect(LPAREN) Then
                    Dim newparams As New List(Of Symbol)
                    newparams.Add(New Symbol("classname", Symbol.SymbolTypes.Var_String, Nothing, Nothing, False))
                    ' The last two arguments are optional, so "createinstance('X')",
                    ' "createinstance('X', 'a')" and "createinstance('X', 'a', 'b')" are all
                    ' accepted.
                    newparams.Add(New Symbol("p1", Symbol.SymbolTypes.Var_String, Nothing, Nothing, True))
                    newparams.Add(New Symbol("p2", Symbol.SymbolTypes.Var_String, Nothing, Nothing, True))
                    ASTlist = ParseParams(newparams)

                    ReturnType = Symbol.SymbolTypes.Var_Object

                    Expect(RPAREN)
                End If
            ElseIf Accept(SYM_GETOBJECTVALUE) Then
                f = mCurrentToken.TokenName
                If Expect(LPAREN) Then
                    Dim newparams As New List(Of Symbol)
                    newparams.Add(New Symbol("instanceidentifier", Symbol.SymbolTypes.Var_String, Nothing, Nothing, False))
                    ASTlist = ParseParams(newparams)

                    ReturnType = Symbol.SymbolTypes.Var_String

                    Expect(RPAREN)
                End If

            ElseIf Accept(SYM_GETINSTANCEVALUE) Then
                f = mCurrentToken.TokenName
                If Expect(LPAREN) Then
                    Dim newparams As New List(Of Symbol)
                    newparams.Add(New Symbol("instanceidentifier", Symbol.SymbolTypes.Var_String, Nothing, Nothing, False))
                    ASTlist = ParseParams(newparams)

                    ReturnType = Symbol.SymbolTypes.Var_String

                    Expect(RPAREN)
                End If


            Else
                ' Returning Nothing before any token is consumed lets ParseStatement and
                ' ParseFactor go on to their other alternatives.
                Return Nothing  'wenn kein builtin dann nicht command erzeugen
            End If

            ' The list can still be Nothing when "(" was missing for the built-ins that require
            ' it. The node always receives a list, possibly empty.
            If ASTlist Is Nothing Then ASTlist = New List(Of ASTNode)

            Return New ASTNodeBuiltInFunctionCall(mCurrentToken.TokenPosition, mScope.ScopeString, f, ASTlist, ReturnType)
        End Function

        ''' <summary>
        ''' Reads one expression per expected parameter and returns them in order. A missing
        ''' mandatory argument and any surplus before ")" are both reported. The closing ")" itself
        ''' is left for the caller to consume.
        ''' </summary>
        Protected Function ParseParams(ByVal expected_symbols As List(Of Symbol)) As List(Of ASTNode)
            Dim ParCount As Integer = 0
            Dim returnstack As New List(Of ASTNode)
            Dim breaked As Boolean = False

            For Each e As Symbol In expected_symbols
                If ParCount > 0 Then
                    ' An optional parameter ends the list quietly when no comma follows. For
                    ' createinstance('X'), the lookahead after 'X' is ")", so p1 and p2 are
                    ' skipped with no error.
                    If mNextToken.TokenName <> Tokens.COMMA AndAlso e.SymbolIsOptional = True Then
                        Exit For
                    Else
                        ' For a mandatory parameter a comma is required. With message('a') this
                        ' records EXPECTED_TOKEN, and then PARAMETERS_MISSING when ")" is seen.
                        Expect(Tokens.COMMA)
                    End If
                End If

                ' The check runs before each parameter, including the first, so an empty "()"
                ' given to a built-in that expects arguments reports PARAMETERS_MISSING.
                If mNextToken.TokenName = Tokens.RPAREN Then
                    AddError(New ParserException(ParserException.ParserExceptionTypes.PARAMETERS_MISSING, Nothing, mCurrentToken.TokenPosition))
                    breaked = True
                    Exit For
                End If

                returnstack.Add(ParseExpression())

                ParCount += 1
            Next

            'Zuviel Übergabeparameter
            If Not breaked Then
                ' Once the expected parameters are all read, any token before ")" is surplus, and
                ' the error points at the first such token. In writeln('a', 'b') the surplus
                ' starts at the comma, so the comma and 'b' are skipped, the count is 2, and one
                ' error is recorded there.
                Dim errorPos As Integer = If(mNextToken Is Nothing, Me.mProgram.ProgramCode.Length, mNextToken.TokenPosition)
                Dim cnt As Integer = 0

                ' Surplus tokens are discarded without being parsed, up to the first ")" or the
                ' end of input.
                Do Until mNextToken Is Nothing OrElse mNextToken.TokenName = Tokens.RPAREN
                    cnt += 1
                    Me.GetNextToken()
                Loop

                If cnt > 0 Then
                    AddError(New ParserException(ParserException.ParserExceptionTypes.PARAMETERS_TOOMANY, Nothing, errorPos), True)
                End If
            End If


            Return returnstack
        End Function

    End Class
End Namespace
