' Holds one ACPL or ACPLS program's name, source and state flags, and loads and saves its source
' as UTF-8 in an SQL-backed file storage whose area is the lower-cased type name, "acpl" or
' "acpls". Run preprocesses, parses and, only when parsing succeeds, interprets. Memory and
' Symbols expose the last interpreter's tables, or Nothing before any interpreter exists.
Imports Quavitix.CERP.LibSystem.IO.FileStorage



Namespace ACPL
Public Class Program

	Private mInterpreter As Interpreter
	Private mParser As Parser

	Public Property DatabaseStorageArea As String
	Public Property ProgramID As String = ""
	Public Property ProgramFolder As String = ""
	Public Property Name As String = ""
	Public Property Description As String = ""
	Public Property ProgramCode As String = ""
	Public Property ProgramCodePreProcessed As String
	Public Property IsDirty As Boolean
	Public Property IsNew As Boolean
	Public Property TempGUID As Guid
	Public Property Errors As New List(Of ACPLException)
	Public Property Environment As Environment
	Public Property ProgramType As ProgramTypes = ProgramTypes.ACPL			' ACPLS = Stammdaten, ACPL = Programme

	Public ReadOnly Property Memory As SortedList(Of ScopeLevel, SortedList(Of String, MemoryValue))
		Get
			If mInterpreter Is Nothing Then Return Nothing
			If mInterpreter.Memory Is Nothing Then Return Nothing

			Return mInterpreter.Memory
		End Get
	End Property

	Public ReadOnly Property Symbols As SortedList(Of String, SortedList(Of String, Symbol))
		Get
			If mInterpreter Is Nothing Then Return Nothing
			If mInterpreter.Symbols Is Nothing Then Return Nothing

			Return mInterpreter.Symbols
		End Get
	End Property


	Public Property RedirectIDEOutputToDirectWindow As Boolean = False

	Public Enum ProgramTypes
		ACPL = 1		' Quellcode Erweiterung
		ACPLS = 2		' Stammdaten Beschreibungsdateien
	End Enum


	Public Sub New(env As Environment, t As ProgramTypes)
		Environment = env
		ProgramType = t
		TempGUID = Guid.NewGuid
	End Sub


	''' <summary>
	''' Clears ID and code and sets a default name: number 3 gives "Neue Codeunit 3.acpl", while 0
	''' or less omits the number.
	''' </summary>
	Public Sub Create(Optional number As Integer = 0)
		ProgramID = ""
		ProgramCode = ""
		Name = "Neue Codeunit" & If(number > 0, " " & number.ToString(), "") & ".acpl"

		IsDirty = True
		IsNew = True
	End Sub


	''' <summary>
	''' If no item has this ID, Name and ProgramCode keep their previous values, yet the flags are
	''' still reset as if a load succeeded.
	''' </summary>
	Public Sub Load(id As String)
		ProgramID = id

		Using fs As FileStorage_SQLInternal = DirectCast(FileStorage.CreateFileStorage(FileStorage.FileStorageTypes.SQLInternal, "", 0, "", ProgramType.ToString.ToLower, Nothing, Nothing), FileStorage_SQLInternal)
			Dim item As FileStorageItem = fs.GetItemByUniqueId(id, False)
			If item Is Nothing Then
			Else
				Dim data As Byte() = fs.ReadItem(id)

				Name = item.Name
				ProgramCode = System.Text.Encoding.UTF8.GetString(data)
			End If

		End Using

		IsDirty = False
		IsNew = False
	End Sub


	Public Sub Save()
		' Save only updates an item found by ProgramID, so a program marked new must first be
		' given an existing ID and have IsNew cleared.
		If IsNew Then Throw New InvalidOperationException("Diese Codeunit ist neu und wurde nicht für die Erstspeicherung vorbereitet.")

		Using fs As FileStorage_SQLInternal = DirectCast(FileStorage.CreateFileStorage(FileStorage.FileStorageTypes.SQLInternal, "", 0, "", ProgramType.ToString.ToLower, Nothing, Nothing), FileStorage_SQLInternal)
			Dim item As FileStorageItem = fs.GetItemByUniqueId(ProgramID, False)
			fs.SaveItem(item, System.Text.Encoding.UTF8.GetBytes(ProgramCode))
		End Using
		IsDirty = False
		IsNew = False
	End Sub


	Public Sub Run()
		' Errors are cleared first so the list only reflects this run.
		Errors.Clear()

		Dim pp As New PreProcessor
		pp.PreProcess(Me)

		mParser = New Parser(Me)
		mParser.Parse()

		' On a failed parse the previous interpreter is kept, so Memory and Symbols still show the
		' last successful run.
		If mParser.IsSuccess Then
			mInterpreter = New Interpreter
			mInterpreter.RedirectIDEOutputToDirectWindows = RedirectIDEOutputToDirectWindow
			mInterpreter.Run(Me, mParser.AST, mParser.Symbols)
		End If

	End Sub

End Class
End Namespace
