' Implements a picker dialog that shows objects in one grid per tab and hands the chosen ones back
' to its owner. Subclasses call RegisterTab to create each tab and grid, and fill the grids in
' OnBindData; every row must carry the hidden objectid and objecttype columns that the rest of the
' class reads. BindData runs when the dialog is first shown and again on ContentUpdate or the
' "updateview" command. Commands from the context menu, Enter key or double-click go through
' ExecuteCommand, and chosen rows reach the owner through the delegate set by
' RegisterNotifyCallback. Closing the dialog records the current row in SelectedObjectId and
' SelectedObjectType.
Imports System.Windows.Forms
Imports Janus.Windows.GridEX
Imports Janus.Windows.UI.CommandBars
Imports Janus.Windows.UI.Dock
Imports Janus.Windows.UI.Tab
Imports Janus.Data
Imports Quavitix.CERP.LibSystem
Imports System.ComponentModel
Namespace CERP.LibControls
Public Class CERPObjectPickerBase
    Inherits CERPDialog

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'Der Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Geben Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    ''' <summary>
    ''' The size, start position and owner are only stored here; OnLoad applies them. The
    ''' parameterless constructor keeps the 400x600 default size and Standard placement, and leaves
    ''' m_owner empty.
    ''' </summary>
    Public Sub New(ByVal owner As Form, Optional ByVal width As Integer = 400, Optional ByVal height As Integer = 600, Optional ByVal startupposition As StartupPosition = StartupPosition.Standard)
        MyBase.New()

        'Der Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Geben Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        m_tsize = New System.Drawing.Size(width, height)
        m_startupposition = startupposition
        m_owner = owner
    End Sub
#End Region

    ''' <summary>
    ''' Standard maps to the Windows default location. The Owner_ values place the dialog relative
    ''' to its owner, and Screen_Center centres it on the screen.
    ''' </summary>
    Public Enum StartupPosition
        Standard 'Windows
        Owner_BottomRight
        Owner_Center
        Screen_Center
    End Enum
    ''' <summary>
    ''' Holds a single callback. RegisterNotifyCallback replaces it rather than adding to it, and
    ''' UseObjects throws while it is still empty.
    ''' </summary>
    Protected mNotifyDelegate As NotifyOwnerDelegate

#Region "View Handling"
    ''' <summary>
    ''' Counts the tabs registered so far. Its value after each increment is that tab's key in
    ''' mGrids, so keys start at 1.
    ''' </summary>
    Protected mTabCount As Integer = 0
    Protected m_owner As Form
    Protected m_tsize As New System.Drawing.Size(400, 600)
    Protected m_startupposition As StartupPosition = StartupPosition.Standard

    'Should be called mGridsByTabIndex
    Protected mGrids As New SortedList(Of Integer, CERPGridEX)() 'a list that stores the grid by Tab-Index

    ''' <summary>
    ''' Stays -1 and "" unless OnClosing finds a current row in an accessible grid.
    ''' </summary>
    Public Property SelectedObjectId As Integer = -1
    Public Property SelectedObjectType As String = ""

#End Region


#Region "Overrides"

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        ' The stored size is applied after the base load, so it overrides the designer size.
        Me.Size = m_tsize
        Select Case m_startupposition
            Case StartupPosition.Owner_BottomRight
                Me.StartPosition = FormStartPosition.Manual
                ' Uses Form.Owner and falls back to the owner passed to the constructor.
                ' Example: owner Left 100, Width 800, dialog Width 400 gives Left = 100 + 800 -
                ' 400 - 10 = 490.
                Dim ownerForm As Form = If(Me.Owner, m_owner)
                Me.Left = ownerForm.Left + ownerForm.Width - Me.Width - 10
                Me.Top = ownerForm.Top + ownerForm.Height - Me.Height - 10
            Case StartupPosition.Owner_Center
                Me.StartPosition = FormStartPosition.CenterParent
            Case StartupPosition.Screen_Center
                Me.StartPosition = FormStartPosition.CenterScreen
            Case Else
                Me.StartPosition = FormStartPosition.WindowsDefaultLocation
        End Select
    End Sub

    Public ReadOnly Property Grids() As SortedList(Of Integer, CERPGridEX)
        Get
            Return Me.mGrids
        End Get
    End Property
    Public Sub RegisterNotifyCallback(ByVal notify As NotifyOwnerDelegate)
        mNotifyDelegate = notify
    End Sub

    ''' <summary>
    ''' The dialog is hidden before the selection is read. Grids are visited in ascending key order,
    ''' so if several accessible grids have a current row, the one with the highest tab key sets the
    ''' final values.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        Me.Hide()
        For Each grid As CERPGridEX In mGrids.Values
            If grid.IsAccessible Then
                Dim currentrow = grid.CurrentRow
                If currentrow IsNot Nothing Then
                    Me.SelectedObjectId = Conv.ToInteger(currentrow.Cells("objectid").Value, 0)
                    Me.SelectedObjectType = Conv.ToString(currentrow.Cells("objecttype").Value, "")
                End If
            End If

        Next
        MyBase.OnClosing(e)
    End Sub
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)
        ' Binding runs only once the form is visible, so the loading text set in BindData is what
        ' the user sees while data loads.
        BindData()
    End Sub
    Public Overrides Sub ContentUpdate()
        MyBase.ContentUpdate()
        BindData()
        If Me.mNotifyDelegate IsNot Nothing Then
            ' UpdateValueLists always passes Nothing as the object list; only UseObjects sends
            ' data.
            mNotifyDelegate.Invoke(NotifyModes.UpdateValueLists, Nothing)
        End If

    End Sub
    ''' <summary>
    ''' Each grid is unbound and shows the loading text first. DoEvents lets that repaint happen
    ''' before OnBindData does the subclass's possibly slow loading. Afterwards the same built-in
    ''' text slot is set to the empty-grid message, so a grid left without rows shows that instead.
    ''' </summary>
    Protected Sub BindData()
        Me.Cursor = Cursors.WaitCursor
        For Each grid As CERPGridEX In mGrids.Values
            grid.BuiltInTexts(GridEXBuiltInText.LoadingDataText) = My.Resources.GlobalStrings.loading_data1
            grid.SetDataBinding(Nothing, Nothing)
            grid.EmptyGridInfoAlignment = ContentAlignment.TopCenter
            grid.Refresh()
        Next
        Application.DoEvents()
        OnBindData()
        For Each grid As CERPGridEX In mGrids.Values

            grid.BuiltInTexts(GridEXBuiltInText.LoadingDataText) = My.Resources.GlobalStrings.emptygridinfo
        Next
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Hook where a subclass binds data to the grids in mGrids. The base version does nothing.
    ''' </summary>
    Protected Overridable Sub OnBindData()

    End Sub
    Protected Overridable Sub OnCreateObject()

    End Sub
    Protected Overridable Sub OnOpenObject(ByVal objectid As Integer, ByVal objecttype As String)

    End Sub

#End Region

#Region "Tab Overrides"

    ''' <summary>
    ''' The count is incremented first, so the first call creates TabPage1 and grid1 under key 1.
    ''' Tab keys therefore equal the tab's position plus one, as long as tabs are added only here.
    ''' The bottom padding of 36 leaves a strip under the grid. The grid is the first control on its
    ''' page, which the "open" command relies on.
    ''' </summary>
    Public Overridable Sub RegisterTab(ByVal title As String)
        Me.mTabCount += 1
        Dim tabpage As New UITabPage(title)
        tabpage.Name = "TabPage" & Me.mTabCount
        tabpage.Padding = New Padding(3, 3, 3, 36)
        Me.TabPicker.TabPages.Add(tabpage)

        Dim grid As New CERPGridEX
        With grid
            .Name = "grid" & Me.mTabCount
            .Dock = DockStyle.Fill
            .BorderStyle = Janus.Windows.GridEX.BorderStyle.None
            .GroupByBoxVisible = False
            'add standard id., objectid, objecttype columns
            .AddHiddenColumn("id")
            .AddHiddenColumn("objectid")
            .AddHiddenColumn("objecttype")
        End With
        tabpage.Controls.Add(grid)
        AddHandler grid.RowDoubleClick, AddressOf GridRowDoubleClick
        AddHandler grid.RowDrag, AddressOf GridRowDrag
        AddHandler grid.MouseDown, AddressOf GridMouseDown
        AddHandler grid.FormattingRow, AddressOf GridFormattingRow
        AddHandler grid.KeyDown, AddressOf GridKeyDown
        Me.mGrids.Add(Me.mTabCount, grid)
    End Sub

#End Region

#Region "Filter Criteria"
    'this function is used by all childs who need it:
    Protected Sub ApplyFilter(ByVal grid As GridEX)
        Dim base_condition As New GridEXFilterCondition
        Dim filter_condition As GridEXFilterCondition
        Dim first_condition As Boolean = True
        Dim b_conditionadded As Boolean = False
        ' A value still being typed in the editor is written into the current row's cell first, so
        ' it counts toward the filter.
        If grid.EditTextBox IsNot Nothing Then
            grid.GetRow.Cells(grid.CurrentColumn.Key).Value = grid.EditTextBox.Text
        End If

        If grid.FilterRow Is Nothing Then Exit Sub
        ' Empty filter cells are skipped. The first filled cell becomes the root condition and
        ' each later one is attached to it. Example: filter cells Name = "ab" (a String) and Year
        ' = 2020 (an Int32) give the root condition Name Contains "ab", with Year Equal 2020
        ' attached.
        For Each col As GridEXCell In grid.FilterRow.Cells
            Dim obj As Object = col.Value
            If obj IsNot Nothing Then
                b_conditionadded = True
                If first_condition Then
                    'First Condition
                    first_condition = False
                    base_condition.Column = col.Column
                    base_condition.Value1 = obj
                    ' Only the exact types Int32 and DateTime use Equal, so Long or Decimal values
                    ' are matched with Contains.
                    Select Case obj.GetType.ToString.ToLower
                        Case "system.int32"
                            base_condition.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Equal
                        Case "system.datetime"
                            base_condition.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Equal
                        Case Else
                            base_condition.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Contains
                    End Select
                Else
                    'nth conditions    
                    filter_condition = New GridEXFilterCondition
                    filter_condition.Column = col.Column
                    filter_condition.Value1 = obj
                    ' As for the first condition, Int32 and DateTime use Equal and every other
                    ' type Contains.
                    Select Case obj.GetType.ToString.ToLower
                        Case "system.int32"
                            filter_condition.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Equal
                        Case "system.datetime"
                            filter_condition.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Equal
                        Case Else
                            filter_condition.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Contains
                    End Select

                    base_condition.AddCondition(filter_condition)
                End If
            End If
        Next
        If b_conditionadded Then
            grid.RootTable.FilterCondition = base_condition
            ' When the filter leaves no rows, the current row is set to -2.
            If grid.RowCount = 0 Then
                grid.Row = -2
            End If
        Else
            ' With every filter cell empty, any earlier filter is removed.
            grid.RootTable.FilterCondition = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Writes a filter that is already on the grid back into the filter row as text, then rebuilds
    ''' it through ApplyFilter. Only the root condition and its directly attached conditions are
    ''' written back.
    ''' </summary>
    Public Overridable Sub InitFilterRow(ByVal grid As GridEX)
        Dim condition As GridEXFilterCondition = CType(grid.RootTable.FilterCondition, GridEXFilterCondition)
        If condition IsNot Nothing Then
            ' The clone is edited and reassigned, so the condition object taken from the grid
            ' itself is not changed.
            condition = condition.Clone
            If condition.Column IsNot Nothing Then 'Manchmal ist die Spalte, die als where Bedingung verwendet wird gelöscht
                grid.FilterRow.Cells(condition.Column.Key).Text = condition.Value1.ToString()
                Dim con As GridEXFilterCondition

                For Each con In condition.Conditions
                    If con.Column IsNot Nothing Then
                        grid.FilterRow.Cells(con.Column.Key).Text = con.Value1.ToString()
                    End If
                Next
            End If
            grid.RootTable.FilterCondition = condition
        End If

        ApplyFilter(grid)

        ' Set last so that later edits in the filter row apply as values change.
        grid.FilterRowUpdateMode = FilterRowUpdateMode.WhenValueChanges
    End Sub
#End Region

#Region "grid eventhandlers"
    Private Sub WinObjectPicker_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If MyBase.Owner IsNot Nothing Then
            MyBase.Owner.BringToFront()
        End If
    End Sub
    Private Sub GridMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim m As UIContextMenu = CommandManager.ContextMenus("ctxActions")
            ' The "use" and "useandclose" entries are enabled only when the right-clicked grid has
            ' selected rows.
            If CType(sender, CERPGridEX).GetSelectedRows(False).Count > 0 Then
                m.Commands("use").Enabled = Janus.Windows.UI.InheritableBoolean.True
                m.Commands("useandclose").Enabled = Janus.Windows.UI.InheritableBoolean.True
            Else
                m.Commands("use").Enabled = Janus.Windows.UI.InheritableBoolean.False
                m.Commands("useandclose").Enabled = Janus.Windows.UI.InheritableBoolean.False
            End If
            m.Show()
        End If
    End Sub
    Private Sub GridRowDoubleClick(ByVal sender As Object, ByVal e As RowActionEventArgs)
        UseObjects()
    End Sub

    Private Sub cmdUseObject_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        UseObjects()
    End Sub

    ''' <summary>
    ''' Every selected row of the dragged grid becomes one entry in the drag data. GetObjectData
    ''' runs for each entry, so a subclass can add more fields before the drop.
    ''' </summary>
    Private Sub GridRowDrag(ByVal sender As Object, ByVal e As RowDragEventArgs)
        Dim objects As New ObjectPickerObjects
        For Each row As GridEXSelectedItem In CType(sender, CERPGridEX).SelectedItems
            Dim objpickerobj As New ObjectPickerObject
            objpickerobj.ObjectID = CType(row.GetRow.Cells("objectid").Value, Integer)
            objpickerobj.Objecttype = CType(row.GetRow.Cells("objecttype").Value, String)
            GetObjectData(objpickerobj)
            objects.Items.Add(objpickerobj)

        Next

        CType(sender, CERPGridEX).DoDragDrop(objects, DragDropEffects.All)

    End Sub
    Protected Overridable Sub UseObjects()
        ' Tab keys start at 1 while tab indexes start at 0. The first tab, index 0, therefore
        ' reads the grid under key 1.
        Dim tCERPGrid = Grids.Item(TabPicker.SelectedTab.Index + 1)
        Dim objects As ObjectPickerObjects
        If mNotifyDelegate IsNot Nothing Then
            objects = New ObjectPickerObjects()
            ' Only the grid on the selected tab is read, not the selections in the other tabs.
            For Each row As GridEXSelectedItem In tCERPGrid.SelectedItems
                Dim objpickerobj As New ObjectPickerObject

                objpickerobj.ObjectID = CType(row.GetRow.Cells("objectid").Value, Integer)
                objpickerobj.Objecttype = CType(row.GetRow.Cells("objecttype").Value, String)

                GetObjectData(objpickerobj)

                objects.Items.Add(objpickerobj)
            Next
            mNotifyDelegate.Invoke(NotifyModes.UseObjects, objects)
        Else
            Throw New CERPException(0, My.Resources.GlobalStrings.no_notifycallback_method_has_set_for_object_picker_operation)
        End If
        'Normally hide the dialog.. is a matter of calling class
    End Sub

    ''' <summary>
    ''' Hook where a subclass adds data to a picked object before it is dragged or sent to the
    ''' owner. The base version leaves the object unchanged.
    ''' </summary>
    Protected Overridable Sub GetObjectData(ByRef obj As ObjectPickerObject)

    End Sub


    Protected Sub keyGridListener(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            MsgBox("enter")
        End If
    End Sub

#Region "Grid-Styles"

    Protected Overridable Sub GridFormattingRow(ByVal sender As Object, ByVal e As RowLoadEventArgs)
    End Sub
#End Region
    ''' <summary>
    ''' Enter goes through the same "open" path as the command bar, so overriding ExecuteCommand
    ''' changes both.
    ''' </summary>
    Protected Overridable Sub GridKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Me.ExecuteCommand("open")
        End If
    End Sub

#End Region
#Region "commandbar eventhandlers"
    Private Sub CommandManager_CommandClick(ByVal sender As Object, ByVal e As CommandEventArgs) Handles CommandManager.CommandClick
        ' Command keys are lowercased before dispatch, so menu keys match the lowercase cases
        ' whatever their case in the designer.
        Me.ExecuteCommand(e.Command.Key.ToLower)
    End Sub
    ''' <summary>
    ''' If the caller passes IsHandled as True, nothing runs. Of the handled keys, only "new" sets
    ''' it to True for the caller. Unknown keys are ignored.
    ''' </summary>
    Public Overridable Sub ExecuteCommand(ByVal key As String, Optional ByRef IsHandled As Boolean = False)
        If Not IsHandled Then
            Select Case key.ToLower
                Case "use"
                    UseObjects()
                Case "useandclose"
                    UseObjects()
                    ' If UseObjects throws because no callback is set, Close is never reached.
                    ' After a successful use, closing runs OnClosing, which records the current
                    ' row.
                    Me.Close()
                Case "open"
                    If Me.TabPicker.SelectedTab IsNot Nothing Then
                        ' Controls(0) is the grid that RegisterTab put on the page. Only Record
                        ' rows are opened, so group or filter rows do nothing.
                        Dim currentrow = CType(Me.TabPicker.SelectedTab.Controls(0), GridEX).GetRow
                        If currentrow IsNot Nothing AndAlso currentrow.RowType = RowType.Record Then
                            Dim objectid As Integer = CType(currentrow.Cells("objectid").Value, Integer)
                            Dim objecttype = CType(currentrow.Cells("objecttype").Value, String)
                            OnOpenObject(objectid, objecttype)
                        End If
                    End If
                Case "updateview"
                    BindData()
                Case "new"
                    OnCreateObject()
                    IsHandled = True
            End Select
        End If
    End Sub


    Private Sub cmdUseObject_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        'Prüfen, ob Rows selektiert sind:
        Dim grid As CERPGridEX = Grids.Item(TabPicker.SelectedTab.Index + 1)
        Dim m As UICommandManager = CommandManager
        If grid.GetSelectedRows(False).Count > 0 Then
            m.Commands("use").Enabled = Janus.Windows.UI.InheritableBoolean.True
            m.Commands("useandclose").Enabled = Janus.Windows.UI.InheritableBoolean.True
        Else
            m.Commands("use").Enabled = Janus.Windows.UI.InheritableBoolean.False
            m.Commands("useandclose").Enabled = Janus.Windows.UI.InheritableBoolean.False
        End If
    End Sub

#End Region
    ''' <summary>
    ''' The numbers start at 1, so a default of 0 matches neither mode.
    ''' </summary>
    Public Enum NotifyModes
        UpdateValueLists = 1
        UseObjects = 2
    End Enum
    Public Delegate Sub NotifyOwnerDelegate(ByVal mode As NotifyModes, ByVal objectdata As ObjectPickerObjects)

End Class
End Namespace
