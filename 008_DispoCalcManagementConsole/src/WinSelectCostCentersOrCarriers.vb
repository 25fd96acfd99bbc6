' Shows a dialog that loads either cost centers or cost carriers from a stored procedure, chosen
' by Mode, and displays them as a self-referencing tree in a grid. Database and Mode must be set
' before the form loads, because OnLoad reads both. The loaded data object is disposed when the
' form closes, and double-clicking a row closes the dialog with OK.
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem
Imports Janus.Windows.GridEX

Public Class WinSelectCostCentersOrCarriers


    Public Enum Modes
        CostCenters = 1
        CostCarriers = 2
    End Enum


    Protected m_ds As CERPSqlDataObject

    Public Property Database As CERPSqlDatabase

    Public Property Mode As Modes = Modes.CostCenters

    Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        Select Case Mode
            Case Modes.CostCenters
                m_ds = Database.GetData("exec cerp_userconf.xsel_list_costcenters")
                Me.Text = "Kostenstellen"
                DialogCaption.Text = "Kostenstellen"
            Case Modes.CostCarriers
                m_ds = Database.GetData("exec cerp_userconf.xsel_list_costcarriers")
                Me.Text = "Kostenträger"
                DialogCaption.Text = "Kostenträger"
        End Select

        With gridCostCenters

            ' The id and parentid columns stay in the grid but hidden so that the self-reference
            ' below can link rows. Only fullname is visible.
            .AddHiddenColumn("id")
            .AddHiddenColumn("parentid")
            .AddHiddenColumn("number")
            .AddHiddenColumn("name")
            .AddHiddenColumn("children_count")
            Dim cfullname = .AddColumn("fullname", "Name", 100)
            cfullname.ColumnType = ColumnType.ImageAndText
            cfullname.Image = My.Resources.png_16_task_euro

            .Hierarchical = True
            .RootTable.HierarchicalMode = HierarchicalMode.SelfReference
            ' Rows are nested by matching parentid against the id of other rows. The fullname
            ' column carries the expand toggles.
            .RootTable.SelfReferencingSettings.ChildDataMember = "parentid"
            .RootTable.SelfReferencingSettings.ParentDataMember = "id"
            .RootTable.SelfReferencingSettings.ExpandColumn = cfullname
            .SetDataBinding(m_ds.Dataset, "Table")
            .BindingContext = New BindingContext
            ExpandTwoTiers(1)
        End With
    End Sub

    Protected Overrides Sub OnClosing(e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)

        ' m_ds is only assigned in OnLoad, so this check covers a form that closes before it
        ' loads.
        If m_ds IsNot Nothing Then
            m_ds.Dispose()
        End If


    End Sub

    ''' <summary>
    ''' The single call passes 1, which is below the limit of 2, so the body runs once. Rows whose
    ''' parentid is empty or not numeric convert to 0 and are expanded as roots. Every child row of
    ''' the rows that GetRows returns is then expanded too.
    ''' </summary>
    Private Sub ExpandTwoTiers(lvl As Integer)
        If lvl > 2 Then Exit Sub

        For Each r In gridCostCenters.GetRows
            If Conv.ToInteger(r.Cells("parentid").Value, 0) = 0 Then
                r.Expanded = True
            End If
        Next

        For Each r2 In gridCostCenters.GetRows
            For Each r3 In r2.GetChildRows
                r3.Expanded = True
            Next
        Next
    End Sub

    Private Sub gridCostCenters_RowDoubleClick(sender As Object, e As RowActionEventArgs) Handles gridCostCenters.RowDoubleClick
        ' Setting DialogResult on a form shown modally closes it with OK.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub gridCostCenters_FormattingRow(sender As Object, e As RowLoadEventArgs) Handles gridCostCenters.FormattingRow
        If e.Row.RowType = RowType.Record Then
            ' An empty children_count converts to 0, so rows without a count keep the default
            ' style. The "textbold" style has to exist in the grid's FormatStyles.
            If Conv.ToInteger(e.Row.Cells("children_count").Value, 0) > 0 Then
                e.Row.RowStyle = gridCostCenters.FormatStyles("textbold")
            End If
        End If
    End Sub
End Class
