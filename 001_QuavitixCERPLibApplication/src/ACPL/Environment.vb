Namespace ACPL
''' <summary>
''' Laufzeitumgebung der ACPL-Skripte: geöffnete Codeunits, die Objekte, die Skripte über
''' GETOBJECT erreichen, und die Ein-/Ausgabe (IDE, Konsole).
''' </summary>
Public Class Environment

	Public Enum ACPLObjectScopes
		[Global] = 1
		CurrentContext = 2
	End Enum

	' Schlüssel: TempGUID der Codeunit
	Public ReadOnly Property Programs As New SortedList(Of String, Program)
	''' <summary>
	''' Both scopes get their list in the constructor, so indexing ACPLObjects by either scope
	''' always finds one; keys inside each list are lower-cased identifiers.
	''' </summary>
	Public ReadOnly Property ACPLObjects As New SortedList(Of ACPLObjectScopes, SortedList(Of String, ACPLObject))
	Public Property IsRunning As Boolean = False
	Public Property SuppressStartPage As Boolean = False
	Public Property IDE As WinIDE
	Public Property Console As WinConsole
	''' <summary>
	''' Alles, was die Skripte dieser Umgebung ausgegeben haben.
	''' </summary>
	Public ReadOnly Property Output As New System.Text.StringBuilder

	''' <summary>
	''' Break sets this and CheckBreak consumes it. Run clears it first, so an earlier break request
	''' does not abort the next run.
	''' </summary>
	Private mBreak As Boolean = False

	Public Sub New()
		ACPLObjects.Add(ACPLObjectScopes.Global, New SortedList(Of String, ACPLObject))
		ACPLObjects.Add(ACPLObjectScopes.CurrentContext, New SortedList(Of String, ACPLObject))
	End Sub

	Public Function Create(t As Program.ProgramTypes) As Program
		Dim p As New Program(Me, t)
		' Create is given one more than the count of open programs, e.g. 3 when two are open.
		p.Create(Programs.Count + 1)
		Programs.Add(p.TempGUID.ToString, p)
		If IDE IsNot Nothing Then IDE.SyncProgramWindows()
		Return p
	End Function

	Public Function Open(t As Program.ProgramTypes, id As String) As Program
		Dim p As New Program(Me, t)
		p.Load(id)
		Programs.Add(p.TempGUID.ToString, p)
		If IDE IsNot Nothing Then IDE.SyncProgramWindows()
		Return p
	End Function

	Public Function Save(p As Program) As Boolean
		Try
			p.Save()
			Return True
		Catch ex As Exception
			LibSystem.CERPException.ShowSoftException("Speichern", "Die Codeunit '" & p.Name & "' konnte nicht gespeichert werden.", ex)
			Return False
		End Try
	End Function

	Public Sub Close(p As Program)
		Programs.Remove(p.TempGUID.ToString)
	End Sub

	Public Sub Run(p As Program)
		' A second Run while one is active returns at once without running or queuing the program.
		If IsRunning Then Return
		IsRunning = True
		mBreak = False
		Try
			p.Run()
		Finally
			' Finally clears the flag even when p.Run throws, including the abort exception from
			' CheckBreak, so later runs are not blocked.
			IsRunning = False
		End Try
	End Sub

	''' <summary>
	''' Bricht das laufende Programm bei seiner nächsten Ein- oder Ausgabe ab.
	''' </summary>
	Public Sub Break()
		If IsRunning Then mBreak = True
	End Sub

	Public Sub AddObject(scope As ACPLObjectScopes, obj As ACPLObject, key As String)
		' An empty key falls back to the object's identifier. Lower-casing the key means adding
		' "Order" after "order" replaces the first object.
		If key = "" Then key = obj.ObjectIdentifier
		ACPLObjects(scope)(key.ToLower) = obj
		If IDE IsNot Nothing Then IDE.SyncObjectExplorer()
	End Sub

	''' <summary>
	''' Sucht ein Objekt über "bereich.bezeichner", z. B. "currentcontext.order".
	''' </summary>
	Public Function GetACPLObject(fullObjectName As String) As IACPLObject
		' Splits at the first dot: "currentcontext.order" gives scope "currentcontext" and
		' identifier "order". A name without a dot gives Nothing.
		Dim pos As Integer = fullObjectName.IndexOf(".")
		If pos < 0 Then Return Nothing
		Dim scopename As String = fullObjectName.Substring(0, pos).ToLower
		Dim ident As String = fullObjectName.Substring(pos + 1).ToLower
		For Each scope As ACPLObjectScopes In ACPLObjects.Keys
			If scope.ToString.ToLower = scopename AndAlso ACPLObjects(scope).ContainsKey(ident) Then Return ACPLObjects(scope)(ident)
		Next
		Return Nothing
	End Function

	Public Sub OutputData(text As String, Optional toDirectWindow As Boolean = False)
		CheckBreak()
		Output.Append(text)
		If IDE IsNot Nothing Then
			' The IDE takes precedence over the console; with neither, the text is kept only in
			' Output.
			If toDirectWindow Then IDE.ShellDirect.WriteText(text) Else IDE.ShellOutput.WriteText(text)
		ElseIf Console IsNot Nothing Then
			Console.ShellOutput.WriteText(text)
		End If
	End Sub

	''' <summary>
	''' With neither IDE nor console, input keeps the value the caller passed in.
	''' </summary>
	Public Sub ReadData(ByRef input As String)
		CheckBreak()
		If IDE IsNot Nothing Then
			IDE.ReadData()
			input = IDE.Data
		ElseIf Console IsNot Nothing Then
			Console.ReadData()
			input = Console.Data
		End If
		' A second check catches a Break requested while waiting for input.
		CheckBreak()
	End Sub

	Private Sub CheckBreak()
		If mBreak Then
			' The flag is reset before throwing, so one break request aborts only once.
			mBreak = False
			Throw New RuntimeException("Das Programm wurde abgebrochen.", -1)
		End If
	End Sub

End Class
End Namespace
