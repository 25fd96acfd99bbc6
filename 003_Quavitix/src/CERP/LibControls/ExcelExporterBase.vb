' Exports data to an .xls workbook with Syncfusion XlsIO, saves it under repositoryPath\ListExport
' with a new GUID file name, and opens it with Process.Start. PrintGridExToExcel copies a Janus
' grid's columns, rows, group headers and total row, and can put each group on its own sheet.
' ExportDataTableAsPivotTable first folds DataTable rows into entries keyed by a group value, then
' writes one row per group with optional position column, headline and SUM row, and can continue
' an existing workbook. Both build A1 addresses with GetCharacterFromNumber, report errors through
' CERPException.Show and restore the cursor afterwards.
Imports System.IO
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibSystem.PivotUtil
Imports Janus.Windows.GridEX

Namespace CERP.LibControls
Public Class ExcelExporterBase

	''' <summary>
	''' Writes column by column: for each exported column it walks all rows from the top again, so
	''' each column's row counter advances the same way and cells line up. Captions are bold in row
	''' 1 and data starts in row 2.
	''' </summary>
	Public Shared Sub PrintGridExToExcel(ByVal repositoryPath As String, ByVal grid As CERPGridEX, Optional ByVal onlyVisibleColumns As Boolean = True, Optional ByVal onlySelectedRows As Boolean = False, Optional ByVal rowGroupsOnDifferentSheets As Boolean = False)
		Dim excelEngine As Syncfusion.XlsIO.ExcelEngine = Nothing
		Try

			
			Cursor.Current = Cursors.WaitCursor



			Dim idx_row As Integer = 1
			Dim idx_col As Integer = 0

			'Create a new ExcelEngine instance(XlsIO) and an application object
			Dim application As Syncfusion.XlsIO.IApplication

			excelEngine = New Syncfusion.XlsIO.ExcelEngine()
			application = excelEngine.Excel

			' 'Mappe1' is the fallback sheet when there are no group sheets; it is removed below
			' once any group caption has been added.
			Dim sheetsNames As List(Of String) = New List(Of String)
			sheetsNames.Add("Mappe1")

			Dim allRows As GridEXRow()
			If (onlySelectedRows = True) Then
				allRows = grid.GetSelectedRows(False).ToArray()
			Else
				allRows = grid.GetRows()
			End If
			If rowGroupsOnDifferentSheets Then
				For Each Row As GridEXRow In allRows
					If Row.RowType = RowType.GroupHeader Then
						sheetsNames.Add(Row.GroupCaption)
					End If
				Next
			End If


			If sheetsNames.Count > 1 Then
				sheetsNames.Remove("Mappe1")
			End If

			Dim workbook As Syncfusion.XlsIO.IWorkbook
			workbook = application.Workbooks.Create(sheetsNames.ToArray)


			Dim sheet As Syncfusion.XlsIO.IWorksheet = workbook.Worksheets(0)


			' idx_col counts only exported columns (the visible ones unless onlyVisibleColumns is
			' False), so the exported columns have no gaps.
			For Each col As GridEXColumn In grid.RootTable.Columns
				If col.Visible = True Or Not onlyVisibleColumns Then
					' Each column restarts on the first sheet at row 1, because the previous
					' column's pass may have left sheet and idx_row on a group sheet.
					sheet = workbook.Worksheets(0)
					idx_row = 1
					sheet.Range(GetCharacterFromNumber(idx_col + 1) + CStr(idx_row)).Text = col.Caption
					sheet.Range(GetCharacterFromNumber(idx_col + 1) + CStr(idx_row)).CellStyle.Font.Bold = True


					idx_row = 2
					For Each Row As GridEXRow In allRows
						If Row.RowType = RowType.GroupHeader Then
							' If a sheet has the group's caption as its name, output moves to that
							' sheet and starts again below its header row; otherwise groups are stacked
							' on the current sheet.
							For Each sheetExcel As Syncfusion.XlsIO.IWorksheet In workbook.Worksheets
								If sheetExcel.Name = Row.GroupCaption Then
									idx_row = 1
									sheet = sheetExcel
									sheet.Range(GetCharacterFromNumber(idx_col + 1) + CStr(idx_row)).Text = col.Caption
									sheet.Range(GetCharacterFromNumber(idx_col + 1) + CStr(idx_row)).CellStyle.Font.Bold = True
									idx_row = 2
								End If
							Next

							' The group caption goes into column A on every column pass, rewriting
							' the same text; the group's children follow on the next rows.
							sheet.Range(GetCharacterFromNumber(1) + idx_row.ToString).Text = Row.GroupCaption
							sheet.Range(GetCharacterFromNumber(1) + idx_row.ToString).CellStyle.Font.Bold = True
							idx_row += 1
							For Each GridRow As GridEXRow In Row.GetChildRows()
								If Not GridRow.Cells(col.Index).Text Is Nothing Then

									sheet.Range(GetCharacterFromNumber(idx_col + 1) + CStr(idx_row)).Text = GridRow.Cells(col.Index).Text

								End If
								' The row counter advances even for Nothing cells, which keeps
								' this column aligned with the others.
								idx_row += 1
							Next
						End If

						If Row.RowType = RowType.Record Then
							If Row.Cells(col.Index).Text Is Nothing = False Then

								sheet.Range(GetCharacterFromNumber(idx_col + 1) + CStr(idx_row)).Text = Row.Cells(col.Index).Text

							End If
							idx_row += 1
						End If


					Next
					idx_col += 1
				End If
			Next
			' The total row goes onto whichever sheet was last written, at the row after its last
			' data row; idx_col restarts so totals sit under their captions.
			idx_col = 0
			If grid.TotalRow = Janus.Windows.GridEX.InheritableBoolean.True Then
				Dim total As GridEXRow = grid.GetTotalRow()
				For Each col As GridEXColumn In grid.RootTable.Columns
					If col.Visible = True Or Not onlyVisibleColumns Then
						If Not total.Cells(col.Index).Text Is Nothing Then
							sheet.Range(GetCharacterFromNumber(idx_col + 1) + CStr(idx_row)).Text = total.Cells(col.Index).Text
						End If
						idx_col += 1
					End If
				Next
			End If
			' Only that last-written sheet is autofitted.
			sheet.UsedRange.AutofitRows()
			sheet.UsedRange.AutofitColumns()

			' A new GUID in the file name keeps each export from overwriting an earlier one.
			Dim File_Guid As String = System.Guid.NewGuid.ToString()
			Dim Sheet_Name = File_Guid + "_ListenExport" + ".xls"
			Dim Full_Path_Rel As String = repositoryPath & "\ListExport\"
			If Not Directory.Exists(Full_Path_Rel) Then Directory.CreateDirectory(Full_Path_Rel)
			Dim Full_Path_ABS = Full_Path_Rel + "\" + Sheet_Name
			workbook.SaveAs(Full_Path_ABS)
			workbook.Close()
			System.Diagnostics.Process.Start(Full_Path_ABS)
		Catch ex As Exception
			CERPException.Show(ex, False, Nothing)
		Finally
			Cursor.Current = Cursors.Default
			If excelEngine IsNot Nothing Then excelEngine.Dispose()
		End Try
	End Sub

	''' <summary>
	''' Converts a 1-based column number to A1 letters: 1 to 26 map to A to Z through character code
	''' num+64, larger values recurse on the quotient and remainder of num-1 by 26, and 0 or
	''' negatives give "". Example: 28 gives 27\26 = 1 (A) and 27 Mod 26 + 1 = 2 (B), so AB; 52
	''' gives AZ.
	''' </summary>
	Private Shared Function GetCharacterFromNumber(ByVal num As Integer) As String
		If (num > 0 And num < 27) Then
			Return CStr(Convert.ToChar(num + 64))
		ElseIf num > 26 Then
			Return GetCharacterFromNumber((num - 1) \ 26) & GetCharacterFromNumber((num - 1) Mod 26 + 1)
		End If
		Return ""
	End Function


	''' <summary>
	''' Runs in two phases: rows are aggregated into pivotData, then the workbook is written. Each
	''' data row yields a copy of every mapping element whose SourceColumnKey exists in the table,
	''' filed under that row's value in the pivotGroupColumnKey column.
	''' </summary>
	Public Shared Sub ExportDataTableAsPivotTable(ByVal repositoryPath As String, ByVal table As DataTable, ByVal mappingList As List(Of PivotElement), ByVal pivotGroupColumnKey As String, ByVal pivotTableSetting As PivotTableSettings, ByVal attachOnExistingFile As Boolean)



		' SortedList orders groups by their group value string, which fixes the order of output
		' rows.
		Dim pivotData As New SortedList(Of String, List(Of PivotElement))
		For Each row As DataRow In table.Select


			For Each element As PivotElement In mappingList

				If table.Columns.Contains(element.SourceColumnKey) Then

					Dim newPivotElement As PivotElement = New PivotElement(element.SourceColumnKey, element.SourceColumnName, element.SourceColumnTarget, element.SourceColumnValue, element.PivotDataType, element.IsSumColumn)

					'Get Target Group
					For Each col As DataColumn In table.Columns
						If col.ColumnName = pivotGroupColumnKey Then
							newPivotElement.TargetGroupValue = Conv.ToString(row(col), "")
						End If
						If col.ColumnName = element.SourceColumnTarget Then
							' A value is taken only when SourceColumnValue is empty or equals the
							' row's SourceColumnKey text, so elements with different
							' SourceColumnValue pick up different rows.
							If (element.SourceColumnValue = Conv.ToString(row(element.SourceColumnKey), "") Or element.SourceColumnValue = "") Then
								Select Case newPivotElement.PivotDataType
									Case PivotDataTypes.Number
										' Adds the cell to the copy's current TargetValue,
										' treating unconvertible values as 0.
										Dim result As Double = Conv.ToDouble(newPivotElement.TargetValue, 0.0)
										result += Conv.ToDouble(row(col), 0)
										newPivotElement.TargetValue = result
									Case PivotDataTypes.Text
										If (Conv.ToString(row(col), "").Trim.Length > 0) Then
											newPivotElement.TargetValue = Conv.ToString(row(col), "")
										End If
									Case PivotDataTypes.Text_Concat
										If (Conv.ToString(row(col), "").Trim.Length > 0) Then
											If (Conv.ToString(newPivotElement.TargetValue, "").Trim.Length > 0) Then
												newPivotElement.TargetValue = Conv.ToString(newPivotElement.TargetValue, "") & "; "
											End If
											Dim result As String
											' Numeric values are formatted with two decimals, e.g.
											' 3.5 becomes 3.50, and pieces are joined with "; ".
											If IsNumeric(row(col)) Then
												result = Format(row(col), "#0.00")
											Else
												result = Conv.ToString(row(col), "")
											End If
											newPivotElement.TargetValue = Conv.ToString(newPivotElement.TargetValue, "") & result
										End If
								End Select
							End If

						End If
					Next

					' An element already in the group with the same SourceColumnValue and
					' SourceColumnName is merged instead of added: numbers are summed, Text keeps
					' the latest nonblank value, Text_Concat appends with "; ". Example: two rows
					' in group G with amounts 2 and 3 leave one Number element holding 5.
					If pivotData.ContainsKey(newPivotElement.TargetGroupValue) Then
						Dim aggregateClassIsInList As Boolean = False
						' idx mirrors the For Each position so the matching element can be written
						' back through Item(idx).
						Dim idx As Integer = 0
						For Each existPivotElement As PivotElement In pivotData(newPivotElement.TargetGroupValue)
							If (existPivotElement.SourceColumnValue = newPivotElement.SourceColumnValue And _
								existPivotElement.SourceColumnName = newPivotElement.SourceColumnName) Then
								'MERGE TARGETVALUE DEPENDING ON MERGESTRATEGIE

								Select Case newPivotElement.PivotDataType
									Case PivotDataTypes.Number
										Dim result As Double = Conv.ToDouble(pivotData(newPivotElement.TargetGroupValue).Item(idx).TargetValue, 0.0)
										result += Conv.ToDouble(newPivotElement.TargetValue, 0.0)
										pivotData(newPivotElement.TargetGroupValue).Item(idx).TargetValue = result
									Case PivotDataTypes.Text
										If (Conv.ToString(newPivotElement.TargetValue, "").Trim.Length > 0) Then
											pivotData(newPivotElement.TargetGroupValue).Item(idx).TargetValue = newPivotElement.TargetValue
										End If
									Case PivotDataTypes.Text_Concat
										If (Conv.ToString(newPivotElement.TargetValue, "").Trim.Length > 0) Then
											If (Conv.ToString(pivotData(newPivotElement.TargetGroupValue).Item(idx).TargetValue, "").Trim.Length > 0) Then
												pivotData(newPivotElement.TargetGroupValue).Item(idx).TargetValue = Conv.ToString(pivotData(newPivotElement.TargetGroupValue).Item(idx).TargetValue, "") & "; "
											End If
											pivotData(newPivotElement.TargetGroupValue).Item(idx).TargetValue = Conv.ToString(pivotData(newPivotElement.TargetGroupValue).Item(idx).TargetValue, "") & Conv.ToString(newPivotElement.TargetValue, "")
										End If
								End Select

								aggregateClassIsInList = True
							End If
							idx += 1
						Next
						If Not aggregateClassIsInList Then
							pivotData(newPivotElement.TargetGroupValue).Add(newPivotElement)
						End If
					Else
						' The first element for a group value starts that group's list; since
						' every row walks mappingList in order, a group's elements, and so its
						' output columns, follow mappingList order as first seen.
						Dim newList As New List(Of PivotElement)
						newList.Add(newPivotElement)
						pivotData.Add(newPivotElement.TargetGroupValue, newList)
					End If
				End If
			Next
		Next


		Dim excelEngine As Syncfusion.XlsIO.ExcelEngine = Nothing
		Dim inputStream As FileStream = Nothing
		Try
			Cursor.Current = Cursors.WaitCursor



			' idx_col is 0-based and passed to GetCharacterFromNumber as idx_col+1. With
			' ShowPositionColumn the data shifts one column right and the position number takes
			' StartColumn: StartColumn 0 puts numbers in A and data from B.
			Dim idx_row As Integer = pivotTableSetting.StartRow
			Dim idx_col As Integer = 0
			Dim idx_col_start As Integer = pivotTableSetting.StartColumn
			Dim cnt_pos As Integer = 1

			If pivotTableSetting.ShowPositionColumn Then idx_col_start += 1
			If idx_row <= 0 Then idx_row = 1

			idx_col = idx_col_start

			'Create a new ExcelEngine instance(XlsIO) and an application object
			Dim application As Syncfusion.XlsIO.IApplication

			excelEngine = New Syncfusion.XlsIO.ExcelEngine()
			application = excelEngine.Excel
			' EnableIncrementalFormula lets XlsIO step relative references when one formula is
			' assigned to a multi-cell range, which the Formula case below relies on.
			application.EnableIncrementalFormula = True
			Dim sheetsNames As List(Of String) = New List(Of String)

			Dim workbook As Syncfusion.XlsIO.IWorkbook
			' An existing workbook is opened read/write; its Comments property, written by this
			' method as "row;position", restores the next row and position counter so output
			' continues below an earlier export. Comments without ";" leave the defaults, and
			' unparseable parts become 0.
			If Not pivotTableSetting.SourceExcelPath = "" Then
				inputStream = New FileStream(pivotTableSetting.SourceExcelPath, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite)
				inputStream.Seek(0, SeekOrigin.Begin)
				workbook = application.Workbooks.Open(inputStream)

				If Not workbook.BuiltInDocumentProperties.Comments = "" Then
					If workbook.BuiltInDocumentProperties.Comments.Contains(";") Then
						idx_row = Conv.ToInteger(workbook.BuiltInDocumentProperties.Comments.Split(";"c)(0), 0)
						cnt_pos = Conv.ToInteger(workbook.BuiltInDocumentProperties.Comments.Split(";"c)(1), 0)
					End If
				End If


			Else
				sheetsNames.Add("Mappe1")
				workbook = application.Workbooks.Create(sheetsNames.ToArray)
			End If

			Dim sheet As Syncfusion.XlsIO.IWorksheet = workbook.Worksheets(0)

			Dim headLineMapped As Boolean = False
			' Captions come only from the first group's elements, since headLineMapped is set
			' after that group; the headline row pushes data down only when at least one group
			' exists.
			If pivotTableSetting.ShowHeadlineRow Then
				For Each pivotGroup As KeyValuePair(Of String, List(Of PivotElement)) In pivotData
					For Each pivotElement As PivotElement In pivotGroup.Value
						If Not headLineMapped Then

							sheet.Range(GetCharacterFromNumber(idx_col + 1) + CStr(idx_row)).Text = Conv.ToString(pivotElement.SourceColumnName, "")
							idx_col += 1
							If pivotTableSetting.ShowPositionColumn Then
								sheet.Range(GetCharacterFromNumber(idx_col_start - 1 + 1) + CStr(idx_row)).Text = pivotTableSetting.PositionColumnName
							End If

						End If
					Next
					headLineMapped = True

				Next
				If headLineMapped Then idx_row += 1
			End If


			idx_col = idx_col_start


			For Each pivotGroup As KeyValuePair(Of String, List(Of PivotElement)) In pivotData
				For Each pivotElement As PivotElement In pivotGroup.Value


					Select Case pivotElement.PivotDataType

						Case PivotDataTypes.Text_Concat, PivotDataTypes.Text
							sheet.Range(GetCharacterFromNumber(idx_col + 1) + CStr(idx_row)).Text = Conv.ToString(pivotElement.TargetValue, "")
						Case PivotDataTypes.Number
							sheet.Range(GetCharacterFromNumber(idx_col + 1) + CStr(idx_row)).Number = Conv.ToDouble(pivotElement.TargetValue, 0.0)
						Case PivotDataTypes.empty
							'DO NOTHING
						Case PivotDataTypes.Formula
							' The formula of the row above is assigned across that row and this
							' one, so its references step down one row; this is skipped on row
							' Max(StartRow, 1).
							If Not idx_row = Math.Max(pivotTableSetting.StartRow, 1) Then
								sheet(Conv.ToString(GetCharacterFromNumber(idx_col + 1) + CStr(idx_row - 1), "") + ":" + Conv.ToString(GetCharacterFromNumber(idx_col + 1) + CStr(idx_row), "")).Formula = sheet.Range(GetCharacterFromNumber(idx_col + 1) + CStr(idx_row - 1)).Formula
							End If

					End Select

					' Cell style and row height are copied from the row above unless this is row 1
					' or StartRow, so the formatting of a template's first row carries down to
					' each new row.
					If idx_row - 1 > 0 Then
						If Not idx_row = pivotTableSetting.StartRow Then
							sheet.Range(GetCharacterFromNumber(idx_col + 1) + CStr(idx_row)).CellStyle = sheet.Range(GetCharacterFromNumber(idx_col + 1) + CStr(idx_row - 1)).CellStyle
							sheet.Range(GetCharacterFromNumber(idx_col + 1) + CStr(idx_row)).RowHeight = sheet.Range(GetCharacterFromNumber(idx_col + 1) + CStr(idx_row - 1)).RowHeight
						End If
					End If

					idx_col += 1
				Next
				' The position number continues from cnt_pos, which the Comments property carries
				' across appended exports.
				If pivotTableSetting.ShowPositionColumn Then
					sheet.Range(GetCharacterFromNumber(idx_col_start - 1 + 1) + CStr(idx_row)).Number = cnt_pos

					If idx_row - 1 > 0 Then
						If Not idx_row = pivotTableSetting.StartRow Then
							sheet.Range(GetCharacterFromNumber(idx_col_start - 1 + 1) + CStr(idx_row)).CellStyle = sheet.Range(GetCharacterFromNumber(idx_col_start - 1 + 1) + CStr(idx_row - 1)).CellStyle
							sheet.Range(GetCharacterFromNumber(idx_col_start - 1 + 1) + CStr(idx_row)).RowHeight = sheet.Range(GetCharacterFromNumber(idx_col_start - 1 + 1) + CStr(idx_row - 1)).RowHeight
						End If
					End If
					cnt_pos += 1
				End If
				idx_row += 1
				idx_col = idx_col_start
			Next

			' After the loop idx_row is the row below the last data row and receives the sums.
			' Formulas are written for each IsSumColumn element of the first group that has any;
			' the range starts at Max(StartRow, 1), e.g. StartRow 2 and data ending in row 4 of
			' column C give SUM(C2:C4).
			Dim mappedSumColumn As Boolean = False
			For Each pivotGroup As KeyValuePair(Of String, List(Of PivotElement)) In pivotData
				If Not mappedSumColumn Then
					For Each pivotElement As PivotElement In pivotGroup.Value
						If pivotElement.IsSumColumn Then
							sheet.Range(GetCharacterFromNumber(idx_col + 1) + CStr(idx_row)).Formula = "SUM(" + GetCharacterFromNumber(idx_col + 1) + CStr(Math.Max(pivotTableSetting.StartRow, 1)) + ":" + GetCharacterFromNumber(idx_col + 1) + CStr(idx_row - 1) + ")"
							mappedSumColumn = True
						End If
						idx_col += 1
					Next
				End If

			Next
			' additionalData keys are used directly as cell addresses, with values written as
			' text.
			If Not pivotTableSetting.additionalData Is Nothing Then
				For Each pair As KeyValuePair(Of String, String) In pivotTableSetting.additionalData
					sheet.Range(pair.Key).Text = pair.Value
				Next

			End If
			If (pivotTableSetting.AutoSize) Then
				sheet.UsedRange.AutofitRows()
				sheet.UsedRange.AutofitColumns()
			End If
			' Stores the sum row and the next position number so a later call that opens this file
			' continues there; the result is saved under a new name, not over SourceExcelPath.
			workbook.BuiltInDocumentProperties.Comments = idx_row.ToString + ";" + cnt_pos.ToString

			Dim File_Guid As String = System.Guid.NewGuid.ToString()
			Dim Sheet_Name = File_Guid + "_ListenExport" + ".xls"
			Dim Full_Path_Rel As String = repositoryPath & "\ListExport\"
			If Not Directory.Exists(Full_Path_Rel) Then Directory.CreateDirectory(Full_Path_Rel)
			Dim Full_Path_ABS = Full_Path_Rel + "\" + Sheet_Name
			workbook.SaveAs(Full_Path_ABS)
			workbook.Close()
			System.Diagnostics.Process.Start(Full_Path_ABS)
		Catch ex As Exception
			CERPException.Show(ex, False, Nothing)
		Finally
			Cursor.Current = Cursors.Default
			If excelEngine IsNot Nothing Then excelEngine.Dispose()
			If inputStream IsNot Nothing Then inputStream.Dispose()
		End Try
	End Sub


End Class
End Namespace
