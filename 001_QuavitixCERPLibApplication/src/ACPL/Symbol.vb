' Describes one named symbol of a program, such as a variable, constant, parameter, return value,
' procedure or function. It holds the symbol's declared type, its value type and, for callables, a
' signature listing parameter symbols and the return symbol. The constructor sets the value type
' only for value-like usages.
Namespace ACPL
Public Class Symbol

	Public Class SymbolSignatureDescriptor
		Public Property Parameters As New List(Of Symbol)	' Indizes pro Zeile => Symbol
		Public Property ReturnValue As Symbol				    ' Funktionsergebnis

		''' <summary>
		''' For parameters a:Var_Integer and b:Var_String with an Integer return value, this yields
		''' "a:Var_Integer,b:Var_String // RETURNS Integer".
		''' </summary>
		Public Function ToString() As String
			Dim str As String = ""
			For Each p As Symbol In Parameters
				If str.Length > 0 Then str &= ","
				str &= p.SymbolName & ":" & p.SymbolType.ToString
			Next

			If ReturnValue IsNot Nothing Then
				str &= " // RETURNS " & ReturnValue.SymbolValueType.ToString
			End If

			Return str
		End Function
	End Class


	Public Enum SymbolTypes
		Undefined = 0

		' Variablen
		Var_String = 1
		Var_Integer = 2
		Var_Real = 3
		Var_Boolean = 4
		Var_Object = 5

		' Funktionen und Prozeduren
		[Procedure] = 6
		[Function] = 7
	End Enum

	Public Enum UsageTypes
		' Variablen und Konstanten
		Variable = 1
		[Const] = 2
		Parameter = 3

		' Symbole
		[Procedure] = 4
		[Function] = 5
		RetValue = 6
	End Enum


	Public Property SymbolName As String
	Public Property SymbolSignature As SymbolSignatureDescriptor				' nur für Funk/Proz
	Public Property SymbolType As SymbolTypes
	Public Property SymbolValueType As ValueTypes.Kind						' Werttyp des Symbols
	Public Property SymbolConstantValue As MemoryValue						' Konstantenwert
	Public Property Usage As UsageTypes
	Public Property SymbolIsOptional As Boolean = False



	''' <summary>
	''' Usage defaults to Nothing, which is 0 and matches no UsageTypes member, so such a symbol
	''' keeps value type Undefined. Procedure and Function usages keep Undefined as well.
	''' </summary>
	Public Sub New(name As String, type As SymbolTypes, Optional signature As SymbolSignatureDescriptor = Nothing, Optional usage As UsageTypes = Nothing, Optional isOptional As Boolean = False)
		SymbolName = name
		SymbolType = type
		SymbolSignature = signature
		Me.Usage = usage
		SymbolIsOptional = isOptional

		If Me.Usage = UsageTypes.Variable _
		   Or Me.Usage = UsageTypes.Parameter _
		   Or Me.Usage = UsageTypes.RetValue _
		   Or Me.Usage = UsageTypes.[Const] Then
			' SymbolTypes and ValueTypes.Kind use different numbers, so they are mapped here rather
			' than cast. Undefined, Procedure and Function stay Undefined.
			Select Case SymbolType
				Case SymbolTypes.Var_Integer
					SymbolValueType = ValueTypes.Kind.[Integer]
				Case SymbolTypes.Var_Real
					SymbolValueType = ValueTypes.Kind.Real
				Case SymbolTypes.Var_Boolean
					SymbolValueType = ValueTypes.Kind.[Boolean]
				Case SymbolTypes.Var_String
					SymbolValueType = ValueTypes.Kind.[String]
				Case SymbolTypes.Var_Object
					SymbolValueType = ValueTypes.Kind.[Object]
			End Select
		End If
	End Sub

End Class
End Namespace
