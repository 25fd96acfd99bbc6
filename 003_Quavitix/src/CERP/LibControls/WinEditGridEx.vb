' A modal OK/Cancel dialog that shows one table of a CERPSqlDataObject dataset in an editable
' grid, with columns built from a ColumnPair list plus an optional delete-button column. Callers
' set Data, ColumnPairList and the table choice before the form loads, because OnLoad reads them
' to build the columns and bind. The context menu and the delete column both route deletion
' through OnExecuteCommand. Added rows and an OK close call Data.Update. On OK, the current row's
' text in the first column pair is kept in CurrentValue.
Imports Janus.Windows.GridEX
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem
Imports Janus.Windows.UI.CommandBars
Imports System.ComponentModel
Imports Quavitix.CERP.LibSystem.DataClasses
Namespace CERP.LibControls
Public Class WinEditGridEx
    Inherits CERPDialogWhiteOKCancel

    Private m_data As CERPSqlDataObject
    Private m_columnPairList As List(Of ColumnPair)
    Private m_iswithdeletecolumn As Boolean = False
    Private m_currentValue As String

    ''' <summary>
    ''' A value of -1 means no index was chosen; OnLoad then binds by CurrentTableName, or falls
    ''' back to the first table.
    ''' </summary>
    Private m_currentTableIndex As Integer = -1
    Private m_currentTableName As String = ""
    Private m_allowAddNew As Boolean = False

    Public Property Data() As CERPSqlDataObject
        Get
            Return m_data
        End Get
        Set(ByVal Value As CERPSqlDataObject)
            m_data = Value
        End Set
    End Property

    Public Property ColumnPairList() As List(Of ColumnPair)
        Get
            Return m_columnPairList
        End Get
        Set(ByVal Value As List(Of ColumnPair))
            m_columnPairList = Value
        End Set
    End Property

    'Zusätzlich Löschen-Spalte anzeigen
    Public Property IsWithDeleteColumn() As Boolean
        Get
            Return m_iswithdeletecolumn
        End Get
        Set(ByVal Value As Boolean)
            m_iswithdeletecolumn = Value
        End Set
    End Property

    Public ReadOnly Property CurrentValue() As String
        Get
            Return m_currentValue
        End Get
    End Property

    Public Property CurrentTableIndex() As Integer
        Get
            Return m_currentTableIndex
        End Get
        Set(ByVal Value As Integer)
            m_currentTableIndex = Value
        End Set
    End Property

    Public Property CurrentTableName() As String
        Get
            Return m_currentTableName
        End Get
        Set(ByVal Value As String)
            m_currentTableName = Value
        End Set
    End Property

    Public Property AllowAddNew() As Boolean
        Get
            Return m_allowAddNew
        End Get
        Set(ByVal Value As Boolean)
            m_allowAddNew = Value
        End Set
    End Property

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        If DesignMode Then
            Return
        End If
        Call CERPAppearance.SetAppearance4Object(Me.CommandManager)

        With Me.grid
            If m_allowAddNew Then
                .AllowAddNew = InheritableBoolean.True
                .NewRowPosition = NewRowPosition.BottomRow
            End If

            ' Three hidden columns are added before the configured ones, so the bound table can
            ' carry these fields without showing them.
            .AddHiddenColumn("id")
            .AddHiddenColumn("identifier")
            .AddHiddenColumn("objecttype")

            .FilterMode = FilterMode.None

            Dim gridCol As GridEXColumn
            ' The list must be set by now; the parameterless constructor and the optional
            ' constructor argument both leave it as Nothing.
            For Each colPair As ColumnPair In m_columnPairList
                ' Every configured column is a 100-wide editable text box; IsVisible decides
                ' whether it shows, and DefaultValue pre-fills new rows.
                gridCol = .AddColumn(colPair.ColumnKey, colPair.ColumnDisplayName, 100, "", colPair.IsVisible, True, False, InheritableBoolean.True, ColumnType.Text, CERPGridEXBase.colformattypes.isdefault, EditType.TextBox, FilterEditType.TextBox, True, InheritableBoolean.True, True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.FilterModeContains)
                gridCol.DefaultValue = colPair.DefaultValue
            Next

            If Me.IsWithDeleteColumn Then
                ' The key "delete" is what grid_Click matches to trigger deletion.
                gridCol = .AddColumn("delete", "", 20, "", True, True, False, InheritableBoolean.True, ColumnType.Text, CERPGridEXBase.colformattypes.isdefault, EditType.NoEdit, FilterEditType.TextBox, False, InheritableBoolean.True, True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.FilterModeContains)
                gridCol.ColumnType = ColumnType.Button
                gridCol.Image = My.Resources.png_16_delete
                gridCol.BoundMode = ColumnBoundMode.Bound
            End If

            ' The index wins over the name. For example, with index -1, name "" and three tables,
            ' Tables(0) is bound. If the dataset has no tables, nothing is bound.
            If m_currentTableIndex < 0 And m_currentTableName = "" Then
                If m_data.Dataset.Tables.Count > 0 Then
                    m_currentTableIndex = 0
                End If
            End If
            If m_currentTableIndex >= 0 Then
                .SetDataBinding(m_data.Dataset, m_data.Dataset.Tables(m_currentTableIndex).TableName)
            Else
                If m_currentTableName <> "" Then
                    .SetDataBinding(m_data.Dataset, m_data.Dataset.Tables(m_currentTableName).TableName)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Keys are lowercased before matching, so "DeleteItem" also deletes. The method is
    ''' Overridable, so a derived dialog can handle further keys.
    ''' </summary>
    Protected Overridable Sub OnExecuteCommand(ByVal cmd As String)
        Select Case cmd.ToLower
            Case "deleteitem"
                If MessageBox.Show("Wollen Sie dieses Element wirklich löschen?", "Element löschen", MessageBoxButtons.YesNo, Nothing) = DialogResult.Yes Then
                    ' A single confirmation removes every selected row, not just the current one.
                    For Each row As GridEXRow In Me.grid.GetSelectedRows(False)
                        row.Delete()
                    Next
                End If
        End Select
    End Sub

    Private Sub OnCommandClick(ByVal sender As Object, ByVal e As CommandEventArgs) Handles ctxGrid.CommandClick
        ' Commands are ignored while the grid has no current row.
        If Me.grid.CurrentRow IsNot Nothing Then
            OnExecuteCommand(e.Command.Key)
        End If
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)
        ' EndEdit commits the row's pending edit first, so the value read and the following Update
        ' include what was just typed.
        If Me.grid.CurrentRow IsNot Nothing And Me.DialogResult = DialogResult.OK Then
            Me.grid.CurrentRow.EndEdit()
            ' This requires at least one column pair; the first pair's key decides which cell
            ' becomes CurrentValue.
            m_currentValue = Me.grid.CurrentRow.Cells(m_columnPairList(0).ColumnKey).Text
            m_data.Update()
        End If
    End Sub

    ''' <summary>
    ''' Each added record is written back at once rather than waiting for the OK close.
    ''' </summary>
    Protected Sub OnAddNewRow() Handles grid.RecordAdded
        m_data.Update()
    End Sub

    Private Sub grid_Click(sender As Object, e As EventArgs) Handles grid.Click
        ' Only a click that lands on a cell of the delete column starts deletion; clicks elsewhere
        ' do nothing here.
        If Me.grid.HitTest = GridArea.Cell Then
            If Me.grid.CurrentColumn.Key = "delete" Then
                Me.OnExecuteCommand("deleteitem")
            End If
        End If
    End Sub

    ''' <summary>
    ''' When columnpairList is omitted, ColumnPairList must be assigned before the dialog loads.
    ''' </summary>
    Public Sub New(ByVal data As CERPSqlDataObject, Optional ByVal columnpairList As List(Of ColumnPair) = Nothing)
        MyBase.New()
        InitializeComponent()
        m_data = data
        m_columnPairList = columnpairList
    End Sub

    ''' <summary>
    ''' Data and ColumnPairList both stay Nothing here and must be set before showing the dialog.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
End Class
End Namespace
