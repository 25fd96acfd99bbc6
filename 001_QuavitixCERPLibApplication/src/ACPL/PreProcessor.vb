' Expands include directives of the form {$I "name"} in a program's source and stores the result
' in ProgramCodePreProcessed, leaving ProgramCode unchanged. Each pass searches the whole text for
' the first remaining directive and resolves its name under the include folder. It then splices
' that file's text in place of the directive, so directives inside included files are expanded on
' later passes. Null or empty code is passed through as is.
Namespace ACPL
Public Class PreProcessor

	Public Sub PreProcess(prg As Program)
		Dim code As String = prg.ProgramCode

		Dim includesPattern As String = "{\$I \"".*?\""}"
		Dim filePattern As String = "\"".*?\"""
		Dim includesFolder As String = "C:\TEMP\acpl_include"

		If code IsNot Nothing AndAlso code.Length > 0 Then
			Dim m As System.Text.RegularExpressions.Match
			' Files whose inserted text still encloses the current search position, each with the
			' length of the code that follows that text.
			Dim includeStack As New System.Collections.Generic.List(Of System.Collections.Generic.KeyValuePair(Of String, Integer))
			Do
				m = System.Text.RegularExpressions.Regex.Match(code, includesPattern)
				If m.Success Then
					Dim fileMatch As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(m.Value, filePattern)
					Dim file As String = fileMatch.Value
					If file.StartsWith("""") Then file = file.Substring(1)
					If file.EndsWith("""") Then file = file.Substring(0, file.Length - 1)

					Dim includesRoot As String = System.IO.Path.GetFullPath(includesFolder).TrimEnd(System.IO.Path.DirectorySeparatorChar) & System.IO.Path.DirectorySeparatorChar
					file = System.IO.Path.GetFullPath(My.Computer.FileSystem.CombinePath(includesFolder, file))
					If Not file.StartsWith(includesRoot, StringComparison.OrdinalIgnoreCase) Then
						Throw New UnauthorizedAccessException("Die Include-Datei liegt außerhalb des Include-Ordners: " & fileMatch.Value)
					End If
					' The end of a file's inserted text is code.Length minus its stored tail,
					' which stays right while later splices land inside that text. For example, in
					' "A{$I "x"}B" inserting "yy" stores tail 1, so the text ends at 4 - 1 = 3,
					' and a match at 3 or beyond drops the entry.
					includeStack.RemoveAll(Function(e) code.Length - e.Value <= m.Index)
					If includeStack.Exists(Function(e) String.Equals(e.Key, file, StringComparison.OrdinalIgnoreCase)) Then
						Throw New InvalidOperationException("Die Include-Datei bindet sich selbst ein: " & fileMatch.Value)
					End If
					includeStack.Add(New System.Collections.Generic.KeyValuePair(Of String, Integer)(file, code.Length - (m.Index + m.Length)))
					Dim content As String = My.Computer.FileSystem.ReadAllText(file)

					code = code.Substring(0, m.Index) & content & code.Substring(m.Index + m.Length)
				End If
			Loop While m.Success
		End If

		prg.ProgramCodePreProcessed = code
	End Sub

End Class
End Namespace
