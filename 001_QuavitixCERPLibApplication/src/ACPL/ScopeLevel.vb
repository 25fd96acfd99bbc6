' Identifies a memory area by scope name and nesting level, ordered by scope first and then by
' level.
Namespace ACPL
Public Class ScopeLevel
	Implements IComparable

	Public Property CurrentScope As String
	Public Property CurrentLevel As Integer

	Public ReadOnly Property CurrentScopeString As String
		Get
			Return CurrentScope & "->" & Format(CurrentLevel, "000")
		End Get
	End Property


	Public Sub New(scope As String, level As Integer)
		CurrentScope = scope
		CurrentLevel = level
	End Sub


	Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
		' The level is zero-padded so that string order matches numeric order for 0 to 99999; for
		' example, 9 and 10 become "00009" and "00010", which sort correctly.
		Dim s1 As String = CurrentScope & "#" & Format(CurrentLevel, "00000")
		Dim s2 As String = DirectCast(obj, ScopeLevel).CurrentScope & "#" & Format(DirectCast(obj, ScopeLevel).CurrentLevel, "00000")

		If s1 < s2 Then
			Return -1
		ElseIf s1 > s2 Then
			Return 1
		Else
			Return 0
		End If
	End Function

End Class
End Namespace
