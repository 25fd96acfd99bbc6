' A selector control that lets the user either decline to pick an item or pick one row from a grid
' bound to a DataSet table. The DataSet and member are kept in fields and reach the grid only
' while the "yes" radio button is checked. Toggling the radios rebinds or unbinds the grid, swaps
' its empty-grid text, enables or disables it and raises SelectionChanged. Result then reads the
' id cell of the current row. A resize handler stacks two link labels along the bottom edge and
' fits the grid above them, and link clicks and grid events are re-raised as the control's own
' events.
Imports Quavitix.CERP.LibSystem
Imports Janus.Windows.GridEX

Namespace CERP.LibControls
Public Class CERPSelector

    ''' <summary>
    ''' SelectionChanged below is raised by both radio handlers and the grid's own selection change,
    ''' so listeners can re-read Result after any of them.
    ''' </summary>
    Event ExtendedListClicked()
    Event NewItemClicked()
    Event SelectionChanged()
    Event RowDoubleClick()

    ''' <summary>
    ''' Wraps the grid column at index 1, the "item" column added in the constructor.
    ''' </summary>
    Private mColumn1 As CERPSelectorColumn
    Public Property Column1 As CERPSelectorColumn
        Get
            Return mColumn1
        End Get
        Set(value As CERPSelectorColumn)
            mColumn1 = value
        End Set
    End Property

    Private mColumn2 As CERPSelectorColumn
    Public Property Column2 As CERPSelectorColumn
        Get
            Return mColumn2
        End Get
        Set(value As CERPSelectorColumn)
            mColumn2 = value
            ' Any assignment, even Nothing, makes the item2 column visible; ShowSecondColumn can
            ' hide it again.
            gridItems.RootTable.Columns("item2").Visible = True
        End Set
    End Property

    ''' <summary>
    ''' Setting this to True fires RadioNo_CheckedChanged, which unbinds and disables the grid.
    ''' </summary>
    Public Property CheckedNo As Boolean
        Get
            Return RadioNo.Checked
        End Get
        Set(value As Boolean)
            RadioNo.Checked = value
        End Set
    End Property

    Public Property CheckedYes As Boolean
        Get
            Return RadioYes.Checked
        End Get
        Set(value As Boolean)
            RadioYes.Checked = value
        End Set
    End Property


    Public Property ShowSecondColumn As Boolean
        Get
            Return gridItems.RootTable.Columns.Item("item2").Visible
        End Get
        Set(ByVal value As Boolean)
            gridItems.RootTable.Columns("item2").Visible = value
        End Set
    End Property


    ''' <summary>
    ''' True maps to the Highlight mode and False to Hide; the getter reports True only for
    ''' Highlight.
    ''' </summary>
    Public Property HideSelection As Boolean
        Get
            Return Me.gridItems.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        End Get
        Set(value As Boolean)
            If value Then
                Me.gridItems.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
            Else
                Me.gridItems.HideSelection = Janus.Windows.GridEX.HideSelection.Hide
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing when the "no" option is checked or the grid has no current row; otherwise
    ''' the id cell, e.g. 42 for a current row whose id column holds 42.
    ''' </summary>
    Public ReadOnly Property Result As Object
        Get
            If CheckedNo Then
                Return Nothing
            Else
                If Me.gridItems.GetRow Is Nothing Then
                    Return Nothing
                Else
                    Return Me.gridItems.GetRow.Cells("id").Value
                End If
            End If
        End Get
    End Property

    '------------------------------------------
    '- Texto del elemento que no se utiliza. -
    '------------------------------------------
    Public Property TextNo As String
        Get
            Return Me.RadioNo.Text
        End Get
        Set(value As String)
            Me.RadioNo.Text = value
        End Set
    End Property

    '------------------------------------------
    '- Texto del elemento que se utiliza. -
    '------------------------------------------
    Public Property TextYes As String
        Get
            Return Me.RadioYes.Text
        End Get
        Set(value As String)
            Me.RadioYes.Text = value
        End Set
    End Property

    Public Property FilterRow As Boolean
        Get
            Return Me.gridItems.FilterMode = FilterMode.Automatic
        End Get
        Set(value As Boolean)
            If value Then
                Me.gridItems.FilterMode = FilterMode.Automatic
            Else
                Me.gridItems.FilterMode = FilterMode.None
            End If
        End Set
    End Property

    Public Property LinkExtendedVisible As Boolean
        Get
            Return Me.LinkExtended.Visible
        End Get
        Set(value As Boolean)
            Me.LinkExtended.Visible = value
            ' Re-runs the layout in CERPSelector_Resize through the Resize event, because the link
            ' positions and the grid height depend on which links are visible.
            OnResize(Nothing)
        End Set
    End Property

    Public Property LinkNewVisible As Boolean
        Get
            Return Me.LinkNew.Visible
        End Get
        Set(value As Boolean)
            Me.LinkNew.Visible = value
            OnResize(Nothing)
        End Set
    End Property

    ''' <summary>
    ''' German default; ControlLoad replaces it with English text for any other UI culture.
    ''' </summary>
    Private mEmptyGridInfo As String = "Es sind keine Elemente vorhanden."
    Public Property EmptyGridInfo As String
        Get
            Return mEmptyGridInfo
        End Get
        Set(value As String)
            mEmptyGridInfo = value
            ' While "no" is checked, the grid shows mEmptyGridNo instead, so the new text is only
            ' stored and applied later by RadioYes_CheckedChanged.
            If Not Me.RadioNo.Checked Then
                Me.gridItems.BuiltInTexts(GridEXBuiltInText.EmptyText) = value
            End If
        End Set
    End Property

    Private mEmptyGridNo As String = "Es wird kein Element verwendet."
    Public Property EmptyGridNoneSelected As String
        Get
            Return mEmptyGridNo
        End Get
        Set(value As String)
            mEmptyGridNo = value
            If Me.RadioNo.Checked Then
                Me.gridItems.BuiltInTexts(GridEXBuiltInText.EmptyText) = value
            End If
        End Set
    End Property
    Public WriteOnly Property Preselected As Object
        Set(value As Object)
            ' Searches the id column for a value equal to the one given; the result of Find is not
            ' checked.
            Me.gridItems.Find(gridItems.RootTable.Columns("id"), ConditionOperator.Equal, value, -1, 1)
        End Set
    End Property

    Private mDataSource As System.Data.DataSet
    Private mDataMember As String
    ''' <summary>
    ''' The binding is stored so RadioYes_CheckedChanged can apply it later, so this may be called
    ''' before or after the "yes" option is checked.
    ''' </summary>
    Public Sub SetDataBinding(datasource As System.Data.DataSet, datamember As String)
        mDataSource = datasource
        mDataMember = datamember
        If RadioYes.Checked Then
            Me.gridItems.SetDataBinding(datasource, datamember)
        End If
    End Sub

    Private Sub CERPSelector_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Example: height 200 and link height 17 put the link at y 183; with grid Left 3, Top 5
        ' and width 300 the grid below becomes 294 by 176 (200-5-17-2).
        Me.LinkExtended.Location = New Drawing.Point(0, Me.Size.Height - Me.LinkExtended.Height)
        If Me.LinkExtended.Visible Then
            Me.LinkNew.Location = New Drawing.Point(Me.LinkExtended.Width + 2, Me.Size.Height - Me.LinkNew.Height)
        Else
            Me.LinkNew.Location = New Drawing.Point(0, Me.Size.Height - Me.LinkNew.Height)
        End If
        If Me.LinkExtended.Visible Or Me.LinkNew.Visible Then
            ' Only LinkExtended.Height is reserved, even when LinkNew is the only visible link.
            Me.gridItems.Size = New Drawing.Size(Me.Size.Width - 2 * Me.gridItems.Left, Me.Size.Height - Me.gridItems.Top - Me.LinkExtended.Height - 2)
        Else
            Me.gridItems.Size = New Drawing.Size(Me.Size.Width - 2 * Me.gridItems.Left, Me.Size.Height - Me.gridItems.Top)

        End If
    End Sub

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        Me.gridItems.RootTable.Columns.Clear()

        ' Designer columns are cleared first so that indexes 1 and 2, used for mColumn1 and
        ' mColumn2 below, are "item" and "item2".
        Me.gridItems.AddColumnEx("id", "id", 100, "", False, True, False, InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, CERPGridEXBase.colformattypes.isdefault, EditType.NoEdit, FilterEditType.TextBox, InheritableBoolean.True, InheritableBoolean.True, InheritableBoolean.True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.FilterModeContains)
        Me.gridItems.AddColumnEx("item", "Element", 100, "", True, True, False, InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.ImageAndText, CERPGridEXBase.colformattypes.isdefault, EditType.NoEdit, FilterEditType.TextBox, InheritableBoolean.True, InheritableBoolean.True, InheritableBoolean.True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.FilterModeContains)
        Me.gridItems.AddColumnEx("item2", "Element 2", 100, "", False, True, False, InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, CERPGridEXBase.colformattypes.isdefault, EditType.NoEdit, FilterEditType.TextBox, InheritableBoolean.True, InheritableBoolean.True, InheritableBoolean.True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.FilterModeContains)

        mColumn1 = New CERPSelectorColumn(Me.gridItems.RootTable.Columns.Item(1))
        mColumn2 = New CERPSelectorColumn(Me.gridItems.RootTable.Columns.Item(2))

        Me.gridItems.BorderStyle = Janus.Windows.GridEX.BorderStyle.SunkenLight3D
        Me.gridItems.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Double

    End Sub

    Private Sub ControlLoad() Handles MyBase.Load
        ' The lowercased culture name must equal "de-de" exactly, so other German cultures also
        ' get the English texts.
        Dim ui_language As String = Globalization.CultureInfo.CurrentUICulture.Name.ToLower
        If ui_language = "de-de" Then
            'nothing to do -> is default
        Else
            ' Set through the properties so the grid's empty text follows whichever radio is
            ' currently checked.
            Me.EmptyGridInfo = "No elements available."
            Me.EmptyGridNoneSelected = "No used elements."
            Me.TextNo = "Do not use elements"
            Me.TextYes = "Select an element"
            Me.LinkExtended.Text = "Show advanced list"
            Me.LinkNew.Text = "New entry"
        End If

    End Sub

    Private Sub RadioNo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioNo.CheckedChanged
        ' CheckedChanged fires on both checking and unchecking; acting only when checked leaves
        ' the opposite transition to RadioYes_CheckedChanged.
        If Me.RadioNo.Checked Then
            ' Unbinding empties the grid, so Result has no row and the "no element used" empty
            ' text is shown instead.
            Me.gridItems.SetDataBinding(Nothing, Nothing)
            Me.gridItems.BuiltInTexts(GridEXBuiltInText.EmptyText) = mEmptyGridNo
            Me.gridItems.Enabled = False
            RaiseEvent SelectionChanged()
        End If
    End Sub
    Private Sub RadioYes_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioYes.CheckedChanged
        If Me.RadioYes.Checked Then
            ' If SetDataBinding was never called, the stored fields are Nothing and the grid stays
            ' without data.
            Me.gridItems.SetDataBinding(mDataSource, mDataMember)
            Me.gridItems.BuiltInTexts(GridEXBuiltInText.EmptyText) = mEmptyGridInfo
            Me.gridItems.Enabled = True
            RaiseEvent SelectionChanged()
        End If
    End Sub

    Public Overridable Sub EnsureVisible()
        ' Delegates to the grid so callers need no access to the inner control.
        Me.gridItems.EnsureVisible()
    End Sub

    Protected Sub ApplyFilter(ByVal grid As Janus.Windows.GridEX.GridEX)
    End Sub

    Private Sub LinkExtended_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkExtended.LinkClicked
        RaiseEvent ExtendedListClicked()
    End Sub

    Private Sub LinkNew_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkNew.LinkClicked
        RaiseEvent NewItemClicked()
    End Sub

    Private Sub CERPSelector_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Layout is redone when the control becomes visible so links and grid fit the size it has
        ' at that moment.
        If Me.Visible Then
            OnResize(Nothing)
        End If
    End Sub

    Private Sub gridItems_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridItems.SelectionChanged
        ' Forwarded under the same event the radio handlers raise, so callers need only one
        ' handler.
        RaiseEvent SelectionChanged()
    End Sub

    Private Sub gridItems_RowDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridItems.RowDoubleClick
        ' Re-raised without arguments; callers read Result to find the double-clicked row's id.
        RaiseEvent RowDoubleClick()
    End Sub
    Private Sub gridItems_RowDoubleClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles gridItems.RowDoubleClick
    End Sub

    Private Sub gridItems_ApplyingFilter(sender As Object, e As ComponentModel.CancelEventArgs)
    End Sub
    Private Sub gridItems_FilterApplied(sender As Object, e As EventArgs)
    End Sub

End Class


End Namespace
