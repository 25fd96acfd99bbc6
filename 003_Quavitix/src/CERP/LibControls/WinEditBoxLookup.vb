' Dialog that lets the user pick a record from an external data source chosen in a combo box,
' showing the rows of a query in a grid. OnLoad matches the combo to the source stored in the
' EditBoxLookup's own data row, builds the grid columns, then calls Update. Update runs the query
' against the selected database and moves to the row matching the current value. Later combo
' changes write the new source back to that row and run Update again. A timer enables OK only
' while a record row is current, and double-clicking a row acts like clicking OK.
Imports Quavitix.CERP.LibSystem
Imports Janus.Windows.GridEX

Namespace CERP.LibControls
Public Class WinEditBoxLookup

    Inherits Quavitix.CERP.LibSystem.CERPDialog_OKCancel

    Protected m_result As Object = Nothing

    Public Overloads ReadOnly Property Result As Object
        Get
            Return Me.m_result
        End Get
    End Property
    ''' <summary>
    ''' Stays True until OnLoad has built the columns, so selection changes raised while the combo
    ''' is being set up neither write back nor query early.
    ''' </summary>
    Protected m_isloading As Boolean = True
    ''' <summary>
    ''' Holds the current query result; Update replaces it and closing the form disposes it.
    ''' </summary>
    Protected m_ds As LibDatabase.Sql.CERPSqlDataObject
#Region "Initialization"

    Public Sub New()

        ' This Class overwrites Constructor, Most importantly InitializeComponents()
        ' Control Items are Created There
        ' I guess this line is needed, so that they are ACTUALLY CREATED when this Object()
        ' IS CREATED !!!!

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)

        MyBase.OnLoad(e)

        Dim v_object As String = Me.EditBoxLookup.OwnDataRow(me.EditBoxLookup.OwnDataSourceMember).ToString
        ' An empty stored source falls back to the combo's first entry, which is written back to
        ' the row so Update can resolve a database from it.
        If v_object = "" Then
            cmbExternalDataSource.SelectedIndex = 0
            Me.EditBoxLookup.OwnDataRow(Me.EditBoxLookup.OwnDataSourceMember) = cmbExternalDataSource.SelectedValue.ToString
        Else
            cmbExternalDataSource.SelectedValue = v_object
        End If

        Dim v_column As GridEXColumn
        Dim v_colw As Integer = 100

        With gridLookup
            v_column = .AddColumn("icon", "", 20, "", True, True, False, InheritableBoolean.True, ColumnType.Text, CERPGridEXBase.colformattypes.isdefault, EditType.NoEdit, FilterEditType.DropDown, False, InheritableBoolean.True, True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.FilterModeContains)
            v_column.Image = My.Resources.png_16_database
            .AddHiddenColumn(me.EditBoxLookup.ExternalValueMember)
            .AddColumn(me.EditBoxLookup.ExternalDisplayMember, "Wert", v_colw, "", True, True, False, InheritableBoolean.True, ColumnType.Text, CERPGridEXBase.colformattypes.isdefault, EditType.NoEdit, FilterEditType.DropDown, True, InheritableBoolean.True, True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.FilterModeContains)
            ' Extra columns come as a semicolon-separated list, and each entry may carry a width
            ' after a colon, e.g. "Name:150" adds column Name 150 wide; entries without a colon
            ' get width 100.
            Dim v_addcolumns() As String = me.EditBoxLookup.ExternalAdditionalDisplayMembers.Split(";"c)
            For Each v_addcolumn As String In v_addcolumns
                v_colw = 100
                If v_addcolumn.Contains(":") Then
                    v_colw = Conv.ToInteger(v_addcolumn.Substring(v_addcolumn.IndexOf(":") + 1), 0)
                    v_addcolumn = v_addcolumn.Substring(0, v_addcolumn.IndexOf(":"))
                End If
                .AddColumn(v_addcolumn, "", v_colw, "", True, True, False, InheritableBoolean.True, ColumnType.Text, CERPGridEXBase.colformattypes.isdefault, EditType.NoEdit, FilterEditType.DropDown, True, InheritableBoolean.True, True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.FilterModeContains)

            Next
        End With
        m_isloading = False
        Me.Update()
    End Sub

    Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
        MyBase.OnFormClosed(e)
        Memory.DisposeObject(Me.m_ds)
    End Sub

    Private Sub cmbExternalDataSource_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbExternalDataSource.SelectedValueChanged
        If Not m_isloading Then
            Me.EditBoxLookup.OwnDataRow(Me.EditBoxLookup.OwnDataSourceMember) = cmbExternalDataSource.SelectedValue.ToString
            Me.Update()
        End If
    End Sub


    'External Data Source
    Protected Sub Update()
        Dim v_exdatasource As String = Me.EditBoxLookup.OwnDataRow(Me.EditBoxLookup.OwnDataSourceMember).ToString
        Dim v_exid As String = Me.EditBoxLookup.OwnDataRow(Me.EditBoxLookup.OwnValueMember).ToString

        Dim v_exquery As String = Me.EditBoxLookup.ExternalQuery
        Dim v_database = Me.EditBoxLookup.ExternalDatabases.Databases(v_exdatasource)
        ' The previous data object is disposed before the new query replaces it, so repeated
        ' source changes do not leave old result sets open.
        Memory.DisposeObject(Me.m_ds)
        m_ds = v_database.GetOnlineDataObject(v_exquery, Nothing, LibDatabase.Sql.CERPSqlDatabase.ConnectionModes.Default)
        ' Binds to the first table of the result, so the query's first result set is the one
        ' shown.
        gridLookup.SetDataBinding(Me.m_ds.Dataset, me.m_ds.Dataset.Tables(0).TableName)
        Me.gridLookup.BindingContext = new BindingContext
        ' Moves to the row whose hidden value column equals the stored value, so the current
        ' choice is selected when the grid refills.
        gridLookup.Find(gridLookup.RootTable.Columns(me.EditBoxLookup.ExternalValueMember), ConditionOperator.Equal, v_exid, -1, 1)

    End Sub

    Public Property EditBoxLookup As EditBoxLookup

    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
        If gridLookup.GetRow IsNot Nothing AndAlso gridLookup.GetRow.RowType = RowType.Record Then
            cmdOk.Enabled = True
        Else
            cmdOk.Enabled = False

        End If
    End Sub

    Private Sub gridLookup_FormattingRow(sender As Object, e As RowLoadEventArgs) Handles gridLookup.FormattingRow
    End Sub

    Private Sub gridLookup_RowDoubleClick(sender As Object, e As RowActionEventArgs) Handles gridLookup.RowDoubleClick
        Me.InvokeOnClick(cmdOk, New EventArgs)


    End Sub


#End Region


End Class

End Namespace
