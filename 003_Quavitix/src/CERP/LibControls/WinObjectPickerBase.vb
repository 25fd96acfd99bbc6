' Base dialog for picking objects from one or more tabbed grids and handing the selection back to
' the form that opened it. Subclasses call RegisterTab to add a tab whose grid has objectid and
' objecttype columns. They override OnBindData to fill the grids, and may override GetObjectData,
' OnOpenObject and OnCreateObject. The owner registers a callback with RegisterNotifyCallback. Use
' commands, double-clicks and drags turn the selected rows into ObjectPickerObjects and pass them
' through that callback or a drag-drop payload. Grids are bound when the dialog is first shown and
' again on ContentUpdate, and their handlers are detached on closing.
Imports Janus.Windows.GridEX
Imports Quavitix.CERP.LibSystem

Namespace CERP.LibControls
Public Class WinObjectPickerBase
    Inherits Quavitix.CERP.LibSystem.CERPDialog

    ''' <summary>
    ''' Signature of the owner's callback: the mode tells whether objectdata carries chosen objects
    ''' (UseObjects) or is Nothing and only asks for value lists to be refreshed (UpdateValueLists).
    ''' </summary>
    Public Delegate Sub NotifyOwnerDelegate(ByVal mode As CERPObjectPickerBase.NotifyModes, ByVal objectdata As ObjectPickerObjects)

    ''' <summary>
    ''' Set only by RegisterNotifyCallback; UseObjects throws a CERPException while it is Nothing.
    ''' </summary>
    Protected mNotifyDelegate As NotifyOwnerDelegate
    ''' <summary>
    ''' Number of tabs registered so far; RegisterTab increments it before use, so grid keys and
    ''' control names start at 1.
    ''' </summary>
    Protected mTabCount As Integer = 0
    ''' <summary>
    ''' Owner given to the constructor; OnLoad reads it only in the Owner_BottomRight mode, when
    ''' Form.Owner is Nothing.
    ''' </summary>
    Protected m_owner As Form
    ''' <summary>
    ''' Dialog size applied in OnLoad; the parameterless constructor keeps this 400 x 600 default.
    ''' </summary>
    Protected m_tsize As Size = New Size(400, 600)
    Protected m_startupposition As StartupPosition = StartupPosition.Standard

    ''' <summary>
    ''' Placement chosen for OnLoad; Standard has no case of its own and falls to
    ''' WindowsDefaultLocation there.
    ''' </summary>
    Public Enum StartupPosition As Integer
        Standard = 0
        Owner_BottomRight = 1
        Owner_Center = 2
        Screen_Center = 3
    End Enum
    ''' <summary>
    ''' Grids keyed by registration order (1, 2, 3...), filled by RegisterTab and walked by
    ''' BindData.
    ''' </summary>
    Protected mGrids As SortedList(Of Integer, FolderGridEX) = New SortedList(Of Integer, FolderGridEX)

#Region "CONSTRUCTORs"

    Public Sub New()

        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Stores size, placement and owner without applying them; OnLoad applies them once the form
    ''' loads.
    ''' </summary>
    Public Sub New(ByVal owner As Form, Optional ByVal width As Integer = 400, Optional ByVal height As Integer = 600, Optional ByVal startupposition As StartupPosition = StartupPosition.Standard)
        InitializeComponent()
        m_tsize = New Size(width, height)
        m_startupposition = startupposition
        m_owner = owner

    End Sub


#End Region


#Region "LAYOUT AND PROPERTIES"

    ''' <summary>
    ''' Size and position are set before MyBase.OnLoad, so they are in place when the load event is
    ''' raised.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        Me.Size = m_tsize
        Select Case m_startupposition
            Case StartupPosition.Owner_BottomRight
                Me.StartPosition = FormStartPosition.Manual
                ' The dialog sits 10 px in from the owner's bottom-right corner. For example, with
                ' owner Left 100 and Width 1000 and a dialog Width 400, Left = 100 + 1000 - 400 -
                ' 10 = 690. This mode reads Form.Owner and falls back to the owner passed to the
                ' constructor.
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
        MyBase.OnLoad(e)

    End Sub

    Public ReadOnly Property Grids() As SortedList(Of Integer, FolderGridEX)
        Get
            Return mGrids
        End Get

    End Property

    ''' <summary>
    ''' Replaces any earlier callback; only one owner is notified at a time.
    ''' </summary>
    Public Sub RegisterNotifyCallback(ByVal notify As NotifyOwnerDelegate)
        mNotifyDelegate = notify
    End Sub
    ''' <summary>
    ''' Hides the dialog, then detaches the five grid handlers that RegisterTab attached, finding
    ''' the grids through GetAllControls rather than mGrids.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.Hide()
        MyBase.OnClosing(e)
        For Each C As Windows.Forms.Control In Quavitix.CERP.LibSystem.Util.GetAllControls(Me)
            If TypeOf C Is FolderGridEX Then
                RemoveHandler CType(C, FolderGridEX).RowDoubleClick, AddressOf GridRowDoubleClick
                RemoveHandler CType(C, FolderGridEX).RowDrag, AddressOf GridRowDrag
                RemoveHandler CType(C, FolderGridEX).MouseDown, AddressOf GridMouseDown
                RemoveHandler CType(C, FolderGridEX).FormattingRow, AddressOf GridFormattingRow
                RemoveHandler CType(C, FolderGridEX).KeyDown, AddressOf GridKeyDown

            End If

        Next
    End Sub

    ''' <summary>
    ''' Binding runs after the base Shown event, so the window is already visible while the grids
    ''' show their loading text.
    ''' </summary>
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)
        Me.BindData()
    End Sub

    ''' <summary>
    ''' Rebinds the grids, then asks the owner, if one is registered, to refresh its value lists; no
    ''' object data is passed.
    ''' </summary>
    Public Overrides Sub ContentUpdate()
        MyBase.ContentUpdate()
        Me.BindData()
        If Not mNotifyDelegate Is Nothing Then
            mNotifyDelegate.Invoke(CERPObjectPickerBase.NotifyModes.UpdateValueLists, Nothing)
        End If
    End Sub


    ''' <summary>
    ''' Clears every grid and shows the loading text, and DoEvents lets that repaint before the
    ''' subclass's OnBindData does the slow work. Afterwards the empty-grid text is switched so a
    ''' grid left empty reads as having no objects rather than still loading.
    ''' </summary>
    Protected Sub BindData()
        Cursor = Cursors.WaitCursor
        For Each grid As FolderGridEX In mGrids.Values
            grid.BuiltInTexts.Item(GridEXBuiltInText.EmptyGridText) = My.Resources.GlobalStrings.loading_data
            grid.SetDataBinding(Nothing, Nothing)
            grid.EmptyGridInfoAlignment = ContentAlignment.TopCenter
            grid.Refresh()
        Next
        Application.DoEvents()

        OnBindData()
        For Each grid As FolderGridEX In mGrids.Values
            grid.BuiltInTexts.Item(GridEXBuiltInText.EmptyGridText) = My.Resources.GlobalStrings.no_objects_displayed_this_view
        Next
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Hook where subclasses bind data to the grids in mGrids; the base does nothing.
    ''' </summary>
    Protected Overridable Sub OnBindData()

    End Sub
    Protected Overridable Sub OnCreateObject()
    End Sub
    Protected Overridable Sub OnOpenObject(ByVal objectid As Integer, ByVal objecttype As String)

    End Sub

    ''' <summary>
    ''' Adds a tab holding a new grid that fills the page above a 36 px bottom padding. The objectid
    ''' and objecttype columns are the ones UseObjects, GridRowDrag and the open command read.
    ''' UseObjects looks a grid up by tab index + 1, which matches these keys when each tab is added
    ''' here in order: the second registered tab has index 1 and key 2.
    ''' </summary>
    Public Overridable Sub RegisterTab(ByVal title As String)

        mTabCount += 1
        Dim page As New Janus.Windows.UI.Tab.UITabPage(title)
        page.Name = "TabPage" & mTabCount
        page.Padding = New Windows.Forms.Padding(3, 3, 3, 36)
        Me.TabPicker.TabPages.Add(page)
        Dim grid As New FolderGridEX

        With grid
            .Name = "grid" & mTabCount
            .Dock = DockStyle.Fill

            .BorderStyle = Janus.Windows.GridEX.BorderStyle.None
            .GroupByBoxVisible = False
            .AddColumnEx("id", "", 100, )
            .AddColumnEx("objectid", "", 100, )
            .AddColumnEx("objecttype", "", 100, )

        End With
        page.Controls.Add(grid)
        AddHandler grid.RowDoubleClick, AddressOf GridRowDoubleClick
        AddHandler grid.RowDrag, AddressOf GridRowDrag
        AddHandler grid.MouseDown, AddressOf GridMouseDown
        AddHandler grid.FormattingRow, AddressOf GridFormattingRow
        AddHandler grid.KeyDown, AddressOf GridKeyDown
        mGrids.Add(mTabCount, grid)


    End Sub

    ''' <summary>
    ''' Builds one filter from the filter row: the first non-empty cell becomes the root condition
    ''' and every later one is added to it as a sub-condition. Int32 and DateTime values must match
    ''' exactly, anything else matches by Contains; e.g. 42 in one cell and "abc" in another give
    ''' objectid = 42 plus text containing "abc".
    ''' </summary>
    Protected Sub ApplyFilter(ByVal grid As Janus.Windows.GridEX.GridEX)
        ' Copies text still in the edit box into the current row's cell, so a value being typed
        ' counts before the cells are read.
        If grid.EditTextBox IsNot Nothing Then
            grid.GetRow.Cells(grid.CurrentColumn.Key).Value = grid.EditTextBox.Text
        End If
        Dim filtercond As New Janus.Windows.GridEX.GridEXFilterCondition
        Dim filterrow As Boolean = True
        Dim filterexists As Boolean = False
        If grid.FilterRow Is Nothing Then Exit Sub

        For Each cell As Janus.Windows.GridEX.GridEXCell In grid.FilterRow.Cells
            Dim celdata As Object = cell.Value
            If celdata IsNot Nothing Then
                filterexists = True
                If filterrow Then
                    filterrow = False
                    filtercond.Column = cell.Column
                    filtercond.Value1 = celdata

                    Select Case celdata.GetType.ToString.ToLower
                        Case "system.int32"
                            filtercond.ConditionOperator = ConditionOperator.Equal

                        Case "system.datetime"
                            filtercond.ConditionOperator = ConditionOperator.Equal
                        Case Else
                            filtercond.ConditionOperator = ConditionOperator.Contains

                    End Select
                Else
                    Dim tcond As New Janus.Windows.GridEX.GridEXFilterCondition()
                    tcond.Column = cell.Column
                    tcond.Value1 = celdata
                    Select Case celdata.GetType.ToString.ToLower
                        Case "system.int32"
                            tcond.ConditionOperator = ConditionOperator.Equal
                        Case "system.datetime"
                            tcond.ConditionOperator = ConditionOperator.Equal

                        Case Else
                            tcond.ConditionOperator = ConditionOperator.Contains

                    End Select
                    filtercond.AddCondition(tcond)
                End If
            End If
        Next

        ' With no filled cell the root table's filter is cleared instead of left at an empty
        ' condition.
        If filterexists Then
            grid.RootTable.FilterCondition = filtercond

            If grid.RowCount = 0 Then
                grid.Row = -2

            End If
        Else
            grid.RootTable.FilterCondition = Nothing
        End If


    End Sub
    ''' <summary>
    ''' Restores an existing filter into the filter row by writing the root condition's Value1 and
    ''' each sub-condition's Value1 into their columns' cells. It then sets the clone back, rebuilds
    ''' the filter from the cells through ApplyFilter, and lets later typing update the filter as
    ''' the text changes.
    ''' </summary>
    Public Overridable Sub InitFilterRow(ByVal grid As GridEX)

        Dim filtercond As Janus.Windows.GridEX.GridEXFilterCondition

        filtercond = grid.RootTable.FilterCondition
        If filtercond IsNot Nothing Then
            filtercond = filtercond.Clone
            If filtercond.Column IsNot Nothing Then
                grid.FilterRow.Cells(filtercond.Column.Key).Text = filtercond.Value1.ToString
                For Each cond As GridEXFilterCondition In filtercond.Conditions
                    If cond.Column IsNot Nothing Then
                        grid.FilterRow.Cells(cond.Column.Key).Text = cond.Value1.ToString
                    End If
                Next
            End If

            grid.RootTable.FilterCondition = filtercond
        End If
        ApplyFilter(grid)
        grid.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.OnTextChanged
    End Sub

    Private Sub WinObjectPicker_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.Owner IsNot Nothing Then
            Me.Owner.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' On right-click, enables use and use-and-close only when the clicked grid has a selected
    ''' record, then shows the ctxActions menu.
    ''' </summary>
    Private Sub GridMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim uc As Janus.Windows.UI.CommandBars.UIContextMenu
            uc = Me.CommandManager.ContextMenus.Item("ctxActions")
            If CType(sender, FolderGridEX).IsRecordSelected > 0 Then
                uc.Commands.Item("use").Enabled = Janus.Windows.UI.InheritableBoolean.True
                uc.Commands.Item("useandclose").Enabled = Janus.Windows.UI.InheritableBoolean.True
            Else
                uc.Commands.Item("use").Enabled = Janus.Windows.UI.InheritableBoolean.False
                uc.Commands.Item("useandclose").Enabled = Janus.Windows.UI.InheritableBoolean.False
            End If
            uc.Show()
            uc = Nothing
        End If
    End Sub

    Private Sub GridRowDoubleClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs)
        UseObjects()

    End Sub

    Private Sub cmdUseObject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUseObject.Click
        UseObjects()
    End Sub

    ''' <summary>
    ''' Builds the same payload as UseObjects, each object filled in by GetObjectData, but hands it
    ''' to a drag-drop operation instead of the callback.
    ''' </summary>
    Private Sub GridRowDrag(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowDragEventArgs)
        Dim objects As New ObjectPickerObjects
        For Each row As GridEXSelectedItem In CType(sender, FolderGridEX).SelectedItems

            Dim obj As New ObjectPickerObject
            obj.ObjectID = CType(row.GetRow.Cells("objectid").Value, Integer)
            obj.Objecttype = CType(row.GetRow.Cells("objecttype").Value, String)
            GetObjectData(obj)

            objects.Items.Add(obj)
        Next
        CType(sender, FolderGridEX).DoDragDrop(objects, DragDropEffects.All)
    End Sub

    ''' <summary>
    ''' Uses the grid on the selected tab, turns each selected row into an ObjectPickerObject and
    ''' sends the whole set to the owner in one UseObjects call.
    ''' </summary>
    Protected Overridable Sub UseObjects()
        Dim grid As FolderGridEX = Me.Grids(Me.TabPicker.SelectedTab.Index + 1)
        If mNotifyDelegate IsNot Nothing Then
            Dim Objects As New ObjectPickerObjects

            For Each row As GridEXSelectedItem In grid.SelectedItems
                Dim obj As New ObjectPickerObject
                obj.ObjectID = CType(row.GetRow.Cells("objectid").Value, Integer)
                obj.Objecttype = CType(row.GetRow.Cells("objecttype").Value, String)
                GetObjectData(obj)
                Objects.Items.Add(obj)
            Next
            mNotifyDelegate.Invoke(CERPObjectPickerBase.NotifyModes.UseObjects, Objects)
        Else
            Throw New CERPException(CERPException.ErrorCodes.GENERAL_NO_NOTIFYCALLBACK_METHOD_SETUP, My.Resources.GlobalStrings.no_notifycallback_method_has_set_for_object_picker_operation, Nothing, False)
        End If
    End Sub

    ''' <summary>
    ''' Hook for subclasses to add data to an object beyond its ID and type; the base leaves it
    ''' unchanged.
    ''' </summary>
    Protected Overridable Sub GetObjectData(ByRef obj As ObjectPickerObject)

    End Sub

    Protected Sub keyGridListener(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then MsgBox("enter")

    End Sub

    Protected Overridable Sub GridFormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs)
    End Sub

    ''' <summary>
    ''' Enter opens the current row through the same path as the open command.
    ''' </summary>
    Protected Overridable Sub GridKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then

            Me.ExecuteCommand("open")
        End If
    End Sub

    ''' <summary>
    ''' The key is lowercased here, and ExecuteCommand lowercases it again, so either entry point is
    ''' case-insensitive.
    ''' </summary>
    Private Sub CommandManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles CommandManager.CommandClick
        Me.ExecuteCommand(e.Command.Key.ToLower)
    End Sub

    ''' <summary>
    ''' Returns at once when IsHandled is already True on entry; only the new command sets it to
    ''' True. Use-and-close calls UseObjects first, so if no callback is registered the exception
    ''' stops the dialog from closing. Open takes the first control on the selected tab as its grid,
    ''' which RegisterTab adds as the only one, and acts only when the current row is a record row.
    ''' </summary>
    Public Overridable Sub ExecuteCommand(ByVal key As String, Optional ByRef IsHandled As Boolean = False)
        If IsHandled Then Return
        Select Case key.ToLower
            Case "use"
                UseObjects()

            Case "useandclose"
                UseObjects()
                Me.Close()

            Case "open"
                If Not Me.TabPicker.SelectedTab Is Nothing Then
                    Dim row As GridEXRow = CType(Me.TabPicker.SelectedTab.Controls.Item(0), GridEX).GetRow
                    If row IsNot Nothing Then
                        If row.RowType = RowType.Record Then
                            Dim objectid As Integer = CType(row.Cells("objectid").Value, Integer)
                            Dim objecttype As String = CType(row.Cells("objecttype").Value, String)
                            Me.OnOpenObject(objectid, objecttype)
                        End If
                    End If
                End If
            Case "updateview"
                Me.BindData()
            Case "new"
                Me.OnCreateObject()
                IsHandled = True
            Case Else
                Return
        End Select

    End Sub

    ''' <summary>
    ''' Refreshes the enabled state of use and use-and-close on the command manager when the button
    ''' is pressed, before its click is handled.
    ''' </summary>
    Private Sub cmdUseObject_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdUseObject.MouseDown
        Dim grid As FolderGridEX = Me.Grids(Me.TabPicker.SelectedTab.Index + 1)
        With Me.CommandManager
            If grid.IsRecordSelected > 0 Then
                .Commands.Item("use").Enabled = Janus.Windows.UI.InheritableBoolean.True
                .Commands.Item("useandclose").Enabled = Janus.Windows.UI.InheritableBoolean.True
            Else
                .Commands.Item("use").Enabled = Janus.Windows.UI.InheritableBoolean.False
                .Commands.Item("useandclose").Enabled = Janus.Windows.UI.InheritableBoolean.False
            End If
        End With
    End Sub

    ''' <summary>
    ''' Applies the base appearance first, then the object-specific styling to the command manager.
    ''' </summary>
    Public Overrides Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False)
        MyBase.OnSetAppearance(bDontStyle)
        Quavitix.CERP.LibSystem.CERPAppearance.SetAppearance4Object(Me.CommandManager)

    End Sub

#End Region


End Class

End Namespace
