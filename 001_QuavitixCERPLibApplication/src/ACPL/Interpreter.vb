' Executes a parsed ACPL program by walking its syntax tree recursively. Run resets all state and
' hands the root to VisitNode, which dispatches on node type, evaluates expressions into
' MemoryValue results and carries out statements, assignments and calls. Variable values live in
' mMemory, keyed by a ScopeLevel built from the current scope string and nest level, while
' declared types and constants come from the symbol table passed to Run; both must use the same
' scope names, such as "#global". Procedure and function calls switch mCurrentScopeString and
' mNestLevel and restore them on return, and built-in statements go to BuiltInFunctionCall. Object
' dereferences and built-ins reach outside through IACPLObject and the program's Environment, and
' the first RuntimeException ends execution and is recorded as an error.
Imports Quavitix.CERP.LibSystem

Namespace ACPL
Public Class Interpreter
    ''' <summary>
    ''' Program whose Environment serves object lookup, input and output, and whose Errors list
    ''' receives the error that stopped a run.
    ''' </summary>
    Private mProgram As Program
    Private mAST As ASTNode
    ''' <summary>
    ''' Runtime variable storage, with one name-to-value list per ScopeLevel (scope string plus nest
    ''' level). Lists are created on the first write or read and are not removed when a call
    ''' returns, so a later call that reaches the same scope and depth starts with the values left
    ''' behind.
    ''' </summary>
    Private mMemory As SortedList(Of ScopeLevel, SortedList(Of String, MemoryValue))
    Private mMemoryStack As Stack(Of Object)
    ''' <summary>
    ''' Call depth: 1 for global code, raised by one for each active procedure or function call.
    ''' Together with mCurrentScopeString it selects the memory list in use.
    ''' </summary>
    Private mNestLevel As Integer = 0
    Private mErrors As List(Of ACPLException)
    ''' <summary>
    ''' Symbol table from the earlier pass, indexed first by scope string and then by identifier; it
    ''' supplies declared types, parameter lists and constant values.
    ''' </summary>
    Private mSymbols As SortedList(Of String, SortedList(Of String, Symbol))
    Private mTraceOn As Boolean = False
    ''' <summary>
    ''' Raised at the start of every VisitNode while TraceOn is set, before that node is evaluated,
    ''' so handlers see the state left by the previous node.
    ''' </summary>
    Public Event Trace(i As Interpreter)

    ''' <summary>
    ''' If True the default output functions Write, writeln redirect
    ''' their output to the direct windows in the IDE
    ''' so that it is not displayed after program execution
    ''' </summary>
    Public Property RedirectIDEOutputToDirectWindows As Boolean = False

#Region "Properties"


    ''' <summary>
    ''' Exposes the live storage; after Run it still holds the locals of calls that have already
    ''' returned.
    ''' </summary>
    Public ReadOnly Property Memory As SortedList(Of ScopeLevel, SortedList(Of String, MemoryValue))
        Get
            Return mMemory
        End Get
    End Property

    Public ReadOnly Property Symbols As SortedList(Of String, SortedList(Of String, Symbol))
        Get
            Return mSymbols

        End Get
    End Property

    ''' <summary>
    ''' Replaced on each Run; it holds at most the one RuntimeException that stopped execution.
    ''' </summary>
    Public ReadOnly Property Errors As List(Of ACPLException)
        Get
            Return mErrors
        End Get
    End Property

    Public Property TraceOn As Boolean
        Get
            Return mTraceOn
        End Get
        Set(value As Boolean)
            mTraceOn = value
        End Set
    End Property

    ''' <summary>
    ''' True, if execution was successfull
    ''' </summary>
    Public ReadOnly Property IsSuccess As Boolean
        Get
            ' Before any Run, mAST is Nothing, so AndAlso returns False without reading mErrors,
            ' which is still Nothing at that point.
            If (mAST IsNot Nothing AndAlso mErrors.Count = 0) Then
                Return True
            Else
                Return False
            End If

        End Get
    End Property
#End Region

    ''' <summary>
    ''' Scope string of the code being executed: "#global" at top level, or the callee name joined
    ''' to its declaring scope with a dot while inside a call.
    ''' </summary>
    Private mCurrentScopeString As String
    ''' <summary>
    ''' Reinitialises every piece of state before walking the tree, so one Interpreter can run
    ''' several programs in turn. Global storage is created at nest level 1 under "#global". Only
    ''' RuntimeException is caught: the first one stops execution, and only then are the collected
    ''' errors copied into the program's Errors list; any other exception type propagates to the
    ''' caller.
    ''' </summary>
    Public Sub Run(p As Program, ast As ASTNode, symbols As SortedList(Of String, SortedList(Of String, Symbol)))
        mProgram = p
        mAST = ast
        mNestLevel = 1
        mCurrentScopeString = "#global"
        mErrors = New List(Of ACPLException)()
        mSymbols = symbols
        mMemory = New SortedList(Of ScopeLevel, SortedList(Of String, MemoryValue))()
        mMemory.Add(New ScopeLevel(mCurrentScopeString, mNestLevel), New SortedList(Of String, MemoryValue)())
        mMemoryStack = New Stack(Of Object)()

        Try
            VisitNode(mAST)
        Catch e As RuntimeException
            mErrors.Add(e)
            mProgram.Errors.AddRange(mErrors)
        End Try
    End Sub

    ''' <summary>
    ''' Central dispatcher, called recursively for every node. Expressions return a MemoryValue and
    ''' statements return Nothing. The If/ElseIf chain handles program, assignment, block,
    ''' operators, dereference, calls and IF. Loops, literals and identifiers are tested afterwards
    ''' in separate If blocks, and a node that reaches the end without returning yields Nothing.
    ''' </summary>
    Protected Function VisitNode(node As ASTNode) As MemoryValue
        If (mTraceOn) Then
            RaiseEvent Trace(Me)
        End If
        If (TypeOf node Is ASTNodeProgram) Then
            'Anweisungsteil ausführen / evaluieren
            For Each n In CType(node, ASTNodeProgram).Children
                ' Procedure and function declarations are skipped; their bodies run only when a
                ' call node reaches them. The test compares exact runtime types with GetType
                ' rather than using TypeOf.
                If Not ((n.[GetType]() Is GetType(ASTNodeProcedureDecl)) Or (n.[GetType]() Is GetType(ASTNodeFunctionDecl))) Then
                    VisitNode(n)
                Else

                End If
            Next


            Return Nothing

        ElseIf (TypeOf node Is ASTNodeAssignment) Then
            Dim a As ASTNodeAssignment = CType(node, ASTNodeAssignment)
            ' The target must be declared in the symbol table of the current scope, and the
            ' right-hand side is evaluated only after that check passes.
            Dim id As String = a.Identifier

            'Check if symbol exists
            If Not mSymbols(mCurrentScopeString).ContainsKey(id) Then
                Throw New RuntimeException("Bezeichner '" & id & "' nicht definiert", node.Position)
            End If

            'Check if type of assignment is compatible with variable's type
            Dim symbol As Symbol = mSymbols(mCurrentScopeString)(id)
            Dim mv As MemoryValue = VisitNode(a.Value)
            ' On an exact type match the value is stored as is. The storage list and the slot are
            ' created on demand at the current scope and nest level, so the first assignment also
            ' creates the runtime variable.
            If (mv.ValueType = symbol.SymbolValueType) Then
                'Bereich ergänzen, wenn nicht vorhanden

                If Not mMemory.ContainsKey(New ScopeLevel(mCurrentScopeString, mNestLevel)) Then
                    mMemory.Add(New ScopeLevel(mCurrentScopeString, mNestLevel), New SortedList(Of String, MemoryValue)())
                End If

                If Not mMemory(New ScopeLevel(mCurrentScopeString, mNestLevel)).ContainsKey(id) Then
                    mMemory(New ScopeLevel(mCurrentScopeString, mNestLevel)).Add(id, Nothing)
                End If

                mMemory(New ScopeLevel(mCurrentScopeString, mNestLevel))(id) = mv
            ElseIf (mv.ValueType = ValueTypes.Integer And symbol.SymbolValueType = ValueTypes.Real) Then
                'Bereich ergänzen, wenn nicht vorhanden

                If Not mMemory.ContainsKey(New ScopeLevel(mCurrentScopeString, mNestLevel)) Then
                    mMemory.Add(New ScopeLevel(mCurrentScopeString, mNestLevel), New SortedList(Of String, MemoryValue)())
                End If

                ' This is the only implicit widening: an INT value assigned to a REAL variable
                ' keeps its underlying value but is stored tagged as Real, so x := 3 for a REAL x
                ' stores Real 3. Every other mismatch, such as REAL into INT, throws below.
                If Not mMemory(New ScopeLevel(mCurrentScopeString, mNestLevel)).ContainsKey(id) Then
                    mMemory(New ScopeLevel(mCurrentScopeString, mNestLevel)).Add(id, Nothing)
                End If

                'Integer to REAL (ExactConvert)
                mMemory(New ScopeLevel(mCurrentScopeString, mNestLevel))(id) = New MemoryValue(ValueTypes.Real, mv.Value)
            Else
                Throw New RuntimeException("Ungültige Umwandlung während der Zuweisung von " & mv.ValueType.ToString & " zu " & id & " (" & symbol.SymbolValueType.ToString & ")", node.Position)
            End If
            Return Nothing
        ElseIf (TypeOf node Is ASTNodeCompound) Then
            Dim n As ASTNodeCompound = CType(node, ASTNodeCompound)
            ' Statements of a block run in child order.
            For Each c In n.Children
                VisitNode(c)
            Next
            Return Nothing
        ElseIf (TypeOf node Is ASTNodeUnOp) Then
            'Unär
            Dim n As ASTNodeUnOp = CType(node, ASTNodeUnOp)
            ' The operand is evaluated first. Unary plus returns it unchanged, and unary minus
            ' multiplies Integer -1 by it, so the result type follows MemoryValue.Multiplicate.
            ' Any other operator matches no case and the node falls through to Nothing.
            Dim expr As MemoryValue = VisitNode(n.Expr)
            Select Case n.Op.TokenName
                Case Lexer.Tokens.PLUS
                    Return expr
                Case Lexer.Tokens.MINUS
                    Dim vMinusOne As MemoryValue = New MemoryValue(ValueTypes.Integer, -1)
                    Return vMinusOne.Multiplicate(expr)
            End Select
        ElseIf (TypeOf node Is ASTNodeBinOp) Then
            Dim n As ASTNodeBinOp = CType(node, ASTNodeBinOp)
            ' The left operand is evaluated before the right, so side effects such as READLN or
            ' function calls happen in source order. The type rules for each operator live in the
            ' MemoryValue methods.
            Dim mvLeft As MemoryValue = VisitNode(n.Left)
            Dim mvRight As MemoryValue = VisitNode(n.Right)
            Dim res As MemoryValue
            Try
                Select Case n.Op.TokenName
                    Case Lexer.Tokens.PLUS
                        res = mvLeft.Add(mvRight)
                    Case Lexer.Tokens.MINUS
                        res = mvLeft.Subtract(mvRight)
                    Case Lexer.Tokens.MUL
                        'Multiplikation
                        res = mvLeft.Multiplicate(mvRight)
                    Case Lexer.Tokens.DIVREAL
                        'Dezimal-Division
                        res = mvLeft.DivReal(mvRight)
                    Case Lexer.Tokens.EQUAL
                        res = mvLeft.CondEquals(mvRight)
                    Case Lexer.Tokens.LESS
                        res = mvLeft.CondLess(mvRight)
                    Case Lexer.Tokens.GREATER
                        res = mvLeft.CondGreater(mvRight)
                    Case Lexer.Tokens.LESSEQUAL
                        res = mvLeft.CondLessOrEqual(mvRight)
                    Case Lexer.Tokens.NOTEQUAL
                        res = mvLeft.CondNotEqual(mvRight)
                    Case Lexer.Tokens.GREATEREQUAL
                        res = mvLeft.CondGreaterOrEqual(mvRight)
                    Case Else
                        Throw New RuntimeException("Ungültiger Operator'" & n.Op.TokenName.ToString & "'", node.Position)
                End Select
                Return res

            Catch e As RuntimeException
                ' Errors raised by the operand methods get this node's position in Data before
                ' being rethrown, so the report points at the operator expression.
                e.Data("position") = node.Position
                Throw e
            End Try
        ElseIf (TypeOf node Is ASTNodeDerefCall) Then
            'Dereferenzierung
            Dim dnode As ASTNodeDerefCall = CType(node, ASTNodeDerefCall)

            ' Only chains that start from a named base object are executed. dnode keeps the first
            ' node of the chain for error positions, while n walks along NextCall.
            Dim n As ASTNodeDerefCall = CType(node, ASTNodeDerefCall)
            If (n.DerefType <> ASTNodeDerefCall.DerefTypes.BaseObject) Then
                Throw New RuntimeException("Es wurde kein Basisobjekt für die Dereferenzierung gefunden", node.Position)
            End If
            Dim obj As ASTNodeIdentifier = n.VarObj
            Dim baseObjectName As String = obj.Identifier
            Dim baseObjectScope As String = obj.Scope


            'Don't check for the existance of the base object node
            '--> "Objekte" don't have to be explicitly declared in ACPL but can have their origin in the enviroment (executing component instance)

            'Get base object node in current scope level
            If Not mMemory.ContainsKey(New ScopeLevel(baseObjectScope, mNestLevel)) Then
                mMemory.Add(New ScopeLevel(baseObjectScope, mNestLevel), New SortedList(Of String, MemoryValue)())
            End If

            If Not mMemory(New ScopeLevel(baseObjectScope, mNestLevel)).ContainsKey(baseObjectName) Then
                mMemory(New ScopeLevel(baseObjectScope, mNestLevel)).Add(baseObjectName, New MemoryValue(ValueTypes.Object, Nothing))
            End If

            ' The base object is read from the identifier's own scope at the current nest level.
            ' An unknown name gets an Object slot holding Nothing, so referencing it fails later
            ' in DerefExternal with the not-set message rather than here.
            Dim lastValue As MemoryValue = mMemory(New ScopeLevel(baseObjectScope, mNestLevel))(baseObjectName)

            ' Each link of the chain is applied to the result of the previous one: for a.b().c(),
            ' b runs on a and c runs on what b returned. Every intermediate result must be of type
            ' Object, and a chain with no NextCall returns the base value itself.
            While (n.NextCall IsNot Nothing)

                n = n.NextCall
                Dim fc As ASTNodeDerefFunctionCall = n.FunctionCall

                'Check if the referenced ASTNode is a variable
                If lastValue.ValueType = ValueTypes.Object Then
                    lastValue = DerefExternal(dnode, lastValue, fc)
                Else
                    'Is no valid type for deferencing ("object variable")
                    Throw New RuntimeException("Ungültige Umwandlung während der Dereferenzierung", node.Position)
                End If
            End While

            Return lastValue
        ElseIf (TypeOf node Is ASTNodeFunctionCall) Then
            Dim fname As String = CType(node, ASTNodeFunctionCall).Identifier
            Dim fscope As String = CType(node, ASTNodeFunctionCall).Scope
            ' The declaration is searched from the tree root on each call, matching both name and
            ' scope. If none is found, no scope change happens and the node falls through to the
            ' end of VisitNode.
            Dim fdecl As ASTNodeFunctionDecl = FindFunction(mAST, fscope, fname)
            If fdecl IsNot Nothing Then
                Dim beforeFunctionScopeString = mCurrentScopeString
                ' The nest level is raised before parameters are bound, so parameter slots are
                ' created in the callee's storage, and each recursion depth gets its own list.
                mNestLevel += 1

                ' Callee scope string: function sq declared in "#global" gives "sq.#global". It
                ' must match the key the symbol table uses for the function's locals.
                mCurrentScopeString = fname & "." & fscope
                Dim p As Integer = 0

                ' Arguments are matched to declared parameters by position. Each argument's type
                ' must equal the parameter type exactly, with no INT-to-REAL widening as in
                ' assignment.
                For Each sp As Symbol In mSymbols(fscope)(fname).SymbolSignature.Parameters
                    Dim vnode As ASTNode = CType(node, ASTNodeFunctionCall).Parameters(p)

                    'Add variable for paramter to function scope (initialized by call) at current nest level
                    If Not mMemory.ContainsKey(New ScopeLevel(mCurrentScopeString, mNestLevel)) Then
                        mMemory.Add(New ScopeLevel(mCurrentScopeString, mNestLevel), New SortedList(Of String, MemoryValue)())
                    End If

                    If Not mMemory(New ScopeLevel(mCurrentScopeString, mNestLevel)).ContainsKey(sp.SymbolName) Then
                        mMemory(New ScopeLevel(mCurrentScopeString, mNestLevel)).Add(sp.SymbolName, Nothing)
                    End If

                    ' The argument is evaluated in the caller's scope and nest level, as for procedures.
                    mCurrentScopeString = beforeFunctionScopeString : mNestLevel -= 1
                    Dim vvalue As MemoryValue = VisitNode(vnode)
                    mCurrentScopeString = fname & "." & fscope : mNestLevel += 1

                    If vvalue.ValueType <> sp.SymbolValueType Then
                        Throw New RuntimeException("Ungültige Umwandlung für Parameter " & sp.SymbolName, node.Position)
                    End If

                    mMemory(New ScopeLevel(mCurrentScopeString, mNestLevel))(sp.SymbolName) = vvalue

                    p += 1
                Next

                'Visit children in function scope
                For Each n In fdecl.Children
                    ' The body runs in the callee's scope and, as at program level, skips nested
                    ' declarations.
                    If Not ((n.[GetType]() Is GetType(ASTNodeProcedureDecl)) Or (n.[GetType]() Is GetType(ASTNodeFunctionDecl))) Then
                        VisitNode(n)
                    End If
                Next

                'Return value for function
                Dim returnValue As MemoryValue
                ' The result follows the Pascal convention: the function returns whatever its body
                ' assigned to a variable with the function's own name, so sq := x * x stores under
                ' "sq" in "sq.#global" and is returned here. If the body never assigns it, a value
                ' of the declared return type holding Nothing is returned.
                If mMemory.ContainsKey(New ScopeLevel(mCurrentScopeString, mNestLevel)) AndAlso mMemory(New ScopeLevel(mCurrentScopeString, mNestLevel)).ContainsKey(fname) Then
                    returnValue = mMemory(New ScopeLevel(mCurrentScopeString, mNestLevel))(fname)
                Else
                    Dim fvalue As Symbol = mSymbols(fscope)(fname).SymbolSignature.ReturnValue
                    returnValue = New MemoryValue(fvalue.SymbolValueType, Nothing)
                End If

                ' The caller's scope and depth are restored before returning. An exception thrown
                ' in the body skips this restore, but it also ends the whole run in Run.
                mCurrentScopeString = beforeFunctionScopeString
                mNestLevel -= 1
                Return returnValue
            End If
        ElseIf (TypeOf node Is ASTNodeProcedureCall) Then
            Dim pname As String = CType(node, ASTNodeProcedureCall).Identifier
            Dim pscope As String = CType(node, ASTNodeProcedureCall).Scope
            Dim pdecl As ASTNodeProcedureDecl = FindProcedure(mAST, pscope, pname)
            If pdecl IsNot Nothing Then
                ' Procedures bind parameters like functions, but they switch into the callee scope
                ' only around each slot creation and store, so every argument is evaluated in the
                ' caller's scope and depth. The body then runs one level deeper, and the caller's
                ' state is restored afterwards. A procedure call yields Nothing.
                Dim beforeProcedureScopeString = mCurrentScopeString
                Dim p As Integer = 0

                For Each sp In mSymbols(pscope)(pname).SymbolSignature.Parameters
                    Dim vnode As ASTNode = CType(node, ASTNodeProcedureCall).Parameters(p)
                    mCurrentScopeString = pname & "." & pscope
                    mNestLevel += 1

                    'Add variable for paramter to function scope (initialized by call) at current nest level
                    If Not mMemory.ContainsKey(New ScopeLevel(mCurrentScopeString, mNestLevel)) Then
                        mMemory.Add(New ScopeLevel(mCurrentScopeString, mNestLevel), New SortedList(Of String, MemoryValue)())
                    End If

                    If Not mMemory(New ScopeLevel(mCurrentScopeString, mNestLevel)).ContainsKey(sp.SymbolName) Then
                        mMemory(New ScopeLevel(mCurrentScopeString, mNestLevel)).Add(sp.SymbolName, Nothing)
                    End If

                    mCurrentScopeString = beforeProcedureScopeString
                    mNestLevel -= 1

                    Dim vvalue As MemoryValue = VisitNode(vnode)

                    If vvalue.ValueType <> sp.SymbolValueType Then
                        Throw New RuntimeException("Ungültige Umwandlung für Parameter " & sp.SymbolName, node.Position)
                    End If

                    mCurrentScopeString = pname & "." & pscope
                    mNestLevel += 1
                    mMemory(New ScopeLevel(mCurrentScopeString, mNestLevel))(sp.SymbolName) = vvalue

                    mCurrentScopeString = beforeProcedureScopeString
                    mNestLevel -= 1

                    p += 1
                Next
                mCurrentScopeString = pname & "." & pscope
                mNestLevel += 1


                'Visit children in procedure scope
                For Each n In pdecl.Children
                    If Not ((n.[GetType]() Is GetType(ASTNodeProcedureDecl)) Or (n.[GetType]() Is GetType(ASTNodeFunctionDecl))) Then
                        VisitNode(n)
                    End If
                Next

                mCurrentScopeString = beforeProcedureScopeString
                mNestLevel -= 1
                'Return value for procedure
                Return Nothing
            End If
        ElseIf (TypeOf node Is ASTNodeBuiltInFunctionCall) Then
            ' Built-in statements are handled by the separate dispatcher below.
            Return BuiltInFunctionCall(CType(node, ASTNodeBuiltInFunctionCall))

        ElseIf (TypeOf node Is ASTNodeIf) Then
            Dim n As ASTNodeIf = CType(node, ASTNodeIf)
            Dim cond As MemoryValue = VisitNode(n.Condition)
            ' The statement runs only when the condition, converted with Conv.ToBool, is True.
            If Conv.ToBool(cond.Value, False) Then
                VisitNode(n.Statement)
            End If
        End If

        If (TypeOf node Is ASTNodeWhile) Then
            Dim n As ASTNodeWhile = CType(node, ASTNodeWhile)
            ' The condition is re-evaluated before each pass, so a body that leaves it True keeps
            ' looping.
            While Conv.ToBool(VisitNode(n.Condition).Value, False)
                VisitNode(n.Statement)
            End While
        End If

        If (TypeOf node Is ASTNodeRepeat) Then
            Dim n As ASTNodeRepeat = CType(node, ASTNodeRepeat)
            ' The body runs at least once and repeats until the condition becomes True, the
            ' inverse of WHILE.
            Do
                VisitNode(n.Statement)
            Loop Until (Conv.ToBool(VisitNode(n.Condition).Value, False))
        End If

        If (TypeOf node Is ASTNodeFor) Then
            Dim n As ASTNodeFor = CType(node, ASTNodeFor)
            ' The start assignment runs first through the normal assignment path, which checks
            ' declaration and type. The end expression is evaluated once, before the first pass,
            ' and is not re-read.
            VisitNode(n.Assignment)
            Dim mvTo As MemoryValue = VisitNode(n.ToExpr)
            Dim mvFrom As MemoryValue = Nothing
            If (mvTo.ValueType <> ValueTypes.Integer) Then
                Throw New RuntimeException("Die Schleifenvariable muss vom Typ INT sein", node.Position)
            End If
            ' The loop variable must already hold a value in the current scope and nest level,
            ' which the assignment above provides for declared variables.
            If Not mMemory(New ScopeLevel(mCurrentScopeString, mNestLevel)).ContainsKey(n.Assignment.Identifier) Then
                Throw New RuntimeException("Bezeichner '" & n.Assignment.Identifier & "' nicht definiert", node.Position)
            End If

            'Startwert prüfen
            mvFrom = mMemory(New ScopeLevel(mCurrentScopeString, mNestLevel))(n.Assignment.Identifier)

            If (mvFrom.ValueType <> ValueTypes.Integer) Then
                Throw New RuntimeException("Der Schleifenendwert muss vom Typ INT sein", node.Position)
            End If
            Dim iFrom As Integer = Conv.ToInteger(mvFrom.Value, 0)
            Dim iTo As Integer = Conv.ToInteger(mvTo.Value, 0)

            ' Counts up by one and includes both ends, so 1 to 3 runs the body with 1, 2 and 3; if
            ' the start exceeds the end, the body never runs. The variable is overwritten from the
            ' loop counter on each pass, so changes the body makes to it do not alter the
            ' iteration count.
            For i As Integer = iFrom To iTo
                mMemory(New ScopeLevel(mCurrentScopeString, mNestLevel))(n.Assignment.Identifier) = New MemoryValue(ValueTypes.Integer, i)
                VisitNode(n.Statement)
            Next
        End If

        If (TypeOf node Is ASTNodeValue) Then
            ' A literal becomes a fresh MemoryValue with the node's type and value.
            Return New MemoryValue(CType(node, ASTNodeValue).ValueType, CType(node, ASTNodeValue).Value)
        Else
            If (TypeOf node Is ASTNodeIdentifier) Then
                Dim id As String = CType(node, ASTNodeIdentifier).Identifier
                Dim scope As String = CType(node, ASTNodeIdentifier).Scope
                ' The symbol is looked up under the identifier's own scope, but a variable's value
                ' is read from the current scope string and nest level.
                Dim s As Symbol = mSymbols(scope)(id)
                ' A constant returns its declared value straight from the symbol table without
                ' touching memory.
                If s.Usage = Symbol.UsageTypes.Const Then
                    Return New MemoryValue(s.SymbolValueType, s.SymbolConstantValue.Value)
                Else

                    If Not mMemory.ContainsKey(New ScopeLevel(mCurrentScopeString, mNestLevel)) Then
                        mMemory.Add(New ScopeLevel(mCurrentScopeString, mNestLevel), New SortedList(Of String, MemoryValue)())
                    End If
                    ' A variable with no memory slot yet gets one of its declared type holding
                    ' Nothing, and the check below raises the not-initialised error when that
                    ' value is Nothing.
                    If Not mMemory(New ScopeLevel(mCurrentScopeString, mNestLevel)).ContainsKey(id) Then
                        mMemory(New ScopeLevel(mCurrentScopeString, mNestLevel)).Add(id, New MemoryValue(s.SymbolValueType, Nothing))
                        If mMemory(New ScopeLevel(mCurrentScopeString, mNestLevel))(id).Value Is Nothing Then
                            Throw New RuntimeException("Bezeichner '" & id & "' ist nicht initialisiert und ist nicht als einfacher Typ definiert", node.Position)
                        End If
                    End If
                    Return mMemory(New ScopeLevel(mCurrentScopeString, mNestLevel))(id)
                End If

            Else

            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Calls one method on an object value. The argument expressions are evaluated left to right in
    ''' the current scope, then the object's ExecuteMethod receives the method identifier and the
    ''' evaluated list. A Nothing object raises the not-set error, and a RuntimeException from the
    ''' method gets the chain's position attached. The value is cast to IACPLObject, so a stored
    ''' object of another type makes the cast throw.
    ''' </summary>
    Protected Function DerefExternal(bnode As ASTNodeDerefCall, obj As MemoryValue, node As ASTNodeDerefFunctionCall) As MemoryValue
        If obj.Value Is Nothing Then
            Throw New RuntimeException("Der Objektverweis wurde nicht auf eine Objektreferenz gesetzt", bnode.Position)
        End If

        Dim parameters As List(Of MemoryValue) = New List(Of MemoryValue)
        For Each p In node.Parameters
            parameters.Add(VisitNode(p))
        Next
        Try
            Return CType(obj.Value, IACPLObject).ExecuteMethod(node.Identifier, parameters)
        Catch e As RuntimeException
            e.Data("position") = bnode.Position
            Throw e
        End Try
    End Function

    ''' <summary>
    ''' Depth-first search for a procedure declaration with the given name and scope. Only
    ''' ASTNodeCompound children are descended into, the first match in child order is returned, and
    ''' Nothing means not found.
    ''' </summary>
    Protected Function FindProcedure(node As ASTNode, scope As String, identifier As String) As ASTNodeProcedureDecl
        If (TypeOf node Is ASTNodeProcedureDecl) AndAlso (CType(node, ASTNodeProcedureDecl).Identifier = identifier) AndAlso (CType(node, ASTNodeProcedureDecl).Scope = scope) Then
            Return CType(node, ASTNodeProcedureDecl)
        ElseIf TypeOf node Is ASTNodeCompound Then
            For Each n In CType(node, ASTNodeCompound).Children
                Dim p = FindProcedure(n, scope, identifier)
                If p IsNot Nothing Then
                    Return p
                End If
            Next
            Return Nothing
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Same search as FindProcedure, but for function declarations.
    ''' </summary>
    Protected Function FindFunction(node As ASTNode, scope As String, identifier As String) As ASTNodeFunctionDecl
        If (TypeOf node Is ASTNodeFunctionDecl) AndAlso (CType(node, ASTNodeFunctionDecl).Identifier = identifier) AndAlso (CType(node, ASTNodeFunctionDecl).Scope = scope) Then
            Return CType(node, ASTNodeFunctionDecl)
        ElseIf TypeOf node Is ASTNodeCompound Then
            For Each n In CType(node, ASTNodeCompound).Children
                Dim f = FindFunction(n, scope, identifier)
                If f IsNot Nothing Then
                    Return f
                End If
            Next
            Return Nothing
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Executes one built-in statement. Each case evaluates all argument expressions in order, so
    ''' their side effects always happen, but it uses only the positions it knows. Extra arguments
    ''' are ignored, and missing ones keep the defaults set at the top of the case.
    ''' </summary>
    Private Function BuiltInFunctionCall(node As ASTNodeBuiltInFunctionCall) As MemoryValue
        Select Case node.Statement
            Case Lexer.Tokens.SYM_MESSAGE
                Dim message As String = ""
                Dim header As String = ""
                ' Arguments are the message text, the title and a MsgBoxStyle value; OkCancel is
                ' used when no style is given. The result is always Integer 0, whichever button is
                ' chosen.
                Dim btnx As Integer = MsgBoxStyle.OkCancel
                Dim p As Integer = 0
                For Each n In node.Parameters
                    Dim mv As MemoryValue = VisitNode(n)
                    Select Case p
                        Case 0
                            message = Conv.ToString(mv.Value, "")
                        Case 1
                            header = Conv.ToString(mv.Value, "")
                        Case 2
                            btnx = Conv.ToInteger(mv.Value, 0)
                    End Select
                    p += 1
                Next
                LibSystem.MessageBox.Show(message, CType(btnx, MsgBoxStyle), header, Nothing)
                Return New MemoryValue(ValueTypes.Integer, 0)
            Case Lexer.Tokens.SYM_CREATEINSTANCE
                Dim objectName As String = ""
                Dim p As Integer = 0
                Dim p1 As Object = Nothing
                Dim p2 As Object = Nothing
                For Each n In node.Parameters
                    Dim mv As MemoryValue = VisitNode(n)
                    Select Case p
                        Case 0
                            ' The object type name is lower-cased. Up to two further arguments are
                            ' passed as construction values, and each is Nothing when absent.
                            objectName = Conv.ToString(mv.Value, "").ToLower
                        Case 1
                            p1 = mv.Value
                        Case 2
                            p2 = mv.Value
                    End Select
                    p += 1
                Next
                Try
                    Return ACPLObject.CreateInstance(objectName, p1, p2)
                Catch e As Exception
                    ' Any failure is reported as a RuntimeException at this node, using the inner
                    ' exception's message when the creation error wraps another.
                    Throw New RuntimeException("Die Erstellung einer Objektinstanz ist fehlgeschlagen: " & If(e.InnerException IsNot Nothing, e.InnerException.Message, e.Message), node.Position)
                End Try

            Case Lexer.Tokens.SYM_GETOBJECT, Lexer.Tokens.SYM_GETINSTANCE
                'Param
                Dim fullObjectName As String = ""
                Dim p As Integer = 0
                For Each n In node.Parameters
                    Dim mv As MemoryValue = VisitNode(n)
                    If p = 0 Then
                        'Function name
                        fullObjectName = Conv.ToString(mv.Value, "").ToLower
                    Else
                        'Parameter
                    End If
                    p += 1
                Next
                ' Unqualified names resolve in the current context, so "Customer" becomes
                ' "currentcontext.customer" after lower-casing.
                If Not fullObjectName.Contains(".") Then
                    fullObjectName = "currentcontext." & fullObjectName
                End If
                ' A Nothing from the environment means no such object is available.
                Dim objInstance As IACPLObject = mProgram.Environment.GetACPLObject(fullObjectName)

                If (objInstance Is Nothing) Then
                    Throw New RuntimeException("Das Objekt des Typs '" + fullObjectName.ToLower + "' ist nicht verfügbar und kann nicht referenziert werden", node.Position)
                End If
                Return New MemoryValue(ValueTypes.Object, objInstance)

            Case Lexer.Tokens.SYM_GETOBJECTVALUE, Lexer.Tokens.SYM_GETINSTANCEVALUE
                'builtin function for getting a property value of an instance of type ACPLValue or similar


                Dim fullObjectName As String = ""
                Dim p As Integer = 0
                For Each n In node.Parameters
                    Dim mv As MemoryValue = VisitNode(n)
                    If p = 0 Then
                        'Function name
                        fullObjectName = Conv.ToString(mv.Value, "").ToLower
                    Else
                        'Parameter
                    End If
                    p += 1
                Next
                If Not fullObjectName.Contains(".") Then
                    fullObjectName = "currentcontext." & fullObjectName
                End If
                Dim objInstance As IACPLObject = mProgram.Environment.GetACPLObject(fullObjectName)
                If objInstance Is Nothing Then
                    Throw New RuntimeException("Die Objektinstanz mit dem Bezeichner '" & fullObjectName.ToLower & "' ist nicht verfügbar und kann nicht referenziert werden", node.Position)
                End If

                ' Only ACPLValue instances carry a readable value, and their value type decides
                ' the conversion to the interpreter's own value types.
                If TryCast(objInstance, ACPLValue) Is Nothing Then
                    Throw New RuntimeException("Die Objektinstanz mit dem Bezeichner '" & fullObjectName & "' ist nicht vom Typ ACPLValue und hat daher keinen Wert, der zurückgegeben werden kann", node.Position)
                End If


                Select Case CType(objInstance, ACPLValue).ValueType
                    Case ACPLValue.ValueTypes.Integer
                        Return New MemoryValue(ValueTypes.Integer, Conv.ToInteger(CType(objInstance, ACPLValue).Value, 0))
                    Case ACPLValue.ValueTypes.Real
                        Return New MemoryValue(ValueTypes.Real, Conv.ToDecimal(CType(objInstance, ACPLValue).Value, Decimal.Zero, 2))
                    Case ACPLValue.ValueTypes.String
                        Return New MemoryValue(ValueTypes.String, Conv.ToString(CType(objInstance, ACPLValue).Value, ""))
                    Case ACPLValue.ValueTypes.Bool
                        Return New MemoryValue(ValueTypes.Boolean, Conv.ToBool(CType(objInstance, ACPLValue).Value, False))
                    Case Else
                        Throw New RuntimeException("Die Objektinstanz mit dem Bezeichner '" & fullObjectName & "' ist vom Typ ACPLValue, verfügt aber nicht über einen gültigen Werttyp und kann daher nicht gelesen werden.", node.Position)
                End Select

            ' Only the first argument is printed, and it must be INT, REAL, STRING or BOOLEAN;
            ' with no argument, an empty line is written. Output goes through the Environment,
            ' which also receives the IDE redirection flag.
            Case Lexer.Tokens.SYM_WRITELN
                Dim message As String = ""
                Dim p As Integer = 0
                For Each n In node.Parameters
                    Dim mv As MemoryValue = VisitNode(n)
                    Select Case p
                        Case 0
                            Select Case mv.ValueType
                                Case ValueTypes.Integer, ValueTypes.Real, ValueTypes.String, ValueTypes.Boolean
                                    message = Conv.ToString(mv.Value, "")
                                Case Else
                                    Throw New RuntimeException("Fehler bei der Typumwandlung", node.Position)

                            End Select
                    End Select
                    p += 1
                Next
                mProgram.Environment.OutputData(message & vbNewLine, Me.RedirectIDEOutputToDirectWindows)
                Return Nothing
            ' The result is the content of input after ReadData returns, typed String, so numeric
            ' use needs a built-in such as STRTOREAL.
            Case Lexer.Tokens.SYM_READLN
                Dim input As String = ""
                mProgram.Environment.ReadData(input)
                Return New MemoryValue(ValueTypes.String, input)
            ' Behaves like WRITELN but without the trailing line break.
            Case Lexer.Tokens.SYM_WRITE
                Dim message As String = ""
                Dim p As Integer = 0
                For Each n In node.Parameters
                    Dim mv As MemoryValue = VisitNode(n)
                    Select Case p
                        Case 0
                            Select Case mv.ValueType
                                Case ValueTypes.Integer, ValueTypes.Real, ValueTypes.String, ValueTypes.Boolean
                                    message = Conv.ToString(mv.Value, "")
                                Case Else
                                    Throw New RuntimeException("Fehler bei der Typumwandlung", node.Position)

                            End Select
                    End Select
                    p += 1
                Next
                mProgram.Environment.OutputData(message, Me.RedirectIDEOutputToDirectWindows)
                Return Nothing

            ' Arguments are the pad character, the base string and the target length. Padding is
            ' added on the left, and only when the first argument is exactly one character, so
            ' ('0', '42', 5) gives '00042'. A target length not greater than the base length
            ' returns the base unchanged.
            Case Lexer.Tokens.SYM_ADDCHAR
                Dim baseString As String = ""
                Dim charToAdd As String = ""
                Dim finalLength As Integer = 0
                Dim p As Integer = 0
                For Each n In node.Parameters
                    Dim mv As MemoryValue = VisitNode(n)
                    Select Case p
                        Case 0
                            charToAdd = Conv.ToString(mv.Value, "")
                        Case 1
                            baseString = Conv.ToString(mv.Value, "")
                        Case 2
                            finalLength = Conv.ToInteger(mv.Value, 0)
                    End Select
                    p += 1
                Next
                Dim result As String = baseString
                If (charToAdd.Length = 1) Then
                    result = baseString.PadLeft(finalLength, charToAdd(0))
                End If
                Return New MemoryValue(ValueTypes.String, result)
            ' Blocks the interpreter's thread for the given number of milliseconds; no further
            ' nodes run until it returns.
            Case Lexer.Tokens.SYM_SLEEP
                Dim ms As Integer = 0
                Dim p As Integer = 0
                For Each n In node.Parameters
                    Dim mv As MemoryValue = VisitNode(n)
                    If p = 0 Then
                        ms = Conv.ToInteger(mv.Value, 0)
                    Else
                        'Parameter
                    End If
                    p += 1
                Next
                System.Threading.Thread.Sleep(ms)
                Return Nothing
            ' The first argument is converted to Integer and then back to a String.
            Case Lexer.Tokens.SYM_INTTOSTR
                Dim num As Integer = 0
                Dim p As Integer = 0
                For Each n In node.Parameters
                    Dim mv As MemoryValue = VisitNode(n)
                    If p = 0 Then
                        num = Conv.ToInteger(mv.Value, 0)
                    Else
                        'Parameter
                    End If
                    p += 1
                Next
                Return New MemoryValue(ValueTypes.String, Conv.ToString(num, ""))
            Case Lexer.Tokens.SYM_STRTOREAL
                Dim numString As String = ""
                Dim p As Integer = 0
                For Each n In node.Parameters
                    Dim mv As MemoryValue = VisitNode(n)
                    If p = 0 Then
                        numString = Conv.ToString(mv.Value, "")
                    Else
                        'Parameter
                    End If
                    p += 1
                Next
                Return New MemoryValue(ValueTypes.Real, Conv.ToDouble(numString, 0))
            Case Lexer.Tokens.SYM_STRTOREALEX
                Dim numString As String = ""
                Dim formatString As String = ""
                Dim p As Integer = 0
                For Each n In node.Parameters
                    Dim mv As MemoryValue = VisitNode(n)
                    Select Case p
                        Case 0
                            numString = Conv.ToString(mv.Value, "")
                        Case 1
                            formatString = Conv.ToString(mv.Value, "")
                        Case Else
                            'Parameter
                    End Select
                    p += 1
                Next

                ' The format name is compared after lower-casing and trimming. For "time", the
                ' string is read as a date, its time of day is formatted as HH:mm:ss, and that
                ' text is turned into a number by UtilDateTime.ParseTimeToDecimal. Any other
                ' format uses the plain conversion below.
                Select Case formatString.ToLower.Trim
                    Case "time"
                        Dim time As Date = Conv.ToDateTime(numString, Date.MinValue)

                        Dim timeDecHour As Decimal = UtilDateTime.ParseTimeToDecimal(Format(time, "HH:mm:ss"))
                        Return New MemoryValue(ValueTypes.Real, Conv.ToDouble(timeDecHour, 0))
                    Case Else

                End Select
                Return New MemoryValue(ValueTypes.Real, Conv.ToDouble(numString, 0))
            Case Lexer.Tokens.SYM_ROUND
                Dim num As Integer = 0
                Dim p As Integer = 0
                For Each n In node.Parameters
                    Dim mv As MemoryValue = VisitNode(n)
                    If p = 0 Then
                        ' Math.Round on a Decimal without a MidpointRounding argument rounds
                        ' halves to the even neighbour, so 2.5 gives 2 and 3.5 gives 4; the result
                        ' is an Integer.
                        num = Conv.ToInteger(Math.Round(Conv.ToDecimal(mv.Value, Decimal.Zero, 2), 0), 0)
                    Else

                    End If
                    p += 1
                Next
                Return New MemoryValue(ValueTypes.Integer, Conv.ToInteger(num, 0))
            Case Else
                ' A token type with no case here raises an internal error at the call's position.
                Throw New RuntimeException("Interner Fehler (Handler für Standardfunktion '" & node.Statement.ToString() & "' nicht gefunden)", node.Position)
        End Select
    End Function

End Class
End Namespace
