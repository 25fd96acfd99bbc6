' Serves as a base form for object windows: it sizes and shows the window, binds controls to
' tables of a data object's DataSet, and turns the grid filter row into a filter condition. The
' binding helpers each clear a control's bindings, record it in m_boundcontrols under its name,
' hook its change and Validated events, and cap its text length from the column's MaxLength. The
' handlers share two flags. EnableChangeDetection must be called before edits can set
' m_userhaschangeddata, and a later Validated event then commits the pending edit on the recorded
' table and clears the flag. Derived windows fill in Initialize, AttachSuperTip and the save,
' storage and mail hooks, which do little or nothing here.
Imports Janus.Windows.UI
Imports Janus.Windows.EditControls
Imports Janus.Windows.UI.Dock
Imports Janus.Windows.UI.CommandBars
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibSystem.FrameWork

Public Class WinObjectGenericBaseEx
    Inherits CERPWindowOffice2016Ribbon

    ''' <summary>
    ''' Entry stored per control name; BoundControl_Validated passes its DataSet and table to the
    ''' control's BindingContext to end the current edit.
    ''' </summary>
    Protected Structure BoundControl
        Public CtlName As String             'Name des Controls in der Dialogbox
        Public CtlDataSource As DataSet      'verbundene Datenquelle (zb. Objektdatensatz)
        Public CtlTable As String            'verbundene Tabelle innerhalb der Datenquelle (zb. geschaeftspartner)
    End Structure

    ''' <summary>
    ''' Keyed by control Name, so binding a control again replaces its entry, and two controls with
    ''' the same Name share one entry.
    ''' </summary>
    Protected m_boundcontrols As New SortedList(Of String, BoundControl)
    ''' <summary>
    ''' Filled once by LoadControlList during runtime load; it stays Nothing in the designer.
    ''' </summary>
    Protected m_listofcontrols As List(Of Control)
    ''' <summary>
    ''' Off until EnableChangeDetection is called; while off, TextChanged and CheckStateChanged are
    ''' ignored, so values written while the window loads do not count as user edits.
    ''' </summary>
    Protected m_changedetectionenabled As Boolean
    ''' <summary>
    ''' One flag for the whole window, not one per control: set by the change handlers and cleared
    ''' when a Validated event commits the edit.
    ''' </summary>
    Protected m_userhaschangeddata As Boolean
    ''' <summary>
    ''' When True, Show moves the window far off screen instead of applying the stored size.
    ''' </summary>
    Protected m_loadedinvisible As Boolean = False
    ''' <summary>
    ''' Size applied by Show when the resizing setting is on; it is zero unless a derived window
    ''' sets it, typically in Initialize.
    ''' </summary>
    Protected m_height As Integer
    Protected m_width As Integer

    Public Overridable Sub [Show]()
        ' Initialize runs first so a derived window can set m_loadedinvisible, m_width and
        ' m_height before the layout below is chosen.
        Initialize()

        If m_loadedinvisible Then
            ' A Top of -10000 keeps the window out of view while it still loads and shows
            ' normally.
            Me.Top = -10000
            Me.Height = 100
        Else
            ' Setting read with a default of 0; a non-zero value turns on the fixed size and
            ' centring below.
            If CERPApplicationSettings.GetInstance.GetSettingValue("UserInterface", "ObjectWindowResizing", 0) Then
                Me.Width = m_width
                Me.Height = m_height
                ' Centres on the working area, e.g. a working height of 1000 and window height 600
                ' give Top = 500 - 300 = 200.
                Me.Top = My.Computer.Screen.WorkingArea.Height / 2 - Me.Height / 2
                Me.Left = My.Computer.Screen.WorkingArea.Width / 2 - Me.Width / 2
                Me.WindowState = FormWindowState.Normal
                ' Records the Normal state as a DWORD under a key built from the form name in the
                ' current-user hive.
                CERPRegistry.SetValue("UserInterface\" & Me.Name, "WindowState", CInt(Me.WindowState), Microsoft.Win32.RegistryValueKind.DWord, CERPRegistry.Hives.CurrentUser)
            End If
        End If

        ' The base Show runs only after size and position are set, so the window appears in its
        ' final place.
        MyBase.Show()
    End Sub

    ''' <summary>
    ''' Empty hook called at the start of Show; derived windows override it for their setup.
    ''' </summary>
    Protected Overridable Sub Initialize()

    End Sub

    ''' <summary>
    ''' Rebuilds the root table filter from the filter row: the first non-empty cell becomes the
    ''' main condition and each further non-empty cell is added to it as a sub-condition.
    ''' </summary>
    Protected Sub ApplyFilter(ByVal grid As Janus.Windows.GridEX.GridEX)

        Dim gridCell As Janus.Windows.GridEX.GridEXCell
        Dim fc As New Janus.Windows.GridEX.GridEXFilterCondition
        Dim fc1 As Janus.Windows.GridEX.GridEXFilterCondition
        Dim w As Object
        Dim first As Boolean = True
        Dim bFilterRowEnabled As Boolean = False

        ' Text still in the editor is copied into the current row's cell first, so a value typed
        ' but not yet committed takes part in the filter.
        If Not grid.EditTextBox Is Nothing Then
            grid.GetRow.Cells(grid.CurrentColumn.Key).Text = grid.EditTextBox.Text
        End If

        ' With no filter row there is nothing to read, and the existing filter condition is left
        ' as it is.
        If grid.FilterRow Is Nothing Then Return
        For Each gridCell In grid.FilterRow.Cells
            w = gridCell.Value
            ' Cells holding Nothing or empty text are skipped, so clearing a cell drops its
            ' condition on the next apply.
            If Not w Is Nothing AndAlso w.ToString <> "" Then
                bFilterRowEnabled = True
                If first Then
                    first = False
                    fc.Column = gridCell.Column
                    fc.Value1 = w

                    ' Chooses the operator from the value's type name: Int32 and DateTime values
                    ' must match exactly, anything else, such as a string, matches by Contains,
                    ' e.g. "ab" in a name cell keeps rows whose name contains "ab".
                    Select Case w.GetType.ToString.ToLower

                        Case "system.int32"
                            fc.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Equal

                        Case "system.datetime"
                            fc.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Equal

                        Case Else
                            fc.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Contains

                    End Select
                Else
                    fc1 = New Janus.Windows.GridEX.GridEXFilterCondition
                    fc1.Column = gridCell.Column
                    fc1.Value1 = w
                    Select Case w.GetType.ToString.ToLower

                        Case "system.int32"
                            fc1.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Equal
                        Case "system.datetime"
                            fc1.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Equal

                        Case Else
                            fc1.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Contains

                    End Select
                    ' Each extra cell joins the first condition as a child, e.g. cells Name = "ab"
                    ' and Id = 5 give Name Contains "ab" with Id Equal 5 attached.
                    fc.AddCondition(fc1)
                End If
            End If
        Next gridCell


        ' The filter is set only when at least one cell had a value; otherwise it is removed and
        ' all rows show again.
        If bFilterRowEnabled Then
            grid.RootTable.FilterCondition = fc
            ' When the filter leaves no rows, the grid's current row is set to -2.
            If grid.RowCount = 0 Then
                grid.Row = -2
            End If
        Else
            grid.RootTable.FilterCondition = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Writes an existing root table filter back into the filter row cells so the user sees it,
    ''' re-applies it through ApplyFilter, then makes the filter row update on every value change.
    ''' </summary>
    Public Overridable Sub InitFilterRow(ByVal grid As Janus.Windows.GridEX.GridEX)

        Dim fc As Janus.Windows.GridEX.GridEXFilterCondition
        Dim fc1 As Janus.Windows.GridEX.GridEXFilterCondition
        fc = grid.RootTable.FilterCondition
        If Not fc Is Nothing Then
            ' Copy Filter Condition and activate it's values in the Filter row
            fc = fc.Clone
            ' Only the first condition's column and the columns of its direct children are written
            ' back, matching the shape ApplyFilter builds; deeper nesting is not read.
            If Not fc.Column Is Nothing Then
                grid.FilterRow.Cells(fc.Column.Key).Text = fc.Value1.ToString
                For Each fc1 In fc.Conditions
                    If Not fc1.Column Is Nothing Then
                        grid.FilterRow.Cells(fc1.Column.Key).Text = fc1.Value1.ToString
                    End If
                Next fc1
            End If
            ' The clone replaces the original condition on the root table.
            grid.RootTable.FilterCondition = fc
        End If
        ' ApplyFilter then rebuilds the condition from the cells, so the grid ends up with the
        ' operators ApplyFilter picks by value type, whatever the stored condition used.
        Me.ApplyFilter(grid)

        'Das Filterrow- Verhalten ändern.
        grid.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
    End Sub

    ''' <summary>
    ''' Returns False when the grid is InEdit; otherwise it deletes text from the edit text box, if
    ''' there is one, and returns True.
    ''' </summary>
    Protected Function IsGridEditMode(ByVal grid As Janus.Windows.GridEX.GridEX) As Boolean
        If grid.EditMode = Janus.Windows.GridEX.EditMode.InEdit Then
            Return False
        Else
            If Not grid.EditTextBox Is Nothing Then
                ' A selection is deleted whole; with no selection the one character after the
                ' caret is removed, e.g. text "abc" with the caret at 1 becomes "ac".
                If grid.EditTextBox.SelectionLength > 0 Then
                    grid.EditTextBox.SelectedText = ""
                Else
                    ' With the caret at the end (SelectionStart equal to TextLength) nothing is
                    ' deleted.
                    If grid.EditTextBox.SelectionStart < grid.EditTextBox.TextLength Then
                        grid.EditTextBox.SelectionLength = 1
                        grid.EditTextBox.SelectedText = ""
                    End If
                End If
            End If
            Return True

        End If

    End Function

    ''' <summary>
    ''' Depth-first list of every control on the form, with each control followed by all of its
    ''' descendants from GetSubControls.
    ''' </summary>
    Protected Function GetControls() As List(Of Control)
        Dim result As New List(Of Control)

        For Each ctl As Control In Me.Controls
            result.Add(ctl)
            result.AddRange(GetSubControls(ctl))
        Next

        Return result
    End Function

    ''' <summary>
    ''' Recursive step; a control without children yields an empty list.
    ''' </summary>
    Protected Function GetSubControls(ByVal ctlbase As Control) As List(Of Control)
        Dim result As New List(Of Control)

        For Each ctl As Control In ctlbase.Controls
            result.Add(ctl)
            result.AddRange(GetSubControls(ctl))
        Next

        Return result
    End Function

    Protected Sub LoadControlList()
        ' The list is loaded only once; later calls keep the first list even if controls have been
        ' added since.
        If m_listofcontrols Is Nothing Then m_listofcontrols = Util.GetAllControls(Me)
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        ' Runtime-only work runs before the base OnLoad, so the icon and control list are set by
        ' the time the base load logic runs.
        If System.ComponentModel.LicenseManager.UsageMode = System.ComponentModel.LicenseUsageMode.Runtime AndAlso Not Me.DesignMode Then
            Icon = CERPApplication.Instance.Customization.MainIcon
            LoadControlList()
        End If
        MyBase.OnLoad(e)


        ' help-button always on for all windows apart from MDI and login dialog
        If m_helpbuttonmode = HelpButtonModes.NoMDI_HelpButtonSetting Then
            ' The NoMDI_HelpButtonSetting mode is resolved to yes or no from the user option;
            ' other modes are kept as set.
            If Options_Dialog.IsHelpButton Then
                m_helpbuttonmode = HelpButtonModes.HelpButton_yes
            Else
                m_helpbuttonmode = HelpButtonModes.HelpButton_NO
            End If

        End If

        ' A help button appears only when a help context is set and the resolved mode is yes; an
        ' empty or blank context always hides it.
        If HelpContext.Trim.Length > 0 Then
            Me.HelpButton = (m_helpbuttonmode = HelpButtonModes.HelpButton_yes)
        Else
            Me.HelpButton = False
        End If

    End Sub

    ''' <summary>
    ''' Binds the given property of ctl to column datamember of tablename in the data object's
    ''' DataSet and registers the control for change detection.
    ''' </summary>
    Protected Sub AddSimpleBinding(ByVal d_o As Quavitix.CERP.LibDatabase.Sql.CERPSqlDataObject, ByVal ctl As Control, ByVal propertyname As String, ByVal tablename As String, ByVal datamember As String)
        Dim ds As DataSet = d_o.Dataset
        Dim dss As DataSet = d_o.DatasetSchema
        ' The handler is removed before it is added again below, so binding the same control twice
        ' does not attach Validated twice.
        RemoveHandler ctl.Validated, AddressOf BoundControl_Validated
        ctl.DataBindings.Clear()
        ctl.DataBindings.Add(propertyname, ds, tablename & "." & datamember)
        ' Index 0 is the binding just added, since the collection was cleared; values are written
        ' back on every property change.
        ctl.DataBindings(0).DataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged

        Dim bm As BindingContext = ctl.BindingContext

        ' Add Control to the list of bound Controls
        ' Conditions for valid Binding:
        '  - Control has a BindingContext (if Binding or DataBindings property exist)

        Dim bc As BoundControl
        bc.CtlName = ctl.Name
        bc.CtlDataSource = ds
        bc.CtlTable = tablename
        ' Replacing any earlier entry keeps one record per control name, pointing to the latest
        ' DataSet and table.
        If m_boundcontrols.ContainsKey(ctl.Name) Then
            m_boundcontrols.Remove(ctl.Name)
        End If
        m_boundcontrols.Add(ctl.Name, bc)
        AddHandler ctl.Validated, AddressOf BoundControl_Validated
        AddHandler ctl.TextChanged, AddressOf BoundControl_TextChanged

        'Super Tip anbinden:
        Me.AttachSuperTip(ctl, tablename, datamember)

        ' The length limit comes from the live DataSet column first and falls back to the schema
        ' DataSet only when the live one lacks the table or column or has no positive MaxLength,
        ' e.g. a column MaxLength of 40 caps a TextBox at 40 characters.
        If ds.Tables.Contains(tablename) AndAlso ds.Tables(tablename).Columns.Contains(datamember) AndAlso ds.Tables(tablename).Columns(datamember).MaxLength > 0 Then
            If TypeOf ctl Is Janus.Windows.GridEX.EditControls.EditBox Then
                CType(ctl, Janus.Windows.GridEX.EditControls.EditBox).MaxLength = ds.Tables(tablename).Columns(datamember).MaxLength
            End If
            If TypeOf ctl Is TextBox Then
                CType(ctl, TextBox).MaxLength = ds.Tables(tablename).Columns(datamember).MaxLength
            End If
            If TypeOf ctl Is UIComboBox Then
                If CType(ctl, UIComboBox).TextBox IsNot Nothing Then
                    CType(ctl, UIComboBox).TextBox.MaxLength = ds.Tables(tablename).Columns(datamember).MaxLength
                End If
            End If
        ElseIf Not dss Is Nothing AndAlso dss.Tables.Contains(tablename) AndAlso dss.Tables(tablename).Columns.Contains(datamember) AndAlso dss.Tables(tablename).Columns(datamember).MaxLength > 0 Then
            If TypeOf ctl Is Janus.Windows.GridEX.EditControls.EditBox Then
                CType(ctl, Janus.Windows.GridEX.EditControls.EditBox).MaxLength = dss.Tables(tablename).Columns(datamember).MaxLength
            End If
            If TypeOf ctl Is TextBox Then
                CType(ctl, TextBox).MaxLength = dss.Tables(tablename).Columns(datamember).MaxLength
            End If
            If TypeOf ctl Is UIComboBox Then
                If CType(ctl, UIComboBox).TextBox IsNot Nothing Then
                    CType(ctl, UIComboBox).TextBox.MaxLength = dss.Tables(tablename).Columns(datamember).MaxLength
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same steps as AddSimpleBinding, but the binding has formatting on, shows dbnulltext for
    ''' DBNull and uses the format string "D".
    ''' </summary>
    Protected Sub AddSimpleBindingWithFormat(ByVal d_o As Quavitix.CERP.LibDatabase.Sql.CERPSqlDataObject, ByVal ctl As Control, ByVal propertyname As String, ByVal tablename As String, ByVal datamember As String, Optional ByVal dbnulltext As String = "<Kein Wert>")
        Dim ds As DataSet = d_o.Dataset
        Dim dss As DataSet = d_o.DatasetSchema
        RemoveHandler ctl.Validated, AddressOf BoundControl_Validated
        ctl.DataBindings.Clear()
        ctl.DataBindings.Add(propertyname, ds, tablename & "." & datamember, True, DataSourceUpdateMode.OnValidation, dbnulltext, "D")
        ' This overrides the OnValidation mode given to Add, so values are still written back on
        ' each property change.
        ctl.DataBindings(0).DataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged

        Dim bm As BindingContext = ctl.BindingContext

        ' Add Control to the list of bound Controls
        ' Conditions for valid Binding:
        '  - Control has a BindingContext (if Binding or DataBindings property exist)

        Dim bc As BoundControl
        bc.CtlName = ctl.Name
        bc.CtlDataSource = ds
        bc.CtlTable = tablename
        If m_boundcontrols.ContainsKey(ctl.Name) Then
            m_boundcontrols.Remove(ctl.Name)
        End If
        m_boundcontrols.Add(ctl.Name, bc)
        AddHandler ctl.Validated, AddressOf BoundControl_Validated
        AddHandler ctl.TextChanged, AddressOf BoundControl_TextChanged

        'Super Tip anbinden:
        Me.AttachSuperTip(ctl, tablename, datamember)

        If ds.Tables.Contains(tablename) AndAlso ds.Tables(tablename).Columns.Contains(datamember) AndAlso ds.Tables(tablename).Columns(datamember).MaxLength > 0 Then
            If TypeOf ctl Is Janus.Windows.GridEX.EditControls.EditBox Then
                CType(ctl, Janus.Windows.GridEX.EditControls.EditBox).MaxLength = ds.Tables(tablename).Columns(datamember).MaxLength
            End If
            If TypeOf ctl Is TextBox Then
                CType(ctl, TextBox).MaxLength = ds.Tables(tablename).Columns(datamember).MaxLength
            End If
            If TypeOf ctl Is UIComboBox Then
                If CType(ctl, UIComboBox).TextBox IsNot Nothing Then
                    CType(ctl, UIComboBox).TextBox.MaxLength = ds.Tables(tablename).Columns(datamember).MaxLength
                End If
            End If
        ElseIf Not dss Is Nothing AndAlso dss.Tables.Contains(tablename) AndAlso dss.Tables(tablename).Columns.Contains(datamember) AndAlso dss.Tables(tablename).Columns(datamember).MaxLength > 0 Then
            If TypeOf ctl Is Janus.Windows.GridEX.EditControls.EditBox Then
                CType(ctl, Janus.Windows.GridEX.EditControls.EditBox).MaxLength = dss.Tables(tablename).Columns(datamember).MaxLength
            End If
            If TypeOf ctl Is TextBox Then
                CType(ctl, TextBox).MaxLength = dss.Tables(tablename).Columns(datamember).MaxLength
            End If
            If TypeOf ctl Is UIComboBox Then
                If CType(ctl, UIComboBox).TextBox IsNot Nothing Then
                    CType(ctl, UIComboBox).TextBox.MaxLength = dss.Tables(tablename).Columns(datamember).MaxLength
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Binds a checkbox so that checked stores 1, unchecked 0 and indeterminate DBNull; it takes a
    ''' DataSet directly, so no length limit is applied.
    ''' </summary>
    Protected Sub AddCheckBoxBinding(ByVal ds As DataSet, ByVal ctl As Janus.Windows.EditControls.UICheckBox, ByVal propertyname As String, ByVal tablename As String, ByVal datamember As String)

        ctl.CheckedValue = 1
        ctl.UncheckedValue = 0
        ctl.IndeterminatedValue = DBNull.Value

        RemoveHandler ctl.Validated, AddressOf BoundControl_Validated

        ctl.DataBindings.Clear()
        ctl.DataBindings.Add(propertyname, ds, tablename & "." & datamember)
        ctl.DataBindings(0).DataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged
        Dim bm As BindingContext = ctl.BindingContext

        ' Add Control to the list of bound Controls
        ' Conditions for valid Binding:
        '  - Control has a BindingContext (if Binding or DataBindings property exist)

        Dim bc As BoundControl
        bc.CtlName = ctl.Name
        bc.CtlDataSource = ds
        bc.CtlTable = tablename
        If m_boundcontrols.ContainsKey(ctl.Name) Then
            m_boundcontrols.Remove(ctl.Name)
        End If
        m_boundcontrols.Add(ctl.Name, bc)
        AddHandler ctl.Validated, AddressOf BoundControl_Validated
        ' For checkboxes, changes are detected through CheckStateChanged instead of TextChanged.
        AddHandler ctl.CheckStateChanged, AddressOf BoundControl_CheckStateChanged

        'Super Tip anbinden:
        Me.AttachSuperTip(ctl, tablename, datamember)

    End Sub

    ''' <summary>
    ''' The list items come from displaytable in displaysource, showing displaymember and using
    ''' valuemember as the value, while propertyname is bound to bindingmember of bindingtable in
    ''' the data object's DataSet.
    ''' </summary>
    Protected Sub AddComboBinding(ByVal ctl As Janus.Windows.EditControls.UIComboBox, ByVal propertyname As String, ByVal d_ob As Quavitix.CERP.LibDatabase.Sql.CERPSqlDataObject, ByVal bindingtable As String, ByVal bindingmember As String, ByVal displaysource As DataSet, ByVal displaytable As String, ByVal displaymember As String, ByVal valuemember As String)
        Dim ds As DataSet = d_ob.Dataset
        Dim dss As DataSet = d_ob.DatasetSchema

        ' An empty valuemember falls back to displaymember, so the shown text is also the stored
        ' value.
        If valuemember = "" Then
            valuemember = displaymember
        End If

        ' Eventhandler fuer eventuell vorhandenes Bindung entfernen:
        RemoveHandler ctl.Validated, AddressOf BoundControl_Validated

        ctl.DataSource = displaysource
        ctl.DataMember = displaytable
        ctl.DisplayMember = displaymember
        ctl.ValueMember = valuemember

        ctl.DataBindings.Clear()
        ' The default mode is set before Add so the new binding writes back on every property
        ' change.
        ctl.DataBindings.DefaultDataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged
        ctl.DataBindings.Add(propertyname, ds, bindingtable & "." & bindingmember)

        ' Add Control to the list of bound Controls
        ' Conditions for valid Binding:
        '  - Control has a BindingContext (if Binding or DataBindings property exist)

        Dim bc As BoundControl
        bc.CtlName = ctl.Name
        bc.CtlDataSource = ds
        bc.CtlTable = bindingtable
        If m_boundcontrols.ContainsKey(ctl.Name) Then
            m_boundcontrols.Remove(ctl.Name)
        End If
        m_boundcontrols.Add(ctl.Name, bc)
        AddHandler ctl.Validated, AddressOf BoundControl_Validated
        AddHandler ctl.TextChanged, AddressOf BoundControl_TextChanged

        'Super Tip anbinden:
        Me.AttachSuperTip(ctl, bindingtable, bindingmember)

        If ds.Tables.Contains(bindingtable) AndAlso ds.Tables(bindingtable).Columns.Contains(bindingmember) AndAlso ds.Tables(bindingtable).Columns(bindingmember).MaxLength > 0 Then
            ' ctl is typed as UIComboBox, so only the combo's text box length is limited.
            If TypeOf ctl Is UIComboBox Then
                If CType(ctl, UIComboBox).TextBox IsNot Nothing Then
                    CType(ctl, UIComboBox).TextBox.MaxLength = ds.Tables(bindingtable).Columns(bindingmember).MaxLength
                End If
            End If
        ElseIf Not dss Is Nothing AndAlso dss.Tables.Contains(bindingtable) AndAlso dss.Tables(bindingtable).Columns.Contains(bindingmember) AndAlso dss.Tables(bindingtable).Columns(bindingmember).MaxLength > 0 Then
            If TypeOf ctl Is UIComboBox Then
                If CType(ctl, UIComboBox).TextBox IsNot Nothing Then
                    CType(ctl, UIComboBox).TextBox.MaxLength = dss.Tables(bindingtable).Columns(bindingmember).MaxLength
                End If
            End If
        End If

    End Sub

    ' Bindet Combo Box
    ' d_ob    - stellt Systemdatensatz dar, in dem das Binding statt finden soll
    ' d_od    - stellt den Datensatz dar, in dem sich Combo-Inhalt befindet

    Protected Sub AddComboBinding(ByVal ctl As Janus.Windows.EditControls.UIComboBox, ByVal propertyname As String, _
            ByVal d_ob As Quavitix.CERP.LibDatabase.Sql.CERPSqlDataObject, ByVal bindingtable As String, ByVal bindingmember As String, _
            ByVal d_od As Quavitix.CERP.LibDatabase.Sql.CERPSqlDataObject, ByVal displaytable As String, ByVal displaymember As String, _
            ByVal valuemember As String)

        ' Overload taking a data object for the list; it passes that object's DataSet on to the
        ' other overload.
        Me.AddComboBinding(ctl, propertyname, d_ob, bindingtable, bindingmember, d_od.Dataset, displaytable, displaymember, valuemember)
    End Sub

    ''' <summary>
    ''' Acts only after change detection has seen an edit: ending the current edit on the control's
    ''' BindingContext for the recorded DataSet and table pushes the values into the current row,
    ''' then the flag is cleared so a later Validated without new edits does nothing.
    ''' </summary>
    Private Sub BoundControl_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        'Beendet Binding des betreffenden Eingabe-Controls

        If Not m_userhaschangeddata Then Exit Sub

        If m_boundcontrols.ContainsKey(CType(sender, Control).Name) Then

            Dim bc As BoundControl = m_boundcontrols.Item(CType(sender, Control).Name)
            CType(sender, Control).BindingContext(bc.CtlDataSource, bc.CtlTable).EndCurrentEdit()
            m_userhaschangeddata = False
        End If
    End Sub

    ''' <summary>
    ''' Marks data as changed only for controls recorded by the binding helpers, and only while
    ''' detection is on.
    ''' </summary>
    Private Sub BoundControl_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'Erkennt Änderungen an Text-Control
        If Not m_changedetectionenabled Then Exit Sub

        If m_boundcontrols.ContainsKey(CType(sender, Control).Name) Then
            m_userhaschangeddata = True
        End If
    End Sub

    ''' <summary>
    ''' Same rule for checkboxes: a recorded control sets m_userhaschangeddata while detection is
    ''' on.
    ''' </summary>
    Protected Sub BoundControl_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'Erkennt Änderungen an Check-Control
        If Not m_changedetectionenabled Then Exit Sub

        If m_boundcontrols.ContainsKey(CType(sender, Control).Name) Then
            Dim bc As BoundControl = m_boundcontrols.Item(CType(sender, Control).Name)
            m_userhaschangeddata = True
        End If
    End Sub

    ''' <summary>
    ''' Same rule for selection changes: while detection is on, a recorded control sets
    ''' m_userhaschangeddata.
    ''' </summary>
    Private Sub BoundControl_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'Erkennt Änderungen an Combo-Auswahl-Control
        If Not m_changedetectionenabled Then Exit Sub

        If m_boundcontrols.ContainsKey(CType(sender, Control).Name) Then
            Dim bc As BoundControl = m_boundcontrols.Item(CType(sender, Control).Name)
            m_userhaschangeddata = True
        End If

    End Sub


    ''' <summary>
    ''' Every binding helper calls this with the table and column; it is empty here.
    ''' </summary>
    Protected Overridable Sub AttachSuperTip(ByVal ctl As Control, ByVal tablename As String, ByVal datamember As String)
        ' Hilfe Controls den Objektbezogene Tool-Tips anbinden 
        ' Wird in _GUI-Klasse übergeschrieben

    End Sub

    ''' <summary>
    ''' Nothing in this class switches detection off again once it is on.
    ''' </summary>
    Protected Sub EnableChangeDetection()
        m_changedetectionenabled = True
    End Sub

    ''' <summary>
    ''' Returns False in this base; derived windows override it.
    ''' </summary>
    Public Overridable Function EnsureSave() As Boolean
        Return False
    End Function

    Public Overridable Function EnsureFirstSave() As Boolean
        ' da in Showwindow für neue Objekte auch Submodals geöffnet werden, die versuchen die Doku zu öffnen, hier sicherstellen dass in der Onload das Objektverzeichnis gesetzt werden konnte.
        Return False
    End Function

    ''' <summary>
    ''' Empty hook; derived windows override it.
    ''' </summary>
    Public Overridable Sub UpdateFileStorage(Optional isCurrentFilesOnly As Boolean = False, Optional dontTrackCurrentFolderPath As Boolean = False)

    End Sub

    ''' <summary>
    ''' Empty hook; derived windows override it.
    ''' </summary>
    Public Overridable Sub AddToACPLEnvironment(ByVal env As ACPL.Environment)

    End Sub

    ''' <summary>
    ''' Returns a new empty list rather than Nothing, so callers can iterate the result directly.
    ''' </summary>
    Public Overridable Function GetObjectMailAddresses() As List(Of String)
        Return New List(Of String)
    End Function

End Class
