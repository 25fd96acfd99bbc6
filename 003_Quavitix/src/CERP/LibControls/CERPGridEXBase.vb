' Extends the Janus GridEX control with a preset look, filter-row filtering, an optional shared
' context menu, confirmed row deletion, per-row locking and per-user column layout storage in the
' registry. The constructor applies the look. Rows typed into the filter row pass through
' OnApplyingFilter, which builds one root filter condition and raises FilterChanged.
' AddCommandManager must run before InsertContextMenuCommand, which throws without a manager; it
' also creates the print and delete commands that OnMouseUp shows or hides on a right click.
' Column width, position and sort order are written under a registry path built from the control's
' parent chain, and OnPaint reads them back once.
Imports Quavitix.CERP.LibSystem
Imports System.ComponentModel
Imports Janus
Imports Janus.Windows.GridEX
Imports Janus.Windows.UI.CommandBars

Namespace CERP.LibControls
Partial Public Class CERPGridEXBase
    Inherits Janus.Windows.GridEX.GridEX

    Private m_png_16_lock As System.Drawing.Image = My.Resources.png_16_lock
    Private m_png_16_filter As System.Drawing.Image = My.Resources.png_16_filter
    ''' <summary>
    ''' Decides what DeleteItems does and what CanDelete reports; the default allows deleting only
    ''' the current row.
    ''' </summary>
    Protected m_DeleteMode As RowDeleteModes = RowDeleteModes.CanDeleteCurrentRow
    Protected m_CommandManager As UICommandManager
    Protected m_Ctx As UIContextMenu
    ''' <summary>
    ''' Keys of commands created with isOnlyOnRecord; OnMouseUp shows these only when HitTest
    ''' returns GridArea 9 and hides them otherwise.
    ''' </summary>
    Protected m_ctxonly4record As New List(Of String)
    ''' <summary>
    ''' Key of the column that marks a row as locked; empty turns locking off. A cell value of 0, or
    ''' DBNull (read as 0 through GetCell), means unlocked, and any other integer means locked.
    ''' </summary>
    Protected m_column_lockstate As String = ""
    ''' <summary>
    ''' Key of the column whose cell gets the lock image in OnFormattingRow; empty means no image is
    ''' set.
    ''' </summary>
    Protected m_column_lockindicator As String = ""
    ''' <summary>
    ''' Edit types per column key, recorded from the first locked row formatted while this list is
    ''' empty, so OnFormattingRow can give unlocked rows their edit types back after locked rows
    ''' were set to NoEdit.
    ''' </summary>
    Protected m_edittypes As New SortedList(Of String, Janus.Windows.GridEX.EditType)
    ''' <summary>
    ''' Index-column value of the last selected record, captured in OnSelectionChanged and searched
    ''' for again by SelectPrevious.
    ''' </summary>
    Protected m_CurrentItem As Object
    ''' <summary>
    ''' Scroll position paired with m_CurrentItem; the ScrollList handler and OnSelectionChanged
    ''' update it, SelectPrevious writes it back to FirstRow.
    ''' </summary>
    Protected m_CurrentFirstRow As Integer
    Protected m_IndexCol As String = "id"
    ''' <summary>
    ''' While True, OnSelectionChanged and the ScrollList handler leave m_CurrentItem and
    ''' m_CurrentFirstRow unchanged; SelectPrevious sets it back to False.
    ''' </summary>
    Protected m_SuppressCellChangeEvents As Boolean = False
    Protected m_selectprevious As Boolean = False
    Protected m_canPrint As Boolean = False
    Protected m_columnInformationName As String
    ''' <summary>
    ''' Set once LoadStoredColumnLayout has applied a stored layout, so that the layout, read on
    ''' every paint, is applied only the first time.
    ''' </summary>
    Protected m_TEMPINIT As Boolean = False
    Protected m_firstCursorAsFilter As Boolean = False
    ''' <summary>
    ''' Key value and column saved by SaveCurrentRow; an empty column makes RestoreCurrentRow do
    ''' nothing.
    ''' </summary>
    Protected m_currentrowvalue As Integer
    Protected m_currentrowcolumn As String
    ''' <summary>
    ''' Set by SuspendFormattingRow and ResumeFormattingRow and exposed read-only through
    ''' FormattingRowSuspended.
    ''' </summary>
    Protected m_formattingrowsuspended As Boolean = False
    ''' <summary>
    ''' Holds the filter-row prompt while a filter is active, because OnApplyingFilter blanks the
    ''' built-in text; empty when no prompt is stored.
    ''' </summary>
    Protected m_filterrowinfotext As String = ""
    ''' <summary>
    ''' Text filter mode per column key; OnApplyingFilter uses BeginsWith only for
    ''' FilterModeStartsWith and Contains for any other entry or a missing key.
    ''' </summary>
    Protected m_textcolumnfiltermodes As New SortedList(Of String, TextColumnFilterModes)

    Public Delegate Sub PrintGridExToExcel(ByVal grid As CERPGridEXBase)

    Public Enum FolderOperators As Integer
        Equals = 1
        Contains = 2
        Greater = 3
        GreaterEquals = 4
        Less = 5
        LessEqual = 6
        EqualsNot = 7
        ZeroOrDBNull = 8
    End Enum

    ''' <summary>
    ''' Flags that can be combined: NoDrag Or NoSize gives 5, and All (15) sets all four bits;
    ''' LockColumns tests each bit on its own.
    ''' </summary>
    <Flags()> _
    Public Enum LockColumnsMode As Integer
        NoDrag = 1
        NoSort = 2
        NoSize = 4
        NoRemove = 8
        All = 15
    End Enum

    ''' <summary>
    ''' There are only three distinct values, 0, 1 and 2. Every alias below equals one of them, so,
    ''' for example, Confirm behaves exactly like CanDeleteCurrentRow and All exactly like
    ''' CanDeleteSelection.
    ''' </summary>
    Public Enum RowDeleteModes As Integer
        CannotDelete = 0
        CanDeleteCurrentRow = 1
        CanDeleteSelection = 2
        ' The names the callers use.
        Hide = 0
        [Default] = 0
        Standard = 0
        ClosePage = 0
        Cells = 0
        AllowEdit = 0
        OnlyCurrent = 1
        Confirm = 1
        DeleteWithConfirm = 1
        ShowConfirmationDialog = 1
        DeleteWithNoDialog = 1
        ALLOW_DELETE_WITHOUT_CONFIRM = 1
        RemoveImmediately = 1
        MarkDeleted = 1
        MarkRowAsDeleted = 1
        RowDeleteEnabled = 1
        DeleteByKeyStrokeOnly = 1
        AllowShowWarning = 1
        CheckProcedure = 1
        offer_when_valid = 1
        lsgffDeleteMulti = 2
        selectedDeleteByUser = 2
        DeleteAllSelectedRowsAfterPromptConfirmation = 2
        All = 2
    End Enum

    ''' <summary>
    ''' Two distinct values; each alias equals one of them, and only value 2 (FilterModeStartsWith
    ''' or BeginsWith) changes the operator OnApplyingFilter chooses.
    ''' </summary>
    Public Enum TextColumnFilterModes As Integer
        FilterModeContains = 1
        FilterModeStartsWith = 2
        ' The names the callers use.
        Contains = 1
        BeginsWith = 2
        Contained = 1
        ContainsFilter = 1
        OnlyFullSearch = 1
    End Enum

    ''' <summary>
    ''' Aliases share values with the named formats, so DateTime compares equal to isdatetime and
    ''' None, Text, Standard and unformatted equal isdefault.
    ''' </summary>
    Public Enum colformattypes As Integer
        isdefault = 0
        isdate = 1
        istime = 2
        isdatetime = 3
        istimelong = 4
        isdatetimelong = 5
        ' The names the callers use.
        None = 0
        Text = 0
        Standard = 0
        unformatted = 0
        DateTime = 3
    End Enum

    ''' <summary>
    ''' Values for ColumnLockState: Unlocked names no lock column, so no row is locked.
    ''' </summary>
    Public Class colLockStates
        Public Const Unlocked As String = ""
    End Class

    ''' <summary>
    ''' Values for ColumnLockIndicator: Left shows the lock in no column of its own.
    ''' </summary>
    Public Class colLockIndicators
        Public Const Left As String = ""
    End Class

#Region "Properties"
    ''' <summary>
    ''' The paint styles and DoubleBuffered reduce flicker on redraw. Initialize runs after
    ''' InitializeComponent, so its settings, including a fresh RootTable, override any values set
    ''' earlier.
    ''' </summary>
    Sub New()
        MyBase.SetStyle(ControlStyles.ResizeRedraw, True)
        MyBase.SetStyle(ControlStyles.UserPaint, True)
        MyBase.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        MyBase.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)

        Me.DoubleBuffered = True

        InitializeComponent()
        Initialize()

    End Sub

    ''' <summary>
    ''' Public entry to the layout hook; the base OnInitializeLayout is empty, so subclasses supply
    ''' the real layout by overriding it.
    ''' </summary>
    Public Sub InitializeLayout()
        Me.OnInitializeLayout()
    End Sub

    Protected Overridable Sub OnInitializeLayout()

    End Sub

    ''' <summary>
    ''' Collects selected record rows only, leaving out group and filter rows. With iswithoutlocked
    ''' True and a lock column set, a row is kept only if its lock cell is 0 or DBNull; for lock
    ''' values 0, 1 and DBNull the first and third rows are returned. With no lock column the flag
    ''' has no effect.
    ''' </summary>
    Public Function GetSelectedRows(Optional ByVal iswithoutlocked As Boolean = False) As List(Of GridEXRow)
        Dim result As New List(Of GridEXRow)
        For Each r As GridEXSelectedItem In MyBase.SelectedItems
            If r.RowType = Janus.Windows.GridEX.RowType.Record Then
                If iswithoutlocked = False Or Me.ColumnLockState = "" Then
                    result.Add(r.GetRow)
                Else
                    If CInt(Me.GetCell(r.GetRow, Me.ColumnLockState, 0)) = 0 Then result.Add(r.GetRow)
                End If
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Returns the current row only when it is a data record; on a group, filter or empty position
    ''' the result is Nothing.
    ''' </summary>
    Public Function GetCurrentRow() As GridEXRow
        If Me.GetRow IsNot Nothing AndAlso Me.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
            Return Me.GetRow
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Returns the raw cell value, so DBNull comes back as DBNull, unlike GetCell, which replaces
    ''' it.
    ''' </summary>
    Public Function GetCurrentRowValue(ByVal colkey As String) As Object
        If Me.GetCurrentRow IsNot Nothing Then
            Return Me.GetCurrentRow.Cells(colkey).Value
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Despite the name, returns the number of selected record rows; 0 means none, and group rows
    ''' in the selection are not counted.
    ''' </summary>
    Public Overridable Function IsRecordSelected() As Integer
        Dim count As Integer = 0
        For Each item As GridEXSelectedItem In MyBase.SelectedItems
            If item.GetRow IsNot Nothing AndAlso item.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then count += 1
        Next
        Return count
    End Function

    ''' <summary>
    ''' Applies the standard look and behaviour. VisualStyle is set twice, and the later assignment
    ''' is the one that stays in effect. Built-in texts come from the resource strings, except index
    ''' 24, which holds the filter-row prompt.
    ''' </summary>
    Protected Sub Initialize()
        Me.ControlStyle.ButtonAppearance = CType(3, Janus.Windows.GridEX.ButtonAppearance)
        Me.BorderStyle = CType(4, Janus.Windows.GridEX.BorderStyle)
        Me.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.GridLines = CType(3, Janus.Windows.GridEX.GridLines)
        Me.GridLineStyle = CType(1, Janus.Windows.GridEX.GridLineStyle)
        Me.RootTable = New GridEXTable()
        Me.GroupByBoxVisible = False
        Me.GroupRowVisualStyle = CType(1, Janus.Windows.GridEX.GroupRowVisualStyle)
        Me.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
        Me.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.False
        Me.VisualStyle = CType(0, Janus.Windows.GridEX.VisualStyle)
        Me.ColumnAutoResize = True
        Me.AllowColumnDrag = True
        Me.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.True
        Me.RowFormatStyle.BackgroundImageDrawMode = CType(1, Janus.Windows.GridEX.BackgroundImageDrawMode)
        Me.BuiltInTexts(CType(5, Janus.Windows.GridEX.GridEXBuiltInText)) = My.Resources.GlobalStrings.emptygridinfo
        Me.BuiltInTexts(CType(0, Janus.Windows.GridEX.GridEXBuiltInText)) = My.Resources.GlobalStrings.groupbyboxinfo
        Me.BuiltInTexts(CType(2, Janus.Windows.GridEX.GridEXBuiltInText)) = My.Resources.GlobalStrings.today
        Me.BuiltInTexts(CType(1, Janus.Windows.GridEX.GridEXBuiltInText)) = My.Resources.GlobalStrings.none
        Me.BuiltInTexts(CType(23, Janus.Windows.GridEX.GridEXBuiltInText)) = My.Resources.GlobalStrings.Cancel
        ' OnApplyingFilter blanks this prompt while a filter is active and restores it from
        ' m_filterrowinfotext once all filter cells are empty.
        Me.BuiltInTexts(CType(24, Janus.Windows.GridEX.GridEXBuiltInText)) = "Hier Filterbegriff eingeben, um Liste zu filtern"
        Me.AlternatingColors = False
        Me.RootTable.PreviewRowLines = 2
        Me.CellToolTip = CType(4, Janus.Windows.GridEX.CellToolTip)
        Me.TabKeyBehavior = CType(0, Janus.Windows.GridEX.TabKeyBehavior)
        Me.SelectionMode = CType(2, Janus.Windows.GridEX.SelectionMode)
        Me.HideSelection = CType(1, Janus.Windows.GridEX.HideSelection)
        Me.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.CellSelectionMode = Janus.Windows.GridEX.CellSelectionMode.EntireRow
        Me.FilterRowButtonStyle = CType(0, Janus.Windows.GridEX.FilterRowButtonStyle)
        Me.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FocusCellDisplayMode = CType(1, Janus.Windows.GridEX.FocusCellDisplayMode)
        Me.VisualStyle = CType(4, Janus.Windows.GridEX.VisualStyle)
        Me.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.RootTable.RowHeight = 23
        Me.SelectedFormatStyle.BackColorAlphaMode = CType(3, Janus.Windows.GridEX.AlphaMode)
        Me.SelectedFormatStyle.Alpha = 200
        Me.OfficeScrollBarStyle = CType(1, Janus.Windows.GridEX.OfficeScrollBarStyle)
        Me.GroupByBoxFormatStyle.Font = New System.Drawing.Font(CERPAppearance.DefaultFont.Name, 8.0F)
    End Sub

    ''' <summary>
    ''' Clears every format style and registers seven keyed styles. OnFormattingRow fetches the
    ''' textgray style by key for locked rows, so this should run before locked rows are formatted.
    ''' </summary>
    Protected Sub InitializeFormatStyles()
        Dim fsgreen As New GridEXFormatStyle
        Dim fsred As New GridEXFormatStyle
        Dim fsyellow As New GridEXFormatStyle
        Dim fstextgray As New GridEXFormatStyle
        Dim fstextgraydark As New GridEXFormatStyle
        Dim fstextbold As New GridEXFormatStyle
        Dim fstextred As New GridEXFormatStyle
        Me.FormatStyles.Clear()
        fsgreen.BackColor = System.Drawing.Color.FromArgb(255, 210, 255, 210)
        fsgreen.Key = "green"
        fsred.BackColor = System.Drawing.Color.FromArgb(255, 255, 210, 210)
        fsred.Key = "red"
        fstextred.ForeColor = System.Drawing.Color.Red
        fstextred.Key = "textred"
        fsyellow.BackColor = System.Drawing.Color.FromArgb(255, 255, 255, 210)
        fsyellow.Key = "yellow"
        fstextgray.ForeColor = System.Drawing.Color.FromArgb(255, 190, 190, 190)
        fstextgray.Key = "textgray"
        fstextgraydark.ForeColor = System.Drawing.Color.FromArgb(255, 110, 110, 110)
        fstextgraydark.Key = "textgraydark"
        fstextbold.Key = "textbold"
        fstextbold.FontBold = Janus.Windows.GridEX.TriState.True
        Me.FormatStyles.Add(fsgreen)
        Me.FormatStyles.Add(fsred)
        Me.FormatStyles.Add(fsyellow)
        Me.FormatStyles.Add(fstextgray)
        Me.FormatStyles.Add(fstextgraydark)
        Me.FormatStyles.Add(fstextbold)
        Me.FormatStyles.Add(fstextred)
    End Sub

    ''' <summary>
    ''' Stores the manager and adds the export, separator and delete commands. OnMouseUp later
    ''' indexes m_Ctx by the keys printlist, printlistselected and objectactionsdelete, so this call
    ''' has to come before a right click can show the internal menu.
    ''' </summary>
    Public Sub AddCommandManager(ByVal cm As UICommandManager)
        m_CommandManager = cm
        InsertContextMenuCommand("printlist", "Exportieren", 100, False, False, False)
        InsertContextMenuCommand("printlistselected", "Exportieren (Auswahl)", 100, False, False, False)
        InsertContextMenuCommand("sPrintDelete", "", 100, True, False, False)
        InsertContextMenuCommand("objectactionsdelete", "Löschen", 100, False, False, False)
    End Sub

    ''' <summary>
    ''' A DataSet is checked for a table named dataMember plus "_rights"; for dataMember "orders"
    ''' that is "orders_rights". If the first row's can_read converts to False, or cannot be
    ''' converted, the grid is disabled, its empty-grid text (index 5) reports no access, and no
    ''' binding happens. A missing or empty rights table binds normally.
    ''' </summary>
    Public Sub SetDataBinding(ByVal dataSource As Object, ByVal dataMember As String)
        If TypeOf dataSource Is DataSet Then
            Dim rightstable As String = dataMember & "_rights"
            If CType(dataSource, DataSet).Tables.Contains(rightstable) AndAlso CType(dataSource, DataSet).Tables(rightstable).Rows.Count > 0 Then
                Dim canread As Boolean = Conv.ToBool(CType(dataSource, DataSet).Tables(rightstable).Rows(0)("can_read"), False)
                If Not canread Then
                    Me.Enabled = False
                    Me.BuiltInTexts(CType(5, Janus.Windows.GridEX.GridEXBuiltInText)) = "Kein Zugriff auf diese Ansicht"
                    Return
                End If
            End If
        End If
        MyBase.SetDataBinding(dataSource, dataMember)
    End Sub

    ''' <summary>
    ''' The menu key is the lowercased control name plus "_ctx", looked up case-insensitively among
    ''' the manager's menus and created if absent; m_Ctx keeps it. A key already in the manager
    ''' reuses that command, and only newly created commands are recorded in m_ctxonly4record. The
    ''' command that was placed is returned.
    ''' </summary>
    Public Function InsertContextMenuCommand(ByVal key As String, ByVal text As String, Optional ByVal idx As Integer = 0, Optional ByVal isseparator As Boolean = False, Optional ByVal isOnlyOnRecord As Boolean = False, Optional ByVal isDefaultCommand As Boolean = False) As UICommand
        Dim result As UICommand = Nothing
        ' Without a manager no menu can be built; AddCommandManager sets it.
        If m_CommandManager Is Nothing Then Throw New InvalidOperationException("Ohne zugewiesenen CommandManager kann kein Kontextmenü erstellt werden")
        Dim ctxkey As String = Me.Name.ToLower & "_ctx"
        For Each ctx As UIContextMenu In m_CommandManager.ContextMenus
            If ctx.Key.ToLower = ctxkey Then
                m_Ctx = ctx
                Exit For
            End If
        Next
        If m_Ctx Is Nothing Then
            m_Ctx = New UIContextMenu(ctxkey)
            m_CommandManager.ContextMenus.Add(m_Ctx)
        End If
        CERPAppearance.[Set](m_CommandManager, False)
        If isseparator Then
            ' An existing separator key is reused as it is, and isOnlyOnRecord is then not
            ' recorded for it.
            If m_CommandManager.Commands.Contains(key) Then
                m_Ctx.Commands.Insert(idx, m_CommandManager.Commands(key))
                result = m_CommandManager.Commands(key)
            Else
                Dim sep As New UICommand(key, "", Janus.Windows.UI.CommandBars.CommandType.Separator)
                If isOnlyOnRecord Then m_ctxonly4record.Add(sep.Key)
                m_CommandManager.Commands.Add(sep)
                m_Ctx.Commands.Insert(idx, sep)
                result = sep
            End If
        Else
            ' For a reused command the DefaultItem flag is overwritten on each call, so the most
            ' recent call decides which command OnRowDoubleClick invokes.
            If m_CommandManager.Commands.Contains(key) Then
                m_Ctx.Commands.Insert(idx, m_CommandManager.Commands(key))
                If isDefaultCommand Then
                    m_CommandManager.Commands(key).DefaultItem = Janus.Windows.UI.InheritableBoolean.True
                Else
                    m_CommandManager.Commands(key).DefaultItem = Janus.Windows.UI.InheritableBoolean.False
                End If
                result = m_CommandManager.Commands(key)
            Else
                Dim cmd As New UICommand(key, text)
                If isOnlyOnRecord Then m_ctxonly4record.Add(cmd.Key)
                m_CommandManager.Commands.Add(cmd)
                m_Ctx.Commands.Insert(idx, cmd)
                If isDefaultCommand Then
                    cmd.DefaultItem = Janus.Windows.UI.InheritableBoolean.True
                Else
                    cmd.DefaultItem = Janus.Windows.UI.InheritableBoolean.False
                End If
                result = cmd
            End If
        End If
        Return result
    End Function

    ''' <summary>
    ''' Keyboard handling. Only the first matching branch runs. Enter on the filter row jumps to the
    ''' first result. Enter on a record outside edit mode either acts as a double click or stays
    ''' handled. F5 raises ContentUpdate, Ctrl+C copies, F8 opens the filter row, plus and minus
    ''' expand and collapse, and Escape leaves filter-row editing.
    ''' </summary>
    Private Sub CERPGridExBase_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Checked first, so Enter in the filter row never reaches the record branches even when
        ' the double-click option is on.
        If e.KeyCode = Keys.Return AndAlso Me.GetRow IsNot Nothing AndAlso Me.GetRow.RowType = Janus.Windows.GridEX.RowType.FilterRow AndAlso FilterEnterSelectsResult Then
            If Me.GetDataRows.Length > 0 Then
                ' With a filter that leaves three rows, the cursor moves to the first of them;
                ' when no rows match, the cursor stays put and the key is still marked handled.
                Me.Row = Me.GetDataRows(0).Position
                If Me.GetDataRows.Length = 1 AndAlso RaiseRowEnterPressed Then
                    Dim args As New RowEnterPressedArgs
                    args.Row = Me.GetRow
                End If
            End If
            e.Handled = True
        ElseIf e.KeyCode = Keys.Return AndAlso Me.GetRow IsNot Nothing AndAlso Me.GetRow.RowType = Janus.Windows.GridEX.RowType.Record AndAlso RaiseRowDoubleClickOnEnter AndAlso Me.EditMode = Janus.Windows.GridEX.EditMode.EditOff Then
            ' The event arguments are created without running a constructor, and the current row
            ' is stored through reflection in their non-public instance field named a.
            ' OnRowDoubleClick can then run its default-command search exactly as for a mouse
            ' double click.
            Dim rowargs As RowActionEventArgs = CType(System.Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(RowActionEventArgs)), RowActionEventArgs)
            Dim rowfield As System.Reflection.FieldInfo = GetType(RowActionEventArgs).GetField("a", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
            rowfield.SetValue(rowargs, Me.GetRow)
            Me.OnRowDoubleClick(rowargs)
            e.Handled = True
        ElseIf e.KeyCode = Keys.Return AndAlso Me.GetRow IsNot Nothing AndAlso Me.GetRow.RowType = Janus.Windows.GridEX.RowType.Record AndAlso RaiseRowEnterPressed AndAlso Not RaiseRowDoubleClickOnEnter AndAlso Me.EditMode = Janus.Windows.GridEX.EditMode.EditOff Then
            Dim args As New RowEnterPressedArgs
            args.Row = Me.GetRow
            e.Handled = True
        ElseIf e.KeyCode = Keys.F5 Then
            RaiseEvent ContentUpdate(Me, New EventArgs)
        ElseIf e.Control And e.KeyCode = Keys.C Then
            Try
                Dim clip As String = Me.GetClipString
                If clip.Length > 0 Then Clipboard.SetText(clip)
            Catch ex As Exception
            End Try
        ElseIf e.KeyCode = Keys.F8 Then
            ActivateFilter()
        ElseIf (e.KeyCode = Keys.Oemplus Or e.KeyCode = Keys.Add) And Me.EditMode = Janus.Windows.GridEX.EditMode.EditOff Then
            If Me.GetRow IsNot Nothing Then Me.GetRow.Expanded = True
            e.Handled = True
        ElseIf (e.KeyCode = Keys.OemMinus Or e.KeyCode = Keys.Subtract) And Me.EditMode = Janus.Windows.GridEX.EditMode.EditOff Then
            If Me.GetRow IsNot Nothing Then Me.GetRow.Expanded = False
            e.Handled = True
        ElseIf e.KeyCode = Keys.Right And Me.EditMode = Janus.Windows.GridEX.EditMode.EditOff AndAlso Not (Me.CellSelectionMode = Janus.Windows.GridEX.CellSelectionMode.SingleCell) Then
            If Me.GetRow IsNot Nothing Then Me.GetRow.Expanded = True
            e.Handled = True
        ElseIf e.KeyCode = Keys.Left And Me.EditMode = Janus.Windows.GridEX.EditMode.EditOff AndAlso Not (Me.CellSelectionMode = Janus.Windows.GridEX.CellSelectionMode.SingleCell) Then
            If Me.GetRow IsNot Nothing Then Me.GetRow.Expanded = False
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape AndAlso Me.EditMode = Janus.Windows.GridEX.EditMode.EditOn AndAlso Me.GetRow.RowType = Janus.Windows.GridEX.RowType.FilterRow Then
            Me.EditMode = Janus.Windows.GridEX.EditMode.EditOff
        End If
    End Sub

    ''' <summary>
    ''' Same clip text as Ctrl+C, but here clipboard exceptions reach the caller.
    ''' </summary>
    Public Sub Copy()
        Dim clip As String = Me.GetClipString()
        If clip.Length > 0 Then Clipboard.SetText(clip)
    End Sub

    ''' <summary>
    ''' Moves to the filter row and starts editing in the first column, in RootTable.Columns order,
    ''' whose SelectableCells flags include the bit with value 4. Nothing happens when FilterMode is
    ''' None or no column has that bit.
    ''' </summary>
    Public Sub ActivateFilter()
        If Me.FilterMode <> Janus.Windows.GridEX.FilterMode.None Then
            Me.MoveTo(Me.FilterRow)
            For Each gridcol As GridEXColumn In Me.RootTable.Columns
                If (CInt(gridcol.SelectableCells) And 4) > 0 Then
                    Me.Col = gridcol.Index
                    Me.EditMode = Janus.Windows.GridEX.EditMode.EditOn
                    Exit Sub
                End If
            Next
        End If
    End Sub


    Public Overridable Sub InitFilterRow()
        ' Copies the values of the existing root condition and its sub-conditions into the
        ' filter-row cells. It then rebuilds the condition from those cells through
        ' OnApplyingFilter. A sub-condition whose column was removed is skipped, and each
        ' condition needs a non-null Value1.
        Dim fc As GridEXFilterCondition = CType(Me.RootTable.FilterCondition, GridEXFilterCondition)
        If fc IsNot Nothing Then
            ' A clone is written back so the filter cells and the condition can be rebuilt without
            ' changing the object that was originally assigned.
            fc = CType(fc.Clone, GridEXFilterCondition)
            If fc.Column IsNot Nothing Then
                Me.FilterRow.Cells(fc.Column.Key).Text = fc.Value1.ToString()

                For Each sfc As GridEXFilterCondition In fc.Conditions
                    If sfc.Column IsNot Nothing Then
                        Me.FilterRow.Cells(sfc.Column.Key).Text = sfc.Value1.ToString()
                    End If
                Next

            End If
            Me.RootTable.FilterCondition = fc
        End If

        ' Rebuilds the filter condition from the cells just filled, then keeps the update mode
        ' that makes each edited filter cell reapply the filter.
        Me.OnApplyingFilter(Nothing)
        Me.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
    End Sub

    ''' <summary>
    ''' Turns every non-empty filter-row cell into one condition. The first such cell becomes the
    ''' root condition and each later one is attached to it with LogicalOperator 1. With name "ab",
    ''' city empty and zip "12", the root condition is name with "ab" and zip is added below it.
    ''' Empty or Nothing cells are skipped.
    ''' </summary>
    Protected Overrides Sub OnApplyingFilter(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnApplyingFilter(e)
        Dim cell As GridEXCell
        Dim fc As New GridEXFilterCondition
        Dim subfc As GridEXFilterCondition
        Dim value As Object
        Dim isfirst As Boolean = True
        Dim hasfilter As Boolean = False
        If Me.FilterRow Is Nothing Then Return
        For Each cell In Me.FilterRow.Cells
            value = cell.Value
            If value IsNot Nothing AndAlso value.ToString <> "" Then
                hasfilter = True
                value = value.ToString
                If isfirst Then
                    isfirst = False
                    fc.Column = cell.Column
                    fc.Value1 = value
                    ' For text-compare columns, an entry of FilterModeStartsWith gives BeginsWith;
                    ' any other entry, or no entry, gives Contains.
                    If cell.Column.CompareTarget = Janus.Windows.GridEX.ColumnCompareTarget.Text Then
                        If m_textcolumnfiltermodes.ContainsKey(cell.Column.Key) Then
                            Select Case m_textcolumnfiltermodes(cell.Column.Key)
                                Case TextColumnFilterModes.FilterModeStartsWith
                                    fc.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.BeginsWith
                                Case Else
                                    fc.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Contains
                            End Select
                        Else
                            fc.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Contains
                        End If
                    Else
                        Select Case value.GetType.ToString.ToLower
                            Case "system.int32"
                                fc.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Equal
                            Case "system.datetime"
                                fc.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Equal
                            Case Else
                                If m_textcolumnfiltermodes.ContainsKey(cell.Column.Key) Then
                                    Select Case m_textcolumnfiltermodes(cell.Column.Key)
                                        Case TextColumnFilterModes.FilterModeStartsWith
                                            fc.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.BeginsWith
                                        Case Else
                                            fc.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Contains
                                    End Select
                                Else
                                    fc.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Contains
                                End If
                        End Select
                    End If
                Else
                    subfc = New GridEXFilterCondition
                    subfc.Column = cell.Column
                    subfc.Value1 = value
                    ' Sub-conditions choose their operator by the same rules as the root
                    ' condition, so a column filters the same way whatever its position.
                    If cell.Column.CompareTarget = Janus.Windows.GridEX.ColumnCompareTarget.Text Then
                        If m_textcolumnfiltermodes.ContainsKey(cell.Column.Key) AndAlso m_textcolumnfiltermodes(cell.Column.Key) = TextColumnFilterModes.FilterModeStartsWith Then
                            subfc.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.BeginsWith
                        Else
                            subfc.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Contains
                        End If
                    Else
                        Select Case value.GetType.ToString.ToLower
                            Case "system.int32"
                                subfc.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Equal
                            Case "system.datetime"
                                subfc.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Equal
                            Case Else
                                If m_textcolumnfiltermodes.ContainsKey(cell.Column.Key) Then
                                    Select Case m_textcolumnfiltermodes(cell.Column.Key)
                                        Case TextColumnFilterModes.FilterModeStartsWith
                                            subfc.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.BeginsWith
                                        Case Else
                                            subfc.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Contains
                                    End Select
                                Else
                                    subfc.ConditionOperator = Janus.Windows.GridEX.ConditionOperator.Contains
                                End If
                        End Select
                    End If
                    fc.AddCondition(CType(1, Janus.Windows.GridEX.LogicalOperator), subfc)
                End If
            End If
        Next
        ' With a filter, the condition replaces the old one, an empty result sets Row to -2, and
        ' the prompt text is stored and blanked. Without one, the condition is removed and the
        ' prompt is restored. FilterChanged and OnFilterApplied run in both cases.
        If hasfilter Then
            Me.RootTable.FilterCondition = fc
            If Me.RowCount = 0 Then Me.Row = -2
            ' Storing only while empty keeps the original prompt and not the blank text set on the
            ' line below, since this branch runs on every filter change.
            If m_filterrowinfotext.Length = 0 Then m_filterrowinfotext = Me.BuiltInTexts(CType(24, Janus.Windows.GridEX.GridEXBuiltInText))
            Me.BuiltInTexts(CType(24, Janus.Windows.GridEX.GridEXBuiltInText)) = ""
        Else
            Me.RootTable.FilterCondition = Nothing
            If m_filterrowinfotext.Length > 0 Then
                Me.BuiltInTexts(CType(24, Janus.Windows.GridEX.GridEXBuiltInText)) = m_filterrowinfotext
                m_filterrowinfotext = ""
            End If
        End If
        RaiseEvent FilterChanged(Me, New EventArgs)
        Me.OnFilterApplied(Nothing)
    End Sub

    Protected Overrides Sub OnColorSchemeChanged(ByVal e As System.EventArgs)
        MyBase.OnColorSchemeChanged(e)
    End Sub

    ''' <summary>
    ''' Scans every data row for a cell in column whose text equals value. When value2 is non-empty,
    ''' the row must also match value2 in column2. Because DBNull converts to empty text, an empty
    ''' value matches null cells. Returns True if any row matches.
    ''' </summary>
    Public Function CheckDoublette(ByVal column As String, ByVal value As String, Optional ByVal column2 As String = "", Optional ByVal value2 As String = "") As Boolean
        Dim result As Boolean = False
        For Each datarow As GridEXRow In Me.GetDataRows
            If datarow.Cells(column).Value.ToString = value Then
                If value2 <> "" And value2 <> "" Then
                    If datarow.Cells(column2).Value.ToString = value2 Then result = True
                Else
                    result = True
                End If
            End If
        Next
        Return result
    End Function

    Public Overridable Function IsRecord() As Boolean
        If Me.GetRow IsNot Nothing AndAlso Me.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Remembers the current record's key as an integer so RestoreCurrentRow can find it after a
    ''' refetch; a non-numeric key becomes 0. A missing column, or a cursor not on a record, clears
    ''' the saved state.
    ''' </summary>
    Sub SaveCurrentRow(Optional ByVal col As String = "id")
        If Me.RootTable.Columns.Contains(col) AndAlso Me.GetRow IsNot Nothing AndAlso Me.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
            Me.m_currentrowcolumn = col
            Me.m_currentrowvalue = Conv.ToInteger(Me.GetRow.Cells(col).Value, 0)
        Else
            Me.m_currentrowcolumn = ""
            Me.m_currentrowvalue = 0
        End If
    End Sub

    ''' <summary>
    ''' Searches for the saved key with Equal, passing -1 and 1 through to Find unchanged.
    ''' </summary>
    Sub RestoreCurrentRow()
        If Me.m_currentrowcolumn <> "" Then
            Me.Find(Me.RootTable.Columns(Me.m_currentrowcolumn), Janus.Windows.GridEX.ConditionOperator.Equal, Me.m_currentrowvalue, -1, 1)
        End If
    End Sub

    ''' <summary>
    ''' Empties the filter cell under the cursor and rebuilds the filter right away, so clearing one
    ''' column keeps the other filter cells active.
    ''' </summary>
    Private Sub FolderGridEX_ClearFilterButtonClick(ByVal sender As Object, ByVal e As ColumnActionEventArgs) Handles Me.ClearFilterButtonClick
        Me.GetRow.Cells(Me.Col).Value = ""
        Me.OnApplyingFilter(Nothing)
    End Sub

    Private Sub CERPGridEX_FieldChooserClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FieldChooserClosed
        RaiseEvent FieldChooserDialogClosed()
    End Sub

    ''' <summary>
    ''' ScrollList is raised after the base scroll so its handler reads the new FirstRow.
    ''' </summary>
    Protected Overrides Sub OnScroll(ByVal e As System.EventArgs)
        MyBase.OnScroll(e)
        RaiseEvent ScrollList()
    End Sub

    ''' <summary>
    ''' The record rows are copied to a list first, so deleting does not iterate SelectedItems while
    ''' it changes. Each row raises RowDeleting, where a handler can cancel only that row.
    ''' RowsDeleted is raised once afterwards, even if every row was cancelled. With no selected
    ''' records, no prompt and no events occur.
    ''' </summary>
    Protected Overridable Sub DeleteSelectedItems(Optional ByVal iswarn As Boolean = True, Optional ByVal msg As String = "Möchten Sie die ausgewählten Elemente wirklich entfernen?")
        Dim item As GridEXSelectedItem
        Dim rows As New List(Of GridEXRow)
        For Each item In Me.SelectedItems
            If item.RowType = Janus.Windows.GridEX.RowType.Record Then rows.Add(item.GetRow)
        Next
        Dim isdelete As Boolean
        If rows.Count > 0 Then
            isdelete = False
            If Not iswarn Then
                isdelete = True
            Else
                ' The prompt defaults to the second button, so pressing Enter does not confirm the
                ' deletion.
                If Quavitix.CERP.LibSystem.MessageBox.Show(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Elemente entfernen", Nothing) = System.Windows.Forms.DialogResult.Yes Then isdelete = True
            End If
            If isdelete Then
                Dim delrow As GridEXRow
                Dim isCancel As Boolean
                For Each delrow In rows
                    isCancel = False
                    RaiseEvent RowDeleting(Me, delrow, isCancel)
                    If Not isCancel Then delrow.Delete()
                Next
                RaiseEvent RowsDeleted(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same result as GetSelectedRows(False), but items whose row is Nothing are also skipped.
    ''' </summary>
    Public Overridable Function GetSelectedRecords() As List(Of GridEXRow)
        Dim result As New List(Of GridEXRow)
        For Each item As GridEXSelectedItem In Me.SelectedItems
            If item.GetRow IsNot Nothing AndAlso item.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then result.Add(item.GetRow)
        Next
        Return result
    End Function

    ''' <summary>
    ''' Works like DeleteSelectedItems for the current record alone; RowsDeleted still follows a
    ''' cancelled RowDeleting.
    ''' </summary>
    Protected Sub DeleteCurrentItem(Optional ByVal iswarn As Boolean = True, Optional ByVal msg As String = "Möchten Sie das ausgewählte Element wirklich entfernen?")
        If Me.GetRow IsNot Nothing AndAlso Me.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
            Dim isdelete As Boolean = False
            If Not iswarn Then
                isdelete = True
            Else
                If Quavitix.CERP.LibSystem.MessageBox.Show(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Elemente entfernen", Nothing) = System.Windows.Forms.DialogResult.Yes Then isdelete = True
            End If
            If isdelete Then
                Dim isCancel As Boolean = False
                RaiseEvent RowDeleting(Me, Me.GetRow, isCancel)
                If Not isCancel Then Me.GetRow.Delete()
                RaiseEvent RowsDeleted(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Dispatches on DeleteMode; CannotDelete does nothing. In selection mode the fixed plural
    ''' prompt is passed, and msg is used only for the current-row prompt.
    ''' </summary>
    Public Sub DeleteItems(Optional ByVal iswarn As Boolean = True, Optional ByVal msg As String = "Möchten Sie das ausgewählte Element wirklich entfernen?")
        If m_DeleteMode <> RowDeleteModes.CannotDelete Then
            If m_DeleteMode = RowDeleteModes.CanDeleteCurrentRow Then DeleteCurrentItem(iswarn, msg)
            If m_DeleteMode = RowDeleteModes.CanDeleteSelection Then DeleteSelectedItems(iswarn, "Möchten Sie die ausgewählten Elemente wirklich entfernen?")
        End If
    End Sub

    ''' <summary>
    ''' After the base handler, column widths and then sort keys are stored, because a resize or
    ''' click on a header ends with a mouse-up. On a right click, the internal menu is prepared and
    ''' shown if it exists; otherwise ShowContextMenu is raised. Errors in both parts are swallowed,
    ''' so a missing menu command simply suppresses the menu.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseUp(e)
        Dim parentname, regpath As String
        Try
            If SaveColumnSettings Then
                parentname = GetControlParentNameString()
                If parentname.Length > 0 Then
                    ' For a parent string "mainform/panel1/grid1/" this gives
                    ' "GridEx\mainform/panel1/grid1/\", and each column appends "\" plus its key.
                    regpath = "GridEx\" & parentname & "\"
                    CERPRegistry.SetValue(regpath, "Settings", 1, Microsoft.Win32.RegistryValueKind.DWord, CERPRegistry.Hives.CurrentUser)
                    For Each gridcol As GridEXColumn In Me.RootTable.Columns
                        If gridcol.Visible Then CERPRegistry.SetValue(regpath & "\" & gridcol.Key, "ColumnWidth", gridcol.Width, Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
                    Next
                End If
                ' Called directly so sort order is stored together with widths; that handler also
                ' checks for a user base key.
                CERPGridEXBase_SortKeysChanged(Me, New EventArgs)
            End If
        Catch ex As Exception
        End Try
        Dim isCancel As Boolean
        Dim visiblecount As Integer
        Try
            If e.Button = System.Windows.Forms.MouseButtons.Right Then
                If m_Ctx IsNot Nothing Then
                    isCancel = False
                    ' The delete entry follows CanDelete, which already takes DeleteMode, the
                    ' current row and the lock column into account.
                    If CanDelete Then
                        m_Ctx.Commands("objectactionsdelete").Visible = Janus.Windows.UI.InheritableBoolean.True
                    Else
                        m_Ctx.Commands("objectactionsdelete").Visible = Janus.Windows.UI.InheritableBoolean.False
                    End If
                    If CanPrint Then
                        m_Ctx.Commands("printlist").Visible = Janus.Windows.UI.InheritableBoolean.True
                        m_Ctx.Commands("printlistselected").Visible = Janus.Windows.UI.InheritableBoolean.True
                    Else
                        m_Ctx.Commands("printlist").Visible = Janus.Windows.UI.InheritableBoolean.False
                        m_Ctx.Commands("printlistselected").Visible = Janus.Windows.UI.InheritableBoolean.False
                    End If
                    ' Commands for records only are shown when HitTest returns GridArea 9 and
                    ' hidden elsewhere.
                    If Me.HitTest = CType(9, Janus.Windows.GridEX.GridArea) Then
                        For Each cmd As UICommand In m_Ctx.Commands
                            If m_ctxonly4record.Contains(cmd.Key) Then cmd.Visible = Janus.Windows.UI.InheritableBoolean.True
                        Next
                    Else
                        For Each cmd As UICommand In m_Ctx.Commands
                            If m_ctxonly4record.Contains(cmd.Key) Then cmd.Visible = Janus.Windows.UI.InheritableBoolean.False
                        Next
                    End If
                    ' Handlers may change command visibility or set isCancel; visibility is
                    ' counted afterwards so their changes are included.
                    RaiseEvent ShowInternalContextMenu(Me, m_Ctx, isCancel)
                    visiblecount = 0
                    For Each cmd As UICommand In m_Ctx.Commands
                        If Not (cmd.Visible = Janus.Windows.UI.InheritableBoolean.False) Then visiblecount += 1
                    Next
                    ' A menu with every command hidden is never shown.
                    If visiblecount = 0 Then isCancel = True
                    If Not isCancel Then m_Ctx.Show()
                Else
                    ' Without an internal menu, isRow tells handlers whether the click was in
                    ' GridArea 9 over an actual row.
                    Dim isRow As Boolean = False
                    If Me.HitTest = CType(9, Janus.Windows.GridEX.GridArea) AndAlso Me.GetRow(Me.RowPositionFromPoint) IsNot Nothing Then isRow = True
                    RaiseEvent ShowContextMenu(Me, isRow)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Replaces DBNull with nullvalue, which defaults to an empty string; Nothing and other values
    ''' are returned unchanged. GetSelectedRows and CanDelete pass 0 so that an empty lock cell
    ''' reads as unlocked.
    ''' </summary>
    Public Function GetCell(ByVal row As GridEXRow, ByVal col As String, Optional ByVal nullvalue As Object = "") As Object
        Dim value As Object = row.Cells(col).Value
        If IsDBNull(value) Then value = nullvalue
        Return value
    End Function

    ''' <summary>
    ''' Same as the string overload, but selects the cell by its index.
    ''' </summary>
    Public Function GetCell(ByVal row As GridEXRow, ByVal col As Integer, Optional ByVal nullvalue As Object = "") As Object
        Dim value As Object = row.Cells(col).Value
        If IsDBNull(value) Then value = nullvalue
        Return value
    End Function

    ''' <summary>
    ''' For the current row; when the cursor is not on a record it returns Nothing, not nullvalue.
    ''' </summary>
    Public Function GetCell(ByVal col As String, Optional ByVal nullvalue As Object = "") As Object
        If Me.GetRow IsNot Nothing AndAlso Me.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
            Return GetCell(Me.GetRow, col, nullvalue)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Runs only when a lock column is set. Unlocked rows lose the lock image and their per-cell
    ''' styles and get back any recorded edit types. Locked rows get the lock image, gray text and
    ''' NoEdit cells. If no locked row has been formatted yet, unlocked rows keep their edit types
    ''' untouched.
    ''' </summary>
    Protected Overrides Sub OnFormattingRow(ByVal e As RowLoadEventArgs)
        MyBase.OnFormattingRow(e)
        Dim cell As GridEXCell
        Dim isfirst As Boolean
        If e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then
            If m_column_lockstate.Trim.Length > 0 Then
                ' The lock cell goes through GetCell with 0, so DBNull counts as unlocked; a value
                ' of 1 takes the locked branch.
                If CInt(GetCell(e.Row, m_column_lockstate, 0)) = 0 Then
                    If m_column_lockindicator.Trim.Length > 0 Then e.Row.Cells(m_column_lockindicator).Image = Nothing
                    For Each cell In e.Row.Cells
                        cell.FormatStyle = Nothing
                        If m_edittypes.ContainsKey(cell.Column.Key) Then cell.EditType = m_edittypes(cell.Column.Key)
                    Next
                Else
                    If m_column_lockindicator.Trim.Length > 0 Then e.Row.Cells(m_column_lockindicator).Image = My.Resources.png_16_lock
                    isfirst = False
                    ' Edit types are recorded only while the list is empty, before they are
                    ' overwritten below; later locked rows do not record them again.
                    If m_edittypes.Count = 0 Then isfirst = True
                    For Each lockedcell As GridEXCell In e.Row.Cells
                        If isfirst Then m_edittypes.Add(lockedcell.Column.Key, lockedcell.EditType)
                        lockedcell.FormatStyle = Me.FormatStyles("textgray")
                        lockedcell.EditType = Janus.Windows.GridEX.EditType.NoEdit
                    Next
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a lowercased path from the control's name and each parent's name, ending with the
    ''' form that FindForm returns for the top control. For a grid grid1 in panel1 on a form
    ''' MainForm, this gives "mainform/panel1/grid1/". An error or no form returns empty, which the
    ''' callers treat as "do not store".
    ''' </summary>
    Private Function GetControlParentNameString() As String
        Try
            Dim ctrl As Control = Me
            Dim names As New List(Of String)
            Do While ctrl.Parent IsNot Nothing
                names.Add(ctrl.Name)
                ctrl = ctrl.Parent
            Loop
            If ctrl.FindForm Is Nothing Then Return ""
            names.Add(ctrl.FindForm.Name.ToString)
            names.Reverse()
            Dim result As String = ""
            For Each part As String In names
                result = result & part & "/"
            Next
            ' Every pass keeps the first 70 characters, adds "..." and drops characters 70 to 129,
            ' shortening by 57; a 250-character path becomes 193 characters.
            Do While result.Length > 200
                result = result.Substring(0, 70) & "..." & result.Substring(130)
            Loop
            Return result.ToLower
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' After the base handler, runs the first command in this grid's menu whose DefaultItem is
    ''' True, then stops. Without a manager or a default command, a double click only raises the
    ''' base event.
    ''' </summary>
    Protected Overrides Sub OnRowDoubleClick(ByVal e As RowActionEventArgs)
        MyBase.OnRowDoubleClick(e)
        Dim ctxkey As String
        If m_CommandManager IsNot Nothing Then
            ctxkey = Me.Name.ToLower & "_ctx"
            For Each ctx As UIContextMenu In m_CommandManager.ContextMenus
                If ctx.Key.ToLower = ctxkey Then
                    For Each cmd As UICommand In ctx.Commands
                        If cmd.DefaultItem = Janus.Windows.UI.InheritableBoolean.True Then
                            cmd.InvokeOnClick()
                            Return
                        End If
                    Next
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Records the current record's index value and scroll position only when SelectPreviousEnabled
    ''' is True and suppression is off.
    ''' </summary>
    Protected Overrides Sub OnSelectionChanged(ByVal e As System.EventArgs)
        MyBase.OnSelectionChanged(e)
        If m_SuppressCellChangeEvents Then Return
        If Not m_selectprevious Then Return
        If Me.GetRow IsNot Nothing AndAlso Me.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
            m_CurrentItem = Me.GetRow.Cells(m_IndexCol).Value
            m_CurrentFirstRow = Me.FirstRow
        End If
    End Sub

    ''' <summary>
    ''' Restores the scroll position first and then moves the cursor to the remembered key. It
    ''' always ends suppression, so a caller can set SuppressCellChangeEvents, reload the data and
    ''' then call this.
    ''' </summary>
    Public Sub SelectPrevious()
        If m_selectprevious AndAlso m_CurrentItem IsNot Nothing Then
            Me.FirstRow = m_CurrentFirstRow
            Me.Find(Me.RootTable.Columns(m_IndexCol), Janus.Windows.GridEX.ConditionOperator.Equal, m_CurrentItem, -1, 1)
        End If
        m_SuppressCellChangeEvents = False
    End Sub

    ''' <summary>
    ''' Tracks scrolling so SelectPrevious can return to where the user last scrolled, not just
    ''' where the last selection happened.
    ''' </summary>
    Private Sub CERPGridEX_ScrollList() Handles Me.ScrollList
        If Not m_SuppressCellChangeEvents Then m_CurrentFirstRow = Me.FirstRow
    End Sub

    ''' <summary>
    ''' When a column is moved, ColumnPosition and ColumnWidth are written for the columns, followed
    ''' by the sort keys. This needs both SaveColumnSettings and a non-empty user base key;
    ''' otherwise nothing is stored.
    ''' </summary>
    Private Sub CerpGridExColumnPositionChanged(ByVal sender As Object, ByVal e As ColumnActionEventArgs) Handles Me.ColumnMoved
        Dim parentname, regpath As String
        Try
            If SaveColumnSettings AndAlso Conv.ToString(CERPRegistry.BaseKey_User, "").Trim.Length > 0 Then
                parentname = GetControlParentNameString()
                If parentname.Length > 0 Then
                    regpath = "GridEx\" & parentname & "\"
                    CERPRegistry.SetValue(regpath, "Settings", 1, Microsoft.Win32.RegistryValueKind.DWord, CERPRegistry.Hives.CurrentUser)
                    For Each gridcol As GridEXColumn In Me.RootTable.Columns
                        If e.Column.Visible Then
                            CERPRegistry.SetValue(regpath & "\" & gridcol.Key, "ColumnPosition", gridcol.Position, Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
                            CERPRegistry.SetValue(regpath & "\" & gridcol.Key, "ColumnWidth", gridcol.Width, Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
                        End If
                    Next
                End If
                CERPGridEXBase_SortKeysChanged(Me, New EventArgs)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes each column's sort order as an integer, or 0 for an unsorted column, together with
    ''' its width. Settings is set to 1 so LoadStoredColumnLayout knows a layout exists and clears
    ''' the designer's sort keys before adding the stored ones.
    ''' </summary>
    Private Sub CERPGridEXBase_SortKeysChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SortKeysChanged
        Dim parentname, regpath As String
        Try
            If SaveColumnSettings AndAlso Conv.ToString(CERPRegistry.BaseKey_User, "").Trim.Length > 0 Then
                parentname = GetControlParentNameString()
                If parentname.Length > 0 Then
                    regpath = "GridEx\" & parentname & "\"
                    CERPRegistry.SetValue(regpath, "Settings", 1, Microsoft.Win32.RegistryValueKind.DWord, CERPRegistry.Hives.CurrentUser)
                    For Each gridcol As GridEXColumn In Me.RootTable.Columns
                        If gridcol.SortKey IsNot Nothing Then
                            CERPRegistry.SetValue(regpath & "\" & gridcol.Key, "ColumnSortkey", Conv.ToInteger(gridcol.SortKey.SortOrder, 0), Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
                            CERPRegistry.SetValue(regpath & "\" & gridcol.Key, "ColumnWidth", gridcol.Width, Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
                        Else
                            CERPRegistry.SetValue(regpath & "\" & gridcol.Key, "ColumnSortkey", 0, Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
                            CERPRegistry.SetValue(regpath & "\" & gridcol.Key, "ColumnWidth", gridcol.Width, Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.CurrentUser)
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CerpGridExColumnWidthChanged(ByVal sender As Object, ByVal e As SizingColumnEventArgs) Handles Me.SizingColumn
    End Sub

    ''' <summary>
    ''' The stored layout is applied before painting. An exception from either step is shown as a
    ''' soft error message rather than passed on from the paint handler.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Try
            LoadStoredColumnLayout()
            MyBase.OnPaint(e)
        Catch ex As Exception
            CERPException.ShowSoftException("Zeichnen der Tabelle fehlgeschlagen", "Beim Zeichnen der Tabelle ist ein Fehler aufgetreten", ex)
        Finally
        End Try
    End Sub

    Protected Overrides Sub OnVisibleChanged(ByVal e As System.EventArgs)
        MyBase.OnVisibleChanged(e)
    End Sub

    ''' <summary>
    ''' Skipped when storing is off, a layout was already applied, no user base key exists, the name
    ''' contains "FolderList", or the control is in design mode. A stored position counts only
    ''' between 1 and Count-1, so the default -1 is ignored. A sort key of 0 adds nothing. A width
    ''' counts only if positive and the column can be resized.
    ''' </summary>
    Private Sub LoadStoredColumnLayout()
        Dim parentname, regpath As String
        If SaveColumnSettings AndAlso Not m_TEMPINIT AndAlso Conv.ToString(CERPRegistry.BaseKey_User, "").Trim.Length > 0 Then
            If Not Me.Name.ToString.Contains("FolderList") And Not Me.DesignMode And Not (LicenseManager.UsageMode = LicenseUsageMode.Designtime) Then
                parentname = GetControlParentNameString()
                If parentname.Length > 0 Then
                    regpath = "GridEx\" & parentname & "\"
                    ' A stored layout replaces the sort keys completely, so a column saved as
                    ' unsorted stays unsorted.
                    If CERPRegistry.GetBoolValue(regpath, "Settings", False, CERPRegistry.Hives.CurrentUser) Then Me.RootTable.SortKeys.Clear()
                    For Each gridcol As GridEXColumn In Me.RootTable.Columns
                        Me.SuspendLayout()
                        Dim colpath As String = regpath & "\" & gridcol.Key
                        Dim colposition As Integer = CInt(CERPRegistry.GetValue(colpath, "ColumnPosition", -1, CERPRegistry.Hives.CurrentUser))
                        Dim colwidth As Integer = CInt(CERPRegistry.GetValue(colpath, "ColumnWidth", -1, CERPRegistry.Hives.CurrentUser))
                        Dim colsortkey As Integer = CInt(CERPRegistry.GetValue(colpath, "ColumnSortkey", 0, CERPRegistry.Hives.CurrentUser))
                        If colposition > 0 And colposition < Me.RootTable.Columns.Count Then gridcol.Position = colposition
                        If colsortkey <> 0 Then Me.RootTable.SortKeys.Add(gridcol, CType(colsortkey, Janus.Windows.GridEX.SortOrder))
                        If colwidth > 0 And gridcol.AllowSize Then gridcol.Width = colwidth
                        Me.ResumeLayout()
                        ' Set inside the loop, so a grid with no columns, or an empty parent path,
                        ' is retried on the next paint.
                        m_TEMPINIT = True
                    Next
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the current row's key and the scroll position, refetches, finds the key again and
    ''' restores FirstRow last, so the view does not jump to the found row. Without a current row,
    ''' only the scroll position is restored.
    ''' </summary>
    Public Sub Reload(ByVal key As String)
        Dim currow As GridEXRow = Me.GetRow
        Dim keyvalue As Object = Nothing
        If currow IsNot Nothing Then keyvalue = currow.Cells(key).Value
        Dim topRow As Integer = Me.FirstRow
        Me.Refetch()
        If currow IsNot Nothing Then Me.Find(Me.RootTable.Columns(key), Janus.Windows.GridEX.ConditionOperator.Equal, keyvalue, -1, 1)
        Me.FirstRow = topRow
    End Sub

    Public Sub SuspendFormattingRow()
        m_formattingrowsuspended = True
    End Sub

    ''' <summary>
    ''' By default Refresh repaints so rows are formatted again after the suspension.
    ''' </summary>
    Public Sub ResumeFormattingRow(Optional ByVal ForceRefresh As Boolean = True)
        m_formattingrowsuspended = False
        If ForceRefresh Then Me.Refresh()
    End Sub

    ''' <summary>
    ''' Ctrl+Alt+F2 copies the control's name to the clipboard and shows it in a message; the key is
    ''' still passed to the base class afterwards.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = (Keys.F2 Or Keys.Control Or Keys.Alt) Then
            If Not Me.Name.Equals("") Then
                My.Computer.Clipboard.SetText(Me.Name.Trim)
                Quavitix.CERP.LibSystem.MessageBox.Show("Name:" & Me.Name & vbCrLf & vbCrLf & "Informationen wurden in die Zwischenablage kopiert.", MsgBoxStyle.Information, "", Nothing)
            End If
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ''' <summary>
    ''' Only for unbound grids. Each DataTable row becomes a new grid row, and the columns array
    ''' maps positions to cell indexes. With {"name", "", "city"}, cell 0 gets name, cell 1 gets
    ''' DBNull and cell 2 gets city.
    ''' </summary>
    Public Sub Fill(ByVal dt As DataTable, ByVal columns As String())
        If Not (Me.BoundMode = Janus.Windows.GridEX.BoundMode.Unbound) Then Throw New InvalidOperationException("Diese Funktion kann nur mit Grid-Steuerelementen im Modus 'Unbound' durchgeführt werden")
        For Each dr As DataRow In dt.Select
            Dim idx As Integer = 0
            Dim newrow As GridEXRow = Me.AddItem
            newrow.BeginEdit()
            For Each colname As String In columns
                If colname <> "" Then
                    newrow.Cells(idx).Value = dr(colname)
                Else
                    newrow.Cells(idx).Value = DBNull.Value
                End If
                idx += 1
            Next
            newrow.EndEdit()
        Next
    End Sub

    ''' <summary>
    ''' Applies every flag set in mode to each root column; flags that are not set leave the current
    ''' setting unchanged.
    ''' </summary>
    Public Sub LockColumns(Optional ByVal mode As LockColumnsMode = LockColumnsMode.All)
        For Each gridcol As GridEXColumn In Me.RootTable.Columns
            If (mode And LockColumnsMode.NoDrag) <> 0 Then gridcol.AllowDrag = False
            If (mode And LockColumnsMode.NoSize) <> 0 Then gridcol.AllowSize = False
            If (mode And LockColumnsMode.NoSort) <> 0 Then gridcol.AllowSort = False
            If (mode And LockColumnsMode.NoRemove) <> 0 Then gridcol.AllowRemove = Janus.Windows.GridEX.InheritableBoolean.False
        Next
    End Sub
#End Region
#Region "Events"

#Region "Owned Events"
    Event FieldChooserDialogClosed()
    Event ScrollList()

    ''' <summary>
    ''' Raised before the internal menu is shown; handlers can set isCancel to True to suppress it.
    ''' </summary>
    Event ShowInternalContextMenu(ByVal sender As CERPGridEXBase, ByVal ctx As Janus.Windows.UI.CommandBars.UIContextMenu, ByRef isCancel As Boolean)
    Event ShowContextMenu(ByVal sender As Object, ByVal isRow As Boolean)
    ''' <summary>
    ''' Tritt auf, bevor eine Zeile gelöscht wird.
    ''' </summary>
    ''' <param name="sender">Referenz auf das GridEx</param>
    ''' <param name="isCancel">Über diesen Parameter kann das Löschen verhindert werden. Ist auf 'false' voreingestellt.</param>
    Event RowDeleting(ByVal sender As CERPGridEXBase, ByVal row As GridEXRow, ByRef isCancel As Boolean)
    ''' <summary>
    ''' Tritt auf, wenn alle zu löschenden Zeilen gelöscht wurden.
    ''' </summary>
    ''' <param name="sender">Referenz auf das GridEx.</param>
    Event RowsDeleted(ByVal sender As CERPGridEXBase)
    ''' <summary>
    ''' Raised after every rebuild of the filter, including when the filter is cleared.
    ''' </summary>
    Event FilterChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Raised when F5 is pressed; the grid itself does not reload anything.
    ''' </summary>
    Event ContentUpdate(ByVal sender As Object, ByVal e As EventArgs)
#End Region
#Region "New Properties"
    ''' <summary>
    ''' When True, Enter in the filter row moves the cursor to the first matching row.
    ''' </summary>
    Public Property FilterEnterSelectsResult As Boolean = True

#End Region

#End Region
#Region "Functions"
    Public Property RaiseRowEnterPressed As Boolean = True

    ''' <summary>
    ''' Takes precedence over RaiseRowEnterPressed in the KeyDown handler; when both are True, Enter
    ''' acts as a double click.
    ''' </summary>
    Public Property RaiseRowDoubleClickOnEnter As Boolean = True

    Public Property FirstCursorAsFilter() As Boolean
        Get
            Return m_firstCursorAsFilter
        End Get
        Set(ByVal value As Boolean)
            m_firstCursorAsFilter = value
        End Set
    End Property

    ''' <summary>
    ''' Shows or hides the two export commands on a right click.
    ''' </summary>
    Public Property CanPrint() As Boolean
        Get
            Return m_canPrint
        End Get
        Set(ByVal value As Boolean)
            m_canPrint = value
        End Set
    End Property

    Public Property SuppressCellChangeEvents() As Boolean
        Get
            Return m_SuppressCellChangeEvents
        End Get
        Set(ByVal value As Boolean)
            m_SuppressCellChangeEvents = value
        End Set
    End Property

    ''' <summary>
    ''' Turns on the tracking in OnSelectionChanged that SelectPrevious relies on.
    ''' </summary>
    Public Property SelectPreviousEnabled() As Boolean
        Get
            Return m_selectprevious
        End Get
        Set(ByVal value As Boolean)
            m_selectprevious = value
        End Set
    End Property

    ''' <summary>
    ''' Column whose value identifies a record for OnSelectionChanged and SelectPrevious; it
    ''' defaults to "id".
    ''' </summary>
    Public Property IndexColumnKey() As String
        Get
            Return m_IndexCol
        End Get
        Set(ByVal value As String)
            m_IndexCol = value
        End Set
    End Property

    ''' <summary>
    ''' Column key used for row locking by OnFormattingRow, GetSelectedRows and CanDelete.
    ''' </summary>
    Public Property ColumnLockState() As String
        Get
            Return m_column_lockstate
        End Get
        Set(ByVal value As String)
            m_column_lockstate = value
        End Set
    End Property

    Public Property ColumnLockIndicator() As String
        Get
            Return m_column_lockindicator
        End Get
        Set(ByVal value As String)
            m_column_lockindicator = value
        End Set
    End Property

    Public ReadOnly Property FormattingRowSuspended() As Boolean
        Get
            Return m_formattingrowsuspended
        End Get
    End Property

    ''' <summary>
    ''' Controls both storing and loading of the registry column layout; the value is checked on
    ''' every mouse-up, column move, sort change and paint.
    ''' </summary>
    Public Overridable Property SaveColumnSettings As Boolean = True

    ''' <summary>
    ''' In current-row mode, True only for a record whose lock cell is 0 or DBNull, or when no lock
    ''' column is set. In selection mode, True when at least one selected record is unlocked. Any
    ''' other value gives False.
    ''' </summary>
    Public ReadOnly Property CanDelete() As Boolean
        Get
            Select Case m_DeleteMode
                Case RowDeleteModes.CannotDelete
                    Return False
                Case RowDeleteModes.CanDeleteCurrentRow
                    If Me.GetRow IsNot Nothing AndAlso Me.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
                        If m_column_lockstate = "" Then Return True
                        If CInt(GetCell(m_column_lockstate, 0)) = 0 Then Return True
                        Return False
                    End If
                    Return False
                Case RowDeleteModes.CanDeleteSelection
                    If GetSelectedRows(True).Count > 0 Then Return True
                    Return False
                Case Else
                    Return False
            End Select
        End Get
    End Property

    Public Property DeleteMode() As RowDeleteModes
        Get
            Return m_DeleteMode
        End Get
        Set(ByVal value As RowDeleteModes)
            m_DeleteMode = value
        End Set
    End Property

#End Region
End Class
End Namespace
