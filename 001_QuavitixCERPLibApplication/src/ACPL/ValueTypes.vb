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
End Class
End Namespace
