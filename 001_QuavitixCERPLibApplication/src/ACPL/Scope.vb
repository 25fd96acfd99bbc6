' Keeps the chain of nested scope names as a stack whose bottom is always "#global" in a new
' instance. ScopeString builds its text from the names enumerated from the innermost outward.
Imports Quavitix.CERP.LibSystem

Namespace ACPL
Public Class Scope

	Private mScopeStack As Stack(Of String)

	Public ReadOnly Property ScopeString As String
		Get
			Dim sj As New StringJoiner(Nothing)

			For Each s As String In mScopeStack
				sj.Add(s)
			Next

			Return sj.GetString(".")
		End Get
	End Property

	Public ReadOnly Property ScopeStack As Stack(Of String)
		Get
			Return mScopeStack
		End Get
	End Property


	Public Sub New()
		mScopeStack = New Stack(Of String)
		mScopeStack.Push("#global")
	End Sub


	Public Sub Push(s As String)
		mScopeStack.Push(s)
	End Sub


	Public Sub Pop()
		mScopeStack.Pop()
	End Sub


	Public Function Copy() As Scope
		Dim scope As New Scope
		scope.ScopeStack.Clear()

		' Enumerating a stack yields its top first, so pushing once reverses the order and pushing
		' stack2 again restores it, leaving the copy with the same top.
		Dim stack2 As New Stack(Of String)
		For Each x As String In mScopeStack
			stack2.Push(x)
		Next

		For Each x As String In stack2
			scope.ScopeStack.Push(x)
		Next

		Return scope
	End Function

End Class
End Namespace
