' Shows a DataView read-only for picking a row: columns not listed are hidden, the grid jumps to a
' preset value, and a timer enables OK only while the current row is a record.
Imports Quavitix.CERP.LibControls
Imports Quavitix.CERP.LibSystem

Public Class WinSelectDataRow
    Inherits CERPWindowOffice2016ExDialogWhite_OKCancel

    Public Property DataView As DataView
    Public Property SelectedColumn As String
    Public Property SelectedValue As Object
    Public Property VisibleColumns As New List(Of String)

    Protected Overrides Sub OnLoadInternal()
        MyBase.OnLoadInternal()

        gridData.SetDataBinding(DataView, "")
        gridData.RetrieveStructure()
        gridData.RootTable.RowHeight = 21

        ' A separate BindingContext keeps the grid's current row apart from other controls bound
        ' to this DataView.
        gridData.BindingContext = New BindingContext()

        gridData.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.False

        ' Alle Spalten, die nicht sichtbar sein sollen, ausblenden
        For Each Col As Janus.Windows.GridEX.GridEXColumn In gridData.RootTable.Columns
            ' DataMember is lowercased before the lookup, so VisibleColumns entries must be
            ' lowercase to stay visible.
            If Not VisibleColumns.Contains(Col.DataMember.ToLower) Then
                Col.Visible = False
            End If
        Next


        If SelectedColumn.Length > 0 Then
            If gridData.RootTable.Columns.Contains(SelectedColumn) Then
                gridData.Find(gridData.RootTable.Columns(SelectedColumn), Janus.Windows.GridEX.ConditionOperator.Equal, SelectedValue, -1, 1)
            End If
        End If

    End Sub

    Private Sub m_updatetimer_Tick(sender As Object, e As EventArgs) Handles m_updatetimer.Tick

        ' OK stays disabled on rows that are not records.
        If gridData.IsRecord = True Then
            cmdOK.Enabled = True
        Else
            cmdOK.Enabled = False
        End If

    End Sub
End Class
