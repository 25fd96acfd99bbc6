' Turns the grid dropdown into a one-column pick list bound to a dataset table. It shows the
' display column and keeps the value column hidden. When an item is chosen, it writes the hidden
' value of the current row into the target cell. The list opens positioned on the row that matches
' the current id.
Imports System
Imports System.Windows.Forms
Imports Janus.Windows.GridEX
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibControls

Namespace CERP.LibControls
Public Class WinGridExDropdownList
    Inherits WinGridEXDropdown


    Protected m_valuemember As String = ""

    Public Sub New(grid As GridEX, gr As GridEXRow, colkey As String, datasource As LibDatabase.Sql.CERPSqlDataObject, datamember As String, valuemember As String, displaymember As String, currentid As Object, Optional width As Integer = 200)
        MyBase.New(grid, gr, colkey, width)
        InitializeComponent()

        m_valuemember = valuemember

        With Me.gridValue
            .AddHiddenColumn(valuemember)
            .AddColumn(displaymember, "", 100, "", True, True, False, InheritableBoolean.True, ColumnType.Text, CERPGridEXBase.colformattypes.isdefault, EditType.NoEdit, FilterEditType.TextBox, True, InheritableBoolean.True, True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.FilterModeContains)
            .ColumnHeaders = InheritableBoolean.False
            .RootTable.RowHeight = 20
            .SetDataBinding(datasource.Dataset, datamember)
            .FilterMode = FilterMode.None
            .GridLines = GridLines.Horizontal
            .EnterKeyBehavior = EnterKeyBehavior.SelectAll
            .RaiseRowEnterPressed = True

            .BindingContext = New BindingContext 'workaround, otherwise filtering does not work
            ' The height fits at most 10 rows, each counted as row height plus one pixel for the
            ' gridline: 3 rows give 3 × 21 = 63, 25 rows are capped at 10 × 21 = 210 and scroll
            ' vertically, and an empty source gives height 0.
            Dim shownrows As Integer = Me.gridValue.RowCount
            If shownrows > 10 Then shownrows = 10
            Dim newheight = shownrows * (Me.gridValue.RootTable.RowHeight + 1)
            Me.Height = newheight

            .ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical

            ' Moves the current row to the one whose hidden value column equals currentid, so the
            ' existing value starts out selected.
            .Find(.RootTable.Columns(m_valuemember), ConditionOperator.Equal, currentid, -1, 1)
        End With
    End Sub

    ''' <summary>
    ''' Returns the hidden value column of the current row, not the text the user sees.
    ''' </summary>
    Protected Overrides Function GetCurrentItem() As Object
        Return Me.gridValue.GetRow.Cells(m_valuemember).Value
    End Function

    ''' <summary>
    ''' Only a click that lands on a cell picks a value; clicks on other grid areas leave the list
    ''' open.
    ''' </summary>
    Private Sub gridReleases_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles gridValue.MouseClick
        If Me.gridValue.HitTest = GridArea.Cell Then
            Me.SelectItem()
            Me.Close()

        End If

    End Sub
End Class
End Namespace
