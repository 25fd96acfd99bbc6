' Stand-in for the Janus WinForms controls: the GridEX grid, shown through a DataGridView inside it.
Imports System.ComponentModel

Namespace Janus.Windows.GridEX

    ''' <summary>Stand-in for the Janus grid: shows the rows of DataSource/DataMember (or of the rows added by AddItem when
    ''' BoundMode is Unbound) with the columns of RootTable in a DataGridView, and raises the Janus events.</summary>
    Public Class GridEX
        Inherits UserControl
        Implements ISupportInitialize

        Public Event SelectionChanged As EventHandler
        Public Event CurrentCellChanged As EventHandler
        Public Event RowDoubleClick As EventHandler(Of RowActionEventArgs)
        Public Event FormattingRow As EventHandler(Of RowLoadEventArgs)
        Public Event LoadingRow As EventHandler(Of RowLoadEventArgs)
        Public Event CellValueChanged As EventHandler(Of ColumnActionEventArgs)
        Public Event CellUpdated As EventHandler(Of ColumnActionEventArgs)
        Public Event CellEdited As EventHandler(Of ColumnActionEventArgs)
        Public Event UpdatingCell As EventHandler(Of UpdatingCellEventArgs)
        Public Event EditingCell As EventHandler(Of EditingCellEventArgs)
        Public Event ColumnHeaderClick As EventHandler(Of ColumnActionEventArgs)
        Public Event ColumnButtonClick As EventHandler(Of ColumnActionEventArgs)
        Public Event LinkClicked As EventHandler(Of ColumnActionEventArgs)
        Public Event RecordUpdated As EventHandler
        Public Event RowCheckStateChanged As EventHandler(Of RowCheckStateChangeEventArgs)
        Public Event DeletingRecords As CancelEventHandler
        Public Event RecordsDeleted As EventHandler
        Public Event SortKeysChanged As EventHandler
        Public Event FilterApplied As EventHandler
        Public Event ApplyingFilter As CancelEventHandler
        Public Event DrawGridArea As EventHandler(Of DrawGridAreaEventArgs)
        Public Event GetChildList As EventHandler(Of GetChildListEventArgs)
        Public Event RowDrag As EventHandler(Of RowDragEventArgs)
        Public Event ClearFilterButtonClick As EventHandler(Of ColumnActionEventArgs)
        Public Event FieldChooserClosed As EventHandler
        Public Event ColumnMoved As EventHandler(Of ColumnActionEventArgs)
        Public Event SizingColumn As EventHandler(Of SizingColumnEventArgs)
        Public Event RecordAdded As EventHandler
        Public Event RowCountChanged As EventHandler

        Friend ReadOnly Dgv As New DataGridView
        Private ReadOnly m_filterRow As New DataGridView
        ' The new-row line (AllowAddNew), in a panel below the rows: what is typed into it becomes a new record when the
        ' user leaves it. Mono's own new row of a bound grid adds a record for each cell typed.
        Private ReadOnly m_newRow As New DataGridView With {.Dock = DockStyle.Fill, .ColumnHeadersVisible = False, .RowHeadersVisible = False, .AllowUserToAddRows = False, .ScrollBars = System.Windows.Forms.ScrollBars.None}
        Private ReadOnly m_newRowLine As New Panel With {.Dock = DockStyle.Bottom, .Height = 24, .Visible = False}
        Private m_editItem As IEditableObject
        Private ReadOnly m_bs As New BindingSource
        Private m_root As GridEXTable
        Private m_dataSource As Object
        Private m_dataMember As String = ""
        Private m_boundMode As BoundMode
        Private m_unboundTable As DataTable
        Private m_filterMode As FilterMode
        Private m_filter As GridEXFilterCondition
        Private m_rowFilter As String
        Private m_init As Boolean
        Private m_building As Boolean
        Private m_unbound As New Dictionary(Of Object, Dictionary(Of GridEXColumn, Object))
        Private m_checked As New HashSet(Of Object)
        ' the records loaded (LoadingRow raised), each with its row as FormattingRow formatted it (Nothing: to format anew)
        Private m_loaded As New Dictionary(Of Object, GridEXRow)
        Private m_changed As New HashSet(Of KeyValuePair(Of Object, GridEXColumn))
        Private m_allowEdit As InheritableBoolean
        Private m_selectionMode As SelectionMode

        Public Sub New()
            Dgv.Dock = DockStyle.Fill
            Dgv.AutoGenerateColumns = False
            Dgv.AllowUserToAddRows = False
            Dgv.AllowUserToDeleteRows = False
            Dgv.RowHeadersVisible = False
            Dgv.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            Dgv.MultiSelect = False
            Dgv.BackgroundColor = SystemColors.Window
            m_filterRow.Dock = DockStyle.Top
            m_filterRow.Height = 24
            m_filterRow.ColumnHeadersVisible = False
            m_filterRow.RowHeadersVisible = False
            m_filterRow.AllowUserToAddRows = False
            m_filterRow.ScrollBars = System.Windows.Forms.ScrollBars.None
            m_filterRow.Visible = False
            Controls.Add(Dgv)
            Controls.Add(m_filterRow)
            Controls.Add(m_childRows)
            m_newRowLine.Controls.Add(m_newRow)
            m_newRow.DefaultCellStyle.SelectionBackColor = SystemColors.Window : m_newRow.DefaultCellStyle.SelectionForeColor = SystemColors.WindowText
            Controls.Add(m_newRowLine)
            AddHandler m_newRow.Leave, Sub() AddNewRecord()
            AddHandler m_newRow.CellFormatting, Sub(s, e)
                                                    Dim c = TryCast(m_newRow.Columns(e.ColumnIndex).Tag, GridEXColumn)
                                                    Dim t = If(c IsNot Nothing AndAlso c.HasValueList, c.ValueList.TextOf(e.Value), Nothing)
                                                    If t IsNot Nothing Then e.Value = t : e.FormattingApplied = True
                                                End Sub
            AddHandler Dgv.ColumnWidthChanged, Sub(s, e) If e.Column.Index < m_newRow.Columns.Count Then m_newRow.Columns(e.Column.Index).Width = e.Column.Width
            RootTable = New GridEXTable
            AddHandler Dgv.SelectionChanged, Sub() If Not m_building Then OnSelectionChanged(EventArgs.Empty)
            AddHandler Dgv.CurrentCellChanged, Sub() If Not m_building Then RaiseEvent CurrentCellChanged(Me, EventArgs.Empty)
            AddHandler Dgv.CellDoubleClick, Sub(s, e) If e.RowIndex >= 0 Then OnRowDoubleClick(New RowActionEventArgs(GetRow(e.RowIndex)))
            AddHandler Dgv.CellFormatting, AddressOf DgvCellFormatting
            AddHandler m_childRows.CellFormatting, AddressOf ChildRowsCellFormatting
            AddHandler Dgv.CellPainting, AddressOf DgvCellPainting
            AddHandler Dgv.RowPrePaint, AddressOf DgvRowPrePaint
            AddHandler Dgv.CellParsing, AddressOf DgvCellParsing
            AddHandler Dgv.CellValidating, AddressOf DgvCellValidating
            AddHandler Dgv.CellValueChanged, AddressOf DgvCellValueChanged
            AddHandler Dgv.CellBeginEdit, AddressOf DgvCellBeginEdit
            ' The record stays in edit while the cell's value is written and is ended after the cell's edit: a sorted view
            ' moves an ended record at once, and Mono's grid would write the value again into the record moving into place
            ' (or, moving to another cell, lose the cell it moves to when it renews its rows).
            AddHandler Dgv.CellValidated, Sub(s, e)
                                              m_editItem = TryCast(ItemAt(e.RowIndex), IEditableObject)
                                              If m_editItem IsNot Nothing Then m_editItem.BeginEdit()
                                          End Sub
            AddHandler Dgv.CellEndEdit, Sub(s, e)
                                            OnCellEdited(New ColumnActionEventArgs(ColumnOf(e.ColumnIndex)))
                                            Dim item = m_editItem
                                            m_editItem = Nothing
                                            If item Is Nothing Then Return
                                            m_bs.RaiseListChangedEvents = False
                                            item.EndEdit()
                                            m_bs.RaiseListChangedEvents = True
                                            Dgv.Invalidate()
                                        End Sub
            AddHandler Dgv.ColumnDisplayIndexChanged, Sub(s, e) If Not m_building Then RaiseEvent ColumnMoved(Me, New ColumnActionEventArgs(TryCast(e.Column.Tag, GridEXColumn)))
            AddHandler Dgv.ColumnWidthChanged, Sub(s, e) If Not m_building Then RaiseEvent SizingColumn(Me, New SizingColumnEventArgs(TryCast(e.Column.Tag, GridEXColumn), e.Column.Width))
            AddHandler Dgv.Scroll, Sub(s, e) OnScroll(EventArgs.Empty)
            AddHandler Dgv.RowsAdded, Sub() If Not m_building Then RaiseEvent RowCountChanged(Me, EventArgs.Empty)
            AddHandler Dgv.RowsRemoved, Sub() If Not m_building Then RaiseEvent RowCountChanged(Me, EventArgs.Empty)
            AddHandler Dgv.CurrentCellDirtyStateChanged, Sub() If TypeOf Dgv.CurrentCell Is DataGridViewCheckBoxCell AndAlso Dgv.IsCurrentCellDirty Then Dgv.CommitEdit(DataGridViewDataErrorContexts.Commit)
            AddHandler Dgv.RowValidated, Sub(s, e) m_bs.EndEdit()
            AddHandler Dgv.ColumnHeaderMouseClick, Sub(s, e) RaiseEvent ColumnHeaderClick(Me, New ColumnActionEventArgs(ColumnOf(e.ColumnIndex)))
            AddHandler Dgv.CellContentClick, AddressOf DgvCellContentClick
            AddHandler Dgv.UserDeletingRow, Sub(s, e)
                                                  Dim c As New CancelEventArgs
                                                  RaiseEvent DeletingRecords(Me, c)
                                                  e.Cancel = c.Cancel
                                              End Sub
            AddHandler Dgv.UserDeletedRow, Sub() RaiseEvent RecordsDeleted(Me, EventArgs.Empty)
            AddHandler Dgv.DataError, Sub(s, e) e.ThrowException = False
            AddHandler Dgv.Sorted, Sub() RaiseEvent SortKeysChanged(Me, EventArgs.Empty)
            AddHandler Dgv.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler Dgv.KeyUp, Sub(s, e) OnKeyUp(e)
            AddHandler Dgv.KeyPress, Sub(s, e) OnKeyPress(e)
            AddHandler Dgv.MouseDown, Sub(s, e) OnMouseDown(Translate(e))
            AddHandler Dgv.MouseUp, Sub(s, e) OnMouseUp(Translate(e))
            AddHandler Dgv.MouseMove, Sub(s, e) OnMouseMove(Translate(e))
            AddHandler Dgv.MouseClick, Sub(s, e) OnMouseClick(Translate(e))
            AddHandler Dgv.Click, Sub(s, e) OnClick(e)
            AddHandler Dgv.DoubleClick, Sub(s, e) OnDoubleClick(e)
            AddHandler Dgv.GotFocus, Sub(s, e) OnGotFocus(e)
            AddHandler Dgv.LostFocus, Sub(s, e) OnLostFocus(e)
            AddHandler m_filterRow.CellValueChanged, Sub() ApplyFilterRow()
            AddHandler m_filterRow.CellEndEdit, Sub() ApplyFilterRow()
            AddHandler m_bs.ListChanged, Sub(s, e)
                                             If e.ListChangedType = ListChangedType.Reset Then m_loaded.Clear()
                                             Dim changed = If(e.ListChangedType = ListChangedType.ItemChanged, ItemAt(e.NewIndex), Nothing)
                                             If changed IsNot Nothing AndAlso m_loaded.ContainsKey(changed) Then m_loaded(changed) = Nothing
                                             If e.ListChangedType = ListChangedType.ItemAdded AndAlso Not m_building Then RaiseEvent RecordAdded(Me, EventArgs.Empty)
                                             If e.ListChangedType <> ListChangedType.ItemMoved AndAlso Not m_building AndAlso Not m_treeing AndAlso TreeTable IsNot Nothing Then ApplySort()
                                         End Sub
        End Sub

        Private Function Translate(e As MouseEventArgs) As MouseEventArgs
            Return New MouseEventArgs(e.Button, e.Clicks, e.X + Dgv.Left, e.Y + Dgv.Top, e.Delta)
        End Function

#Region "Looks (kept only)"
        ''' <summary>
        ''' Apart from ImageList, which the cell formatting reads, Hierarchical, which the tree and
        ''' the child rows read, and FormatStyles, to which LoadLayout adds keys, the
        ''' auto-properties of this region only store their value in this stub and change nothing
        ''' the inner grid shows or allows, whereas in Janus they set the grid's look and behaviour.
        ''' </summary>
        Public Property VisualStyle As VisualStyle
        Public Property Office2007ColorScheme As Object
        Public Property Office2007CustomColor As Color
        Public Property OfficeScrollBarStyle As OfficeScrollBarStyle
        Public Property GridLineStyle As GridLineStyle
        Public Property GridLines As GridLines
        Public Property GridLineColor As Color
        Public Property GroupRowVisualStyle As GroupRowVisualStyle
        Public Property HideSelection As HideSelection
        Public Property FocusStyle As FocusStyle
        Public Property FocusCellDisplayMode As FocusCellDisplayMode
        Public Property FocusCellFormatStyle As New GridEXFormatStyle
        Public Property CellToolTip As CellToolTip
        Public Property ThemedAreas As Object
        Public Property ControlStyle As New GridEXControlStyle
        Public Property BackgroundImageDrawMode As BackgroundImageDrawMode
        Public Property AlternatingColors As Boolean
        Public Property AlternatingRowFormatStyle As New GridEXFormatStyle
        Public Property RowFormatStyle As New GridEXFormatStyle
        Public Property SelectedFormatStyle As New GridEXFormatStyle
        Public Property SelectedInactiveFormatStyle As New GridEXFormatStyle
        Public Property HeaderFormatStyle As New GridEXFormatStyle
        Public Property GroupRowFormatStyle As New GridEXFormatStyle
        Public Property GroupByBoxFormatStyle As New GridEXFormatStyle
        Public Property GroupByBoxInfoFormatStyle As New GridEXFormatStyle
        Public Property FilterRowFormatStyle As New GridEXFormatStyle
        Public Property PreviewRowFormatStyle As New GridEXFormatStyle
        Public Property EditorsControlStyle As New GridEXControlStyle
        Public Property FormatConditions As New GridEXFormatConditionCollection
        Public ReadOnly Property FormatStyles As New GridEXFormatStyleCollection
        Public Property ImageList As ImageList
        Public Property GroupByBoxVisible As Boolean
        Public Property GroupByBoxInfoText As String
        Public Property GroupMode As Object
        Public Property GroupTotals As Object
        Public Property TotalRow As InheritableBoolean
        Public Property RecordNavigator As Boolean
        Public Property RowHeaderContent As Object
        Public Property RowHeaders As InheritableBoolean
        Public Property ColumnHeaders As InheritableBoolean
        Public Property ColumnSetNavigation As Object
        Public Property ColumnAutoSizeMode As Object
        Private m_scrollBars As ScrollBars
        ''' <summary>The scroll bars the grid may show (Vertical: none at the bottom).</summary>
        Public Property ScrollBars As ScrollBars
            Get
                Return m_scrollBars
            End Get
            Set(value As ScrollBars)
                m_scrollBars = value
                Select Case value
                    Case ScrollBars.None : Dgv.ScrollBars = System.Windows.Forms.ScrollBars.None
                    Case ScrollBars.Horizontal : Dgv.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
                    Case ScrollBars.Vertical : Dgv.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
                    Case Else : Dgv.ScrollBars = System.Windows.Forms.ScrollBars.Both
                End Select
            End Set
        End Property
        Public Property BorderStyle As BorderStyle
        Public Property AutomaticSort As Boolean = True
        Public Property AllowColumnDrag As Boolean = True
        Public Property AllowRemoveColumns As InheritableBoolean
        Public Property AllowCardSizing As Boolean
        Public Property AllowDelete As InheritableBoolean
        Private m_allowAddNew As InheritableBoolean
        ''' <summary>True shows the new-row line below the rows, where a record is typed in.</summary>
        Public Property AllowAddNew As InheritableBoolean
            Get
                Return m_allowAddNew
            End Get
            Set(value As InheritableBoolean)
                m_allowAddNew = value
                ShowNewRow()
            End Set
        End Property
        Public Property AllowEditRows As Object
        Public Property AllowDrop As Boolean
        Public Property BuiltInTexts As New Dictionary(Of GridEXBuiltInText, String)
        Public Property BuiltInTextsData As String
        Public Property BuiltInTextList As String
        Public Property CardWidth As Integer
        Public Property CardHeaders As Boolean
        Public Property CellSelectionMode As CellSelectionMode
        Public Property DefaultFilterRowComparison As FilterConditionOperator
        Public Property FilterRowUpdateMode As FilterRowUpdateMode
        Public Property FilterRowButtonStyle As FilterRowButtonStyle
        Public Property DynamicFiltering As Boolean
        Public Property EmptyGridText As String
        Public Property ExpandableGroups As InheritableBoolean
        Public Property EnterKeyBehavior As EnterKeyBehavior
        Public Property TabKeyBehavior As TabKeyBehavior
        Public Property ExternalSortMode As Boolean
        Public Property FlatBorderColor As Color
        Public Property GroupExpandCollapseMode As Object
        Public Property HeaderLines As Integer
        Public Property Hierarchical As Boolean
        Public Property LayoutData As String
        Public Property NewRowPosition As NewRowPosition
        Public Property PreviewRowLines As Integer
        Public Property RepeatHeaders As InheritableBoolean
        Public Property SaveSettings As Boolean
        Public Property SettingsKey As String
        Public Property ShowEmptyFields As Boolean
        Public Property ShowErrors As Boolean
        Public Property TableHeaders As InheritableBoolean
        Public Property UpdateMode As Object
        Public Property UseGroupRowSelector As Boolean
        Public Property View As View
        Public Property WatermarkImage As Object
        Public Property GridEXPrintDocument As GridEXPrintDocument
        Public Property ColumnAutoResize As Boolean
            Get
                Return Dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            End Get
            Set(value As Boolean)
                Dgv.AutoSizeColumnsMode = If(value, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            End Set
        End Property
        Public Property AutoEdit As Boolean
            Get
                Return Dgv.EditMode = DataGridViewEditMode.EditOnEnter
            End Get
            Set(value As Boolean)
                Dgv.EditMode = If(value, DataGridViewEditMode.EditOnEnter, DataGridViewEditMode.EditOnKeystrokeOrF2)
            End Set
        End Property
        Public Property RowHeight As Integer
            Get
                Return Dgv.RowTemplate.Height
            End Get
            Set(value As Integer)
                If value > 0 Then Dgv.RowTemplate.Height = value
            End Set
        End Property
#End Region

#Region "Data"
        Public Property RootTable As GridEXTable
            Get
                Return m_root
            End Get
            Set(value As GridEXTable)
                m_root = If(value, New GridEXTable)
                m_root.Grid = Me
                BuildColumns()
            End Set
        End Property

        Public Property DataSource As Object
            Get
                Return m_dataSource
            End Get
            Set(value As Object)
                m_dataSource = value
                Bind()
            End Set
        End Property

        Public Property DataMember As String
            Get
                Return m_dataMember
            End Get
            Set(value As String)
                m_dataMember = If(value, "")
                Bind()
            End Set
        End Property

        ''' <summary>Bound shows DataSource; Unbound shows the rows added by AddItem.</summary>
        Public Property BoundMode As BoundMode
            Get
                Return m_boundMode
            End Get
            Set(value As BoundMode)
                m_boundMode = value
                Bind()
            End Set
        End Property

        Private Sub Bind()
            If m_init Then Return
            ' the selection changes only where a row was or is there (not when an empty grid ends its init)
            Dim hadRows = m_bs.Count > 0
            m_building = True
            m_unbound.Clear() : m_loaded.Clear() : m_checked.Clear() : m_changed.Clear()
            Dgv.DataSource = Nothing
            If m_boundMode = BoundMode.Unbound Then
                EnsureUnboundTable()
                m_bs.DataMember = ""
                m_bs.DataSource = m_unboundTable
            Else
                m_bs.DataMember = ""
                ' Mono's BindingSource clears the row filter of a DataView that it takes: the view keeps its own
                Dim view = TryCast(m_dataSource, DataView)
                Dim viewFilter = If(view Is Nothing, Nothing, view.RowFilter)
                m_bs.DataSource = m_dataSource
                If view IsNot Nothing Then view.RowFilter = viewFilter
                If m_dataSource IsNot Nothing AndAlso m_dataMember <> "" Then m_bs.DataMember = m_dataMember
            End If
            If m_root.Columns.Count = 0 AndAlso m_dataSource IsNot Nothing AndAlso m_boundMode <> BoundMode.Unbound Then
                RetrieveStructure()
            Else
                BuildColumns()
            End If
            ApplySort()
            ApplyRowFilter()
            m_building = False
            If hadRows OrElse m_bs.Count > 0 Then OnSelectionChanged(EventArgs.Empty)
        End Sub

        ' The values each unbound row was added with: a column added later shows the value at its place.
        Private Const ItemValues As String = "__gridexvalues"

        Private Sub EnsureUnboundTable()
            If m_unboundTable Is Nothing Then m_unboundTable = New DataTable("GridEX") : m_unboundTable.Columns.Add(ItemValues, GetType(Object()))
            For Each c In m_root.Columns
                Dim n = If(String.IsNullOrEmpty(c.DataMember), c.Key, c.DataMember)
                If Not m_unboundTable.Columns.Contains(n) Then
                    m_unboundTable.Columns.Add(n, If(c.ColumnType = ColumnType.CheckBox, GetType(Boolean), GetType(Object)))
                    For Each r As DataRow In m_unboundTable.Rows
                        Dim values = TryCast(r(ItemValues), Object())
                        If values IsNot Nothing AndAlso c.Index < values.Length Then r(n) = If(values(c.Index), DBNull.Value)
                    Next
                End If
            Next
        End Sub

        ''' <summary>Makes the columns of RootTable from the fields of the data source.</summary>
        Public Sub RetrieveStructure()
            Dim props = ListBindingHelper.GetListItemProperties(ListBindingHelper.GetList(m_dataSource, m_dataMember))
            Dim was = m_init
            m_init = True
            m_root.Columns.Clear()
            For Each p As PropertyDescriptor In props
                If GetType(IList).IsAssignableFrom(p.PropertyType) Then Continue For
                Dim c As New GridEXColumn(p.Name) With {.Caption = p.DisplayName}
                If p.PropertyType Is GetType(Boolean) Then c.ColumnType = ColumnType.CheckBox
                m_root.Columns.Add(c)
            Next
            m_init = was
            BuildColumns()
        End Sub

        Public Sub ClearStructure()
            m_root.Columns.Clear()
        End Sub

        ''' <summary>Makes the DataGridView columns from the columns of RootTable.</summary>
        Friend Sub BuildColumns()
            If m_init OrElse m_root Is Nothing Then Return
            Dim was = m_building
            m_building = True
            Dim props = If(m_bs.DataSource Is Nothing, Nothing, m_bs.GetItemProperties(Nothing))
            Dgv.DataSource = Nothing
            Dgv.Columns.Clear()
            m_filterRow.Columns.Clear()
            m_newRow.Columns.Clear()
            If m_boundMode = BoundMode.Unbound Then EnsureUnboundTable()
            For Each c In m_root.Columns.OrderBy(Function(x) If(x.Position < 0, 10000 + x.Index, x.Position)).ToList
                Dim dc As DataGridViewColumn
                Select Case c.ColumnType
                    Case ColumnType.CheckBox : dc = New DataGridViewCheckBoxColumn
                    Case ColumnType.Image : dc = New DataGridViewImageColumn With {.ImageLayout = DataGridViewImageCellLayout.Zoom}
                    Case Else : dc = New DataGridViewTextBoxColumn
                End Select
                ' A column with a cell button is a button (its click raises ColumnButtonClick); a drop-down list of a value list is a combo box.
                If c.ButtonStyle = ButtonStyle.Ellipsis AndAlso c.ColumnType = ColumnType.Text Then dc = New DataGridViewButtonColumn
                If c.EditType = EditType.DropDownList AndAlso c.HasValueList Then dc = New DataGridViewComboBoxColumn With {.CellTemplate = New ValueListCell, .DataSource = c.ValueList.ToList, .ValueMember = "Value", .DisplayMember = "Text", .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing}
                dc.Name = c.Key
                dc.HeaderText = c.Caption
                dc.Width = Math.Max(c.Width, 2)
                dc.Visible = c.Visible
                dc.Tag = c
                dc.SortMode = If(c.ColumnType = ColumnType.Text AndAlso c.AllowSort, DataGridViewColumnSortMode.Automatic, DataGridViewColumnSortMode.NotSortable)
                Dim member = If(m_boundMode = BoundMode.Unbound, If(String.IsNullOrEmpty(c.DataMember), c.Key, c.DataMember), c.DataMember)
                If c.BoundMode <> ColumnBoundMode.Unbound AndAlso Not String.IsNullOrEmpty(member) AndAlso props IsNot Nothing AndAlso props.Find(member, True) IsNot Nothing Then dc.DataPropertyName = member
                dc.ReadOnly = c.EditType = EditType.NoEdit OrElse m_allowEdit = InheritableBoolean.False
                If Not String.IsNullOrEmpty(c.FormatString) Then dc.DefaultCellStyle.Format = c.FormatString
                If c.TextAlignment = TextAlignment.Far Then dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                If c.TextAlignment = TextAlignment.Center Then dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                c.DgvColumn = dc
                Dgv.Columns.Add(dc)
                m_filterRow.Columns.Add(New DataGridViewTextBoxColumn With {.Name = c.Key, .Width = dc.Width, .Visible = c.Visible})
                Dim nc = If(TypeOf dc Is DataGridViewButtonColumn, New DataGridViewTextBoxColumn With {.Name = c.Key, .Width = dc.Width, .Visible = c.Visible, .ReadOnly = True, .Tag = c}, CType(dc.Clone, DataGridViewColumn))
                nc.DataPropertyName = ""
                m_newRow.Columns.Add(nc)
            Next
            If m_filterRow.Columns.Count > 0 Then m_filterRow.Rows.Add()
            If m_newRow.Columns.Count > 0 Then m_newRow.Rows.Add()
            ShowNewRow()
            Dgv.DataSource = m_bs
            m_building = was
        End Sub
#End Region

#Region "Rows"
        Friend Function PositionOf(item As Object) As Integer
            Return m_bs.IndexOf(item)
        End Function

        Friend Function ItemAt(position As Integer) As Object
            If position < 0 OrElse position >= m_bs.Count Then Return Nothing
            Return m_bs(position)
        End Function

        ''' <summary>The filter row (its cells hold what the user typed), when FilterMode is Automatic.</summary>
        Public ReadOnly Property FilterRow As GridEXRow
            Get
                Return If(m_filterMode = FilterMode.Automatic, New GridEXRow(Me, -1, RowType.FilterRow), Nothing)
            End Get
        End Property

        Friend Function GetCellValue(row As GridEXRow, col As GridEXColumn) As Object
            If row.RowType = RowType.TotalRow Then Return Nothing
            If row.Table IsNot m_root Then Return TypeDescriptor.GetProperties(row.m_item).Find(col.DataMember, True)?.GetValue(row.m_item)
            If row.RowType = RowType.FilterRow Then Return If(col.DgvColumn Is Nothing OrElse m_filterRow.Rows.Count = 0, Nothing, m_filterRow.Rows(0).Cells(col.DgvColumn.Index).Value)
            Dim item = ItemAt(row.Position)
            If item Is Nothing Then Return Nothing
            Dim member = If(m_boundMode = BoundMode.Unbound, If(String.IsNullOrEmpty(col.DataMember), col.Key, col.DataMember), col.DataMember)
            If col.BoundMode <> ColumnBoundMode.Unbound AndAlso Not String.IsNullOrEmpty(member) Then
                Dim p = m_bs.GetItemProperties(Nothing).Find(member, True)
                If p IsNot Nothing Then Return p.GetValue(item)
            End If
            Dim d As Dictionary(Of GridEXColumn, Object) = Nothing
            Dim v As Object = Nothing
            If m_unbound.TryGetValue(item, d) AndAlso d.TryGetValue(col, v) Then Return v
            Return col.DefaultValue
        End Function

        Friend Sub SetCellValue(row As GridEXRow, col As GridEXColumn, value As Object)
            If row.RowType = RowType.FilterRow Then
                If col.DgvColumn IsNot Nothing AndAlso m_filterRow.Rows.Count > 0 Then m_filterRow.Rows(0).Cells(col.DgvColumn.Index).Value = value
                Return
            End If
            Dim item = ItemAt(row.Position)
            If item Is Nothing Then Return
            Dim member = If(m_boundMode = BoundMode.Unbound, If(String.IsNullOrEmpty(col.DataMember), col.Key, col.DataMember), col.DataMember)
            Dim p = If(col.BoundMode <> ColumnBoundMode.Unbound AndAlso Not String.IsNullOrEmpty(member), m_bs.GetItemProperties(Nothing).Find(member, True), Nothing)
            If p IsNot Nothing Then
                p.SetValue(item, If(value, DBNull.Value))
            Else
                If Not m_unbound.ContainsKey(item) Then m_unbound(item) = New Dictionary(Of GridEXColumn, Object)
                m_unbound(item)(col) = value
            End If
            m_changed.Add(New KeyValuePair(Of Object, GridEXColumn)(item, col))
            If row.Position < Dgv.Rows.Count Then Dgv.InvalidateRow(row.Position)
        End Sub

        Friend Function IsCellChanged(row As GridEXRow, col As GridEXColumn) As Boolean
            Return m_changed.Contains(New KeyValuePair(Of Object, GridEXColumn)(ItemAt(row.Position), col))
        End Function

        Friend Function IsRowChecked(row As GridEXRow) As Boolean
            Dim it = ItemAt(row.Position)
            Return it IsNot Nothing AndAlso m_checked.Contains(it)
        End Function

        Friend Sub SetRowChecked(row As GridEXRow, value As Boolean)
            Dim it = ItemAt(row.Position)
            If it Is Nothing Then Return
            If value Then m_checked.Add(it) Else m_checked.Remove(it)
            RaiseEvent RowCheckStateChanged(Me, New RowCheckStateChangeEventArgs(row, If(value, RowCheckState.Checked, RowCheckState.Unchecked)))
        End Sub

        Friend Sub DeleteAt(position As Integer)
            ' a cell in edit is left unwritten: Mono's grid would write its text into the row that moves up
            If Dgv.IsCurrentCellInEditMode Then Dgv.CancelEdit()
            If position >= 0 AndAlso position < m_bs.Count Then m_bs.RemoveAt(position)
        End Sub

        Private Sub ShowNewRow()
            m_newRowLine.Visible = m_allowAddNew = InheritableBoolean.True AndAlso m_newRow.Columns.Count > 0 AndAlso m_bs.DataSource IsNot Nothing AndAlso m_bs.AllowNew
        End Sub

        ''' <summary>Adds what was typed into the new-row line as a new record (then raises RecordAdded) and empties the line.</summary>
        Private Sub AddNewRecord()
            If m_newRow.Rows.Count = 0 OrElse Not m_newRow.EndEdit() Then Return
            Dim cells = m_newRow.Rows(0).Cells.Cast(Of DataGridViewCell).Where(Function(c) c.Value IsNot Nothing AndAlso Convert.ToString(c.Value) <> "").ToList
            If cells.Count = 0 Then Return
            ' Mono's grid would show the new record twice (for AddNew and for its end): it reads the rows anew after
            m_bs.RaiseListChangedEvents = False
            Dim position = m_bs.IndexOf(m_bs.AddNew())
            For Each c In cells
                SetCellValue(GetRow(position), DirectCast(c.OwningColumn.Tag, GridEXColumn), c.Value)
                c.Value = Nothing
            Next
            ' Mono's BindingSource.EndEdit leaves the new item pending: it is ended itself
            CType(m_bs, ICancelAddNew).EndNew(position)
            Dim item = TryCast(m_bs(position), IEditableObject)
            If item IsNot Nothing Then item.EndEdit()
            m_bs.RaiseListChangedEvents = True
            m_bs.ResetBindings(False)
            RaiseEvent RecordAdded(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' In this stub RowCount and RecordCount both give the number of records in the list, since
        ''' no group or other extra rows are ever shown; in Janus RowCount also counts group rows.
        ''' </summary>
        Public ReadOnly Property RowCount As Integer
            Get
                Return m_bs.Count
            End Get
        End Property

        Public ReadOnly Property RecordCount As Integer
            Get
                Return m_bs.Count
            End Get
        End Property

        ''' <summary>Position of the current row.</summary>
        Public Property Row As Integer
            Get
                Return If(m_bs.Count = 0, -1, m_bs.Position)
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < m_bs.Count Then
                    m_bs.Position = value
                    If value < Dgv.Rows.Count Then
                        Dgv.ClearSelection()
                        Dgv.Rows(value).Selected = True
                    End If
                End If
            End Set
        End Property

        Public Property CurrentRow As GridEXRow
            Get
                Return If(Row < 0, Nothing, GetRow(Row))
            End Get
            Set(value As GridEXRow)
                If value IsNot Nothing Then Row = value.Position
            End Set
        End Property

        Public Property Col As Integer
            Get
                Return If(Dgv.CurrentCell Is Nothing, -1, Dgv.CurrentCell.ColumnIndex)
            End Get
            Set(value As Integer)
                If Row >= 0 AndAlso value >= 0 AndAlso value < Dgv.Columns.Count Then Dgv.CurrentCell = Dgv.Rows(Row).Cells(value)
            End Set
        End Property

        Public Property CurrentColumn As GridEXColumn
            Get
                Return If(Dgv.CurrentCell Is Nothing, Nothing, ColumnOf(Dgv.CurrentCell.ColumnIndex))
            End Get
            Set(value As GridEXColumn)
                If value IsNot Nothing AndAlso value.DgvColumn IsNot Nothing AndAlso Row >= 0 AndAlso value.Visible Then Dgv.CurrentCell = Dgv.Rows(Row).Cells(value.DgvColumn.Index)
            End Set
        End Property

        Public Property FirstRow As Integer
            Get
                Return Dgv.FirstDisplayedScrollingRowIndex
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < Dgv.Rows.Count Then Dgv.FirstDisplayedScrollingRowIndex = value
            End Set
        End Property

        Private Function ColumnOf(index As Integer) As GridEXColumn
            If index < 0 OrElse index >= Dgv.Columns.Count Then Return Nothing
            Return TryCast(Dgv.Columns(index).Tag, GridEXColumn)
        End Function

        Public Function GetRow() As GridEXRow
            Return CurrentRow
        End Function

        Public Function GetRow(position As Integer) As GridEXRow
            If position < 0 OrElse position >= m_bs.Count Then Return Nothing
            Return New GridEXRow(Me, position, RowType.Record)
        End Function
        ''' <summary>The grid row that shows the data row (Nothing when it is not shown).</summary>
        Public Function GetRow(row As DataRow) As GridEXRow
            For i = 0 To m_bs.Count - 1
                If TypeOf m_bs(i) Is DataRowView AndAlso CType(m_bs(i), DataRowView).Row Is row Then Return GetRow(i)
            Next
            Return Nothing
        End Function

        Private m_chooser As Form
        Public ReadOnly Property IsFieldChooserVisible As Boolean
            Get
                Return m_chooser IsNot Nothing AndAlso m_chooser.Visible
            End Get
        End Property
        ''' <summary>Shows a window listing the columns; ticking one shows it in the grid.</summary>
        Public Sub ShowFieldChooser(owner As Form, caption As String)
            HideFieldChooser()
            Dim cols = RootTable.Columns.Cast(Of GridEXColumn).Where(Function(c) c.ShowInFieldChooser).ToList
            Dim lst As New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True}
            For Each c In cols
                lst.Items.Add(If(c.Caption, c.Key), c.Visible)
            Next
            AddHandler lst.ItemCheck, Sub(s, e) cols(e.Index).Visible = e.NewValue = CheckState.Checked
            m_chooser = New Form With {.Text = caption, .FormBorderStyle = FormBorderStyle.SizableToolWindow, .Size = New Size(200, 300), .Owner = owner, .StartPosition = FormStartPosition.CenterParent}
            m_chooser.Controls.Add(lst)
            AddHandler m_chooser.FormClosed, Sub() RaiseEvent FieldChooserClosed(Me, EventArgs.Empty)
            m_chooser.Show()
        End Sub
        Public Sub HideFieldChooser()
            If m_chooser IsNot Nothing Then m_chooser.Close() : m_chooser = Nothing
        End Sub

        Public Function GetRows() As GridEXRow()
            Return Enumerable.Range(0, m_bs.Count).Select(Function(i) New GridEXRow(Me, i, RowType.Record)).ToArray
        End Function

        Public Function GetDataRows() As GridEXRow()
            Return GetRows()
        End Function

        Public Function GetCheckedRows() As GridEXRow()
            Return GetRows().Where(Function(r) r.IsChecked).ToArray
        End Function

        Public Sub CheckAllRecords()
            For Each r In GetRows()
                r.IsChecked = True
            Next
            Dgv.Invalidate()
        End Sub

        Public Sub UnCheckAllRecords()
            For Each r In GetRows()
                r.IsChecked = False
            Next
            Dgv.Invalidate()
        End Sub

        Public ReadOnly Property SelectedItems As GridEXSelectedItemCollection
            Get
                Dim l = Dgv.SelectedRows.Cast(Of DataGridViewRow).Select(Function(r) r.Index).Distinct.OrderBy(Function(i) i).Select(Function(i) New GridEXSelectedItem(GetRow(i))).ToList
                If l.Count = 0 AndAlso Dgv.CurrentCell IsNot Nothing AndAlso m_selectionMode <> SelectionMode.MultipleSelection Then l.Add(New GridEXSelectedItem(GetRow(Dgv.CurrentCell.RowIndex)))
                Return New GridEXSelectedItemCollection(Me, l)
            End Get
        End Property

        Public Property SelectionMode As SelectionMode
            Get
                Return m_selectionMode
            End Get
            Set(value As SelectionMode)
                m_selectionMode = value
                Dgv.MultiSelect = value = SelectionMode.MultipleSelection
            End Set
        End Property

        Public Property AllowEdit As InheritableBoolean
            Get
                Return m_allowEdit
            End Get
            Set(value As InheritableBoolean)
                m_allowEdit = value
                ' As in Janus, Default lets the user edit the cells of columns with an EditType.
                Dgv.ReadOnly = value = InheritableBoolean.False
                BuildColumns()
            End Set
        End Property

        Public Property EditMode As EditMode
            Get
                Return If(Dgv.IsCurrentCellInEditMode, EditMode.EditOn, EditMode.EditOff)
            End Get
            Set(value As EditMode)
                If value = EditMode.EditOn Then Dgv.BeginEdit(True) Else Dgv.EndEdit()
            End Set
        End Property

        ''' <summary>Adds a row of values (in column order) to an unbound grid.</summary>
        Public Function AddItem(ParamArray values As Object()) As GridEXRow
            EnsureUnboundTable()
            If m_bs.DataSource IsNot m_unboundTable Then m_boundMode = BoundMode.Unbound : Bind()
            Dim r = m_unboundTable.NewRow
            r(ItemValues) = values
            For i = 0 To Math.Min(values.Length, m_root.Columns.Count) - 1
                Dim c = m_root.Columns(i)
                r(If(String.IsNullOrEmpty(c.DataMember), c.Key, c.DataMember)) = If(values(i), DBNull.Value)
            Next
            m_unboundTable.Rows.Add(r)
            Return GetRow(m_bs.Count - 1)
        End Function

        Public Sub ClearItems()
            If m_unboundTable IsNot Nothing Then m_unboundTable.Rows.Clear()
        End Sub

        Public Sub Delete()
            For Each i In SelectedItems.Select(Function(s) s.Position).OrderByDescending(Function(p) p).ToList
                DeleteAt(i)
            Next
        End Sub

        ''' <summary>Moves to the next row (from startRow, in direction dir) whose column value meets the condition.</summary>
        Public Function Find(column As GridEXColumn, op As ConditionOperator, value As Object, Optional startRow As Integer = -1, Optional direction As Integer = 1) As Boolean
            Dim n = m_bs.Count
            If column Is Nothing OrElse n = 0 Then Return False
            Dim i = startRow
            For k = 1 To n
                i += If(direction < 0, -1, 1)
                If i >= n Then i = 0
                If i < 0 Then i = n - 1
                If GridEXFilterCondition.Test(GetRow(i).Cells(column).Value, op, value, Nothing) Then
                    Row = i
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' value2 is not passed on here: the search below tests with Nothing as the second value,
        ''' unlike Janus, which uses value2 as the upper bound of Between.
        ''' </summary>
        Public Function Find(column As GridEXColumn, op As ConditionOperator, value1 As Object, value2 As Object, startRow As Integer, direction As Integer) As Boolean
            Return Find(column, op, value1, startRow, direction)
        End Function

        Public Sub SetDataBinding(dataSource As Object, dataMember As String)
            m_dataMember = If(dataMember, "")
            Me.DataSource = dataSource
        End Sub

        ''' <summary>The selected rows as text: the visible cells separated by tabs, one line per row.</summary>
        Public Function GetClipString() As String
            Dim cols = m_root.Columns.Where(Function(c) c.Visible).ToList
            Return String.Join(vbCrLf, SelectedItems.Select(Function(s) String.Join(vbTab, cols.Select(Function(c) s.GetRow.Cells(c).Text))))
        End Function

        ''' <summary>
        ''' Every cell of this row reads as Nothing in this stub, because GetCellValue returns early
        ''' for a TotalRow, whereas Janus fills the total row with each column's aggregate.
        ''' </summary>
        Public Function GetTotalRow() As GridEXRow
            Return New GridEXRow(Me, -1, RowType.TotalRow)
        End Function

        Public ReadOnly Property EditTextBox As TextBox
            Get
                Return TryCast(Dgv.EditingControl, TextBox)
            End Get
        End Property

        Public Function GetCellBounds(rowPosition As Integer, columnPosition As Integer) As Rectangle
            If rowPosition < 0 OrElse columnPosition < 0 OrElse columnPosition >= Dgv.Columns.Count Then Return Rectangle.Empty
            Dim r = Dgv.GetCellDisplayRectangle(Dgv.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.DisplayIndex = columnPosition).Index, rowPosition, False)
            r.Offset(Dgv.Location)
            Return r
        End Function

        Public Sub MoveFirst()
            Row = 0
        End Sub
        Public Sub MoveLast()
            Row = m_bs.Count - 1
        End Sub
        Public Sub MoveNext()
            Row = Row + 1
        End Sub
        Public Sub MovePrevious()
            Row = Row - 1
        End Sub
        Public Sub MoveTo(row As GridEXRow)
            If row IsNot Nothing Then Me.Row = row.Position
        End Sub
        Public Sub MoveTo(position As Integer)
            Row = position
        End Sub
        Public Sub EnsureVisible()
            EnsureVisible(Row)
        End Sub
        Public Sub EnsureVisible(position As Integer)
            If position >= 0 AndAlso position < Dgv.Rows.Count AndAlso Dgv.DisplayedRowCount(False) > 0 Then
                If position < Dgv.FirstDisplayedScrollingRowIndex OrElse position >= Dgv.FirstDisplayedScrollingRowIndex + Dgv.DisplayedRowCount(False) Then Dgv.FirstDisplayedScrollingRowIndex = position
            End If
        End Sub

        ''' <summary>Reads the data source anew.</summary>
        Public Sub Refetch()
            m_loaded.Clear()
            m_bs.ResetBindings(False)
            Dgv.Invalidate()
        End Sub

        ''' <summary>
        ''' Always returns True here and raises RecordUpdated whatever ending the edit did, whereas
        ''' Janus returns False when the record could not be updated.
        ''' </summary>
        Public Function UpdateData() As Boolean
            Dgv.EndEdit()
            m_bs.EndEdit()
            RaiseEvent RecordUpdated(Me, EventArgs.Empty)
            Return True
        End Function

        Public Sub CancelCurrentEdit()
            Dgv.CancelEdit()
            m_bs.CancelEdit()
        End Sub

        ''' <summary>
        ''' The four expand and collapse methods do nothing in this stub, which shows no group rows
        ''' and no nested child records; in Janus they expand or collapse those rows.
        ''' </summary>
        Public Sub ExpandGroups()
        End Sub
        Public Sub CollapseGroups()
        End Sub
        Public Sub ExpandRecords()
        End Sub
        Public Sub CollapseRecords()
        End Sub

        Public Function HitTest() As GridArea
            Return HitTest(PointToClient(Cursor.Position).X, PointToClient(Cursor.Position).Y)
        End Function

        ''' <summary>
        ''' Only a cell or a column header of the inner grid is told apart here. The filter row, the
        ''' new-row line, the child rows and every other place give Background, whereas Janus
        ''' returns the area under the point.
        ''' </summary>
        Public Function HitTest(x As Integer, y As Integer) As GridArea
            Dim h = Dgv.HitTest(x - Dgv.Left, y - Dgv.Top)
            Select Case h.Type
                Case DataGridViewHitTestType.Cell : Return GridArea.Cell
                Case DataGridViewHitTestType.ColumnHeader : Return GridArea.ColumnHeader
            End Select
            Return GridArea.Background
        End Function

        Public Function RowPositionFromPoint() As Integer
            Dim p = Dgv.PointToClient(Cursor.Position)
            Return Dgv.HitTest(p.X, p.Y).RowIndex
        End Function

        Public Function RowPositionFromPoint(x As Integer, y As Integer) As Integer
            Return Dgv.HitTest(x - Dgv.Left, y - Dgv.Top).RowIndex
        End Function

        Public Function ColumnFromPoint() As GridEXColumn
            Dim p = Dgv.PointToClient(Cursor.Position)
            Return ColumnOf(Dgv.HitTest(p.X, p.Y).ColumnIndex)
        End Function

        Public Function ColumnFromPoint(x As Integer, y As Integer) As GridEXColumn
            Return ColumnOf(Dgv.HitTest(x - Dgv.Left, y - Dgv.Top).ColumnIndex)
        End Function

        Public Function GetValue(column As GridEXColumn) As Object
            Return If(CurrentRow Is Nothing, Nothing, CurrentRow.Cells(column).Value)
        End Function
        Public Function GetValue(key As String) As Object
            Return GetValue(m_root.Columns(key))
        End Function
        Public Function GetValue(index As Integer) As Object
            Return GetValue(m_root.Columns(index))
        End Function
        Public Sub SetValue(column As GridEXColumn, value As Object)
            If CurrentRow IsNot Nothing Then CurrentRow.Cells(column).Value = value
        End Sub
        Public Sub SetValue(key As String, value As Object)
            SetValue(m_root.Columns(key), value)
        End Sub
        Public Sub SetValue(index As Integer, value As Object)
            SetValue(m_root.Columns(index), value)
        End Sub
#End Region

#Region "Sorting and filtering"
        ''' <summary>Sorts the list by the group columns, then by the sort keys.</summary>
        Friend Sub ApplySort()
            ' Groups here only add leading sort keys: rows are ordered by the group columns, but
            ' no group header rows are drawn as in Janus. A group or sort key whose column has no
            ' DataMember is skipped.
            If m_init OrElse m_root Is Nothing OrElse Not m_bs.SupportsSorting Then Return
            Dim parts As New List(Of String)
            For Each g In m_root.Groups
                If g.Column IsNot Nothing AndAlso Not String.IsNullOrEmpty(g.Column.DataMember) Then parts.Add(g.Column.DataMember & If(g.SortOrder = SortOrder.Descending, " DESC", ""))
            Next
            For Each k In m_root.SortKeys
                If k.Column IsNot Nothing AndAlso Not String.IsNullOrEmpty(k.Column.DataMember) Then parts.Add(k.Column.DataMember & If(k.SortOrder = SortOrder.Descending, " DESC", ""))
            Next
            Dim tree = TreeTable
            Try
                m_treeing = tree IsNot Nothing
                If m_treeing Then
                    ApplyTree(tree, String.Join(", ", parts))
                    parts = New List(Of String) From {TreeColumn}
                End If
                ' a DataView's own sort stays where the grid has none
                Dim sort = If(parts.Count = 0, Nothing, String.Join(", ", parts))
                If sort IsNot Nothing OrElse m_bs.Sort IsNot Nothing Then m_bs.Sort = sort
            Catch
            Finally
                m_treeing = False
            End Try
        End Sub

        Public Property FilterMode As FilterMode
            Get
                Return m_filterMode
            End Get
            Set(value As FilterMode)
                m_filterMode = value
                m_filterRow.Visible = value = FilterMode.Automatic
            End Set
        End Property

        ''' <summary>Shows only the rows that meet the condition (Nothing shows all).</summary>
        Public Sub ApplyFilter(condition As GridEXFilterCondition)
            Dim c As New CancelEventArgs
            OnApplyingFilter(c)
            If c.Cancel Then Return
            SetFilter(condition)
            OnFilterApplied(EventArgs.Empty)
        End Sub

        ''' <summary>The table's FilterCondition: shown at once, without the ApplyingFilter event.</summary>
        Friend Sub SetFilter(condition As GridEXFilterCondition)
            m_filter = condition
            ApplyRowFilter()
        End Sub

        Public Sub RemoveFilters()
            For Each r As DataGridViewRow In m_filterRow.Rows
                For Each cell As DataGridViewCell In r.Cells
                    cell.Value = Nothing
                Next
            Next
            m_filter = Nothing
            m_rowFilter = Nothing
            ApplyRowFilter()
        End Sub

        Public Function GetFilterCondition() As GridEXFilterCondition
            Return m_filter
        End Function

        ''' <summary>
        ''' The filter row always matches each typed text as contained in the column's text and
        ''' joins the columns with AND. It runs on every cell value change and edit end, ignoring
        ''' DefaultFilterRowComparison and FilterRowUpdateMode, which Janus honours.
        ''' </summary>
        Private Sub ApplyFilterRow()
            If m_filterRow.Rows.Count = 0 Then Return
            Dim parts As New List(Of String)
            For Each cell As DataGridViewCell In m_filterRow.Rows(0).Cells
                Dim c = m_root.Columns(m_filterRow.Columns(cell.ColumnIndex).Name)
                Dim t = Convert.ToString(cell.Value)
                If c IsNot Nothing AndAlso t <> "" AndAlso Not String.IsNullOrEmpty(c.DataMember) Then parts.Add("Convert([" & c.DataMember & "], 'System.String') LIKE '%" & t.Replace("'", "''").Replace("[", "[[]").Replace("*", "[*]").Replace("%", "[%]") & "%'")
            Next
            m_rowFilter = If(parts.Count = 0, Nothing, String.Join(" AND ", parts))
            ApplyRowFilter()
            OnFilterApplied(EventArgs.Empty)
        End Sub

        ''' <summary>Filters a DataView source by the filter row text and the applied condition.</summary>
        Private Sub ApplyRowFilter()
            If m_init Then Return
            Dim parts As New List(Of String)
            If m_rowFilter IsNot Nothing Then parts.Add(m_rowFilter)
            ' A condition takes effect only when the list is a DataView: the table indexes of the
            ' matching rows go into a __gridexrow column that this code adds to the bound
            ' DataTable, a table Janus leaves as it is. With any other list the condition is kept,
            ' but every row stays shown, whereas Janus filters any source.
            If m_filter IsNot Nothing Then
                Dim ok As New List(Of String)
                Dim keyCol = TryCast(m_bs.List, DataView)
                If keyCol IsNot Nothing Then
                    Dim saved = m_bs.Filter
                    m_bs.RemoveFilter()
                    Dim ids As New List(Of Integer)
                    For Each r In GetRows()
                        If m_filter.Evaluate(r) Then ids.Add(CType(r.DataRow, DataRowView).Row.Table.Rows.IndexOf(CType(r.DataRow, DataRowView).Row))
                    Next
                    Dim t = keyCol.Table
                    If Not t.Columns.Contains("__gridexrow") Then
                        t.Columns.Add("__gridexrow", GetType(Integer))
                    End If
                    For i = 0 To t.Rows.Count - 1
                        If t.Rows(i).RowState <> DataRowState.Deleted Then t.Rows(i)("__gridexrow") = i : t.Rows(i).AcceptChanges()
                    Next
                    parts.Add(If(ids.Count = 0, "1=0", "__gridexrow IN (" & String.Join(",", ids) & ")"))
                End If
            End If
            If m_bs.SupportsFiltering Then
                Try
                    ' a DataView's own row filter stays where the grid has none
                    Dim filter = If(parts.Count = 0, Nothing, String.Join(" AND ", parts))
                    If filter IsNot Nothing OrElse m_bs.Filter IsNot Nothing Then m_bs.Filter = filter
                Catch
                End Try
            End If
        End Sub
#End Region

#Region "Hierarchy"
        ' A self-referencing table is shown as a tree: its rows sorted by a column of the data table holding the path
        ' of each row (6 digits a level), the expand column indented by its level. Child tables show the child rows
        ' of the current row (from GetChildList) below the list.
        Private Const TreeColumn As String = "__gridextree"
        Private m_treeing As Boolean
        Private ReadOnly m_childRows As New DataGridView With {.Dock = DockStyle.Bottom, .Height = 150, .Visible = False, .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False, .AutoGenerateColumns = False, .BackgroundColor = SystemColors.Window}
        ' the child records shown, each with its row as FormattingRow formatted it
        Private ReadOnly m_childLoaded As New Dictionary(Of Object, GridEXRow)

        ''' <summary>The data table of a hierarchical grid whose root table refers to itself (Nothing otherwise).</summary>
        Private ReadOnly Property TreeTable As DataTable
            Get
                Dim s = m_root.SelfReferencingSettings
                Dim v = TryCast(m_bs.List, DataView)
                If Not Hierarchical OrElse v Is Nothing OrElse String.IsNullOrEmpty(s.ChildDataMember) OrElse String.IsNullOrEmpty(s.ParentDataMember) Then Return Nothing
                Return v.Table
            End Get
        End Property

        ''' <summary>Writes each row's path: its parent's path and its place among its siblings (in the given order);
        ''' rows whose parent is not in the table are roots.</summary>
        Private Sub ApplyTree(t As DataTable, order As String)
            Dim s = m_root.SelfReferencingSettings
            If Not t.Columns.Contains(TreeColumn) Then t.Columns.Add(TreeColumn, GetType(String))
            Dim rows = New DataView(t, "", order, DataViewRowState.CurrentRows).Cast(Of DataRowView).Select(Function(v) v.Row).ToList
            Dim children = rows.ToLookup(Function(r) Convert.ToString(r(s.ChildDataMember)))
            Dim keys As New HashSet(Of String)(rows.Select(Function(r) Convert.ToString(r(s.ParentDataMember))))
            Dim paths As New Dictionary(Of DataRow, String)
            Dim walk As Action(Of DataRow, String) = Sub(r, path)
                                                         paths(r) = path
                                                         Dim i = 0
                                                         For Each c In children(Convert.ToString(r(s.ParentDataMember)))
                                                             i += 1
                                                             If Not paths.ContainsKey(c) Then walk(c, path & i.ToString("D6"))
                                                         Next
                                                     End Sub
            Dim n = 0
            For Each r In rows.Where(Function(x) Not keys.Contains(Convert.ToString(x(s.ChildDataMember)))).Concat(rows).ToList
                n += 1
                If Not paths.ContainsKey(r) Then walk(r, n.ToString("D6"))
            Next
            For Each kv In paths.Where(Function(x) Convert.ToString(x.Key(TreeColumn)) <> x.Value).ToList
                Dim unchanged = kv.Key.RowState = DataRowState.Unchanged
                kv.Key(TreeColumn) = kv.Value
                If unchanged Then kv.Key.AcceptChanges()
            Next
        End Sub

        ''' <summary>The level of the row in the tree (0 for a root).</summary>
        Private Function TreeLevel(position As Integer) As Integer
            Dim v = TryCast(ItemAt(position), DataRowView)
            If v Is Nothing OrElse Not v.Row.Table.Columns.Contains(TreeColumn) Then Return 0
            Return Math.Max(Convert.ToString(v(TreeColumn)).Length \ 6 - 1, 0)
        End Function

        ''' <summary>Shows the rows of the first child table that GetChildList gives for the current row.</summary>
        Private Sub ShowChildRows()
            ' Only the first child table is shown, and only for the current row, in a separate
            ' read-only grid below the list, whereas Janus nests the child rows under each parent
            ' row.
            Dim t = If(Hierarchical, m_root.ChildTables.FirstOrDefault, Nothing)
            m_childRows.Visible = t IsNot Nothing
            If t Is Nothing Then Return
            Dim e As New GetChildListEventArgs(CurrentRow, t)
            If e.ParentRow IsNot Nothing Then RaiseEvent GetChildList(Me, e)
            m_childRows.DataSource = Nothing
            m_childRows.Columns.Clear()
            m_childLoaded.Clear()
            For Each c In t.Columns
                m_childRows.Columns.Add(New DataGridViewTextBoxColumn With {.Name = c.Key, .HeaderText = c.Caption, .DataPropertyName = c.DataMember, .Visible = c.Visible, .Width = Math.Max(c.Width, 2)})
            Next
            m_childRows.DataSource = e.ChildList
        End Sub

        ''' <summary>Raises FormattingRow for a child row when it is first shown after its list was read (or it moved), as for
        ''' the rows of the root table, and shows the texts set then.</summary>
        Private Sub ChildRowsCellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            Dim item = If(e.RowIndex < 0, Nothing, m_childRows.Rows(e.RowIndex).DataBoundItem)
            If item Is Nothing Then Return
            Dim r As GridEXRow = Nothing
            If Not m_childLoaded.TryGetValue(item, r) OrElse r.Position <> e.RowIndex Then
                r = New GridEXRow(Me, e.RowIndex, RowType.Record, m_root.ChildTables(0), item)
                m_childLoaded(item) = r
                OnFormattingRow(New RowLoadEventArgs(r))
            End If
            Dim c = r.Cells(m_childRows.Columns(e.ColumnIndex).Name)
            If c.Text <> Convert.ToString(c.Value) Then e.Value = c.Text : e.FormattingApplied = True
        End Sub
#End Region

#Region "Layouts"
        Public ReadOnly Property Layouts As New GridEXLayoutCollection
        Public Property CurrentLayout As GridEXLayout

        ''' <summary>
        ''' The getter always gives Nothing in this stub, and setting a layout loads it at once;
        ''' Janus returns the layout that was set.
        ''' </summary>
        Public Property DesignTimeLayout As GridEXLayout
            Get
                Return Nothing
            End Get
            Set(value As GridEXLayout)
                If value IsNot Nothing AndAlso Not String.IsNullOrEmpty(value.LayoutString) Then LoadLayout(value)
            End Set
        End Property

        ''' <summary>The current columns, sort keys and groups as a layout.</summary>
        Public Function GetLayout() As GridEXLayout
            Dim cols As New XElement("Columns", New XAttribute("Collection", "true"))
            For Each c In m_root.Columns
                cols.Add(New XElement("Column" & c.Index, New XAttribute("ID", c.Key),
                    New XElement("Caption", c.Caption), New XElement("DataMember", c.DataMember), New XElement("Key", c.Key),
                    New XElement("Position", If(c.DgvColumn Is Nothing, c.Position, c.DgvColumn.DisplayIndex)), New XElement("Width", c.Width),
                    New XElement("Visible", c.Visible), New XElement("ColumnType", c.ColumnType), New XElement("EditType", c.EditType),
                    New XElement("BoundMode", c.BoundMode), New XElement("FormatString", c.FormatString)))
            Next
            Dim keys As New XElement("SortKeys", New XAttribute("Collection", "true"))
            For i = 0 To m_root.SortKeys.Count - 1
                keys.Add(New XElement("SortKey" & i, New XElement("ColIndex", m_root.SortKeys(i).Column.Index), New XElement("SortOrder", m_root.SortKeys(i).SortOrder)))
            Next
            Dim groups As New XElement("Groups", New XAttribute("Collection", "true"))
            For i = 0 To m_root.Groups.Count - 1
                groups.Add(New XElement("Group" & i, New XElement("ColIndex", m_root.Groups(i).Column.Index), New XElement("SortOrder", m_root.Groups(i).SortOrder)))
            Next
            Dim x As New XElement("GridEXLayoutData", New XElement("RootTable", New XElement("Key", m_root.Key), New XElement("Caption", m_root.Caption), cols, keys, groups))
            Return New GridEXLayout With {.LayoutString = x.ToString}
        End Function

        ''' <summary>Takes the columns, sort keys and groups of a layout.</summary>
        Public Sub LoadLayout(layout As GridEXLayout)
            ' Only the root table's columns, sort keys and groups are read from the layout, along
            ' with the keys of its format styles, which are added as empty styles. Janus also
            ' restores the other grid settings a layout holds.
            If layout Is Nothing OrElse String.IsNullOrEmpty(layout.LayoutString) Then Return
            Dim x = XElement.Parse(layout.LayoutString)
            Dim fs = x.Element("FormatStyles")
            If fs IsNot Nothing Then
                For Each se In fs.Elements
                    Dim k = If(CStr(se.Element("Key")), CStr(se.Attribute("ID")))
                    If FormatStyles(k) Is Nothing Then FormatStyles.Add(New GridEXFormatStyle With {.Key = k})
                Next
            End If
            Dim rt = x.Element("RootTable")
            If rt Is Nothing Then Return
            Dim was = m_init
            m_init = True
            Dim t As New GridEXTable With {.Key = CStr(rt.Element("Key")), .Caption = CStr(rt.Element("Caption"))}
            Dim cols = rt.Element("Columns")
            If cols IsNot Nothing Then
                For Each ce In cols.Elements
                    Dim c As New GridEXColumn
                    For Each pe In ce.Elements
                        Dim p = GetType(GridEXColumn).GetProperty(pe.Name.LocalName)
                        If p Is Nothing OrElse Not p.CanWrite Then Continue For
                        Try
                            If p.PropertyType.IsEnum Then
                                p.SetValue(c, [Enum].Parse(p.PropertyType, pe.Value))
                            ElseIf p.PropertyType Is GetType(String) OrElse p.PropertyType.IsPrimitive Then
                                p.SetValue(c, Convert.ChangeType(pe.Value, p.PropertyType, Globalization.CultureInfo.InvariantCulture))
                            End If
                        Catch
                        End Try
                    Next
                    If c.Key Is Nothing Then c.Key = CStr(ce.Attribute("ID"))
                    t.Columns.Add(c)
                Next
            End If
            For Each coll In {"SortKeys", "Groups"}
                Dim e = rt.Element(coll)
                If e Is Nothing Then Continue For
                For Each k In e.Elements
                    Dim ci = CInt(If(CStr(k.Element("ColIndex")), "-1"))
                    If ci < 0 OrElse ci >= t.Columns.Count Then Continue For
                    Dim so = If(CStr(k.Element("SortOrder")) = "Descending", SortOrder.Descending, SortOrder.Ascending)
                    If coll = "SortKeys" Then t.SortKeys.Add(t.Columns(ci), so) Else t.Groups.Add(t.Columns(ci), so)
                Next
            Next
            m_init = was
            CurrentLayout = layout
            RootTable = t
            ApplySort()
        End Sub

        Public Sub SaveLayoutFile(stream As IO.Stream)
            Dim b = System.Text.Encoding.UTF8.GetBytes(GetLayout.LayoutString)
            stream.Write(b, 0, b.Length)
        End Sub

        Public Sub LoadLayoutFile(stream As IO.Stream)
            Using r As New IO.StreamReader(stream)
                LoadLayout(New GridEXLayout With {.LayoutString = r.ReadToEnd})
            End Using
        End Sub
#End Region

#Region "Events of the inner grid"
        Protected Overridable Sub OnCellEdited(e As ColumnActionEventArgs)
            RaiseEvent CellEdited(Me, e)
        End Sub

        Protected Overridable Overloads Sub OnScroll(e As EventArgs)
        End Sub

        Protected Overridable Sub OnColorSchemeChanged(e As EventArgs)
        End Sub

        Protected Overridable Sub OnApplyingFilter(e As CancelEventArgs)
            RaiseEvent ApplyingFilter(Me, e)
        End Sub

        Protected Overridable Sub OnFilterApplied(e As EventArgs)
            RaiseEvent FilterApplied(Me, e)
        End Sub

        Protected Overridable Sub OnSelectionChanged(e As EventArgs)
            ShowChildRows()
            RaiseEvent SelectionChanged(Me, e)
        End Sub

        Protected Overridable Sub OnRowDoubleClick(e As RowActionEventArgs)
            RaiseEvent RowDoubleClick(Me, e)
        End Sub

        Protected Overridable Sub OnFormattingRow(e As RowLoadEventArgs)
            RaiseEvent FormattingRow(Me, e)
        End Sub

        Protected Overridable Sub OnLoadingRow(e As RowLoadEventArgs)
            RaiseEvent LoadingRow(Me, e)
        End Sub

        ''' <summary>Raises LoadingRow (once per record) and FormattingRow when a row is first painted after its record was
        ''' loaded, refetched or changed (or it moved), as Janus formats a row: a repaint shows the row as formatted.</summary>
        Private Sub DgvRowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs)
            Dim item = ItemAt(e.RowIndex)
            If item Is Nothing Then Return
            Dim r As GridEXRow = Nothing
            Dim loaded = m_loaded.TryGetValue(item, r)
            If r Is Nothing OrElse r.Position <> e.RowIndex Then
                r = GetRow(e.RowIndex)
                m_loaded(item) = r
                If Not loaded Then OnLoadingRow(New RowLoadEventArgs(r))
                OnFormattingRow(New RowLoadEventArgs(r))
            End If
            Dim dr = Dgv.Rows(e.RowIndex)
            If r.RowStyle IsNot Nothing Then r.RowStyle.ApplyTo(dr.DefaultCellStyle, Dgv.Font)
            For Each fc In m_root.FormatConditions
                If fc.Enabled AndAlso fc.Column IsNot Nothing AndAlso GridEXFilterCondition.Test(r.Cells(fc.Column).Value, fc.ConditionOperator, fc.Value1, fc.Value2) Then
                    If fc.TargetColumn IsNot Nothing AndAlso fc.TargetColumn.DgvColumn IsNot Nothing Then fc.FormatStyle.ApplyTo(dr.Cells(fc.TargetColumn.DgvColumn.Index).Style, Dgv.Font) Else fc.FormatStyle.ApplyTo(dr.DefaultCellStyle, Dgv.Font)
                End If
            Next
            For Each c In r.Cells.Created
                If c.FormatStyle IsNot Nothing AndAlso c.Column.DgvColumn IsNot Nothing Then c.FormatStyle.ApplyTo(dr.Cells(c.Column.DgvColumn.Index).Style, Dgv.Font)
                If c.ToolTipText IsNot Nothing AndAlso c.Column.DgvColumn IsNot Nothing Then dr.Cells(c.Column.DgvColumn.Index).ToolTipText = c.ToolTipText
            Next
        End Sub

        ''' <summary>Shows unbound values, value list texts and cell images.</summary>
        Private Sub DgvCellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            Dim c = ColumnOf(e.ColumnIndex)
            If c Is Nothing OrElse e.RowIndex < 0 Then Return
            Dim r As GridEXRow = Nothing
            Dim item = ItemAt(e.RowIndex)
            If item IsNot Nothing Then m_loaded.TryGetValue(item, r)
            If r Is Nothing OrElse r.Position <> e.RowIndex Then r = GetRow(e.RowIndex)
            If r Is Nothing Then Return
            ' A self-referencing table shows here only as rows indented 16 pixels per level, with
            ' no expand or collapse buttons, whereas Janus draws expandable tree nodes.
            If TreeTable IsNot Nothing AndAlso c Is If(m_root.SelfReferencingSettings.ExpandColumn, m_root.Columns.Where(Function(x) x.Visible).OrderBy(Function(x) x.DgvColumn?.DisplayIndex).FirstOrDefault) Then e.CellStyle.Padding = New Padding(16 * TreeLevel(e.RowIndex), 0, 0, 0)
            If c.ColumnType = ColumnType.Image Then
                Dim img = r.Cells(c).Image
                If img Is Nothing AndAlso TypeOf r.Cells(c).Value Is Image Then img = CType(r.Cells(c).Value, Image)
                If img Is Nothing AndAlso ImageList IsNot Nothing AndAlso r.Cells(c).ImageIndex >= 0 AndAlso r.Cells(c).ImageIndex < ImageList.Images.Count Then img = ImageList.Images(r.Cells(c).ImageIndex)
                e.Value = If(img, c.Image)
                e.FormattingApplied = True
                Return
            End If
            If c.ColumnType = ColumnType.CheckBox Then
                If String.IsNullOrEmpty(Dgv.Columns(e.ColumnIndex).DataPropertyName) Then e.Value = If(c.ActAsSelector, r.IsChecked, CBoolSafe(r.Cells(c).Value)) : e.FormattingApplied = True
                Return
            End If
            If String.IsNullOrEmpty(Dgv.Columns(e.ColumnIndex).DataPropertyName) OrElse r.Cells(c).Text <> Convert.ToString(r.Cells(c).Value) Then
                e.Value = r.Cells(c).Text
                e.FormattingApplied = True
            ElseIf c.HasValueList Then
                Dim t = c.ValueList.TextOf(e.Value)
                If t IsNot Nothing Then e.Value = t : e.FormattingApplied = True
            End If
        End Sub

        ''' <summary>Raises DrawGridArea for the cells of owner drawn columns.</summary>
        Private Sub DgvCellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs)
            If e.RowIndex < 0 Then Return
            Dim c = ColumnOf(e.ColumnIndex)
            If c Is Nothing OrElse c.OwnerDrawnMode = 0 Then Return
            Dim a As New DrawGridAreaEventArgs(e, GetRow(e.RowIndex), c, GridArea.Cell)
            RaiseEvent DrawGridArea(Me, a)
            e.Handled = a.Handled
        End Sub

        Private Shared Function CBoolSafe(v As Object) As Boolean
            Try
                Return v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso CBool(v)
            Catch
                Return False
            End Try
        End Function

        Private Sub DgvCellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs)
            Dim a As New EditingCellEventArgs(ColumnOf(e.ColumnIndex), GetRow(e.RowIndex)?.Cells(ColumnOf(e.ColumnIndex))?.Value)
            RaiseEvent EditingCell(Me, a)
            e.Cancel = a.Cancel
        End Sub

        Private Sub DgvCellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs)
            If Not Dgv.IsCurrentCellDirty Then Return
            Dim c = ColumnOf(e.ColumnIndex)
            Dim a As New UpdatingCellEventArgs(c, GetRow(e.RowIndex)?.Cells(c)?.Value, e.FormattedValue)
            RaiseEvent UpdatingCell(Me, a)
            If a.Cancel Then e.Cancel = True : Dgv.CancelEdit()
        End Sub

        ''' <summary>Keeps what the user typed into an unbound column.</summary>
        Private Sub DgvCellParsing(sender As Object, e As DataGridViewCellParsingEventArgs)
            If e.RowIndex < 0 OrElse Not String.IsNullOrEmpty(Dgv.Columns(e.ColumnIndex).DataPropertyName) Then Return
            Dim c = ColumnOf(e.ColumnIndex)
            Dim r = GetRow(e.RowIndex)
            If c IsNot Nothing AndAlso r IsNot Nothing Then SetCellValue(r, c, e.Value)
        End Sub

        Private Sub DgvCellContentClick(sender As Object, e As DataGridViewCellEventArgs)
            Dim c = ColumnOf(e.ColumnIndex)
            If c Is Nothing OrElse e.RowIndex < 0 Then Return
            If c.ColumnType = ColumnType.CheckBox AndAlso String.IsNullOrEmpty(Dgv.Columns(e.ColumnIndex).DataPropertyName) AndAlso Not Dgv.Columns(e.ColumnIndex).ReadOnly Then
                Dim r = GetRow(e.RowIndex)
                If c.ActAsSelector Then r.IsChecked = Not r.IsChecked Else SetCellValue(r, c, Not CBoolSafe(r.Cells(c).Value))
                Dgv.CancelEdit()
                Dgv.InvalidateRow(e.RowIndex)
                RaiseEvent CellValueChanged(Me, New ColumnActionEventArgs(c))
                RaiseEvent CellUpdated(Me, New ColumnActionEventArgs(c))
            ElseIf c.ButtonStyle <> ButtonStyle.NoButton Then
                RaiseEvent ColumnButtonClick(Me, New ColumnActionEventArgs(c))
            End If
        End Sub

        Private Sub DgvCellValueChanged(sender As Object, e As DataGridViewCellEventArgs)
            If m_building OrElse e.RowIndex < 0 Then Return
            Dim c = ColumnOf(e.ColumnIndex)
            If c Is Nothing Then Return
            m_changed.Add(New KeyValuePair(Of Object, GridEXColumn)(ItemAt(e.RowIndex), c))
            RaiseEvent CellValueChanged(Me, New ColumnActionEventArgs(c))
            RaiseEvent CellUpdated(Me, New ColumnActionEventArgs(c))
        End Sub
#End Region

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_init = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_init = False
            Bind()
        End Sub
    End Class

    ''' <summary>The cell of a drop-down list of a value list: the text chosen stands for its value (Mono's combo cell would
    ''' keep the text).</summary>
    Friend Class ValueListCell
        Inherits DataGridViewComboBoxCell
        Public Overrides Function ParseFormattedValue(formattedValue As Object, cellStyle As DataGridViewCellStyle, formattedValueTypeConverter As TypeConverter, valueTypeConverter As TypeConverter) As Object
            Dim item = DirectCast(OwningColumn.Tag, GridEXColumn).ValueList.FirstOrDefault(Function(i) i.Text = Convert.ToString(formattedValue))
            Return If(item Is Nothing, MyBase.ParseFormattedValue(formattedValue, cellStyle, formattedValueTypeConverter, valueTypeConverter), item.Value)
        End Function
        ' Mono's combo cell opens its list on the first entry: it opens on the cell's value.
        Public Overrides Sub InitializeEditingControl(rowIndex As Integer, initialFormattedValue As Object, dataGridViewCellStyle As DataGridViewCellStyle)
            MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
            DirectCast(DataGridView.EditingControl, ComboBox).SelectedValue = If(GetValue(rowIndex), DBNull.Value)
        End Sub
    End Class

    ''' <summary>Stand-in: prints the rows of a grid as a plain table.</summary>
    Public Class GridEXPrintDocument
        Inherits Drawing.Printing.PrintDocument
        Private m_next As Integer
        Public Property GridEX As GridEX
        Public Property FitColumns As FitColumnsMode
        ''' <summary>The pages of the last print or preview.</summary>
        Public ReadOnly Property TotalPages As Integer
        Public Property PageHeaderCenter As String
        Public Property PageHeaderLeft As String
        Public Property PageHeaderRight As String
        Public Property PageFooterCenter As String
        Public Property PageFooterLeft As String
        Public Property PageFooterRight As String
        Public Property PageHeaderFormatStyle As New GridEXFormatStyle
        Public Property PageFooterFormatStyle As New GridEXFormatStyle
        Public Property PrintHierarchical As Boolean
        Public Property CardColumnsPerPage As Integer
        Public Property ExpandFarColumn As Boolean
        Public Property RepeatHeaders As Boolean
        Public Property TranslateSystemColors As Boolean
        Public Property PrintCollapsedRows As Boolean
        Protected Overrides Sub OnBeginPrint(e As Drawing.Printing.PrintEventArgs)
            m_next = 0 : _TotalPages = 0
            MyBase.OnBeginPrint(e)
        End Sub
        ''' <summary>
        ''' Only PageHeaderCenter is printed, in black Arial 8, above the visible columns' captions,
        ''' which are repeated on each page. The other header and footer texts, the format styles,
        ''' FitColumns and the grid's own cell formatting are not used, whereas Janus prints with
        ''' them.
        ''' </summary>
        Protected Overrides Sub OnPrintPage(e As Drawing.Printing.PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            _TotalPages += 1
            If GridEX Is Nothing Then Return
            Dim cols = GridEX.RootTable.Columns.Where(Function(c) c.Visible).ToList
            Dim y = e.MarginBounds.Top
            Dim w = e.MarginBounds.Width \ Math.Max(cols.Count, 1)
            Using f As New Font("Arial", 8)
                If PageHeaderCenter <> "" Then e.Graphics.DrawString(PageHeaderCenter, f, Brushes.Black, e.MarginBounds.Left, y) : y += 20
                For i = 0 To cols.Count - 1
                    e.Graphics.DrawString(cols(i).Caption, f, Brushes.Black, New RectangleF(e.MarginBounds.Left + i * w, y, w, 16))
                Next
                y += 18
                While m_next < GridEX.RowCount AndAlso y < e.MarginBounds.Bottom - 16
                    Dim r = GridEX.GetRow(m_next)
                    For i = 0 To cols.Count - 1
                        e.Graphics.DrawString(r.Cells(cols(i)).Text, f, Brushes.Black, New RectangleF(e.MarginBounds.Left + i * w, y, w, 16))
                    Next
                    y += 16 : m_next += 1
                End While
            End Using
            e.HasMorePages = m_next < GridEX.RowCount
        End Sub
    End Class

End Namespace
