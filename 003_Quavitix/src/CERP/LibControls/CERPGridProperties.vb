' Presents key/value settings as a grouped property grid. Each row holds key, category, name,
' type, value_default and value, grouped by category, and only the value column is editable.
' AddValue appends rows and GetValue looks a key up. During formatting a value is shown according
' to its type, and an empty value shows its default or NullText in gray. After editing, the
' entered value is coerced to its type, and a blank entry becomes DBNull so the default shows
' again.
Imports Quavitix.CERP.LibSystem
Imports Janus.Windows.GridEX

Namespace CERP.LibControls

Public Class CERPGridProperties

    Inherits CERPGridEX
    ''' <summary>
    ''' While set, OnFormattingRow returns at once. AddValue raises it around AddItem and then calls
    ''' Refresh so the new row is formatted.
    ''' </summary>
    Dim m_norefresh As Boolean = False

    'object füllen  
    'key, category, name, value_default, value


    Public Property IsDefaultGray As Boolean = True
    ''' <summary>
    ''' Shown, in the textgray style, when both value and value_default are DBNull and ShowNullText
    ''' is True.
    ''' </summary>
    Public Property NullText As String = "nicht angegeben"
    Public Property ShowNullText As Boolean = True ' True: wenn Wert eine nicht existenter Key ist, dann wird der Text von NullText eingetragen. False: wenn Wert eine nicht existenter Key ist, dann wird der Default Wert im Text eingetragen als text grau

    Public Sub New()

        Initialize()

    End Sub


    ''' <summary>
    ''' Columns are rebuilt from scratch in the same order AddValue passes its array: key, category,
    ''' name, type, value_default, value.
    ''' </summary>
    Public Sub Initialize()
        Me.RootTable.Columns.Clear()


        Me.BoundMode = Janus.Windows.GridEX.BoundMode.Bound

        AddHiddenColumn("key")
        ' Rows are grouped by category. Because the column is hidden when grouped and the group
        ' prefix is empty, group rows show only the category text.
        Dim colCat As GridEXColumn = AddColumn("category", "Kategorie", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, ColumnType.Text, CERPGridEXBase.colformattypes.isdefault, EditType.NoEdit, FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.FilterModeContains)
        colCat.HideWhenGrouped = InheritableBoolean.True
        colCat.DefaultGroupPrefix = ""
        Me.RootTable.Groups.Add(colCat)
        AddColumn("name", "Vorgabe", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, ColumnType.Text, CERPGridEXBase.colformattypes.isdefault, EditType.NoEdit, FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.FilterModeContains)
        AddHiddenColumn("type")
        AddHiddenColumn("value_default")
        Dim col As GridEXColumn = AddColumn("value", "Wert", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, ColumnType.Text, CERPGridEXBase.colformattypes.isdefault, EditType.NoEdit, FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.True, True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.FilterModeContains)
        ' Only the value column gets a TextBox editor; every other visible column is NoEdit.
        col.EditType = EditType.TextBox

        Me.RootTable.RowHeight = 20
        Me.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.UseControlStyle ' Der kleine schwarze Pfeil auf grauem Grund
        Me.FilterMode = Janus.Windows.GridEX.FilterMode.None

        RaiseRowEnterPressed = False

        Me.SelectedFormatStyle.BackColor = Color.Empty
        Me.SelectedInactiveFormatStyle.BackColor = Color.Empty
        Me.SelectedFormatStyle.ForeColor = Color.Empty
        Me.SelectedInactiveFormatStyle.ForeColor = Color.Empty

        Me.CellSelectionMode = CellSelectionMode.CellWithColumnSelect

    End Sub


    Public Sub AddValue(key As String, category As String, name As String, tp As String, value_default As Object, value As Object)
        m_norefresh = True
        AddItem(New Object() {key, category, name, tp, value_default, value})
        m_norefresh = False
        Refresh()
    End Sub

    ''' <summary>
    ''' Scans every data row and compares keys case-insensitively, so "Port" finds "port". It
    ''' returns the stored value, which may be DBNull even while a default is displayed, and returns
    ''' Nothing when no key matches.
    ''' </summary>
    Public Function GetValue(key As String) As Object
        Dim rows() As GridEXRow = GetDataRows()
        For Each Row As GridEXRow In rows
            If Row.Cells("key").Value.ToString.ToLower = key.ToLower Then
                Return Row.Cells("value").Value
            End If
        Next
        Return Nothing
    End Function


    Protected Overrides Sub OnFormattingRow(e As RowLoadEventArgs)
        MyBase.OnFormattingRow(e)
        If DesignMode Then Exit Sub
        ' Skips formatting in the designer, while AddValue is inserting, and in grids that lack
        ' the type column.
        If m_norefresh Then Exit Sub
        If Not e.Row.GridEX.RootTable.Columns.Contains("type") Then Exit Sub

        If e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then
            ' An empty value is displayed from the default. Only the cell's Text changes, so the
            ' stored value stays DBNull.
            If IsDBNull(e.Row.Cells("value").Value) Then
                If IsDBNull(e.Row.Cells("value_default").Value) AndAlso ShowNullText Then
                    e.Row.Cells("value").Text = NullText
                    e.Row.Cells("value").FormatStyle = e.Row.GridEX.FormatStyles("textgray")
                Else 'Defaultwert als grauer Text anzeigen
                    ' The default is formatted by type: "f2" turns 3.5 into "3.50", "c" uses the
                    ' current culture's currency format, "HH:mm" shows hours and minutes, and "f0"
                    ' shows no decimals. Unknown types use ToString, which gives an empty string
                    ' for a DBNull default.
                    Select Case e.Row.Cells("type").Value.ToString.ToLower
                        Case "decimal"
                            e.Row.Cells("value").Text = Format(Conv.ToDecimal(e.Row.Cells("value_default").Value, 0, 2), "f2")
                        Case "currency"
                            e.Row.Cells("value").Text = Format(Conv.ToDecimal(e.Row.Cells("value_default").Value, 0, 2), "c")
                        Case "time"
                            e.Row.Cells("value").Text = Format(Conv.ToDateTime(e.Row.Cells("value_default").Value, DateTime.MinValue), "HH:mm")
                        Case "int"
                            e.Row.Cells("value").Text = Format(Conv.ToDecimal(e.Row.Cells("value_default").Value, 0, 2), "f0")
                        Case Else
                            e.Row.Cells("value").Text = e.Row.Cells("value_default").Value.ToString
                    End Select
                End If
                ' The NullText case is grayed even when IsDefaultGray is False, because of the
                ' style assignment above.
                If IsDefaultGray Then
                    e.Row.Cells("value").FormatStyle = e.Row.GridEX.FormatStyles("textgray")
                End If
            Else
                Select Case e.Row.Cells("type").Value.ToString.ToLower
                    Case "decimal"
                        e.Row.Cells("value").Text = Format(Conv.ToDecimal(e.Row.Cells("value").Value, 0, 2), "f2")
                    Case "currency"
                        e.Row.Cells("value").Text = Format(Conv.ToDecimal(e.Row.Cells("value").Value, 0, 2), "c")
                    Case "time"
                        e.Row.Cells("value").Text = Format(Conv.ToDateTime(e.Row.Cells("value").Value, DateTime.MinValue), "HH:mm")
                    Case "int"
                        e.Row.Cells("value").Text = Format(Conv.ToDecimal(e.Row.Cells("value").Value, 0, 2), "f0")
                    Case Else
                        e.Row.Cells("value").Text = e.Row.Cells("value").Value.ToString
                End Select
                ' Clears the style so a gray style from an earlier, empty state doesn't stick once
                ' a real value exists.
                e.Row.Cells("value").FormatStyle = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Editing only the value column matters here. Blank or whitespace input becomes DBNull, which
    ''' makes formatting show the default again. Otherwise int, decimal and currency fall back to 0
    ''' when the input is not numeric, and time falls back to 00:00 when it is not a date. Unknown
    ''' types keep the text as entered.
    ''' </summary>
    Protected Overrides Sub OnCellEdited(e As Janus.Windows.GridEX.ColumnActionEventArgs)
        MyBase.OnCellEdited(e)
        If e.Column.Key = "value" Then
            If Conv.ToString(GetRow.Cells(e.Column.Key).Value, "").Trim.Length = 0 Then
                GetRow.BeginEdit()
                GetRow.Cells(e.Column.Key).Value = DBNull.Value
                GetRow.EndEdit()
            Else
                Select Case GetRow.Cells("type").Value.ToString.Trim.ToLower
                    Case "int"
                        If IsNumeric(GetRow.Cells(e.Column.Key).Value) Then
                            GetRow.Cells(e.Column.Key).Value = Conv.ToInteger(GetRow.Cells(e.Column.Key).Value, 0)
                        Else
                            GetRow.Cells(e.Column.Key).Value = 0
                        End If

                    Case "decimal"
                        If IsNumeric(GetRow.Cells(e.Column.Key).Value) Then
                            GetRow.Cells(e.Column.Key).Value = Conv.ToDecimal(GetRow.Cells(e.Column.Key).Value, 0, 2)
                        Else
                            GetRow.Cells(e.Column.Key).Value = 0
                        End If

                    Case "currency"
                        If IsNumeric(GetRow.Cells(e.Column.Key).Value) Then
                            GetRow.Cells(e.Column.Key).Value = Conv.ToDecimal(GetRow.Cells(e.Column.Key).Value, 0, 2)
                        Else
                            GetRow.Cells(e.Column.Key).Value = 0
                        End If

                    Case "time"
                        If IsDate(GetRow.Cells(e.Column.Key).Value) Then

                            GetRow.Cells(e.Column.Key).Value = Conv.ToDateTime(GetRow.Cells(e.Column.Key).Value, DateTime.MinValue)

                        Else
                            GetRow.Cells(e.Column.Key).Value = CDate("00:00")
                        End If

                End Select
            End If
        End If
    End Sub

End Class

End Namespace
