Imports Quavitix.CERP.LibSystem
Namespace ACPL
''' <summary>
''' A value in the interpreter's memory: its type and its value, with the arithmetic and the
''' comparisons of the language. Integer with Integer gives Integer, Integer with Real gives Real;
''' "+" joins texts; a comparison gives a Boolean. Other combinations throw a RuntimeException.
''' </summary>
Public Class MemoryValue

	Public Property ValueType As ValueTypes.Kind
	Public Property Value As Object

	Public Sub New(valuetype As ValueTypes.Kind, value As Object)
		Me.ValueType = valuetype
		Me.Value = value
	End Sub

	Private ReadOnly Property IsNumber As Boolean
		Get
			Return ValueType = ValueTypes.Integer OrElse ValueType = ValueTypes.Real
		End Get
	End Property

	''' <summary>
	''' Integer when both are Integer, Real when one is Real; other operands throw.
	''' </summary>
	Private Function Arithmetic(other As MemoryValue, op As String, intop As Func(Of Long, Long, Long), realop As Func(Of Double, Double, Double)) As MemoryValue
		If Not IsNumber OrElse Not other.IsNumber Then Throw New RuntimeException("Ungültige Operation '" & op & "' zwischen " & ValueType.ToString & " und " & other.ValueType.ToString, -1)
		If ValueType = ValueTypes.Integer AndAlso other.ValueType = ValueTypes.Integer Then
			Return New MemoryValue(ValueTypes.Integer, CInt(intop(Conv.ToInteger(Value, 0), Conv.ToInteger(other.Value, 0))))
		End If
		Return New MemoryValue(ValueTypes.Real, realop(Conv.ToDouble(Value, 0), Conv.ToDouble(other.Value, 0)))
	End Function

	Public Function Add(other As MemoryValue) As MemoryValue
		If ValueType = ValueTypes.String OrElse other.ValueType = ValueTypes.String Then
			Return New MemoryValue(ValueTypes.String, Conv.ToString(Value, "") & Conv.ToString(other.Value, ""))
		End If
		Return Arithmetic(other, "+", Function(a, b) a + b, Function(a, b) a + b)
	End Function

	Public Function Subtract(other As MemoryValue) As MemoryValue
		Return Arithmetic(other, "-", Function(a, b) a - b, Function(a, b) a - b)
	End Function

	Public Function Multiplicate(other As MemoryValue) As MemoryValue
		Return Arithmetic(other, "*", Function(a, b) a * b, Function(a, b) a * b)
	End Function

	''' <summary>
	''' The division always gives a Real; a division by zero throws.
	''' </summary>
	Public Function DivReal(other As MemoryValue) As MemoryValue
		If other.IsNumber AndAlso Conv.ToDouble(other.Value, 0) = 0 Then Throw New RuntimeException("Division durch Null", -1)
		Dim r As MemoryValue = Arithmetic(other, "/", Function(a, b) 0, Function(a, b) a / b)
		If r.ValueType = ValueTypes.Integer Then r = New MemoryValue(ValueTypes.Real, Conv.ToDouble(Value, 0) / Conv.ToDouble(other.Value, 0))
		Return r
	End Function

	''' <summary>
	''' Numbers compare by value, texts ordinally, Booleans False before True; other pairs throw.
	''' </summary>
	Private Function Compare(other As MemoryValue) As Integer
		If IsNumber AndAlso other.IsNumber Then Return Conv.ToDouble(Value, 0).CompareTo(Conv.ToDouble(other.Value, 0))
		If ValueType = other.ValueType AndAlso ValueType = ValueTypes.String Then Return String.CompareOrdinal(Conv.ToString(Value, ""), Conv.ToString(other.Value, ""))
		If ValueType = other.ValueType AndAlso ValueType = ValueTypes.Boolean Then Return Conv.ToBool(Value, False).CompareTo(Conv.ToBool(other.Value, False))
		Throw New RuntimeException("Ungültiger Vergleich zwischen " & ValueType.ToString & " und " & other.ValueType.ToString, -1)
	End Function

	Public Function CondEquals(other As MemoryValue) As MemoryValue
		Return New MemoryValue(ValueTypes.Boolean, Compare(other) = 0)
	End Function

	Public Function CondNotEqual(other As MemoryValue) As MemoryValue
		Return New MemoryValue(ValueTypes.Boolean, Compare(other) <> 0)
	End Function

	Public Function CondLess(other As MemoryValue) As MemoryValue
		Return New MemoryValue(ValueTypes.Boolean, Compare(other) < 0)
	End Function

	Public Function CondLessOrEqual(other As MemoryValue) As MemoryValue
		Return New MemoryValue(ValueTypes.Boolean, Compare(other) <= 0)
	End Function

	Public Function CondGreater(other As MemoryValue) As MemoryValue
		Return New MemoryValue(ValueTypes.Boolean, Compare(other) > 0)
	End Function

	Public Function CondGreaterOrEqual(other As MemoryValue) As MemoryValue
		Return New MemoryValue(ValueTypes.Boolean, Compare(other) >= 0)
	End Function

End Class
End Namespace
