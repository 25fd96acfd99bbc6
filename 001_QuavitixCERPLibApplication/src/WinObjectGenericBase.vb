' Serves as a base form for data-entry windows: it binds controls to tables in a CERPSqlDataObject
' dataset, notes when the user edits a bound control, and commits that edit when the control is
' validated. Each binding helper records the control by name in m_boundcontrols, attaches
' Validated plus a change handler, and caps text length from the column's MaxLength. Change
' handlers set m_userhaschangeddata only after EnableChangeDetection, and BoundControl_Validated
' then calls EndCurrentEdit and clears the flag. The form also holds GridEX filter-row helpers, a
' focused-control lookup, F1 and help-button context help, and read-only switching.
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibSystem.FrameWork

''' <summary>
''' Acts as a Form: OnLoad, Icon, HelpButton and HelpButtonClicked come from the Form base, and
''' FindFocusedControl assigns Me to a ContainerControl.
''' </summary>
Public Class WinObjectGenericBase

    Public Sub New()
        MyBase.New()
        'This Call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() Call
    End Sub

#Region "Properties"
    ''' <summary>
    ''' Keyed by control Name, so two controls with the same Name share one entry, and the last one
    ''' bound wins.
    ''' </summary>
    Protected m_boundcontrols As New SortedList(Of String, BoundControl)
    ''' <summary>
    ''' Filled in OnLoad only at runtime, so it stays empty in the designer.
    ''' </summary>
    Protected m_listofcontrols As New List(Of Control)
    ''' <summary>
    ''' Stays False until EnableChangeDetection is called, so text set while data is loaded into
    ''' bound controls is not counted as a user edit.
    ''' </summary>
    Protected m_changedetectionenabled As Boolean
    ''' <summary>
    ''' Form-wide flag: any bound control's change handler sets it, and the next
    ''' BoundControl_Validated on a registered control clears it after committing.
    ''' </summary>
    Protected m_userhaschangeddata As Boolean
    ''' <summary>
    ''' Undefined means OnLoad takes the mode from Options_Dialog.IsHelpButton; any other value set
    ''' before load is kept.
    ''' </summary>
    Protected m_helpbuttonmode As CERPDialog.HelpButtonModes = CERPDialog.HelpButtonModes.Undefined
    Protected m_helpcontext As String = ""
    Protected m_isreadonly As Boolean = False
    Protected m_readonlyreason As String = ""

    Public Property HelpButtonMode As CERPDialog.HelpButtonModes
        Get
            Return Me.m_helpbuttonmode
        End Get
        Set(value As CERPDialog.HelpButtonModes)
            Me.m_helpbuttonmode = value
        End Set
    End Property

    Public Property HelpContext As String
        Get
            Return Me.m_helpcontext
        End Get
        Set(value As String)
            Me.m_helpcontext = value
        End Set
    End Property

    Public Property IsReadOnly As Boolean
        Get
            Return Me.m_isreadonly
        End Get
        Set(value As Boolean)
            Me.m_isreadonly = value
            ' Only True is acted on; setting False stores the flag and leaves the controls as they
            ' are.
            If Me.m_isreadonly Then
                Me.SetControlsReadOnly()
            End If
        End Set
    End Property

    Public Property ReadOnlyReason As String
        Get
            Return Me.m_readonlyreason
        End Get
        Set(value As String)
            Me.m_readonlyreason = value
        End Set
    End Property

#End Region

#Region "Types"
    ''' <summary>
    ''' Holds the DataSet and table a control is bound to, so BoundControl_Validated can find the
    ''' matching currency manager through BindingContext(dataset, table).
    ''' </summary>
    Protected Structure BoundControl
        Dim CtlName As String
        Dim CtlDataSource As DataSet
        Dim CtlTable As String
    End Structure
#End Region

#Region "Methods"

    ''' <summary>
    ''' Builds one filter from the grid's filter row: the first non-empty cell becomes the root
    ''' condition and each later non-empty cell is added to it. For example, Int32 5 in column A and
    ''' "ab" in column B give A Equal 5 plus B Contains "ab".
    ''' </summary>
    Protected Sub ApplyFilter(grid As Janus.Windows.GridEX.GridEX)
        Dim fc As New Janus.Windows.GridEX.GridEXFilterCondition
        Dim newcondition As Janus.Windows.GridEX.GridEXFilterCondition
        Dim firstcondition As Boolean = True
        Dim filterset As Boolean = False

        ' Copies the text still being typed in the edit box into the current cell, so the filter
        ' sees the pending value and not the last committed one.
        If grid.EditTextBox IsNot Nothing Then
            grid.GetRow().Cells(grid.CurrentColumn.Key).Text = grid.EditTextBox.Text
        End If
        ' With no filter row, the grid's current filter is left unchanged.
        If grid.FilterRow Is Nothing Then Return
        For Each cell As Janus.Windows.GridEX.GridEXCell In grid.FilterRow.Cells
            Dim cellvalue As Object = cell.Value

            ' Empty cells (Nothing, DBNull or empty text) are skipped; every other cell adds a condition.
            If cellvalue IsNot Nothing AndAlso cellvalue.ToString() <> "" Then
                filterset = True
                If firstcondition Then
                    firstcondition = False
                    fc.Column = cell.Column
                    fc.Value1 = cellvalue
                    ' Compares the lowercased type name: only Int32 and DateTime match exactly,
                    ' and any other type, including Decimal or Int64, falls to Contains.
                    Select Case cellvalue.GetType().ToString().ToLower()
                        Case "system.int32"
                            fc.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Equal
                        Case "system.datetime"
                            fc.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Equal
                        Case Else
                            fc.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Contains
                    End Select
                Else 'add 2nd and following conditions
                    newcondition = New Janus.Windows.GridEX.GridEXFilterCondition
                    newcondition.Column = cell.Column
                    newcondition.Value1 = cellvalue
                    ' As for the first condition, Int32 and DateTime values match exactly.
                    Select Case cellvalue.GetType().ToString().ToLower()
                        Case "system.int32"
                            newcondition.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Equal
                        Case "system.datetime"
                            newcondition.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Equal
                        Case Else
                            newcondition.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Contains
                    End Select
                    fc.AddCondition(newcondition)
                End If
            End If
        Next
        'set the filtercondition on GridEX if necessary
        If filterset Then
            grid.RootTable.FilterCondition = fc
            ' Only reached when the new filter leaves zero visible rows.
            If grid.RowCount = 0 Then
                grid.Row = -2
            End If
        Else
            ' Every filter cell was empty, so the filter is removed and all rows show again.
            grid.RootTable.FilterCondition = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Writes an existing root filter back into the filter-row cells, then rebuilds the filter from
    ''' those cells with ApplyFilter and switches the filter row to update on each value change.
    ''' </summary>
    Public Overridable Sub InitFilterRow(grid As Janus.Windows.GridEX.GridEX)
        Dim fc As Janus.Windows.GridEX.GridEXFilterCondition
        fc = grid.RootTable.FilterCondition
        If fc IsNot Nothing Then
            ' Works on a clone that is then reassigned, so the grid's original condition object is
            ' not changed in place.
            fc = fc.Clone()
            ' Only the root condition and its direct child conditions are written to cells;
            ' conditions nested deeper are not shown.
            If fc.Column IsNot Nothing Then
                grid.FilterRow.Cells(fc.Column.Key).Text = fc.Value1.ToString()
                For Each newcon As Janus.Windows.GridEX.GridEXFilterCondition In fc.Conditions
                    If newcon.Column IsNot Nothing Then
                        grid.FilterRow.Cells(newcon.Column.Key).Text = newcon.Value1.ToString()
                    End If
                Next
            End If
            grid.RootTable.FilterCondition = fc
        End If
        ' ApplyFilter rebuilds the filter from the cell values, so operators are chosen again from
        ' the value types, not copied from the restored condition.
        ApplyFilter(grid)
        grid.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
    End Sub

    ''' <summary>
    ''' Returns False when editing is off. Otherwise it returns True and, like a Delete key press,
    ''' removes the selected text in the edit box or the character right after the caret. Example:
    ''' "abc" with the caret at 1 and no selection becomes "ac". With the caret at the end, nothing
    ''' is removed.
    ''' </summary>
    Protected Function IsGridEditMode(grid As Janus.Windows.GridEX.GridEX) As Boolean
        If grid.EditMode = Janus.Windows.GridEX.EditMode.EditOff Then Return False
        If grid.EditTextBox IsNot Nothing Then
            If grid.EditTextBox.SelectionLength > 0 Then
                grid.EditTextBox.SelectedText = ""
            Else
                If grid.EditTextBox.SelectionStart < grid.EditTextBox.TextLength Then
                    grid.EditTextBox.SelectionLength = 1
                    grid.EditTextBox.SelectedText = ""
                End If
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' True only when ctl is the control FindFocusedControl returns. For a GridEX with
    ''' checkvaliddata, the current row must also exist and be a Record row.
    ''' </summary>
    Public Function IsSelected(ctl As Control, Optional checkvaliddata As Boolean = True) As Boolean
        If FindFocusedControl() Is ctl Then
            Select Case True
                Case TypeOf ctl Is Janus.Windows.GridEX.GridEX
                    ' Or evaluates both sides, but the right side guards GetRow() with AndAlso, so
                    ' a grid with no current row gives False and not an exception.
                    If Not checkvaliddata Or (Not DirectCast(ctl, Janus.Windows.GridEX.GridEX).GetRow() Is Nothing AndAlso DirectCast(ctl, Janus.Windows.GridEX.GridEX).GetRow().RowType = Janus.Windows.GridEX.RowType.Record) Then
                        Return True
                    Else
                        Return False
                    End If
                Case Else
                    Return True
            End Select
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Walks down ActiveControl through nested containers until it reaches a control that is not a
    ''' ContainerControl or is a GridEX. A GridEX ends the walk and is returned itself, not one of
    ''' its children. Returns Nothing when a container has no active control.
    ''' </summary>
    Protected Function FindFocusedControl() As Control
        Dim container As ContainerControl = Me
        Dim ctl As Control = Nothing
        While container IsNot Nothing
            ctl = container.ActiveControl
            Select Case True
                Case TypeOf ctl Is Janus.Windows.GridEX.GridEX
                    container = Nothing
                Case Else
                    container = TryCast(ctl, ContainerControl)
            End Select
        End While
        Return ctl
    End Function

    ''' <summary>
    ''' Depth-first pre-order list: each control comes right before all of its descendants. Example:
    ''' Panel P holding TextBox T, then Button B, gives [P, T, B].
    ''' </summary>
    Protected Function GetControls() As List(Of Control)
        Dim ctllist As New List(Of Control)
        For Each ctl As Control In Me.Controls
            ctllist.Add(ctl)
            ctllist.AddRange(GetSubControls(ctl))
        Next

        Return ctllist
    End Function

    ''' <summary>
    ''' Recursive helper for GetControls; returns the descendants of ctlbase but not ctlbase itself.
    ''' </summary>
    Protected Function GetSubControls(ctlbase As Control) As List(Of Control)
        Dim ctllist As New List(Of Control)
        For Each ctl As Control In ctlbase.Controls
            ctllist.Add(ctl)
            ctllist.AddRange(GetSubControls(ctl))
        Next
        Return ctllist
    End Function

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)

        ' Both checks keep the designer from touching CERPApplication.Instance, so the icon and
        ' m_listofcontrols are set only in a running application.
        If System.ComponentModel.LicenseManager.UsageMode = System.ComponentModel.LicenseUsageMode.Runtime AndAlso Not Me.DesignMode Then
            'load mainicon
            Me.Icon = CERPApplication.Instance.Customization.MainIcon
            Me.m_listofcontrols = Util.GetAllControls(Me)
        End If

        ' Resolves Undefined once from the global option; an explicit mode set before load
        ' overrides the option.
        If Me.m_helpbuttonmode = CERPDialog.HelpButtonModes.Undefined Then
            If Options_Dialog.IsHelpButton Then
                Me.m_helpbuttonmode = CERPDialog.HelpButtonModes.ShowContextHelpButton
            Else
                Me.m_helpbuttonmode = CERPDialog.HelpButtonModes.NoHelpButton
            End If
        End If

        ' The help button shows only when HelpContext is non-blank and the mode is
        ' ShowContextHelpButton; a blank context always hides it.
        If Me.HelpContext.Trim.Length > 0 Then
            Me.HelpButton = (Me.m_helpbuttonmode = CERPDialog.HelpButtonModes.ShowContextHelpButton)
        Else
            Me.HelpButton = False
        End If

    End Sub

    Private Sub WinObjectGenericBase_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the standard WinForms help-cursor mode, so a click only opens the
        ' context help for HelpContext.
        e.Cancel = True
        If Me.HelpContext.Trim.Length > 0 Then
            HelpSystem.ShowContextHelp(Me.HelpContext)
        End If
    End Sub

    Private Sub WinObjectGenericBase_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 opens help only in ShowContextHelpButton mode and with a non-blank HelpContext,
        ' matching the rule for the help button.
        If e.KeyCode = Windows.Forms.Keys.F1 And Me.HelpButtonMode = CERPDialog.HelpButtonModes.ShowContextHelpButton Then
            If Me.HelpContext.Trim.Length > 0 Then
                HelpSystem.ShowContextHelp(Me.HelpContext)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Binds one property of ctl to tablename.datamember in d_o.Dataset, registers the control,
    ''' attaches Validated and TextChanged handlers, and lets AttachSuperTip run. It then sets
    ''' MaxLength on text-entry controls.
    ''' </summary>
    Protected Sub AddSimpleBinding(d_o As CERPSqlDataObject, ctl As Windows.Forms.Control, propertyname As String, tablename As String, datamember As String)
        Dim ds As DataSet = d_o.Dataset
        Dim ds_schema As DataSet = d_o.DatasetSchema
        'initial validated event detachen
        RemoveHandler ctl.Validated, AddressOf BoundControl_Validated

        ' Clearing ensures the new binding is DataBindings(0), which the next lines configure.
        ctl.DataBindings.Clear()
        ctl.DataBindings.Add(propertyname, ds, tablename & "." & datamember)
        ' With OnValidation the row value changes only when the control validates, and
        ' BoundControl_Validated then ends the edit on that row.
        ctl.DataBindings(0).DataSourceUpdateMode = Windows.Forms.DataSourceUpdateMode.OnValidation
        'bindingcontext stuff
        Dim bcontext As System.Windows.Forms.BindingContext = ctl.BindingContext
        Dim jtab As New BoundControl
        jtab.CtlName = ctl.Name
        jtab.CtlDataSource = ds
        jtab.CtlTable = tablename

        ' Rebinding a control replaces its old entry, so the Validated handler uses the latest
        ' dataset and table.
        If Me.m_boundcontrols.ContainsKey(ctl.Name) Then
            Me.m_boundcontrols.Remove(ctl.Name)
        End If
        Me.m_boundcontrols.Add(ctl.Name, jtab)
        'add validated eventhandler
        AddHandler ctl.Validated, AddressOf BoundControl_Validated

        'add textchanged eventhandler
        AddHandler ctl.TextChanged, AddressOf BoundControl_TextChanged

        Me.AttachSuperTip(ctl, tablename, datamember)

        'set maxlength of textentrybox, i.e. check for table properties
        If ds.Tables.Contains(tablename) AndAlso ds.Tables(tablename).Columns.Contains(datamember) AndAlso ds.Tables(tablename).Columns(datamember).MaxLength > 0 Then
            ' Only EditBox, TextBox and a UIComboBox with a TextBox get the limit; other control
            ' types are bound without one.
            If TypeOf ctl Is Janus.Windows.GridEX.EditControls.EditBox Then
                DirectCast(ctl, Janus.Windows.GridEX.EditControls.EditBox).MaxLength = ds.Tables(tablename).Columns(datamember).MaxLength
            End If
            If TypeOf ctl Is System.Windows.Forms.TextBox Then
                DirectCast(ctl, System.Windows.Forms.TextBox).MaxLength = ds.Tables(tablename).Columns(datamember).MaxLength
            End If
            If TypeOf ctl Is Janus.Windows.EditControls.UIComboBox Then
                If DirectCast(ctl, Janus.Windows.EditControls.UIComboBox).TextBox IsNot Nothing Then
                    DirectCast(ctl, Janus.Windows.EditControls.UIComboBox).TextBox.MaxLength = ds.Tables(tablename).Columns(datamember).MaxLength
                End If
            End If
        ElseIf ds_schema IsNot Nothing AndAlso ds_schema.Tables.Contains(tablename) Then
            If ds_schema.Tables(tablename).Columns.Contains(datamember) Then
                If ds_schema.Tables(tablename).Columns(datamember).MaxLength > 0 Then
                    If TypeOf ctl Is Janus.Windows.GridEX.EditControls.EditBox Then
                        DirectCast(ctl, Janus.Windows.GridEX.EditControls.EditBox).MaxLength = ds_schema.Tables(tablename).Columns(datamember).MaxLength
                    End If
                    If TypeOf ctl Is System.Windows.Forms.TextBox Then
                        DirectCast(ctl, System.Windows.Forms.TextBox).MaxLength = ds_schema.Tables(tablename).Columns(datamember).MaxLength
                    End If
                    If TypeOf ctl Is Janus.Windows.EditControls.UIComboBox Then
                        If DirectCast(ctl, Janus.Windows.EditControls.UIComboBox).TextBox IsNot Nothing Then
                            DirectCast(ctl, Janus.Windows.EditControls.UIComboBox).TextBox.MaxLength = ds_schema.Tables(tablename).Columns(datamember).MaxLength
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Works like AddSimpleBinding, but with formatting turned on: DBNull shows as dbnulltext, and
    ''' values are formatted with "D".
    ''' </summary>
    Protected Sub AddSimpleBindingWithFormat(d_o As CERPSqlDataObject, ctl As Windows.Forms.Control, propertyname As String, tablename As String, datamember As String, Optional dbnulltext As String = "<Kein Wert>")
        Dim ds As DataSet = d_o.Dataset
        Dim ds_schema As DataSet = d_o.DatasetSchema
        'initial validated event detachen
        RemoveHandler ctl.Validated, AddressOf BoundControl_Validated

        ctl.DataBindings.Clear()
        ' Format "D" goes through the value's own formatting, so a DateTime shows as a long date
        ' and an integer as plain digits; formatting also parses typed text back on validation.
        ctl.DataBindings.Add(propertyname, ds, tablename & "." & datamember, True, Windows.Forms.DataSourceUpdateMode.OnValidation, dbnulltext, "D")
        ctl.DataBindings(0).DataSourceUpdateMode = Windows.Forms.DataSourceUpdateMode.OnValidation
        'bindingcontext stuff
        Dim bcontext As System.Windows.Forms.BindingContext = ctl.BindingContext
        Dim jtab As New BoundControl
        jtab.CtlName = ctl.Name
        jtab.CtlDataSource = ds
        jtab.CtlTable = tablename

        If Me.m_boundcontrols.ContainsKey(ctl.Name) Then
            Me.m_boundcontrols.Remove(ctl.Name)
        End If
        Me.m_boundcontrols.Add(ctl.Name, jtab)
        'add validated eventhandler
        AddHandler ctl.Validated, AddressOf BoundControl_Validated

        'add textchanged eventhandler
        AddHandler ctl.TextChanged, AddressOf BoundControl_TextChanged

        Me.AttachSuperTip(ctl, tablename, datamember)

        'set maxlength of textentrybox, i.e. check for table properties
        If ds.Tables.Contains(tablename) AndAlso ds.Tables(tablename).Columns.Contains(datamember) AndAlso ds.Tables(tablename).Columns(datamember).MaxLength > 0 Then
            If TypeOf ctl Is Janus.Windows.GridEX.EditControls.EditBox Then
                DirectCast(ctl, Janus.Windows.GridEX.EditControls.EditBox).MaxLength = ds.Tables(tablename).Columns(datamember).MaxLength
            End If
            If TypeOf ctl Is System.Windows.Forms.TextBox Then
                DirectCast(ctl, System.Windows.Forms.TextBox).MaxLength = ds.Tables(tablename).Columns(datamember).MaxLength
            End If
            If TypeOf ctl Is Janus.Windows.EditControls.UIComboBox Then
                If DirectCast(ctl, Janus.Windows.EditControls.UIComboBox).TextBox IsNot Nothing Then
                    DirectCast(ctl, Janus.Windows.EditControls.UIComboBox).TextBox.MaxLength = ds.Tables(tablename).Columns(datamember).MaxLength
                End If
            End If
        ElseIf ds_schema IsNot Nothing AndAlso ds_schema.Tables.Contains(tablename) Then
            If ds_schema.Tables(tablename).Columns.Contains(datamember) Then
                If ds_schema.Tables(tablename).Columns(datamember).MaxLength > 0 Then
                    If TypeOf ctl Is Janus.Windows.GridEX.EditControls.EditBox Then
                        DirectCast(ctl, Janus.Windows.GridEX.EditControls.EditBox).MaxLength = ds_schema.Tables(tablename).Columns(datamember).MaxLength
                    End If
                    If TypeOf ctl Is System.Windows.Forms.TextBox Then
                        DirectCast(ctl, System.Windows.Forms.TextBox).MaxLength = ds_schema.Tables(tablename).Columns(datamember).MaxLength
                    End If
                    If TypeOf ctl Is Janus.Windows.EditControls.UIComboBox Then
                        If DirectCast(ctl, Janus.Windows.EditControls.UIComboBox).TextBox IsNot Nothing Then
                            DirectCast(ctl, Janus.Windows.EditControls.UIComboBox).TextBox.MaxLength = ds_schema.Tables(tablename).Columns(datamember).MaxLength
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Takes a DataSet directly and binds a check box so that checked, unchecked and indeterminate
    ''' write 1, 0 and DBNull into the column.
    ''' </summary>
    Protected Sub AddCheckBoxBinding(ds As DataSet, ctl As Janus.Windows.EditControls.UICheckBox, propertyname As String, tablename As String, datamember As String)
        'initial validated event detachen
        ctl.CheckedValue = 1
        ctl.UncheckedValue = 0
        ctl.IndeterminatedValue = DBNull.Value
        RemoveHandler ctl.Validated, AddressOf BoundControl_Validated

        ctl.DataBindings.Clear()
        ctl.DataBindings.Add(propertyname, ds, tablename & "." & datamember)
        ' Writes on each property change, not on validation, so the column follows every click;
        ' CheckStateChanged, not TextChanged, sets the change flag.
        ctl.DataBindings(0).DataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged
        'bindingcontext stuff
        Dim bcontext As System.Windows.Forms.BindingContext = ctl.BindingContext
        Dim jtab As New BoundControl
        jtab.CtlName = ctl.Name
        jtab.CtlDataSource = ds
        jtab.CtlTable = tablename

        If Me.m_boundcontrols.ContainsKey(ctl.Name) Then
            Me.m_boundcontrols.Remove(ctl.Name)
        End If
        Me.m_boundcontrols.Add(ctl.Name, jtab)
        'add validated eventhandler
        AddHandler ctl.Validated, AddressOf BoundControl_Validated
        'add checkstatechanged eventhandler

        AddHandler ctl.CheckStateChanged, AddressOf BoundControl_CheckStateChanged
        Me.AttachSuperTip(ctl, tablename, datamember)
    End Sub

    ''' <summary>
    ''' Fills the combo's list from displaysource.displaytable and binds propertyname to
    ''' bindingtable.bindingmember in d_ob.Dataset. It registers and limits the control the same way
    ''' AddSimpleBinding does.
    ''' </summary>
    Protected Sub AddComboBinding(ctl As Janus.Windows.EditControls.UIComboBox, propertyname As String, d_ob As CERPSqlDataObject, bindingtable As String, bindingmember As String, displaysource As DataSet, displaytable As String, displaymember As String, valuemember As String)

        Dim ds As DataSet = d_ob.Dataset
        Dim ds_schema As DataSet = d_ob.DatasetSchema

        ' An empty valuemember makes the display column also the value column.
        If valuemember = "" Then valuemember = displaymember
        RemoveHandler ctl.Validated, AddressOf BoundControl_Validated

        ctl.DataSource = displaysource
        ctl.DataMember = displaytable
        ctl.DisplayMember = displaymember
        ctl.ValueMember = valuemember

        ctl.DataBindings.Clear()
        ' Set before Add so the new binding takes OnPropertyChanged and writes on every selection
        ' change.
        ctl.DataBindings.DefaultDataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged
        ctl.DataBindings.Add(propertyname, ds, bindingtable & "." & bindingmember)

        'bindingcontext stuff
        Dim jtab As New BoundControl

        jtab.CtlName = ctl.Name
        jtab.CtlDataSource = ds
        jtab.CtlTable = bindingtable

        If Me.m_boundcontrols.ContainsKey(ctl.Name) Then
            Me.m_boundcontrols.Remove(ctl.Name)
        End If
        Me.m_boundcontrols.Add(ctl.Name, jtab)
        'add validated eventhandler
        AddHandler ctl.Validated, AddressOf BoundControl_Validated

        'add textchanged eventhandler
        AddHandler ctl.TextChanged, AddressOf BoundControl_TextChanged

        Me.AttachSuperTip(ctl, bindingtable, bindingmember)

        'set maxlength of textentrybox, i.e. check for table properties
        If ds.Tables.Contains(bindingtable) AndAlso ds.Tables(bindingtable).Columns.Contains(bindingmember) AndAlso ds.Tables(bindingtable).Columns(bindingmember).MaxLength > 0 Then
            If TypeOf ctl Is Janus.Windows.EditControls.UIComboBox Then
                If DirectCast(ctl, Janus.Windows.EditControls.UIComboBox).TextBox IsNot Nothing Then
                    DirectCast(ctl, Janus.Windows.EditControls.UIComboBox).TextBox.MaxLength = ds.Tables(bindingtable).Columns(bindingmember).MaxLength
                End If
            End If
        Else
            If ds_schema IsNot Nothing Then
                If ds_schema.Tables.Contains(bindingtable) Then
                    If ds_schema.Tables(bindingtable).Columns.Contains(bindingmember) Then
                        If ds_schema.Tables(bindingtable).Columns(bindingmember).MaxLength > 0 Then
                            If TypeOf ctl Is Janus.Windows.EditControls.UIComboBox Then
                                If DirectCast(ctl, Janus.Windows.EditControls.UIComboBox).TextBox IsNot Nothing Then
                                    DirectCast(ctl, Janus.Windows.EditControls.UIComboBox).TextBox.MaxLength = ds_schema.Tables(bindingtable).Columns(bindingmember).MaxLength
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Takes the display list from d_od.Dataset and otherwise defers to the DataSet overload.
    ''' </summary>
    Protected Sub AddComboBinding(ctl As Janus.Windows.EditControls.UIComboBox, propertyname As String, d_ob As CERPSqlDataObject, bindingtable As String, bindingmember As String, d_od As CERPSqlDataObject, displaytable As String, displaymember As String, valuemember As String)
        AddComboBinding(ctl, propertyname, d_ob, bindingtable, bindingmember, d_od.Dataset, displaytable, displaymember, valuemember)
    End Sub

    ''' <summary>
    ''' Does nothing unless a change was flagged. It then commits the pending row edit through the
    ''' currency manager for the control's dataset and table. The flag is form-wide, so an edit in
    ''' one control is committed by the next registered control that validates. An unregistered
    ''' sender leaves the flag set.
    ''' </summary>
    Private Sub BoundControl_Validated(sender As Object, e As EventArgs)
        If Not m_userhaschangeddata Then Return
        If Me.m_boundcontrols.ContainsKey(DirectCast(sender, Windows.Forms.Control).Name) Then
            Dim jtab As BoundControl = m_boundcontrols(DirectCast(sender, Windows.Forms.Control).Name)
            ' EndCurrentEdit pushes the edited values into the DataRow, so they count as changes
            ' in the DataSet.
            DirectCast(sender, Windows.Forms.Control).BindingContext(jtab.CtlDataSource, jtab.CtlTable).EndCurrentEdit()

            Me.m_userhaschangeddata = False
        End If
    End Sub

    ''' <summary>
    ''' Only marks a change once EnableChangeDetection has run and only for controls registered by a
    ''' binding helper.
    ''' </summary>
    Private Sub BoundControl_TextChanged(sender As Object, e As EventArgs)
        If Not m_changedetectionenabled Then Return
        If Me.m_boundcontrols.ContainsKey(DirectCast(sender, Windows.Forms.Control).Name) Then
            Dim jtab As BoundControl = m_boundcontrols(DirectCast(sender, Windows.Forms.Control).Name)
            Me.m_userhaschangeddata = True
        End If
    End Sub

    ''' <summary>
    ''' Check-box counterpart of BoundControl_TextChanged, attached by AddCheckBoxBinding.
    ''' </summary>
    Protected Sub BoundControl_CheckStateChanged(sender As Object, e As EventArgs)
        If Not m_changedetectionenabled Then Return
        If Me.m_boundcontrols.ContainsKey(DirectCast(sender, Windows.Forms.Control).Name) Then
            Dim jtab As BoundControl = m_boundcontrols(DirectCast(sender, Windows.Forms.Control).Name)
            Me.m_userhaschangeddata = True
        End If
    End Sub

    Private Sub BoundControl_SelectedValueChanged(sender As Object, e As EventArgs)
        If Not m_changedetectionenabled Then Return
        If Me.m_boundcontrols.ContainsKey(DirectCast(sender, Windows.Forms.Control).Name) Then
            Dim jtab As BoundControl = m_boundcontrols(DirectCast(sender, Windows.Forms.Control).Name)
            Me.m_userhaschangeddata = True
        End If
    End Sub

    ''' <summary>
    ''' Does nothing here; every binding helper calls it with the bound table and column, so an
    ''' override can attach a tip for each field.
    ''' </summary>
    Protected Overridable Sub AttachSuperTip(ctl As Control, tablename As String, datamember As String)


    End Sub

    ''' <summary>
    ''' Call after the initial data load; nothing shown here turns detection off again.
    ''' </summary>
    Protected Sub EnableChangeDetection()
        Me.m_changedetectionenabled = True
    End Sub

    Public Overridable Sub AddToACPLEnvironment(env As ACPL.Environment)
    End Sub

    ''' <summary>
    ''' Called from the IsReadOnly setter when it is set to True; an override can change which
    ''' controls become read-only.
    ''' </summary>
    Protected Overridable Sub SetControlsReadOnly()
        Util.SetControlsReadOnly(Me)
    End Sub

#End Region

End Class
