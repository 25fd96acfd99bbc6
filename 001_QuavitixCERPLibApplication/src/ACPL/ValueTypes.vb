Namespace ACPL
Public Class ValueTypes
	Public Enum Kind
		''' <summary>
		''' 0 is the value of any unset ValueTypes.Kind property.
		''' </summary>
		Undefined = 0
		[Integer] = 1
		Real = 2
		[String] = 3
		[Boolean] = 4
		[Object] = 5
	End Enum

	' The callers also name the values directly on ValueTypes.
	Public Const Undefined As Kind = Kind.Undefined
	Public Const [Integer] As Kind = Kind.Integer
	Public Const Real As Kind = Kind.Real
	Public Const [String] As Kind = Kind.String
	Public Const [Boolean] As Kind = Kind.Boolean
	Public Const [Object] As Kind = Kind.Object
End Class
End Namespace
