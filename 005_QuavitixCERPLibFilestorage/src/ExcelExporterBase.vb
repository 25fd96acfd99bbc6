' Writes grid and table data into new Excel workbooks with Syncfusion XlsIO, saves each one under
' a random name in a ListExport folder below the given repository path, and opens it through the
' shell. PrintGridExToExcel copies a Janus grid column by column and can spread group headers
' across sheets named after their captions. ExportDataTableAsPivotTable first folds DataTable rows
' into one row per group value. It then writes those rows, a sum row and extra cells, and can
' continue a workbook whose Comments property records where the previous export stopped. Both
' methods build A1-style cell addresses with GetCharacterFromNumber.
Imports System.IO
Imports System.Data
Imports Syncfusion.XlsIO
Imports Syncfusion.DocIO.DLS
Imports Syncfusion.DocIO
Imports Syncfusion.DocToPDFConverter
Imports Syncfusion.Pdf

Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibControls
Imports Janus.Windows.GridEX
Imports System.Diagnostics

Public Class ExcelExporterBase


    ''' <summary>
    ''' Cells are filled column by column: the header goes in row 1 and that column's rows follow
    ''' from row 2. When rowGroupsOnDifferentSheets is set, each group header gets a sheet named
    ''' after its caption, and writing restarts below a repeated header row whenever that sheet is
    ''' reached.
    ''' </summary>
    Public Shared Sub PrintGridExToExcel(ByVal repositoryPath As String, ByVal grid As CERPGridEX, Optional ByVal onlyVisibleColumns As Boolean = True,
                                         Optional ByVal onlySelectedRows As Boolean = False, Optional ByVal rowGroupsOnDifferentSheets As Boolean = False)
        Dim excelEngine As ExcelEngine = Nothing
        Try

            Cursor.Current = Cursors.WaitCursor
            Dim columnCount As Integer = DirectCast(grid, GridEX).RootTable.Columns.Count
            Dim numberOfGridRows As Integer = 1
            Dim numberOfGridCol As Integer = 0

            excelEngine = New ExcelEngine()
            Dim application As IApplication = excelEngine.Excel
            Dim workbook As IWorkbook
            Dim workSheet As IWorksheet
            Dim tabSheetNames As List(Of String) = New List(Of String)
            ' Default sheet name for a single-sheet export. It is removed again below once any
            ' group caption has been added, so the workbook then holds only group sheets.
            tabSheetNames.Add("Mappe1")
            Dim sel As GridEXRow()

            If onlySelectedRows Then
                sel = (grid).GetSelectedRows(False).ToArray
            Else
                sel = DirectCast(grid, GridEX).GetRows
            End If

            If rowGroupsOnDifferentSheets Then
                Dim row As GridEXRow
                For Each row In sel

                    If row.RowType = RowType.GroupHeader Then
                        tabSheetNames.Add(row.GroupCaption)
                    End If
                Next
            End If

            If tabSheetNames.Count > 1 Then
                tabSheetNames.Remove("Mappe1")
            End If

            ' Create makes one worksheet per name in list order, so index 0 is either Mappe1 or
            ' the first group caption.
            workbook = application.Workbooks.Create(tabSheetNames.ToArray())
            workSheet = workbook.Worksheets(0)

            Dim myRow As Janus.Windows.GridEX.GridEXRow
            Dim mycolumn As Janus.Windows.GridEX.GridEXColumn

            For Each mycolumn In DirectCast(grid, GridEX).RootTable.Columns
                ' The column letter advances only for exported columns (the visible ones unless
                ' onlyVisibleColumns is False), so hidden columns leave no gap.
                If mycolumn.Visible Or Not onlyVisibleColumns Then
                    workSheet = workbook.Worksheets(0)

                    ' Each column restarts at the header row on the first sheet.
                    numberOfGridRows = 1

                    ' GetCharacterFromNumber turns the 1-based column number into its letters.
                    workSheet.Range(GetCharacterFromNumber(numberOfGridCol + 1).ToString() & numberOfGridRows).Text = mycolumn.Caption
                    workSheet.Range(GetCharacterFromNumber(numberOfGridCol + 1).ToString() & numberOfGridRows).CellStyle.Font.Bold = True
                    numberOfGridRows = 2
                    For Each myRow In sel
                        If myRow.RowType = RowType.GroupHeader Then
                            ' Writing jumps to a sheet and restarts at row 1 with the header only
                            ' when that sheet carries this group's caption. With the single Mappe1
                            ' sheet nothing matches, and the group stays on the current sheet.
                            For Each workSheet2 As IWorksheet In workbook.Worksheets
                                If workSheet2.Name = myRow.GroupCaption Then
                                    numberOfGridRows = 1
                                    workSheet = workSheet2
                                    workSheet.Range(GetCharacterFromNumber(numberOfGridCol + 1).ToString() & numberOfGridRows).Text = mycolumn.Caption
                                    workSheet.Range(GetCharacterFromNumber(numberOfGridCol + 1).ToString() & numberOfGridRows).CellStyle.Font.Bold = True
                                    numberOfGridRows = 2
                                End If
                            Next
                            ' The caption always goes to column A at the current row, so each
                            ' exported column rewrites the same cell. Every column walks the same
                            ' rows, so the row counters stay in step and the value is identical
                            ' each time.
                            workSheet.Range(GetCharacterFromNumber(1).ToString & numberOfGridRows).Text = myRow.GroupCaption
                            workSheet.Range(GetCharacterFromNumber(1).ToString & numberOfGridRows).CellStyle.Font.Bold = True
                            numberOfGridRows = numberOfGridRows + 1
                            ' Children are written directly under the caption. For example, a
                            ' caption at row 2 with three children fills rows 3 to 5 and leaves
                            ' the counter at 6.
                            For Each groupRow As Janus.Windows.GridEX.GridEXRow In myRow.GetChildRows()
                                ' A cell whose text is Nothing stays blank, but the counter still
                                ' advances, which keeps this column aligned with the others.
                                If Not groupRow.Cells(mycolumn.Index).Text Is Nothing Then
                                    workSheet.Range(GetCharacterFromNumber(numberOfGridCol + 1).ToString & numberOfGridRows).Text = (groupRow.Cells(mycolumn.Index).Text)
                                End If
                                numberOfGridRows = numberOfGridRows + 1
                            Next

                        End If

                        ' Top-level records are written in place on the current sheet. Rows of any
                        ' other type are skipped and use no row.
                        If myRow.RowType = RowType.Record Then
                            If Not myRow.Cells(mycolumn.Index).Text Is Nothing Then
                                workSheet.Range(GetCharacterFromNumber(numberOfGridCol + 1).ToString & numberOfGridRows).Text = (myRow.Cells(mycolumn.Index).Text)
                            End If
                            numberOfGridRows = numberOfGridRows + 1
                        End If

                    Next

                    ' The column counter moves only after the whole column has been written across
                    ' all sheets.
                    numberOfGridCol = numberOfGridCol + 1
                End If
            Next

            ' The total row goes directly below the last data row, on whichever sheet is current.
            ' Its letters count the exported columns only, as the data columns do.
            numberOfGridCol = 0
            If DirectCast(grid, GridEX).TotalRow = InheritableBoolean.True Then
                Dim summary As GridEXRow = DirectCast(grid, GridEX).GetTotalRow
                For Each mycolumn1 As Janus.Windows.GridEX.GridEXColumn In DirectCast(grid, GridEX).RootTable.Columns
                    If mycolumn1.Visible Or Not onlyVisibleColumns Then
                        If Not summary.Cells(mycolumn1.Index).Text Is Nothing Then
                            workSheet.Range(GetCharacterFromNumber(numberOfGridCol + 1).ToString & numberOfGridRows).Text = (summary.Cells(mycolumn1.Index).Text)
                        End If
                        numberOfGridCol = numberOfGridCol + 1
                    End If
                Next
            End If

            ' Autofit to used cells
            workSheet.UsedRange.AutofitRows()
            ' Only the current sheet, which is the last one written to, is autofitted. Other group
            ' sheets keep their default sizes.
            workSheet.UsedRange.AutofitColumns()


            ' A fresh GUID in the name keeps each export from colliding with an earlier file in
            ' the same folder.
            Dim telerikControlGuid As String = Guid.NewGuid().ToString()
            Dim filename As String = telerikControlGuid + "_ListenExport.xls"
            Dim Folder As String = repositoryPath + "\ListExport\"
            If Not System.IO.Directory.Exists(Folder) Then
                System.IO.Directory.CreateDirectory(Folder)
            End If

            Dim FullPath = Folder + "\" + filename
            workbook.SaveAs(FullPath)
            workbook.Close()
            ' Opens the saved file with whatever program the shell associates with .xls.
            Process.Start(FullPath)
        Catch ex As Exception
            ' Failures, including save or open errors, are shown to the user and not rethrown, so
            ' the caller cannot tell whether the export succeeded.
            CERPException.Show(ex, False, Nothing)
        Finally
            Cursor.Current = Cursors.Default
            ' Disposing in Finally releases the engine on both the success and the error path.
            If excelEngine IsNot Nothing Then excelEngine.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Maps 1..26 to "A".."Z" by character code num + 64; for example, 1 gives 65 ("A") and 26
    ''' gives 90 ("Z"). Larger values continue with "AA", "AB" and so on. Values below 1 return "".
    ''' </summary>
    Private Shared Function GetCharacterFromNumber(num As Integer) As String
        If (num > 0 AndAlso num < 27) Then
            Dim c As Char = Convert.ToChar(num + 64)
            Return c
        ElseIf num > 26 Then
            ' Splits off the last letter in base 26, using digits 1..26 instead of 0..25. For
            ' example, 28 gives (27\26)=1 → "A" and (27 Mod 26)+1=2 → "B", so "AB". Likewise 53
            ' gives 2 → "B" and 1 → "A", so "BA".
            Return GetCharacterFromNumber((num - 1) \ 26) & GetCharacterFromNumber(((num - 1) Mod 26) + 1)
        Else
            Return ""
        End If
    End Function


    ''' <summary>
    ''' Aggregates the table into one row per distinct value of pivotGroupColumnKey, with one column
    ''' per mapping, then writes those rows from StartRow/StartColumn and adds a SUM row under
    ''' columns flagged IsSumColumn. Number mappings add up, Text keeps the last non-blank value,
    ''' and Text_Concat joins non-blank values with "; ". When SourceExcelPath is set, the rows go
    ''' into that workbook's first sheet and continue from the row and position stored in its
    ''' Comments property. The result is saved to a new file.
    ''' </summary>
    Public Shared Sub ExportDataTableAsPivotTable(ByVal repositoryPath As String, ByVal table As DataTable,
                                                  ByVal mappingList As List(Of PivotUtil.PivotElement),
                                                  ByVal pivotGroupColumnKey As String,
                                                  ByVal pivotTableSetting As PivotUtil.PivotTableSettings,
                                                  ByVal attachOnExistingFile As Boolean)

        ' Keyed by group value. Because the list is sorted, output rows appear in key order rather
        ' than table order.
        Dim pivotGroups As SortedList(Of String, List(Of PivotUtil.PivotElement)) = New SortedList(Of String, List(Of PivotUtil.PivotElement))

        For Each row As DataRow In table.Select()
            For Each mapping As PivotUtil.PivotElement In mappingList
                ' A mapping whose key column the table lacks contributes nothing.
                If table.Columns.Contains(mapping.SourceColumnKey) Then
                    ' A fresh element per row and mapping holds this row's contribution, and it is
                    ' merged into the group's stored element further down.
                    Dim targetElement As PivotUtil.PivotElement = New PivotUtil.PivotElement(mapping.SourceColumnKey, mapping.SourceColumnName, mapping.SourceColumnTarget, mapping.SourceColumnValue, mapping.PivotDataType, mapping.IsSumColumn)
                    For Each column As DataColumn In table.Columns
                        If column.ColumnName = pivotGroupColumnKey Then
                            targetElement.TargetGroupValue = Conv.ToString(row(column), "")
                        End If
                        If column.ColumnName = mapping.SourceColumnTarget Then
                            ' The row adds to the value only when its key column text equals
                            ' SourceColumnValue or no filter value is set. Otherwise the element
                            ' carries nothing from this row but is still merged, so the column
                            ' exists in every group.
                            If mapping.SourceColumnValue = Conv.ToString(row(mapping.SourceColumnKey), "") Or mapping.SourceColumnValue = "" Then
                                Select Case targetElement.PivotDataType
                                    ' Example: amounts 10 and 5 in one group add up to 15 once
                                    ' merged.
                                    Case PivotUtil.PivotDataTypes.Number : Dim wert As Double = Conv.ToDouble(targetElement.TargetValue, 0) : wert = wert + Conv.ToDouble(row(column), 0) : targetElement.TargetValue = wert
                                    ' Blank or whitespace text is ignored, so an earlier non-blank
                                    ' value survives.
                                    Case PivotUtil.PivotDataTypes.Text : If Conv.ToString(row(column), "").Trim.Length > 0 Then targetElement.TargetValue = Conv.ToString(row(column), "")
                                    Case PivotUtil.PivotDataTypes.Text_Concat :
                                        If Conv.ToString(row(column), "").Trim.Length > 0 Then
                                            If Conv.ToString(targetElement.TargetValue, "").Trim.Length > 0 Then
                                                targetElement.TargetValue = Conv.ToString(targetElement.TargetValue, "") + "; "
                                            End If

                                            Dim neueWert As String
                                            ' Numeric cells are written with two decimals, so 3
                                            ' becomes "3.00".
                                            If IsNumeric(row(column)) Then neueWert = Format(row(column), "#0.00") Else neueWert = Conv.ToString(row(column), "")

                                            targetElement.TargetValue = Conv.ToString(targetElement.TargetValue, "") + neueWert
                                        End If
                                End Select
                            End If
                        End If
                    Next

                    If pivotGroups.ContainsKey(targetElement.TargetGroupValue) Then
                        Dim isInlist As Boolean = False
                        Dim x As Integer = 0
                        For Each element As PivotUtil.PivotElement In pivotGroups(targetElement.TargetGroupValue)
                            ' An existing element matches on both SourceColumnValue and
                            ' SourceColumnName. x tracks its index so the stored element is
                            ' updated in place.
                            If element.SourceColumnValue = targetElement.SourceColumnValue And element.SourceColumnName = targetElement.SourceColumnName Then
                                Select Case targetElement.PivotDataType
                                    Case PivotUtil.PivotDataTypes.Number : Dim wert As Double = Conv.ToDouble(pivotGroups(targetElement.TargetGroupValue).Item(x).TargetValue, 0) : wert = wert + Conv.ToDouble(targetElement.TargetValue, 0) : pivotGroups(targetElement.TargetGroupValue).Item(x).TargetValue = wert
                                    Case PivotUtil.PivotDataTypes.Text : If Conv.ToString(targetElement.TargetValue, "").Trim.Length > 0 Then pivotGroups(targetElement.TargetGroupValue).Item(x).TargetValue = targetElement.TargetValue
                                    Case PivotUtil.PivotDataTypes.Text_Concat :
                                        If Conv.ToString(targetElement.TargetValue, "").Trim.Length > 0 Then
                                            If Conv.ToString(pivotGroups(targetElement.TargetGroupValue).Item(x).TargetValue, "").Trim.Length > 0 Then
                                                pivotGroups(targetElement.TargetGroupValue).Item(x).TargetValue = Conv.ToString(pivotGroups(targetElement.TargetGroupValue).Item(x).TargetValue, "") + "; "
                                            End If

                                            ' Joining follows the same rule as within a row:
                                            ' "3.00" already stored and "x" arriving give "3.00;
                                            ' x".
                                            pivotGroups(targetElement.TargetGroupValue).Item(x).TargetValue = Conv.ToString(pivotGroups(targetElement.TargetGroupValue).Item(x).TargetValue, "") + Conv.ToString(targetElement.TargetValue, "")
                                        End If
                                End Select
                                isInlist = True
                            End If
                            x = x + 1
                        Next

                        ' Unmatched elements are appended, so a group's column order follows the
                        ' order in which elements first appeared.
                        If Not isInlist Then
                            pivotGroups(targetElement.TargetGroupValue).Add(targetElement)
                        End If
                    Else
                        Dim targetList As List(Of PivotUtil.PivotElement) = New List(Of PivotUtil.PivotElement)
                        targetList.Add(targetElement)
                        pivotGroups.Add(targetElement.TargetGroupValue, targetList)
                    End If
                End If
            Next
        Next

        Dim excelEngine As ExcelEngine = Nothing
        Dim fs As FileStream = Nothing
        Try
            Cursor.Current = Cursors.WaitCursor
            Dim numberOfPivotGroups = pivotGroups.Count

            Dim numberOfGridRows As Integer = pivotTableSetting.StartRow
            Dim numberOfGridCol As Integer = 0
            Dim numberOfGridColIfPositionColumn As Integer = pivotTableSetting.StartColumn

            Dim tableRowPosition As Integer = 1

            ' With a position column, data starts one column further right and the position number
            ' takes the column at StartColumn. For example, StartColumn 0 puts positions in A and
            ' data from B onward.
            If pivotTableSetting.ShowPositionColumn Then numberOfGridColIfPositionColumn = numberOfGridColIfPositionColumn + 1

            ' Row numbers in A1 addresses are 1-based, so a StartRow of 0 or less is treated as 1.
            If numberOfGridRows <= 0 Then numberOfGridRows = 1

            numberOfGridCol = numberOfGridColIfPositionColumn

            excelEngine = New ExcelEngine()
            Dim application As IApplication = excelEngine.Excel
            ' Lets a formula assigned to a multi-cell range shift its relative references for each
            ' cell, which the formula case below relies on.
            application.EnableIncrementalFormula = True
            Dim workbook As IWorkbook
            Dim workSheet As IWorksheet
            Dim tabSheetNames As List(Of String) = New List(Of String)

            If pivotTableSetting.SourceExcelPath <> "" Then
                ' Opened with shared read/write access so a file that is open elsewhere can still
                ' be loaded. The output is still saved under a new name below.
                fs = New FileStream(pivotTableSetting.SourceExcelPath, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite)
                fs.Seek(0, SeekOrigin.Begin)

                workbook = application.Workbooks.Open(fs)

                ' Comments holds "row;position", written at the end of an earlier export. Both
                ' values continue from there, and a part that does not convert becomes 0.
                If workbook.BuiltInDocumentProperties.Comments <> "" Then
                    If workbook.BuiltInDocumentProperties.Comments.Contains(";") Then
                        numberOfGridRows = Conv.ToInteger(workbook.BuiltInDocumentProperties.Comments.Split(";")(0), 0)
                        tableRowPosition = Conv.ToInteger(workbook.BuiltInDocumentProperties.Comments.Split(";")(1), 0)
                    End If
                End If
            Else
                tabSheetNames.Add("Mappe1")
                workbook = application.Workbooks.Create(tabSheetNames.ToArray())
            End If

            workSheet = workbook.Worksheets(0)

            ' Data in PivotTable eintragen
            Dim startSumFormula As Boolean = False

            ' Header captions come from the first group's elements only. startSumFormula turns
            ' True after that group, so later groups write nothing here.
            If pivotTableSetting.ShowHeadlineRow Then
                For Each pivotGroup As KeyValuePair(Of String, List(Of PivotUtil.PivotElement)) In pivotGroups
                    For Each element As PivotUtil.PivotElement In pivotGroup.Value
                        If Not startSumFormula Then
                            workSheet.Range(GetCharacterFromNumber(numberOfGridCol + 1).ToString() & numberOfGridRows).Text = Conv.ToString(element.SourceColumnName, "")
                            numberOfGridCol = numberOfGridCol + 1
                            ' The position column caption goes in the column left of the data, on
                            ' the header row.
                            If pivotTableSetting.ShowPositionColumn Then workSheet.Range(GetCharacterFromNumber(numberOfGridColIfPositionColumn - 1 + 1).ToString() & numberOfGridRows).Text = pivotTableSetting.PositionColumnName
                        End If
                    Next
                    startSumFormula = True
                Next
                ' The header uses a row only if at least one group existed, so data follows it
                ' directly.
                If startSumFormula Then numberOfGridRows = numberOfGridRows + 1
            End If

            numberOfGridCol = numberOfGridColIfPositionColumn

            ' Each group becomes one worksheet row, with columns running from the first data
            ' column in element order.
            For Each pivotGroup As KeyValuePair(Of String, List(Of PivotUtil.PivotElement)) In pivotGroups
                For Each element As PivotUtil.PivotElement In pivotGroup.Value
                    Select Case element.PivotDataType
                        Case PivotUtil.PivotDataTypes.Text, PivotUtil.PivotDataTypes.Text_Concat : workSheet.Range(GetCharacterFromNumber(numberOfGridCol + 1).ToString() & numberOfGridRows).Text = Conv.ToString(element.TargetValue, "")
                        Case PivotUtil.PivotDataTypes.Number : workSheet.Range(GetCharacterFromNumber(numberOfGridCol + 1).ToString() & numberOfGridRows).Number = Conv.ToDouble(element.TargetValue, 0)
                        Case PivotUtil.PivotDataTypes.empty
                        Case PivotUtil.PivotDataTypes.formula
                            ' From the second row on, the previous row's formula is assigned to
                            ' the two-cell range of the row above and the current row, so
                            ' incremental formulas shift their references into the new row. The
                            ' first row keeps whatever formula the sheet already has.
                            If numberOfGridRows <> Math.Max(pivotTableSetting.StartRow, 1) Then 'ersten Datensatz ohne Übernahme der Formatierung eintragen 
                                workSheet(Conv.ToString(GetCharacterFromNumber(numberOfGridCol + 1).ToString() & (numberOfGridRows - 1), "") + ":" + Conv.ToString(GetCharacterFromNumber(numberOfGridCol + 1).ToString() & (numberOfGridRows), "")).Formula = workSheet.Range(GetCharacterFromNumber(numberOfGridCol + 1).ToString() & (numberOfGridRows - 1)).Formula
                            End If
                    End Select

                    If (numberOfGridRows - 1) > 0 Then
                        If numberOfGridRows <> pivotTableSetting.StartRow Then 'ersten Datensatz ohne Übernahme der Formatierung eintragen 
                            ' Style and row height are copied from the row above, so a formatted
                            ' row in an existing workbook is repeated downward. The StartRow row
                            ' itself is left untouched.
                            workSheet.Range(GetCharacterFromNumber(numberOfGridCol + 1).ToString() & numberOfGridRows).CellStyle = workSheet.Range(GetCharacterFromNumber(numberOfGridCol + 1).ToString() & (numberOfGridRows - 1)).CellStyle
                            workSheet.Range(GetCharacterFromNumber(numberOfGridCol + 1).ToString() & numberOfGridRows).RowHeight = workSheet.Range(GetCharacterFromNumber(numberOfGridCol + 1).ToString() & (numberOfGridRows - 1)).RowHeight
                        End If
                    End If

                    numberOfGridCol = numberOfGridCol + 1
                Next
                If pivotTableSetting.ShowPositionColumn Then
                    ' Positions count 1, 2, 3 per group row, or continue from the stored count
                    ' when appending to an existing file.
                    workSheet.Range(GetCharacterFromNumber(numberOfGridColIfPositionColumn - 1 + 1).ToString() & numberOfGridRows).Number = tableRowPosition
                    'Zeilenformatierung übertragen
                    If (numberOfGridRows - 1) > 0 Then
                        If numberOfGridRows <> pivotTableSetting.StartRow Then 'ersten Datensatz ohne Übernahme der Formatierung eintragen
                            workSheet.Range(GetCharacterFromNumber(numberOfGridColIfPositionColumn - 1 + 1).ToString() & numberOfGridRows).CellStyle = workSheet.Range(GetCharacterFromNumber(numberOfGridColIfPositionColumn - 1 + 1).ToString() & (numberOfGridRows - 1)).CellStyle
                            workSheet.Range(GetCharacterFromNumber(numberOfGridColIfPositionColumn - 1 + 1).ToString() & numberOfGridRows).RowHeight = workSheet.Range(GetCharacterFromNumber(numberOfGridColIfPositionColumn - 1 + 1).ToString() & (numberOfGridRows - 1)).RowHeight
                        End If
                    End If

                    tableRowPosition = tableRowPosition + 1
                End If


                numberOfGridRows = numberOfGridRows + 1
                numberOfGridCol = numberOfGridColIfPositionColumn
            Next

            'Summenfelder eintragen...

            Dim sumProcessed As Boolean = False
            ' The sum row sits directly below the last data row, with column positions taken from
            ' one group's elements. Once a group has produced a sum, later groups are skipped.
            For Each pivotGroup As KeyValuePair(Of String, List(Of PivotUtil.PivotElement)) In pivotGroups
                If Not sumProcessed Then
                    For Each element As PivotUtil.PivotElement In pivotGroup.Value
                        If element.IsSumColumn Then
                            ' Example: StartRow 3 with data ending at row 7 gives SUM(C3:C7) in
                            ' column C. A header text inside that range is ignored by SUM.
                            workSheet.Range(GetCharacterFromNumber(numberOfGridCol + 1).ToString() & numberOfGridRows).Formula = "SUM(" & GetCharacterFromNumber(numberOfGridCol + 1).ToString() & Math.Max(pivotTableSetting.StartRow, 1) & ":" & GetCharacterFromNumber(numberOfGridCol + 1).ToString() & (numberOfGridRows - 1) & ")"
                            sumProcessed = True
                        End If

                        numberOfGridCol = numberOfGridCol + 1
                    Next
                End If
            Next

            If Not pivotTableSetting.additionalData Is Nothing Then
                For Each pair As KeyValuePair(Of String, String) In pivotTableSetting.additionalData
                    ' Each key is used as a cell address such as "B2" and receives its value as
                    ' text, which may overwrite exported cells.
                    workSheet.Range(pair.Key).Text = pair.Value
                Next
            End If

            ' Autofit to used cells
            If pivotTableSetting.AutoSize Then
                workSheet.UsedRange.AutofitRows()
                workSheet.UsedRange.AutofitColumns()
            End If

            ' Stores the sum row's number and the next position. A later export appending to this
            ' file starts at that row, so its data replaces this sum row and a new sum follows
            ' below.
            workbook.BuiltInDocumentProperties.Comments = numberOfGridRows.ToString() + ";" + tableRowPosition.ToString()

            Dim telerikControlGuid As String = Guid.NewGuid().ToString()
            Dim filename As String = telerikControlGuid + "_ListenExport.xls"
            Dim Folder As String = repositoryPath + "\ListExport\"
            If Not System.IO.Directory.Exists(Folder) Then
                System.IO.Directory.CreateDirectory(Folder)
            End If

            Dim FullPath = Folder + "\" + filename
            workbook.SaveAs(FullPath)
            workbook.Close()
            Process.Start(FullPath)
        Catch ex As Exception
            CERPException.Show(ex, False, Nothing)
        Finally
            Cursor.Current = Cursors.Default
            If excelEngine IsNot Nothing Then excelEngine.Dispose()
            ' The source stream is closed only after saving, because the workbook was loaded from
            ' it.
            If fs IsNot Nothing Then fs.Dispose()
        End Try
    End Sub

End Class
