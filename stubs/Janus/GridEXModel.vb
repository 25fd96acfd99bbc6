' Stand-in for the Janus WinForms controls: Janus.Windows.GridEX object model (tables, columns, rows, cells, filters, layouts).
Imports System.ComponentModel

Namespace Janus.Windows.GridEX

    ''' <summary>Stand-in: looks of a grid element; BackColor, ForeColor and FontBold are applied to the shown cells.</summary>
    ''' <summary>Stand-in: the look of the grid's buttons and editors.</summary>
    Public Class GridEXControlStyle
        Public Property ButtonAppearance As ButtonAppearance
    End Class

    Public Class GridEXFormatStyle
        Public Sub New()
        End Sub
        Public Sub New(style As GridEXFormatStyle)
            If style IsNot Nothing Then BackColor = style.BackColor : ForeColor = style.ForeColor : FontBold = style.FontBold : FontItalic = style.FontItalic
        End Sub
        Public Property Key As String
        Public Property BackColor As Color
        Public Property BackColorGradient As Color
        Public Property BackgroundGradientMode As Object
        Public Property ForeColor As Color
        Public Property FontBold As TriState
        Public Property FontItalic As TriState
        Public Property FontUnderline As TriState
        Public Property FontStrikeout As TriState
        Public Property FontSize As Single
        Public Property FontName As String
        Public Property Font As Font
        Public Property TextAlignment As TextAlignment
        Public Property LineAlignment As Object
        Public Property Alpha As Integer
        Public Property BackColorAlphaMode As AlphaMode
        Public Property ForeColorAlphaMode As AlphaMode
        Public Property BorderColor As Color
        Public Property Blend As Single
        Public Property Appearance As Object
        Public Property BackgroundImage As Image
        Public Property BackgroundImageDrawMode As BackgroundImageDrawMode
        Public Property ImageHorizontalAlignment As ImageHorizontalAlignment
        Public Property ImageVerticalAlignment As ImageVerticalAlignment
        Public Property WordWrap As Boolean
        Public Property Padding As Padding
        Public Property PredefinedStyle As String
        ''' <summary>Puts the set colours and font style into a DataGridView cell style.</summary>
        Friend Sub ApplyTo(s As DataGridViewCellStyle, baseFont As Font)
            If BackColor <> Color.Empty Then s.BackColor = BackColor
            If ForeColor <> Color.Empty Then s.ForeColor = ForeColor
            Dim fs As FontStyle = FontStyle.Regular
            If FontBold = TriState.True Then fs = fs Or FontStyle.Bold
            If FontItalic = TriState.True Then fs = fs Or FontStyle.Italic
            If FontStrikeout = TriState.True Then fs = fs Or FontStyle.Strikeout
            If FontUnderline = TriState.True Then fs = fs Or FontStyle.Underline
            If fs <> FontStyle.Regular AndAlso baseFont IsNot Nothing Then s.Font = New Font(baseFont, fs)
        End Sub
    End Class

    Public Class GridEXFormatStyleCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridEXFormatStyle)
        Default Public Overloads ReadOnly Property Item(key As String) As GridEXFormatStyle
            Get
                Return Me.FirstOrDefault(Function(s) s.Key = key)
            End Get
        End Property
        Public Sub AddRange(styles As GridEXFormatStyle())
            For Each s In styles
                Add(s)
            Next
        End Sub
    End Class

    Public Class GridEXFormatCondition
        Public Sub New()
        End Sub
        Public Sub New(column As GridEXColumn, op As ConditionOperator, value1 As Object)
            Me.Column = column : ConditionOperator = op : Me.Value1 = value1
        End Sub
        Public Sub New(column As GridEXColumn, op As ConditionOperator, value1 As Object, value2 As Object)
            Me.New(column, op, value1)
            Me.Value2 = value2
        End Sub
        Public Property Key As String
        Public Property Column As GridEXColumn
        Public Property TargetColumn As GridEXColumn
        Public Property ConditionOperator As ConditionOperator
        Public Property Value1 As Object
        Public Property Value2 As Object
        Public Property Enabled As Boolean = True
        Public Property AllowMerge As Boolean
        Public Property FormatStyle As New GridEXFormatStyle
        Public Property FilterCondition As GridEXFilterCondition
    End Class

    Public Class GridEXFormatConditionCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridEXFormatCondition)
        Public Sub AddRange(items As GridEXFormatCondition())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

    Public Class GridEXValueListItem
        Public Sub New(value As Object, text As String)
            Me.Value = value : Me.Text = text
        End Sub
        Public Property Value As Object
        Public Property Text As String
        Public Property Image As Image
    End Class

    Public Class GridEXValueListItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridEXValueListItem)
        Public Overloads Function Add(value As Object, text As String) As GridEXValueListItem
            Dim i As New GridEXValueListItem(value, text)
            Add(i)
            Return i
        End Function
        ''' <summary>Fills the list from the rows of a list (DataView, DataTable, list of objects).</summary>
        Public Sub PopulateValueList(list As Object, valueMember As String, displayMember As String)
            Clear()
            Dim l = ListOf(list)
            If l Is Nothing Then Return
            Dim props = ListBindingHelper.GetListItemProperties(l)
            For Each it In l
                Add(props(valueMember)?.GetValue(it), Convert.ToString(props(displayMember)?.GetValue(it)))
            Next
        End Sub
        Friend Shared Function ListOf(list As Object) As IList
            If TypeOf list Is IListSource Then Return CType(list, IListSource).GetList
            Return TryCast(list, IList)
        End Function
        ''' <summary>Sorts the items by their text.</summary>
        Public Sub Sort()
            CType(Items, List(Of GridEXValueListItem)).Sort(Function(a, b) String.Compare(a.Text, b.Text))
        End Sub
        Friend Function TextOf(value As Object) As String
            For Each i In Me
                If Object.Equals(i.Value, value) OrElse (i.Value IsNot Nothing AndAlso value IsNot Nothing AndAlso i.Value.ToString = value.ToString) Then Return i.Text
            Next
            Return Nothing
        End Function
    End Class

    ''' <summary>Stand-in: a column of a grid table; bound columns show the field named by DataMember.</summary>
    Public Class GridEXColumn
        Private m_caption As String
        Private m_visible As Boolean = True
        Private m_width As Integer = 100
        Public Property Table As GridEXTable
        Friend DgvColumn As DataGridViewColumn
        Public Sub New()
        End Sub
        Public Sub New(key As String)
            Me.Key = key : DataMember = key
        End Sub
        Public Sub New(key As String, columnType As ColumnType)
            Me.New(key)
            Me.ColumnType = columnType
        End Sub
        Public Sub New(key As String, columnType As ColumnType, editType As EditType)
            Me.New(key, columnType)
            Me.EditType = editType
        End Sub
        Public Property Key As String
        Public Property DataMember As String
        Public Property BoundMode As ColumnBoundMode
        Public Property ColumnType As ColumnType
        Public Property EditType As EditType
        Public Property FilterEditType As FilterEditType
        Public Property FormatString As String
        Public Property DefaultValue As Object
        Public Property DataTypeCode As TypeCode
        Public Property Tag As Object
        Public Property Position As Integer = -1
        Public Property Selectable As Boolean = True
        Public Property AllowSort As Boolean = True
        Public Property AllowGroup As Boolean = True
        Public Property AllowSize As Boolean = True
        Public Property AllowDrag As Boolean = True
        Public Property AllowRemove As InheritableBoolean
        Public Property ShowInFieldChooser As Boolean = True
        Public Property HeaderAlignment As TextAlignment
        Public Property TextAlignment As TextAlignment
        Public Property CellStyle As New GridEXFormatStyle
        Public Property HeaderStyle As New GridEXFormatStyle
        Public Property FilterRowFormatStyle As New GridEXFormatStyle
        Public Property Image As Image
        Public Property HeaderImage As Image
        Public Property ImageIndex As Integer = -1
        Public Property HeaderToolTip As String
        Public Property CellToolTip As CellToolTip
        Public Property ButtonStyle As ButtonStyle
        Public Property ButtonDisplayMode As CellButtonDisplayMode
        Public Property ButtonText As String
        Public Property ButtonImage As Image
        Public Property CompareTarget As ColumnCompareTarget
        Public Property SortComparer As IComparer
        Public Property DefaultGroupPrefix As String
        Public Property GroupInterval As GroupInterval
        Public Property WordWrap As Boolean
        Public Property MaxLines As Integer
        Public Property MaxLength As Integer
        Public Property UseHeaderSelector As Boolean
        Public Property ActAsSelector As Boolean
        Public Property OwnerDrawnMode As ColumnOwnerDrawnMode
        Public Property AutoSizeMode As Object
        Public Property MinWidth As Integer
        Public Property InputMask As String
        Public Property FormatMask As Object
        Public Property LimitToList As Boolean
        Public Property ColumnSet As Integer
        Public Property SortIndicator As SortIndicator
        Public Property TrimOnEdit As Boolean
        Public Property HasValueList As Boolean
        Public ReadOnly Property ValueList As New GridEXValueListItemCollection
        Public Property EditValueList As GridEXValueListItemCollection
        Public Property DropDown As Object
        Public Property Caption As String
            Get
                Return If(m_caption, Key)
            End Get
            Set(value As String)
                m_caption = value
                If DgvColumn IsNot Nothing Then DgvColumn.HeaderText = value
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return m_visible
            End Get
            Set(value As Boolean)
                m_visible = value
                If DgvColumn IsNot Nothing Then DgvColumn.Visible = value
            End Set
        End Property
        Public Property Width As Integer
            Get
                Return If(DgvColumn Is Nothing, m_width, DgvColumn.Width)
            End Get
            Set(value As Integer)
                m_width = value
                If DgvColumn IsNot Nothing Then DgvColumn.Width = Math.Max(value, 2)
            End Set
        End Property
        Public ReadOnly Property Index As Integer
            Get
                Return If(Table Is Nothing, -1, Table.Columns.IndexOf(Me))
            End Get
        End Property
        Public ReadOnly Property SortOrder As SortOrder
            Get
                Return If(SortKey Is Nothing, Janus.Windows.GridEX.SortOrder.Ascending, SortKey.SortOrder)
            End Get
        End Property
        Public ReadOnly Property SortKey As GridEXSortKey
            Get
                Return If(Table Is Nothing, Nothing, Table.SortKeys.FirstOrDefault(Function(k) k.Column Is Me))
            End Get
        End Property
        Public ReadOnly Property GridEX As GridEX
            Get
                Return Table?.Grid
            End Get
        End Property
        Friend ReadOnly Property IsBound As Boolean
            Get
                Return BoundMode <> ColumnBoundMode.Unbound AndAlso Not String.IsNullOrEmpty(DataMember)
            End Get
        End Property
        Public Sub AutoSize()
            If DgvColumn IsNot Nothing Then DgvColumn.Width = DgvColumn.GetPreferredWidth(DataGridViewAutoSizeColumnMode.AllCells, True)
        End Sub
        Public Overrides Function ToString() As String
            Return Caption
        End Function
    End Class

    Public Class GridEXColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridEXColumn)
        Friend Table As GridEXTable
        Default Public Overloads ReadOnly Property Item(key As String) As GridEXColumn
            Get
                For Each c In Me
                    If String.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase) Then Return c
                Next
                Return Nothing
            End Get
        End Property
        Public Overloads Function Add(key As String) As GridEXColumn
            Dim c As New GridEXColumn(key)
            Add(c)
            Return c
        End Function
        Public Overloads Function Add(key As String, columnType As ColumnType) As GridEXColumn
            Dim c As New GridEXColumn(key, columnType)
            Add(c)
            Return c
        End Function
        Public Overloads Function Add(key As String, columnType As ColumnType, editType As EditType) As GridEXColumn
            Dim c As New GridEXColumn(key, columnType, editType)
            Add(c)
            Return c
        End Function
        Public Sub AddRange(cols As GridEXColumn())
            For Each c In cols
                Add(c)
            Next
        End Sub
        Public Overloads Function Contains(key As String) As Boolean
            Return Item(key) IsNot Nothing
        End Function
        Public Overloads Sub Remove(key As String)
            Dim c = Item(key)
            If c IsNot Nothing Then Remove(c)
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As GridEXColumn)
            MyBase.InsertItem(index, item)
            item.Table = Table
            Table?.Changed()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            Table?.Changed()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Table?.Changed()
        End Sub
    End Class

    Public Class GridEXSortKey
        Public Sub New()
        End Sub
        Public Sub New(column As GridEXColumn, sortOrder As SortOrder)
            Me.Column = column : Me.SortOrder = sortOrder
        End Sub
        Public Property Column As GridEXColumn
        Public Property SortOrder As SortOrder
    End Class

    ''' <summary>Stand-in: a list of the table's sort keys or groups; each change sorts the table again.</summary>
    Public Class GridEXSortingCollection(Of T)
        Inherits System.Collections.ObjectModel.Collection(Of T)
        Friend Table As GridEXTable
        Public Sub AddRange(items As T())
            For Each i In items
                Add(i)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            Table?.ApplySort()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            Table?.ApplySort()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Table?.ApplySort()
        End Sub
    End Class

    Public Class GridEXSortKeyCollection
        Inherits GridEXSortingCollection(Of GridEXSortKey)
        Public Overloads Function Add(column As GridEXColumn, sortOrder As SortOrder) As GridEXSortKey
            Dim k As New GridEXSortKey(column, sortOrder)
            Add(k)
            Return k
        End Function
        Public Overloads Function Add(columnKey As String) As GridEXSortKey
            Return Add(Table.Columns(columnKey), SortOrder.Ascending)
        End Function
        Public Overloads Function Add(columnKey As String, sortOrder As SortOrder) As GridEXSortKey
            Return Add(Table.Columns(columnKey), sortOrder)
        End Function
    End Class

    Public Class GridEXGroup
        Public Sub New()
        End Sub
        Public Sub New(column As GridEXColumn)
            Me.Column = column
        End Sub
        Public Sub New(column As GridEXColumn, sortOrder As SortOrder)
            Me.Column = column : Me.SortOrder = sortOrder
        End Sub
        Public Sub New(column As GridEXColumn, sortOrder As SortOrder, groupInterval As GroupInterval)
            Me.New(column, sortOrder)
            Me.GroupInterval = groupInterval
        End Sub
        Public Property Column As GridEXColumn
        Public Property SortOrder As SortOrder
        Public Property GroupInterval As GroupInterval
        Public Property GroupPrefix As String
        Public Property HeaderCaption As String
    End Class

    ''' <summary>Stand-in: groups are shown as the rows sorted by the group columns.</summary>
    Public Class GridEXGroupCollection
        Inherits GridEXSortingCollection(Of GridEXGroup)
        Public Overloads Function Add(column As GridEXColumn) As GridEXGroup
            Dim g As New GridEXGroup(column)
            Add(g)
            Return g
        End Function
        Public Overloads Function Add(column As GridEXColumn, sortOrder As SortOrder) As GridEXGroup
            Dim g As New GridEXGroup(column, sortOrder)
            Add(g)
            Return g
        End Function
        Public Overloads Function Add(columnKey As String, sortOrder As SortOrder) As GridEXGroup
            Return Add(Table.Columns(columnKey), sortOrder)
        End Function
    End Class

    Public Class GridEXColumnSet
        Public Property Key As String
        Public Property Caption As String
        Public Property ColumnCount As Integer
        Public Property Width As Integer
        Public Property Visible As Boolean = True
        Private m_cols As New List(Of KeyValuePair(Of GridEXColumn, Integer))
        ''' <summary>
        ''' The row argument is dropped in this stub: only the column index is kept, and it is used
        ''' only by SetColumnWidth. In the library, a column set places the column at that row and
        ''' column of its cell layout.
        ''' </summary>
        Public Sub Add(column As GridEXColumn, row As Integer, col As Integer)
            m_cols.Add(New KeyValuePair(Of GridEXColumn, Integer)(column, col))
        End Sub
        ''' <summary>
        ''' Row span and column span are ignored in this stub, unlike the library, which lets a
        ''' column stretch over several rows or columns of the set.
        ''' </summary>
        Public Sub Add(column As GridEXColumn, row As Integer, col As Integer, rowSpan As Integer, colSpan As Integer)
            Add(column, row, col)
        End Sub
        ''' <summary>Sets the width of the columns placed at that column of the set.</summary>
        Public Sub SetColumnWidth(col As Integer, width As Integer)
            For Each c In m_cols.Where(Function(p) p.Value = col)
                c.Key.Width = width
            Next
        End Sub
    End Class

    ''' <summary>Stand-in: the table of a grid (its columns, sort keys, groups and format conditions).</summary>
    Public Class GridEXTable
        Private m_key As String
        Friend Grid As GridEX
        Public Sub New()
            Columns.Table = Me : SortKeys.Table = Me : Groups.Table = Me
        End Sub
        Public ReadOnly Property Columns As New GridEXColumnCollection
        Public ReadOnly Property SortKeys As New GridEXSortKeyCollection
        Public ReadOnly Property Groups As New GridEXGroupCollection
        Public ReadOnly Property FormatConditions As New GridEXFormatConditionCollection
        Public ReadOnly Property ColumnSets As New List(Of GridEXColumnSet)
        Public ReadOnly Property ChildTables As New List(Of GridEXTable)
        Public Property Key As String
            Get
                Return m_key
            End Get
            Set(value As String)
                m_key = value
            End Set
        End Property
        Public Property DataMember As String
        Public Property Caption As String
        Public Property AllowEdit As InheritableBoolean
        Public Property AllowAddNew As InheritableBoolean
        Public Property AllowDelete As InheritableBoolean
        Public Property AllowGroup As Boolean = True
        Public Property AllowSort As Boolean = True
        Public Property CellLayoutMode As CellLayoutMode
        Public Property HierarchicalMode As HierarchicalMode
        Public Property SelfReferencingSettings As New SelfReferencingSettings
        Public Property RowHeight As Integer
        Public Property PreviewRow As Boolean
        Public Property PreviewRowMember As String
        Public Property PreviewRowLines As Integer
        Public Property GroupHeaderTotals As New List(Of Object)
        Public Property GroupTotals As Object
        Public Property TotalRow As InheritableBoolean
        Public Property HeaderLines As Integer
        Public Property RowFormatStyle As New GridEXFormatStyle
        Public Property Tag As Object
        Public Property TableHeader As InheritableBoolean
        Public Property ColumnHeaders As InheritableBoolean
        Public Property RowHeaderWidth As Integer
        Public Property DefaultGroupRowFormatStyle As Object
        Public ReadOnly Property GridEX As GridEX
            Get
                Return Grid
            End Get
        End Property
        ''' <summary>Stand-in: tables have no hierarchy, so the root table has no parent.</summary>
        Public ReadOnly Property ParentTable As GridEXTable
            Get
                Return Nothing
            End Get
        End Property
        Private m_filterCondition As GridEXFilterCondition
        ''' <summary>The filter of the table; the grid shows only the rows that meet it.</summary>
        Public Property FilterCondition As GridEXFilterCondition
            Get
                Return m_filterCondition
            End Get
            Set(value As GridEXFilterCondition)
                m_filterCondition = value
                Grid?.SetFilter(value)
            End Set
        End Property
        Friend Sub Changed()
            Grid?.BuildColumns()
        End Sub
        Friend Sub ApplySort()
            Grid?.ApplySort()
        End Sub
    End Class

    ''' <summary>Stand-in: the columns that link a table's rows to their parent rows (a hierarchical grid shows them as a tree).</summary>
    Public Class SelfReferencingSettings
        Public Property ChildDataMember As String
        Public Property ParentDataMember As String
        Public Property ExpandColumn As GridEXColumn
        Public Property TreatOrphanRowsAsRoot As Boolean
        Public Property AutoSizeColumnOnExpand As Boolean
    End Class

    ''' <summary>Stand-in: a filter on a column, or a list of such conditions joined by And/Or.</summary>
    Public Class GridEXFilterCondition
        Public Sub New()
        End Sub
        Public Sub New(column As GridEXColumn, op As ConditionOperator, value1 As Object)
            Me.Column = column : ConditionOperator = op : Me.Value1 = value1
        End Sub
        Public Sub New(column As GridEXColumn, op As ConditionOperator, value1 As Object, value2 As Object)
            Me.New(column, op, value1)
            Me.Value2 = value2
        End Sub
        Public Property Column As GridEXColumn
        Public Property ConditionOperator As ConditionOperator
        Public Property Value1 As Object
        Public Property Value2 As Object
        Public Property LogicalOperator As LogicalOperator
        Public Property Key As String
        Public ReadOnly Property Conditions As New List(Of GridEXFilterCondition)
        Public Sub AddCondition(cond As GridEXFilterCondition)
            Conditions.Add(cond)
        End Sub
        Public Sub AddCondition(op As LogicalOperator, cond As GridEXFilterCondition)
            cond.LogicalOperator = op
            Conditions.Add(cond)
        End Sub
        Public Function Clone() As GridEXFilterCondition
            Return CType(MemberwiseClone(), GridEXFilterCondition)
        End Function
        ''' <summary>Whether a value of the row meets this condition (and its sub conditions).</summary>
        Friend Function Evaluate(row As GridEXRow) As Boolean
            Dim r As Boolean = True
            If Column IsNot Nothing Then r = Test(row.Cells(Column).Value, ConditionOperator, Value1, Value2)
            For Each c In Conditions
                Dim v = c.Evaluate(row)
                If Column Is Nothing AndAlso c Is Conditions(0) Then r = v : Continue For
                r = If(c.LogicalOperator = LogicalOperator.Or, r Or v, r And v)
            Next
            Return r
        End Function
        Friend Shared Function Test(v As Object, op As ConditionOperator, a As Object, b As Object) As Boolean
            Dim s = If(v Is Nothing OrElse IsDBNull(v), "", v.ToString)
            Dim sa = If(a Is Nothing OrElse IsDBNull(a), "", a.ToString)
            Select Case op
                Case ConditionOperator.Contains : Return s.IndexOf(sa, StringComparison.OrdinalIgnoreCase) >= 0
                Case ConditionOperator.NotContains : Return s.IndexOf(sa, StringComparison.OrdinalIgnoreCase) < 0
                Case ConditionOperator.BeginsWith : Return s.StartsWith(sa, StringComparison.OrdinalIgnoreCase)
                Case ConditionOperator.EndsWith : Return s.EndsWith(sa, StringComparison.OrdinalIgnoreCase)
                Case ConditionOperator.IsEmpty : Return s = ""
                Case ConditionOperator.NotIsEmpty : Return s <> ""
                Case ConditionOperator.Like : Return s Like sa
            End Select
            Dim c = Compare(v, a)
            Select Case op
                Case ConditionOperator.Equal : Return c = 0
                Case ConditionOperator.NotEqual : Return c <> 0
                Case ConditionOperator.GreaterThan : Return c > 0
                Case ConditionOperator.GreaterThanOrEqualTo : Return c >= 0
                Case ConditionOperator.LessThan : Return c < 0
                Case ConditionOperator.LessThanOrEqualTo : Return c <= 0
                Case ConditionOperator.Between : Return c >= 0 AndAlso Compare(v, b) <= 0
            End Select
            Return True
        End Function
        Friend Shared Function Compare(v As Object, a As Object) As Integer
            If v Is Nothing OrElse IsDBNull(v) Then Return If(a Is Nothing OrElse IsDBNull(a), 0, -1)
            If a Is Nothing OrElse IsDBNull(a) Then Return 1
            Try
                If IsNumeric(v) AndAlso IsNumeric(a) Then Return CDec(v).CompareTo(CDec(a))
                If TypeOf v Is Date Then Return CDate(v).CompareTo(CDate(a))
                If TypeOf v Is Boolean Then Return CBool(v).CompareTo(CBool(a))
                If TypeOf v Is Guid Then Return String.Compare(v.ToString, a.ToString, True)
            Catch
            End Try
            Return String.Compare(v.ToString, a.ToString, StringComparison.CurrentCultureIgnoreCase)
        End Function
    End Class

    ''' <summary>Stand-in: a cell of a grid row; Value reads and writes the row's field (or the unbound value).</summary>
    Public Class GridEXCell
        Friend Sub New(row As GridEXRow, column As GridEXColumn)
            Me.Row = row : Me.Column = column
        End Sub
        Public ReadOnly Property Row As GridEXRow
        Public ReadOnly Property Column As GridEXColumn
        Public Property FormatStyle As GridEXFormatStyle
        Public Property Image As Image
        Public Property ImageIndex As Integer = -1
        Public Property ToolTipText As String
        Public Property Value As Object
            Get
                Return Row.Grid.GetCellValue(Row, Column)
            End Get
            Set(v As Object)
                Row.Grid.SetCellValue(Row, Column, v)
            End Set
        End Property
        Private m_text As String
        Public Property EditType As EditType
        ''' <summary>The shown text; setting it shows another text (in the filter row: filters by it).</summary>
        Public Property Text As String
            Set(value As String)
                If Row.RowType = RowType.FilterRow Then Me.Value = value Else m_text = value
            End Set
            Get
                If m_text IsNot Nothing Then Return m_text
                Dim v = Value
                If v Is Nothing OrElse IsDBNull(v) Then Return ""
                If Column.HasValueList Then
                    Dim t = Column.ValueList.TextOf(v)
                    If t IsNot Nothing Then Return t
                End If
                If Not String.IsNullOrEmpty(Column.FormatString) AndAlso TypeOf v Is IFormattable Then Return CType(v, IFormattable).ToString(Column.FormatString, Nothing)
                Return v.ToString
            End Get
        End Property
        Public ReadOnly Property DataChanged As Boolean
            Get
                Return Row.Grid.IsCellChanged(Row, Column)
            End Get
        End Property
    End Class

    Public Class GridEXCellCollection
        Implements IEnumerable
        Private m_row As GridEXRow
        Private m_cells As New Dictionary(Of GridEXColumn, GridEXCell)
        Friend Sub New(row As GridEXRow)
            m_row = row
        End Sub
        Default Public ReadOnly Property Item(column As GridEXColumn) As GridEXCell
            Get
                If column Is Nothing Then Return Nothing
                Dim c As GridEXCell = Nothing
                If Not m_cells.TryGetValue(column, c) Then
                    c = New GridEXCell(m_row, column)
                    m_cells(column) = c
                End If
                Return c
            End Get
        End Property
        Default Public ReadOnly Property Item(key As String) As GridEXCell
            Get
                Return Item(m_row.Table.Columns(key))
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As GridEXCell
            Get
                Return Item(m_row.Table.Columns(index))
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return m_row.Table.Columns.Count
            End Get
        End Property
        Friend ReadOnly Property Created As IEnumerable(Of GridEXCell)
            Get
                Return m_cells.Values
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_row.Table.Columns.Select(Function(c) Item(c)).GetEnumerator
        End Function
    End Class

    ''' <summary>Stand-in: a row of a grid at a position of its (sorted, filtered) list.</summary>
    Public Class GridEXRow
        Friend Grid As GridEX
        Private m_cells As GridEXCellCollection
        Friend Sub New(grid As GridEX, position As Integer, rowType As RowType, Optional table As GridEXTable = Nothing, Optional item As Object = Nothing)
            Me.Grid = grid : Me.Position = position : Me.RowType = rowType : m_table = table
            m_cells = New GridEXCellCollection(Me)
            m_item = If(table Is Nothing, grid.ItemAt(position), item)
        End Sub
        ' the child table of a row of a child table (its record: an item of the child list)
        Private ReadOnly m_table As GridEXTable
        ' the record of the row: deleting rows one by one finds each where it stands after the others went
        Friend ReadOnly m_item As Object
        Public ReadOnly Property Position As Integer
        Public ReadOnly Property RowType As RowType
        Public ReadOnly Property GridEX As GridEX
            Get
                Return Grid
            End Get
        End Property
        Public Property GroupCaption As String = ""
        Public Property RowStyle As GridEXFormatStyle
        Public Property Expanded As Boolean
        Public Property Tag As Object
        Public ReadOnly Property Cells As GridEXCellCollection
            Get
                Return m_cells
            End Get
        End Property
        Public ReadOnly Property Table As GridEXTable
            Get
                Return If(m_table, Grid.RootTable)
            End Get
        End Property
        ''' <summary>The text of the table's PreviewRowMember column in this row.</summary>
        Public ReadOnly Property PreviewRowText As String
            Get
                If String.IsNullOrEmpty(Table.PreviewRowMember) Then Return Nothing
                Return Cells(Table.PreviewRowMember).Text
            End Get
        End Property
        Public ReadOnly Property RowIndex As Integer
            Get
                Return Position
            End Get
        End Property
        Public ReadOnly Property DataRow As Object
            Get
                Return Grid.ItemAt(Position)
            End Get
        End Property
        Public ReadOnly Property Selected As Boolean
            Get
                Return Position >= 0 AndAlso Position < Grid.Dgv.Rows.Count AndAlso Grid.Dgv.Rows(Position).Selected
            End Get
        End Property
        Public Property IsChecked As Boolean
            Get
                Return Grid.IsRowChecked(Me)
            End Get
            Set(value As Boolean)
                Grid.SetRowChecked(Me, value)
            End Set
        End Property
        Public Property CheckState As RowCheckState
            Get
                Return If(IsChecked, RowCheckState.Checked, RowCheckState.Unchecked)
            End Get
            Set(value As RowCheckState)
                IsChecked = value = RowCheckState.Checked
            End Set
        End Property
        ''' <summary>
        ''' The hierarchy and grouping members below always give Nothing, zero or an empty array in
        ''' this stub. In the library, a row of a child table or group gives its parent, group value
        ''' and child rows.
        ''' </summary>
        Public ReadOnly Property Parent As GridEXRow
            Get
                Return Nothing
            End Get
        End Property
        Public ReadOnly Property GroupValue As Object
            Get
                Return Nothing
            End Get
        End Property
        Public ReadOnly Property Children As Integer
            Get
                Return 0
            End Get
        End Property
        Public Function GetChildRows() As GridEXRow()
            Return New GridEXRow() {}
        End Function
        Public Function GetChildRecords() As GridEXRow()
            Return New GridEXRow() {}
        End Function
        Public Function BeginEdit() As Boolean
            Dim e = TryCast(DataRow, IEditableObject)
            If e IsNot Nothing Then e.BeginEdit()
            Return True
        End Function
        Public Function EndEdit() As Boolean
            Dim e = TryCast(DataRow, IEditableObject)
            If e IsNot Nothing Then e.EndEdit()
            Grid.Dgv.InvalidateRow(Math.Max(Position, 0))
            Return True
        End Function
        Public Sub CancelEdit()
            Dim e = TryCast(DataRow, IEditableObject)
            If e IsNot Nothing Then e.CancelEdit()
        End Sub
        Public Sub Delete()
            Grid.DeleteAt(If(m_item Is Nothing, Position, Grid.PositionOf(m_item)))
        End Sub
        Public Overrides Function Equals(obj As Object) As Boolean
            Dim r = TryCast(obj, GridEXRow)
            Return r IsNot Nothing AndAlso r.Grid Is Grid AndAlso r.Position = Position AndAlso r.RowType = RowType
        End Function
        Public Overrides Function GetHashCode() As Integer
            Return Position
        End Function
    End Class

    Public Class GridEXSelectedItem
        Private m_row As GridEXRow
        Friend Sub New(row As GridEXRow)
            m_row = row
        End Sub
        Public Function GetRow() As GridEXRow
            Return m_row
        End Function
        Public ReadOnly Property Position As Integer
            Get
                Return m_row.Position
            End Get
        End Property
        Public ReadOnly Property RowType As RowType
            Get
                Return m_row.RowType
            End Get
        End Property
        Public ReadOnly Property Table As GridEXTable
            Get
                Return m_row.Table
            End Get
        End Property
    End Class

    Public Class GridEXSelectedItemCollection
        Inherits System.Collections.ObjectModel.ReadOnlyCollection(Of GridEXSelectedItem)
        Private m_grid As GridEX
        Friend Sub New(grid As GridEX, items As IList(Of GridEXSelectedItem))
            MyBase.New(items)
            m_grid = grid
        End Sub
        Public Sub Clear()
            m_grid.Dgv.ClearSelection()
        End Sub
        Public Sub Add(position As Integer)
            If position >= 0 AndAlso position < m_grid.Dgv.Rows.Count Then m_grid.Dgv.Rows(position).Selected = True
        End Sub
        Public Sub AddRange(rows As GridEXRow())
            For Each r In rows
                Add(r.Position)
            Next
        End Sub
    End Class

    ''' <summary>Stand-in: a saved grid layout, an XML string of its columns, sort keys and groups.</summary>
    Public Class GridEXLayout
        Inherits Component
        Public Property Key As String
        Public Property Description As String
        Public Property LayoutString As String
        Public Property IsCurrentLayout As Boolean
        Public ReadOnly Property LayoutReferences As New List(Of Janus.Windows.Common.Layouts.JanusLayoutReference)
        Public Function GetXmlString() As String
            Return LayoutString
        End Function
    End Class

    Public Class GridEXLayoutCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridEXLayout)
        Default Public Overloads ReadOnly Property Item(key As String) As GridEXLayout
            Get
                Return Me.FirstOrDefault(Function(l) l.Key = key)
            End Get
        End Property
        Public Sub AddRange(items As GridEXLayout())
            For Each l In items
                Add(l)
            Next
        End Sub
    End Class

    Public Class RowActionEventArgs
        Inherits EventArgs
        Public Sub New(row As GridEXRow)
            Me.Row = row
        End Sub
        Public ReadOnly Property Row As GridEXRow
    End Class

    Public Class RowActionCancelEventArgs
        Inherits CancelEventArgs
        Public Sub New(row As GridEXRow)
            Me.Row = row
        End Sub
        Public ReadOnly Property Row As GridEXRow
    End Class

    Public Class RowLoadEventArgs
        Inherits EventArgs
        Public Sub New(row As GridEXRow)
            Me.Row = row
        End Sub
        Public ReadOnly Property Row As GridEXRow
    End Class

    Public Class RowCheckStateChangeEventArgs
        Inherits EventArgs
        Public Sub New(row As GridEXRow, state As RowCheckState)
            Me.Row = row : CheckState = state
        End Sub
        Public ReadOnly Property Row As GridEXRow
        Public ReadOnly Property CheckState As RowCheckState
    End Class

    Public Class ColumnActionEventArgs
        Inherits EventArgs
        Public Sub New(column As GridEXColumn)
            Me.Column = column
        End Sub
        Public ReadOnly Property Column As GridEXColumn
    End Class

    Public Class ColumnActionCancelEventArgs
        Inherits CancelEventArgs
        Public Sub New(column As GridEXColumn)
            Me.Column = column
        End Sub
        Public ReadOnly Property Column As GridEXColumn
    End Class

    Public Class SizingColumnEventArgs
        Inherits CancelEventArgs
        Public Sub New(column As GridEXColumn, newWidth As Integer)
            Me.Column = column : Me.NewWidth = newWidth
        End Sub
        Public ReadOnly Property Column As GridEXColumn
        Public Property NewWidth As Integer
    End Class

    Public Class UpdatingCellEventArgs
        Inherits CancelEventArgs
        Public Sub New(column As GridEXColumn, initialValue As Object, value As Object)
            Me.Column = column : Me.InitialValue = initialValue : Me.Value = value
        End Sub
        Public ReadOnly Property Column As GridEXColumn
        Public ReadOnly Property InitialValue As Object
        Public Property Value As Object
    End Class

    Public Class EditingCellEventArgs
        Inherits CancelEventArgs
        Public Sub New(column As GridEXColumn, value As Object)
            Me.Column = column : Me.Value = value
        End Sub
        Public ReadOnly Property Column As GridEXColumn
        Public Property Value As Object
        Public Property EditControl As Control
    End Class

    ''' <summary>Stand-in: the painting of an owner drawn cell (the DataGridView cell painting underneath).</summary>
    Public Class DrawGridAreaEventArgs
        Inherits EventArgs
        Private m_pe As DataGridViewCellPaintingEventArgs
        Public Sub New(pe As DataGridViewCellPaintingEventArgs, row As GridEXRow, column As GridEXColumn, area As GridArea)
            m_pe = pe : Graphics = pe.Graphics : Bounds = pe.CellBounds : Me.Row = row : Me.Column = column : GridArea = area
        End Sub
        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property Bounds As Rectangle
        Public ReadOnly Property Row As GridEXRow
        Public ReadOnly Property Column As GridEXColumn
        Public ReadOnly Property GridArea As GridArea
        Public Property Handled As Boolean
        Public ReadOnly Property Font As Font
            Get
                Return m_pe.CellStyle.Font
            End Get
        End Property
        Public ReadOnly Property ForeColor As Color
            Get
                Return m_pe.CellStyle.ForeColor
            End Get
        End Property
        Public Sub PaintBackground()
            m_pe.PaintBackground(m_pe.CellBounds, Row IsNot Nothing AndAlso Row.Selected)
        End Sub
        Public Sub PaintText()
            m_pe.PaintContent(m_pe.CellBounds)
        End Sub
    End Class

    Public Class GetChildListEventArgs
        Inherits EventArgs
        Public Sub New(parentRow As GridEXRow, table As GridEXTable)
            Me.ParentRow = parentRow : Me.Table = table
        End Sub
        Public ReadOnly Property ParentRow As GridEXRow
        Public ReadOnly Property Table As GridEXTable
        Public Property ChildList As Object
    End Class

    Public Class RowDragEventArgs
        Inherits EventArgs
        Public Sub New(row As GridEXRow)
            Me.Row = row
        End Sub
        Public ReadOnly Property Row As GridEXRow
        Public Property Button As MouseButtons
        ''' <summary>
        ''' Always gives only the single row passed to the constructor in this stub, unlike the
        ''' library, where all the dragged rows are given.
        ''' </summary>
        Public ReadOnly Property Rows As GridEXRow()
            Get
                Return New GridEXRow() {Row}
            End Get
        End Property
    End Class

End Namespace

Namespace Janus.Windows.GridEX.OwnerDrawnArea

    ''' <summary>Stand-in: the owner drawn areas of the grid, named as the callers name them (values of GridArea).</summary>
    Public Module OwnerDrawnAreaValues
        Public Const Body As GridArea = GridArea.Body
        Public Const Cell As GridArea = GridArea.Cell
        Public Const GroupSpace As GridArea = GridArea.GroupSpace
    End Module

End Namespace
