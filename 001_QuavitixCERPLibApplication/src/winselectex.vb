' Shows a selection dialog that lists rows in a grid and lets the user pick one row, or check
' several when SelectMultiple is set, then confirm with OK or Cancel. On load, Initialize adds the
' base columns and Initialized adds the columns for the list mode. DisposeData, LoadData and
' BindData then fill the grid from m_ds: its first table is renamed to "list", aggregated into
' "listaggregated", and that table is bound. Derived selection windows override these steps and
' the empty hooks to supply their own data, link captions, row formatting and filter handling.
' After the dialog closes, callers read ObjectID, ObjectType, ItemName, ItemAddress, SelectedRows
' or CheckedRows, which all read the grid's current row or selection, while a timer keeps OK
' enabled only while a record row is current.
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibControls
Imports Quavitix.CERP.LibSystem

Public Class WinSelectEx
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialogWhite


#Region "Private Variables"

    ''' <summary>
    ''' Holds the loaded data. LoadData expects it to be filled before it renames the first table,
    ''' and DisposeData and OnClosed dispose it.
    ''' </summary>
    Protected m_ds As CERPSqlDataObject
    ''' <summary>
    ''' Objectid to preselect when the data is bound. DBNull means no preselection. It is written
    ''' only by the ObjectID setter and read only in BindData.
    ''' </summary>
    Protected m_objectid As Object = DBNull.Value 
    ''' <summary>
    ''' Read once in OnLoad to show or hide linkNewItem, so changing it after load does not change
    ''' the link's visibility.
    ''' </summary>
    Protected m_cancreatenew As Boolean = True
    ''' <summary>
    ''' Current list type. OnLoad copies it into cmbView, and cmbView_SelectedIndexChanged copies
    ''' the user's choice back. The default 1 matches the value of the "Alle" item added in
    ''' Initialize.
    ''' </summary>
    Protected m_listtype As Integer = 1
    ''' <summary>
    ''' Initialized reads this to choose the address columns, so it must be set before the window
    ''' loads.
    ''' </summary>
    Protected m_listmode As ListModes = ListModes.Standard
    ''' <summary>
    ''' Stays True until OnLoad finishes, so the SelectedIndexChanged raised when OnLoad sets
    ''' cmbView does not trigger a second LoadData and BindData.
    ''' </summary>
    Private mLoading As Boolean = True
    Property Database As CERPSqlDatabase
    ''' <summary>
    ''' Must be set before load, because Initialize adds the selector column only when it is True.
    ''' </summary>
    Property SelectMultiple As Boolean = False
    ' Filter bar and count of the selection windows derived in this part (WinSelectEx_*); their
    ' designers lay these out.
    Protected WithEvents PanelFilter As New Panel
    Protected WithEvents cmdFilter As New Janus.Windows.EditControls.UIButton
    Protected WithEvents CerpLine3D1 As New Quavitix.CERP.LibControls.CERPLine3D

    ''' <summary>
    ''' A selector (check box) column is shown when several rows may be selected.
    ''' </summary>
    Protected ReadOnly Property ShowSelector As Boolean
        Get
            Return SelectMultiple
        End Get
    End Property

    ''' <summary>
    ''' Shows the number of listed rows in the window's label.
    ''' </summary>
    Protected Sub UpdateCount()
        ' Uses the grid's current row count; for example, 12 listed rows give "12 Einträge".
        Label1.Text = grid.RowCount.ToString & " Einträge"
    End Sub
#End Region

#Region "Public Properties"
    ''' <summary>
    ''' The type of list to show
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Property ListType() As Integer
        Get
            Return m_listtype
        End Get
        Set(ByVal Value As Integer)
            ' Only stores the value, without reloading or moving cmbView. It takes effect when
            ' OnLoad assigns it to cmbView.
            m_listtype = Value
        End Set
    End Property

    ''' <summary>
    ''' The listing mode
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ListMode() As ListModes
        Get
            Return m_listmode
        End Get
        Set
            m_listmode = Value

            ' The grid's empty-list message follows the mode. Setting ListMode touches grid at
            ' once, so the grid must already exist.
            If Value = ListModes.EMail Then
                grid.BuiltInTexts(Janus.Windows.GridEX.GridEXBuiltInText.NoDataMessage) = "Es sind keine Mailadressen verfügbar"
            Else
                grid.BuiltInTexts(Janus.Windows.GridEX.GridEXBuiltInText.NoDataMessage) = "In dieser Ansicht werden keine Objekte angezeigt"
            End If

        End Set
    End Property

    ''' <summary>
    ''' The selected row (in selectmode row)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property SelectedRows() As List(Of Janus.Windows.GridEX.GridEXRow)
        Get
           Return grid.GetSelectedRows
        End Get
    End Property

    ''' <summary>
    ''' The checked rows (in checkmode  selectsmultiple)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property CheckedRows() As Janus.Windows.GridEX.GridEXRow()
        Get
            Return Me.grid.GetCheckedRows
        End Get
    End Property

    ''' <summary>
    ''' The selected objectid
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ObjectID() As Object
        Get
            ' The getter ignores m_objectid and reads the objectid cell of the current row. It
            ' returns DBNull when there is no current row, for example before load or when the
            ' list is empty.
            If grid.GetRow IsNot Nothing Then
                Return grid.GetRow.Cells("objectid").Value
            Else
                Return DBNull.Value
            End If
        End Get
        Set(ByVal Value As Object)
            ' Only stored here; BindData uses it to move to the matching row after binding.
            m_objectid = Value
        End Set
    End Property
    ''' <summary>
    ''' The selected object type
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ObjectType() As Object
        Get
            If grid.GetRow IsNot Nothing Then
                ' Returns the cell value as a string, or DBNull when no row is current, which is
                ' why the property is typed Object.
                Return grid.GetRow.Cells("objecttype").Value.ToString
            Else
                Return DBNull.Value
            End If
        End Get
    End Property
    ''' <summary>
    ''' The selected name
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable ReadOnly Property ItemName() As String
        Get
            Return GetCurrentItemName()
        End Get
    End Property
    ''' <summary>
    ''' The selected address
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable ReadOnly Property ItemAddress() As String
        Get
            Return GetCurrentItemAddress()
        End Get
    End Property


    ''' <summary>
    ''' Determines if the dialog should show the "Add new" caption
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CanCreateNew() As Boolean
        Get
            Return m_cancreatenew
        End Get
        Set(ByVal Value As Boolean)
            m_cancreatenew = Value
        End Set
    End Property

    ''' <summary>
    ''' The custom caption when creating new item
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property NewItemText() As String
        Get
            ' Passes straight through to the link caption and keeps no backing field.
            Return linkNewItem.Text
        End Get
        Set(ByVal Value As String)
            linkNewItem.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' The custom caption when creating new item
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property NewItemText2() As String
        Get
            Return linkNewItem2.Text
        End Get
        Set(ByVal Value As String)
            linkNewItem2.Text = Value
        End Set
    End Property
#End Region

#Region "Form OnLoad"
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        ' Skipped in the designer, so no data is loaded at design time.
        If Me.DesignMode Then Exit Sub

        'Initialize the window
        Initialize()
        ' Runs after Initialize has created the base columns and adds the mode-specific ones, so
        ' ListMode must be set before this point.
        Initialized()
        
        Me.Cursor = Cursors.WaitCursor

        'Load the data
        DisposeData()
        ' DisposeData, LoadData and BindData must run in this order: LoadData produces
        ' "listaggregated", and BindData binds that table by name.
        LoadData()

        'Now bind the resulting data
        BindData()

        Me.Cursor = Cursors.Default


		' Assigned while mLoading is still True, so the combo's change handler does not reload the
		' data that was just bound.
		cmbView.SelectedValue = m_listtype

        If m_cancreatenew Then
            linkNewItem.Show()
        Else
            linkNewItem.Hide()
        End If

		' Places Cancel at the bottom right with a 10 px margin and OK 5 px to its left. For
		' example, a container 400 wide with 75-wide buttons gives Cancel.Left 315 and OK.Left 315
		' - 75 - 5 = 235.
		cmdCancel.Top = Me.PanelContentContainer.ClientSize.Height - cmdCancel.Height - 10
		cmdCancel.Left = Me.PanelContentContainer.ClientSize.Width - cmdCancel.Width - 10

		cmdOK.Top = cmdCancel.Top
		cmdOK.Left = cmdCancel.Left - cmdOK.Width - 5
        ' The base OnLoad runs only after the data is bound, so Load handlers already see a filled
        ' grid.
        MyBase.OnLoad(e)
        Me.ShowInTaskbar = False
        ' From here on, changes to cmbView reload the list.
        mLoading = False

        ' Lets derived windows adjust the new-item caption for the list type just applied.
        LinkNewItemTextChange()

        grid.ActivateFilter()

    End Sub

    ''' <summary>
    ''' Initializes custom settings
    ''' </summary>
    Protected Overridable Sub Initialize()

		With grid

			.GroupByBoxVisible = False

            If SelectMultiple Then
                ' The selector column is added before the other columns and acts as the check box
                ' column that CheckedRows reads.
                Dim selColumn As Janus.Windows.GridEX.GridEXColumn = .AddColumnEx("sel", "", 20, "", True, True, False, 1, CType(0, Janus.Windows.GridEX.ColumnType), CType(0, CERPGridEXBase.colformattypes), CType(0, Janus.Windows.GridEX.EditType), CType(1, Janus.Windows.GridEX.FilterEditType), CType(1, Janus.Windows.GridEX.InheritableBoolean), CType(1, Janus.Windows.GridEX.InheritableBoolean), CType(1, Janus.Windows.GridEX.InheritableBoolean), True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.BeginsWith)
                selColumn.ActAsSelector = True
            End If
            ' id is visible, while objectid and objecttype are hidden. These columns back
            ' ObjectID, ObjectType and the Find call in BindData.
            .AddColumnEx("id", "", 100, "", False, True, False, 1, CType(0, Janus.Windows.GridEX.ColumnType), CType(0, CERPGridEXBase.colformattypes), CType(0, Janus.Windows.GridEX.EditType), CType(1, Janus.Windows.GridEX.FilterEditType), CType(1, Janus.Windows.GridEX.InheritableBoolean), CType(1, Janus.Windows.GridEX.InheritableBoolean), CType(1, Janus.Windows.GridEX.InheritableBoolean), True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.BeginsWith)
            .AddHiddenColumn("objectid", "", 100, "", False, 1, CType(0, Janus.Windows.GridEX.ColumnType), CType(0, CERPGridEXBase.colformattypes), CType(0, Janus.Windows.GridEX.EditType), CType(1, Janus.Windows.GridEX.FilterEditType), CType(1, Janus.Windows.GridEX.InheritableBoolean), CType(1, Janus.Windows.GridEX.InheritableBoolean), CType(1, Janus.Windows.GridEX.InheritableBoolean), True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.BeginsWith)
			.AddHiddenColumn("objecttype", "", 100, "", False, 1, CType(0, Janus.Windows.GridEX.ColumnType), CType(0, CERPGridEXBase.colformattypes), CType(0, Janus.Windows.GridEX.EditType), CType(1, Janus.Windows.GridEX.FilterEditType), CType(1, Janus.Windows.GridEX.InheritableBoolean), CType(1, Janus.Windows.GridEX.InheritableBoolean), CType(1, Janus.Windows.GridEX.InheritableBoolean), True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.BeginsWith)

            ' Enter moves to the next cell, and grid_KeyDown additionally treats Enter on a record
            ' row as a press of OK.
            .EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.NextCell

		End With

        ' "Alle" carries the value 1, the default list type, so setting cmbView.SelectedValue in
        ' OnLoad can match it.
        cmbView.Items.Add("Alle",1)

    End Sub


    ''' <summary>
    ''' Called AFTER initialization - could be used to add the required data structure
    ''' where the window data is loaded from
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub Initialized()
        With grid


            ' Standard adds nothing. EMail, Phone and SMS each add a hidden addresstype column and
            ' a visible address column, and only the header text differs. GetCurrentItemAddress
            ' returns text only when the address column exists.
            Select Case m_listmode

                Case ListModes.EMail
                    .AddHiddenColumn("addresstype", "", 100, "", False, 1, CType(0, Janus.Windows.GridEX.ColumnType), CType(0, CERPGridEXBase.colformattypes), CType(0, Janus.Windows.GridEX.EditType), CType(1, Janus.Windows.GridEX.FilterEditType), CType(1, Janus.Windows.GridEX.InheritableBoolean), CType(1, Janus.Windows.GridEX.InheritableBoolean), CType(1, Janus.Windows.GridEX.InheritableBoolean), True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.BeginsWith)
                    .AddColumnEx("address", "E-Mail-Adresse", 100, "", True, True, False, 1, CType(0, Janus.Windows.GridEX.ColumnType), CType(0, CERPGridEXBase.colformattypes), CType(0, Janus.Windows.GridEX.EditType), CType(1, Janus.Windows.GridEX.FilterEditType), CType(1, Janus.Windows.GridEX.InheritableBoolean), CType(1, Janus.Windows.GridEX.InheritableBoolean), CType(1, Janus.Windows.GridEX.InheritableBoolean), True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.BeginsWith)

                Case ListModes.Phone
                    .AddHiddenColumn("addresstype", "", 100, "", False, 1, CType(0, Janus.Windows.GridEX.ColumnType), CType(0, CERPGridEXBase.colformattypes), CType(0, Janus.Windows.GridEX.EditType), CType(1, Janus.Windows.GridEX.FilterEditType), CType(1, Janus.Windows.GridEX.InheritableBoolean), CType(1, Janus.Windows.GridEX.InheritableBoolean), CType(1, Janus.Windows.GridEX.InheritableBoolean), True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.BeginsWith)
                    .AddColumnEx("address", "Telefonnummer", 100, "", True, True, False, 1, CType(0, Janus.Windows.GridEX.ColumnType), CType(0, CERPGridEXBase.colformattypes), CType(0, Janus.Windows.GridEX.EditType), CType(1, Janus.Windows.GridEX.FilterEditType), CType(1, Janus.Windows.GridEX.InheritableBoolean), CType(1, Janus.Windows.GridEX.InheritableBoolean), CType(1, Janus.Windows.GridEX.InheritableBoolean), True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.BeginsWith)

                Case ListModes.SMS
                    .AddHiddenColumn("addresstype", "", 100, "", False, 1, CType(0, Janus.Windows.GridEX.ColumnType), CType(0, CERPGridEXBase.colformattypes), CType(0, Janus.Windows.GridEX.EditType), CType(1, Janus.Windows.GridEX.FilterEditType), CType(1, Janus.Windows.GridEX.InheritableBoolean), CType(1, Janus.Windows.GridEX.InheritableBoolean), CType(1, Janus.Windows.GridEX.InheritableBoolean), True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.BeginsWith)
                    .AddColumnEx("address", "Telefonnummer", 100, "", True, True, False, 1, CType(0, Janus.Windows.GridEX.ColumnType), CType(0, CERPGridEXBase.colformattypes), CType(0, Janus.Windows.GridEX.EditType), CType(1, Janus.Windows.GridEX.FilterEditType), CType(1, Janus.Windows.GridEX.InheritableBoolean), CType(1, Janus.Windows.GridEX.InheritableBoolean), CType(1, Janus.Windows.GridEX.InheritableBoolean), True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.BeginsWith)

            End Select

        End With
    End Sub

#End Region

#Region "Standard Data Loading"
    ''' <summary>
    ''' Dispose of the current data
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub DisposeData()
        ' Disposes the current data object before LoadData replaces or refills it.
        If m_ds IsNot Nothing Then m_ds.Dispose()
    End Sub

    ''' <summary>
    ''' Loads the data
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub LoadData()

        'Here your data is loaded, based on the type created by Initialzed()
        'We are expecting a dataset with the follwoing columns
        'The first must be called ID
        '<Column name="id" datatype="int"/>
        '<Column name="objectid" datatype="uniqueidentifier"/>
        '<Column name="fieldA" datatype="nvarchar(255)"/> 'The first wil be displayed

        'You can change the column types in the grid, then those colummns will be displayed


        m_ds.Dataset.Tables(0).TableName = "list"


        ' Builds the table "listaggregated" from "list" using the id column, with ", " passed as
        ' the joining text. BindData binds that table name, so the two names must stay in step.
        m_ds.Aggregate("list", "listaggregated", "id", Nothing, ", ")

    End Sub

    ''' <summary>
    ''' Binds the data to the Grid
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub BindData()
        With grid
            ' Binds the grid to the aggregated table inside the dataset rather than to "list".
            CType(grid, CERPGridEXBase).SetDataBinding(m_ds.Dataset, "listaggregated")

            'Add the BindingContext or you cannot set the current cell or set the position
            .BindingContext = New BindingContext
            ' The new BindingContext lets the current row be set. With at least one row, the first
            ' row becomes current, so ObjectID and the OK timer see a record.
            If .RowCount > 0 Then .Row = 0

            ' When an objectid was set before load, Find searches the objectid column for an equal
            ' value, so that row can become current instead of row 0.
            If Not IsDBNull(m_objectid) Then .Find(.RootTable.Columns("objectid"), Janus.Windows.GridEX.ConditionOperator.Equal, m_objectid, -1, 1)

        End With
    End Sub

#End Region

    Protected Overrides Sub OnClosed(ByVal e As EventArgs)
        MyBase.OnClosed(e)
        ' Disposes the data after the base close handling has run.
        If Not m_ds Is Nothing Then m_ds.Dispose()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' DialogResult is set before Close, so a caller using ShowDialog receives OK.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub grid_ApplyingFilter(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grid.ApplyingFilter
        OnApplyingFilter()
    End Sub

    Private Sub grid_RowDoubleClick(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles grid.RowDoubleClick
        ' A double-click is routed through the same handler, so it confirms the dialog like OK.
        cmdOK_Click(cmdOK, Nothing)
    End Sub

    Public Overrides Sub ContentUpdate()
        ' Reloads and rebinds in the same order as OnLoad but skips Initialize, so the columns are
        ' not added a second time.
        MyBase.ContentUpdate()
        'Reload and rebind the data
        'Load the data
        DisposeData()
        LoadData()

        'Now bind the resulting data
        BindData()
    End Sub


    Private Sub cmbView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbView.SelectedIndexChanged
        If Not mLoading Then


            ' Reads the chosen view's value and passes 1, the "Alle" value, as the second
            ' argument.
            m_listtype = Conv.ToInteger(cmbView.SelectedValue, 1)

            LinkNewItemTextChange()

            Me.Cursor = Cursors.WaitCursor

            ' Reloads and rebinds for the new list type, which overriding LoadData methods can
            ' read from m_listtype.
            LoadData()
            BindData()

            Me.Cursor = Cursors.Default

        End If

    End Sub

    ''' <summary>
    ''' Empty hook for derived windows. It is called at the end of OnLoad and after each change of
    ''' view.
    ''' </summary>
    Public Overridable Sub LinkNewItemTextChange()

    End Sub

    Private Sub grid_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles grid.FormattingRow
        OnGridFormattingRow(sender, e)
    End Sub


    ''' <summary>
    ''' Empty hook called for every row the grid formats, so derived windows can style rows.
    ''' </summary>
    Protected Overridable Sub OnGridFormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs)

    End Sub

    Protected Overridable Function GetCurrentItemName() As String

        ' Only record rows yield a name, not group or other row types. The "fullname" column is
        ' never added here, so a derived window must supply it.
        If Me.grid.GetRow IsNot Nothing AndAlso grid.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
            Return Me.grid.GetRow.Cells("fullname").Text
        End If
        Return ""
    End Function

    Protected Overridable Function GetCurrentItemAddress() As String

        ' Also requires the address column, which Initialized adds only in EMail, Phone and SMS
        ' modes. In Standard mode the result is "".
        If grid.GetRow IsNot Nothing AndAlso grid.GetRow.RowType = Janus.Windows.GridEX.RowType.Record And grid.RootTable.Columns.Contains("address") Then
            Return Me.grid.GetRow.Cells("address").Text
        End If
        Return ""
    End Function


    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        MyBase.OnResize(e)

        ' Resize can fire before the controls exist. This check skips the layout until cmdCancel
        ' has been created.
        If cmdCancel IsNot Nothing Then
            Me.CerpBaseLine1.Top = Me.InnerPanelContent.Top - 5
			Me.cmdCancel.Left = Me.PanelContentContainer.ClientSize.Width - cmdCancel.Width - 10

			Me.cmdOK.Left = Me.cmdCancel.Left - cmdOK.Width - 5


			' Stretches the grid to the full client width of the container.
			Me.grid.Width = Me.PanelContentContainer.ClientSize.Width


        End If


    End Sub

    Protected Overridable Sub OnApplyingFilter()
    End Sub

    Private Sub grid_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grid.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter confirms only on a record row. InvokeOnClick raises cmdOK's Click, so
            ' cmdOK_Click sets OK and closes.
            If grid.GetRow IsNot Nothing AndAlso grid.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
                Me.InvokeOnClick(cmdOK, New EventArgs)
            End If

        End If
    End Sub


    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        MyBase.OnClosing(e)

        ' Stops the timer when the dialog closes, so Tick no longer updates cmdOK.
        m_updatetimer.Stop()

    End Sub

    Private Sub m_updatetimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_updatetimer.Tick
        If Not Me Is Nothing AndAlso Not grid Is Nothing AndAlso Not cmdOK Is Nothing Then

            ' Polls the current row so OK is enabled only while a record row is current.
            If grid.GetRow IsNot Nothing AndAlso grid.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
                cmdOK.Enabled = True
            Else
                cmdOK.Enabled = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' Picks the extra columns added in Initialized and the empty-list message set by ListMode.
    ''' </summary>
    Public Enum ListModes
        Standard
        EMail
        Phone
        SMS
    End Enum


End Class
