' Syntax-tree literal that stores a raw object and a kind fixed at construction. The raw object is
' converted to that kind on every read, and writes store it unchanged.
Imports Quavitix.CERP.LibSystem

Namespace ACPL

Public Class ASTNodeValue
	Inherits ASTNode

	Private mValue As Object
	Private mValueType As ValueTypes.Kind

	Public ReadOnly Property ValueType As ValueTypes.Kind
		Get
			Return mValueType
		End Get
	End Property

	Public Property Value As Object
		Get
            ' Conversion is redone on each read. For example, a string "42" stored with kind
            ' Integer is returned through Conv.ToInteger.
            Select Case mValueType
                Case ValueTypes.Kind.Integer
					Return Conv.ToInteger(mValue, 0)
				Case ValueTypes.Kind.Real
					Return Conv.ToDouble(mValue, 0.0)
				Case ValueTypes.Kind.String
					Return Conv.ToString(mValue, "")
				Case ValueTypes.Kind.Boolean
					Return Conv.ToBool(mValue, False)
				' An unsupported kind fails only when Value is read, not when the node is built.
				Case Else
					Throw New InvalidOperationException("Invalid value type")
			End Select
        End Get
		Set(ByVal value As Object)
			' No check is made against the kind, and ValueType cannot be changed afterwards.
			Me.mValue = value
		End Set
	End Property

	Public Sub New(position As Integer, scope As String, valuetype As ValueTypes.Kind, value As Object)
		MyBase.New(position, scope)
        mValueType = valuetype
        mValue = value
	End Sub
End Class
End Namespace
