' Lets the user pick a country from a filterable grid and exposes the chosen code through
' CountryCode. The caller sets CountryList before the form loads. OnLoadInternal then builds the
' columns and binds the grid to the first table of that dataset, sorted by country name. Selection
' changes copy the current record row's code into CountryCode. A timer keeps OK enabled only while
' a record row is current, and Enter or a double-click on a record row presses OK.
Imports Quavitix.CERP.LibDatabase.Sql
Imports Janus.Windows.GridEX

Namespace CERP.LibControls
Public Class WinEditboxCountrySelect

    ''' <summary>
    ''' Must be assigned before loading, because OnLoadInternal reads its Dataset and first table
    ''' without a null check.
    ''' </summary>
    Public Property CountryList As CERPSqlDataObject
    ''' <summary>
    ''' Holds the last record row's code, so moving onto a non-record row leaves it unchanged, and
    ''' it stays empty if no record is ever selected.
    ''' </summary>
    Public Property CountryCode As String = ""

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    End Sub

    Protected Overrides Sub OnLoadInternal()
        MyBase.OnLoadInternal()

        ' Lets the form's OnKeyDown see Enter even while the grid has focus.
        Me.KeyPreview = True

        With Me.gridCountries
            .RootTable.RowHeight = 23
            .AddHiddenColumn("id")
            .AddColumn("country",
                             My.Resources.GlobalStrings.country, 250, "", True, True, False,
                             InheritableBoolean.True, ColumnType.Text, CERPGridEXBase.colformattypes.isdefault,
                             EditType.NoEdit, FilterEditType.TextBox, True, InheritableBoolean.True, True, True,
                             "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.FilterModeContains)
            .AddColumn("countrycode",
                             My.Resources.GlobalStrings.country_code, 100, "", True, True, False,
                             InheritableBoolean.True, ColumnType.Text, CERPGridEXBase.colformattypes.isdefault,
                             EditType.NoEdit, FilterEditType.TextBox, True, InheritableBoolean.True, True, True,
                             "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.FilterModeContains)

            ' With this sort, MoveFirst lands on the alphabetically first country.
            .RootTable.SortKeys.Add("country")

            .SetDataBinding(Me.CountryList.Dataset, Me.CountryList.Dataset.Tables(0).TableName)
            .BindingContext = New BindingContext
            Me.gridCountries.MoveFirst()
            .ActivateFilter()
        End With
    End Sub

    Private Sub gridCountries_SelectionChanged(sender As Object, e As EventArgs) Handles gridCountries.SelectionChanged
        ' Skipped while m_isloading is set, so selection changes in that phase don't overwrite
        ' CountryCode.
        If m_isloading Then Exit Sub
        If Me.gridCountries.GetRow IsNot Nothing Then
            If Me.gridCountries.GetRow.RowType = RowType.Record Then
                Me.CountryCode =
                        Me.gridCountries.GetRow.Cells("countrycode").Value.ToString()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rechecks the current row on each tick, and no row or any non-record row disables OK.
    ''' </summary>
    Private Overloads Sub m_updatetimer_Tick(sender As Object, e As EventArgs) Handles m_updatetimer.Tick
        If Me.gridCountries.GetRow IsNot Nothing Then
            If Me.gridCountries.GetRow.RowType = RowType.Record Then
                Me.cmdOK.Enabled = True
            Else
                Me.cmdOK.Enabled = False
            End If
        Else
            Me.cmdOK.Enabled = False
        End If
    End Sub

    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        ' Enter submits only on a record row, the same rule the timer uses to enable OK.
        If e.KeyCode = Keys.Enter Then
            If Me.gridCountries.GetRow Is Nothing Then Exit Sub
            If Me.gridCountries.GetRow.RowType = RowType.Record Then
                Me.cmdOK.PerformClick()
            End If
        End If
    End Sub

    Private Sub gridCountries_RowDoubleClick(sender As Object, e As RowActionEventArgs) Handles gridCountries.RowDoubleClick
        If e.Row.RowType = RowType.Record Then
            Me.cmdOK.PerformClick()
        End If
    End Sub
End Class
End Namespace
