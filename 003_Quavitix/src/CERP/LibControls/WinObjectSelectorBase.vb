' Shows a dialog in which the user picks one object from grids placed on tabs. A subclass calls
' RegisterTab once per tab, which builds a grid and adds it to mGrids, and fills the grids in its
' OnBindData override. When the dialog is first shown, BindData clears every grid, calls
' OnBindData and then reselects each grid's earlier row by its "id" value. A 100 ms timer keeps OK
' and the edit command enabled only while the visible tab's current row is a data record.
' GetObjectID and GetObjectType read the picked row, and ExecuteCommand routes toolbar and menu
' commands to the overridable hooks.
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibSystem.Util
Imports Quavitix.My.Resources
Imports Janus.Windows.GridEX

Namespace CERP.LibControls
Public Class WinObjectSelectorBase
	Inherits CERPDialog

	''' <summary>
	''' Where OnLoad places the dialog; the two Owner_ values need an owner form, which only the
	''' constructor taking an owner sets.
	''' </summary>
	Public Enum StartupPosition
		Standard = 0
		Owner_BottomRight = 1
		Owner_Center = 2
		Screen_Center = 3
	End Enum

	Public Delegate Sub NotifyOwnerDelegate(mode As CERPObjectPickerBase.NotifyModes)

	Protected mNotifyDelegate As NotifyOwnerDelegate

	''' <summary>
	''' Counts the tabs registered so far; it supplies the 1-based key in mGrids and the suffix of
	''' each tab page and grid name.
	''' </summary>
	Protected mTabCount As Integer = 0

	Protected m_owner As Form

	Protected WithEvents m_TimerUpdate As New Timer()
	''' <summary>
	''' Size applied in OnLoad, so it overrides the designer size; the parameterless constructor
	''' keeps 400 x 600.
	''' </summary>
	Protected m_tsize As New Size(400, 600)

	Protected m_startupposition As StartupPosition = StartupPosition.Standard

	''' <summary>
	''' Grids keyed by tab number, so enumerating Values follows registration order; BindData
	''' depends on that order being the same in both of its loops.
	''' </summary>
	Protected mGrids As New SortedList(Of Integer, FolderGridEX)
	''' <summary>
	''' Holds one entry per grid, in mGrids order: the saved "id" of the current record, or -1 when
	''' no record was current.
	''' </summary>
	Protected mGridsSelectedIndices As New List(Of Integer)

	''' <summary>
	''' Passed to OnBindData; only the "action_showall" command sets it, and nothing in this class
	''' sets it back to False.
	''' </summary>
	Protected mShowAllData As Boolean = False

	''' <summary>
	''' Shared, so a value set through ShowOnlymissingReceipts applies to every instance of every
	''' subclass.
	''' </summary>
	Protected Shared m_showOnlymissingReceipts As Boolean

	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub
	Public Sub New(owner As Form, Optional width As Integer = 400,
				   Optional height As Integer = 600,
				   Optional startupposition As StartupPosition = StartupPosition.Standard)
		MyBase.New()

		InitializeComponent()
		m_tsize = New Size(width, height)
		m_startupposition = startupposition
		m_owner = owner
		Me.Owner = owner
	End Sub


	Protected Overrides Sub OnLoad(e As EventArgs)
		MyBase.OnLoad(e)

		Me.Size = m_tsize

		Select Case m_startupposition
			Case StartupPosition.Owner_BottomRight
				Me.StartPosition = FormStartPosition.Manual
				' Leaves a 10 px margin inside the owner's bottom-right corner, e.g. owner Left
				' 100, Width 1000 and dialog width 400 give Left = 100 + 1000 - 400 - 10 = 690.
				Me.Left = Me.Owner.Left + Me.Owner.Width - Me.Width - 10
				Me.Top = Me.Owner.Top + Me.Owner.Height - Me.Height - 10

			Case StartupPosition.Owner_Center
				Me.StartPosition = FormStartPosition.Manual
				' Owner Left 100, Width 1000 and dialog width 400 give Left = 100 + CInt(500 -
				' 200) = 400.
				Me.Left = Me.Owner.Left + CInt(Me.Owner.Width / 2 - Me.Width / 2)
				Me.Top = Me.Owner.Top + CInt(Me.Owner.Height / 2 - Me.Height / 2)


			Case StartupPosition.Screen_Center
				Me.StartPosition = FormStartPosition.Manual
				' Uses the working area's size but not its offset, which centres the dialog on the
				' primary working area.
				Me.Left = My.Computer.Screen.WorkingArea.Width / 2 - Me.Width / 2
				Me.Top = My.Computer.Screen.WorkingArea.Height / 2 - Me.Height / 2

			Case Else
				Me.StartPosition = FormStartPosition.WindowsDefaultLocation

		End Select

		' The timer is started only once the form loads, so TimerTick never runs before TabPicker
		' and the command manager exist.
		m_TimerUpdate.Interval = 100
		m_TimerUpdate.Start()
	End Sub

	Public ReadOnly Property Grids As SortedList(Of Integer, FolderGridEX)
		Get
			Return mGrids
		End Get
	End Property

	Protected Overrides Sub OnClosing(e As System.ComponentModel.CancelEventArgs)
		' Stops the timer first so that no tick reads grids or commands while the dialog is being
		' torn down.
		m_TimerUpdate.Stop()
		Me.Hide()
		MyBase.OnClosing(e)

		' Detaches the handlers that RegisterTab attached, walking every nested control instead of
		' mGrids, so any FolderGridEX on the form is covered.
		For Each c As Control In Util.GetAllControls(Me)
			If TypeOf c Is FolderGridEX Then
				RemoveHandler DirectCast(c, FolderGridEX).RowDoubleClick, AddressOf GridRowDoubleCLick
				RemoveHandler DirectCast(c, FolderGridEX).FormattingRow, AddressOf GridFormattingRow
				RemoveHandler DirectCast(c, FolderGridEX).MouseDown, AddressOf GridMouseDown
				RemoveHandler DirectCast(c, FolderGridEX).KeyDown, AddressOf GridKeyDown

			End If
		Next
	End Sub

	Protected Overrides Sub OnShown(e As EventArgs)
		MyBase.OnShown(e)
		' Binding waits until the form is visible so that the "loading" text set in BindData can
		' be painted before OnBindData runs.
		BindData()
	End Sub

	''' <summary>
	''' Bindet die Daten der Grids neu und stellt die vorherige Auswahl wieder her.
	''' </summary>
	Protected Sub BindData()
		Me.Cursor = Cursors.WaitCursor

		' The saved ids are rebuilt on every call, one per grid, and the second loop below reads
		' them back by position.
		mGridsSelectedIndices.Clear()
		For Each grid As FolderGridEX In mGrids.Values
			If grid.GetRow IsNot Nothing AndAlso grid.GetRow.RowType = RowType.Record Then
				Dim selid As Integer = grid.GetRow.Cells("id").Value
				mGridsSelectedIndices.Add(selid)
			Else
				mGridsSelectedIndices.Add(-1)
			End If

			'' some tests have shown that clearing the data sources of the grids speeds
			'' up (re)binding significantly. However, the grid datasources need to be resetted to their
			'' original value before closing the dialog so that the cursor saving doesn't cause an error.
			grid.BuiltInTexts(Janus.Windows.GridEX.GridEXBuiltInText.NoData) = GlobalStrings.loading_data1
			grid.SetDataBinding(Nothing, Nothing)
			grid.Refresh()
		Next
		' Lets the emptied grids repaint with the loading text before the possibly slow OnBindData
		' call blocks the UI thread.
		Application.DoEvents()
		OnBindData(mShowAllData)

		Dim i As Integer = 0
		For Each grid As FolderGridEX In mGrids.Values
			' Each grid receives a fresh BindingContext after the new data is bound.
			grid.BindingContext = New BindingContext
			' -1 marks "nothing was selected", so a record whose id really is -1 is not
			' reselected.
			If mGridsSelectedIndices(i) <> -1 Then
				Dim selid As Integer = mGridsSelectedIndices(i)
				' Looks for a row whose "id" equals the saved value and moves the grid's current
				' row onto it if one is found.
				grid.Find(grid.RootTable.Columns("id"), Janus.Windows.GridEX.ConditionOperator.Equal, selid, Nothing, -1, 1)
			End If
			' Once loading is done, the empty-grid text switches from the loading message to the
			' message for a view with no objects.
			grid.BuiltInTexts(Janus.Windows.GridEX.GridEXBuiltInText.NoData) = GlobalStrings.no_objects_displayed_this_view
			i += 1
		Next

		Me.Cursor = Cursors.Default

	End Sub


	''' <summary>
	''' Wird an vererbte Klassen weitergeleitet, damit sie auf Anforderung die gewünschten Daten anzeigen können.
	''' </summary>
	Protected Overridable Sub OnBindData(Optional IsAllDataRequested As Boolean = False)
	End Sub

	Protected Overridable Sub OnCreateObject()
	End Sub

	''' <summary>
	''' Call this before the dialog is shown, since grids added later are only filled by the next
	''' BindData call.
	''' </summary>
	Public Overridable Sub RegisterTab(title As String)
		mTabCount += 1
		Dim page As New Janus.Windows.UI.Tab.UITabPage(title)
		page.Name = "TabPage" & mTabCount
		' Reserves 40 px below each grid on the tab page.
		page.Padding = New Padding(3, 3, 3, 40)
		TabPicker.TabPages.Add(page)

		Dim grid As New FolderGridEX
		grid.Name = "grid" & mTabCount

		grid.Dock = DockStyle.Fill
		grid.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
		grid.BorderStyle = Janus.Windows.GridEX.BorderStyle.Flat
		grid.EmptyGridInfoAlignment = ContentAlignment.TopCenter
		grid.GroupByBoxVisible = False

		' unique identifier for tabs
		grid.AddColumnEx("id", "", 100, "", False, False, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, CERPGridEXBase.colformattypes.isdefault, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.FilterModeContains)
		' id of the object so tabs can mix e.g. orders and documents
		grid.AddColumnEx("objectid", "", 100, "", False, False, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, CERPGridEXBase.colformattypes.isdefault, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.FilterModeContains)
		grid.AddColumnEx("objecttype", "", 100, "", False, False, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, CERPGridEXBase.colformattypes.isdefault, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.FilterModeContains)

		page.Controls.Add(grid)

		AddHandler grid.RowDoubleClick, AddressOf GridRowDoubleCLick
		AddHandler grid.FormattingRow, AddressOf GridFormattingRow
		AddHandler grid.MouseDown, AddressOf GridMouseDown
		AddHandler grid.KeyDown, AddressOf GridKeyDown
		mGrids.Add(mTabCount, grid)

	End Sub

	Protected Overridable Sub GridKeyDown(sender As Object, e As KeyEventArgs)
		If e.KeyCode = Keys.Enter Then
			' The base ExecuteCommand has no "open" branch, so Enter only has an effect where an
			' override handles that key.
			ExecuteCommand("open", True)

		End If
	End Sub

	Protected Sub TimerTick(sender As Object, e As System.EventArgs) Handles m_TimerUpdate.Tick

		If TabPicker.SelectedTab IsNot Nothing Then
			' Relies on the grid being the first control on its tab page, which is how RegisterTab
			' builds each page.
			Dim g As GridEX = DirectCast(TabPicker.SelectedTab.Controls(0), GridEX)
			Dim r As GridEXRow = g.GetRow
			If r IsNot Nothing AndAlso r.RowType = RowType.Record Then
				cmdOK.Enabled = True
				CommandManager.Commands("action_edit").Enabled = Janus.Windows.UI.InheritableBoolean.True
			Else
				cmdOK.Enabled = False
				CommandManager.Commands("action_edit").Enabled = Janus.Windows.UI.InheritableBoolean.False
			End If
		Else
			cmdOK.Enabled = False
			CommandManager.Commands("action_edit").Enabled = Janus.Windows.UI.InheritableBoolean.False
		End If

	End Sub

	''' <summary>
	''' Only one callback is kept; a second registration replaces the first.
	''' </summary>
	Public Sub RegisterNotifyCallback(notify As NotifyOwnerDelegate)
		mNotifyDelegate = notify
	End Sub

	Protected Sub ApplyFilter(grid As Janus.Windows.GridEX.GridEX)
		Dim filterCondition As New Janus.Windows.GridEX.GridEXFilterCondition
		Dim filterConditiontmp As Janus.Windows.GridEX.GridEXFilterCondition

		' Test to see if the cell contains any values and if 
		'so add them to the filter condition 
		Dim firstColumn As Boolean = True
		Dim HasAFT As Boolean = False

		' Copies text still being typed into the current cell so that the filter reads the new
		' value and not the last committed one.
		If Not grid.EditTextBox Is Nothing Then
			grid.GetRow.Cells(grid.CurrentColumn.Key).Value = grid.EditTextBox.Text
		End If

		If grid.FilterRow Is Nothing Then Return

		For Each cell As Janus.Windows.GridEX.GridEXCell In grid.FilterRow.Cells
			Dim val = cell.Value
			If val IsNot Nothing Then
				HasAFT = True
				' The first non-empty filter cell becomes the root condition and each later one is
				' attached to it; e.g. Name "ab" then Qty 5 gives a root Contains "ab" with a
				' child Equal 5.
				If firstColumn Then
					firstColumn = False
					filterCondition.Column = cell.Column
					filterCondition.Value1 = val
					' Integers and dates must match exactly; any other type, including strings,
					' matches as a substring.
					Select Case val.GetType.ToString.ToLower

						Case "system.int32"
							filterCondition.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Equal

						Case "system.datetime"
							filterCondition.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Equal

						Case Else
							filterCondition.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Contains

					End Select
				Else
					filterConditiontmp = New Janus.Windows.GridEX.GridEXFilterCondition
					filterConditiontmp.Column = cell.Column
					filterConditiontmp.Value1 = val

					Select Case val.GetType.ToString.ToLower

						Case "system.int32"
							filterConditiontmp.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Equal
						Case "system.datetime"
							filterConditiontmp.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Equal
						Case Else
							filterConditiontmp.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Contains
					End Select

					filterCondition.AddCondition(filterConditiontmp)
				End If
			End If

		Next cell
		If HasAFT Then
			grid.RootTable.FilterCondition = filterCondition
			If grid.RowCount = 0 Then
				grid.Row = -2
			End If
		Else
			' With every filter cell empty, the filter is removed and all rows show again.
			grid.RootTable.FilterCondition = Nothing
		End If

	End Sub

	Public Overridable Sub InitFilterRow(grid As Janus.Windows.GridEX.GridEX)
		' Put any existing filters in the FilterRow. 
		' Note that an "And" filter is optional
		Dim condition As Janus.Windows.GridEX.GridEXFilterCondition = grid.RootTable.FilterCondition

		If Not condition Is Nothing Then
			' The grid's condition is replaced by a copy rather than changed in place. A nested
			' condition whose column was removed is skipped.
			condition = condition.Clone()

			' Writes the root condition's value and those of its nested conditions back into the
			' matching filter-row cells, so the row shows the filter that is in force.
			If Not condition.Column Is Nothing Then
				grid.FilterRow.Cells(condition.Column.Key).Text = condition.Value1.ToString()
				For Each fc As Janus.Windows.GridEX.GridEXFilterCondition In condition.Conditions
					If Not fc.Column Is Nothing Then
						grid.FilterRow.Cells(fc.Column.Key).Text = fc.Value1.ToString()
					End If
				Next
			End If
			grid.RootTable.FilterCondition = condition
		End If
		' ApplyFilter then rebuilds the condition from the filter row, which replaces the copy
		' assigned above whenever a cell holds a value.
		ApplyFilter(grid)
		grid.FilterRowUpdateMode = FilterRowUpdateMode.WhenValueChanges And FilterRowUpdateMode.WhenTextChanges
	End Sub

	Private Sub WinObjectPicker_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' The owner is only brought to the front when the dialog has one, which the parameterless
		' constructor does not set.
		If Me.Owner IsNot Nothing Then
			Me.Owner.BringToFront()
		End If
	End Sub

	Protected Overridable Sub GridFormattingRow(sender As Object, e As Janus.Windows.GridEX.RowLoadEventArgs)
	End Sub

	''' <summary>
	''' Wir haben den gemeinsamen Code – alle Kind-Formulardialoge werden mit dem Klick auf 'ok' geschlossen.
	''' </summary>
	Protected Overridable Sub GridRowDoubleCLick(sender As Object, e As Janus.Windows.GridEX.RowActionEventArgs)
		' Raises the OK button's Click, so a double-click has the same effect as pressing OK.
		Me.InvokeOnClick(cmdOK, Nothing)
	End Sub

	Protected Overridable Sub GridSelectionChanged(sender As Object, e As Janus.Windows.GridEX.RowActionEventArgs)
	End Sub

	Protected Overridable Sub GridMouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs)
		If e.Button = Windows.Forms.MouseButtons.Right Then
			Me.CommandManager.ContextMenus("ctxActions").Show()
		End If
	End Sub

	Public Function GetObjectID() As Integer
		If TabPicker.SelectedTab IsNot Nothing Then
			Dim g As GridEX = DirectCast(TabPicker.SelectedTab.Controls(0), GridEX)
			Dim r As GridEXRow = g.GetRow
			If r IsNot Nothing AndAlso r.RowType = RowType.Record Then
				' Returns 0 when no tab is selected or the current row is not a data record, e.g.
				' a group header or an empty grid.
				Return r.Cells("objectid").Value
			End If
		End If
		Return 0
	End Function

	Public Function GetObjectType() As String
		If TabPicker.SelectedTab IsNot Nothing Then
			Dim g As GridEX = DirectCast(TabPicker.SelectedTab.Controls(0), GridEX)
			Dim r As GridEXRow = g.GetRow
			If r IsNot Nothing AndAlso r.RowType = RowType.Record Then
				Return r.Cells("objecttype").Value
			End If
		End If
		' Nothing here corresponds to the 0 that GetObjectID returns when no record is current.
		Return Nothing
	End Function

	Private Sub CommandManager_CommandClick(sender As Object, e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles CommandManager.CommandClick
		' The command key is lowercased here and again in ExecuteCommand, so keys match regardless
		' of their case.
		ExecuteCommand(e.Command.Key.ToLower, False)
	End Sub

	''' <summary>
	''' When isHandled is True nothing runs, which lets an override handle a key itself and then
	''' call this base method without running it twice.
	''' </summary>
	Public Overridable Overloads Sub ExecuteCommand(key As String, ByRef isHandled As Boolean)
		If Not isHandled Then
			Select Case key.ToLower
				Case "action_update"
					BindData()

				Case "action_showall"
					mShowAllData = True
					' Recurses with the update key so that the rebind runs with mShowAllData
					' already set to True.
					ExecuteCommand("action_update", False)

				Case "action_new"
					OnCreateObject()

				Case "action_edit"
					If TabPicker.SelectedTab IsNot Nothing Then
						Dim g As GridEX = DirectCast(TabPicker.SelectedTab.Controls(0), GridEX)
						Dim r As GridEXRow = g.GetRow
						If r IsNot Nothing AndAlso r.RowType = RowType.Record Then
							' Only fires for a data record on the visible tab, the same condition
							' TimerTick uses to enable "action_edit".
							Dim id As Integer = r.Cells("objectid").Value
							Dim objtypename As String = r.Cells("objecttype").Value
							OnOpenObject(id, objtypename)
						End If
					End If
			End Select
		End If

	End Sub

	Public Overridable Sub OnOpenObject(objectid As Integer, objecttype As String)
	End Sub

	Private Sub cmdOK_Click(sender As System.Object, e As System.EventArgs) Handles cmdOK.Click
		'' nothing to do
	End Sub

	Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
		'' nothing to do
	End Sub


	Public Overrides Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False)
		' Always passes False to the base, whatever the caller asked for, and then styles the
		' command manager.
		MyBase.OnSetAppearance(False)
		CERPAppearance.SetAppearance4Object(Me.CommandManager)
	End Sub

	Public Overrides Sub ContentUpdate()
		MyBase.ContentUpdate()
		' Rebinds first and only then notifies the owner, so the owner refreshes its value lists
		' after the grids hold the new data.
		BindData()

		If mNotifyDelegate IsNot Nothing Then
			mNotifyDelegate(CERPObjectPickerBase.NotifyModes.UpdateValueLists)
		End If
	End Sub

	Public Shared Property ShowOnlymissingReceipts As Boolean
		Get
			Return m_showOnlymissingReceipts
		End Get
		Set(value As Boolean)
			m_showOnlymissingReceipts = value
		End Set
	End Property
End Class
End Namespace
