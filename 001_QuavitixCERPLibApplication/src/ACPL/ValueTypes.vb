Namespace ACPL
Public Class ValueTypes
	Public Enum m
		''' <summary>
		''' 0 is the value of any unset ValueTypes.m property.
		''' </summary>
		Undefined = 0
		[Integer] = 1
		Real = 2
		[String] = 3
		[Boolean] = 4
		[Object] = 5
	End Enum

	' The callers also name the values directly on ValueTypes.
	Public Const Undefined As m = m.Undefined
	Public Const [Integer] As m = m.Integer
	Public Const Real As m = m.Real
	Public Const [String] As m = m.String
	Public Const [Boolean] As m = m.Boolean
	Public Const [Object] As m = m.Object
End Class
End Namespace
