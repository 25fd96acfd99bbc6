' Lists every token of a TokenBox in a sortable, filterable grid and passes mouse actions on the
' list back to that TokenBox. The TokenBox property must be set before the dialog loads, because
' loading reads its caption and tokens. Each row keeps the token key in a hidden column. Every
' event handler reads that key from the current row, looks the token up with GetToken and calls
' the matching Perform method on the TokenBox.
Imports Quavitix.CERP.LibSystem

Namespace CERP.LibControls
Public Class WinTokenBoxItems
    Inherits CERPWindowOffice2016ExDialogWhite_OK

    ''' <summary>
    ''' Die Tokenbox
    ''' </summary>
    Public Property TokenBox As TokenBox

    Protected Overrides Sub OnLoadInternal()
        MyBase.OnLoadInternal()

        Me.Text = TokenBox.TokenBoxItemDialogCaption
        Me.DialogCaption.Text = TokenBox.TokenBoxItemDialogCaption

        ' The columns are created before UpdateTokenGrid fills the rows, in the order icon, key,
        ' caption that the row arrays rely on.
        With gridTokens
            .RootTable.RowHeight = 23
            .AddIconColumn(Nothing)
            .AddHiddenColumn("key")
            .AddColumn("caption", "Element", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True,
                                   Janus.Windows.GridEX.ColumnType.Text,
                                   CERPGridEX.colformattypes.isdefault,
                                   Janus.Windows.GridEX.EditType.NoEdit,
                                   Janus.Windows.GridEX.FilterEditType.Combo, True, Janus.Windows.GridEX.InheritableBoolean.True,
                                   True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.FilterModeContains)

            ' Rows appear sorted by caption, not in the order of the Tokens collection.
            .RootTable.SortKeys.Add("caption")
            .BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        End With
        UpdateTokenGrid()


    End Sub

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
        gridTokens.Focus()
    End Sub

    Protected Sub UpdateTokenGrid()
        For Each tok In Me.TokenBox.Tokens.Values
            ' The icon cell gets DBNull here; its image is set for each row in
            ' gridTokens_FormattingRow.
            gridTokens.AddItem(New Object() {DBNull.Value, tok.Key, tok.Caption})
        Next
        gridTokens.MoveFirst()
    End Sub

    Private Sub gridTokens_FormattingRow(sender As Object, e As Janus.Windows.GridEX.RowLoadEventArgs) _
        Handles gridTokens.FormattingRow
        If e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then
            ' Only record rows carry a key; a key the TokenBox no longer knows leaves the icon
            ' cell empty.
            Dim key As String = Conv.ToString(e.Row.Cells("key").Value, "")
            Dim tok As TokenBoxToken = TokenBox.GetToken(key)
            If tok IsNot Nothing Then
                e.Row.Cells("icon").Image = tok.Image
            End If
        End If
    End Sub

    Private Sub gridTokens_RowDoubleClick(sender As Object, e As Janus.Windows.GridEX.RowActionEventArgs) _
        Handles gridTokens.RowDoubleClick
        Dim key As String = Conv.ToString(gridTokens.GetRow.Cells("key").Value, "")
        Dim tok As TokenBoxToken = TokenBox.GetToken(key)
        If tok IsNot Nothing Then
            ' The dialog closes before the double click is passed on, so whatever the TokenBox
            ' does in response runs after this list is gone.
            Me.Close()
            TokenBox.PerformTokenMouseDoubleClick(tok)
        End If
    End Sub

    Private Sub gridTokens_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) _
        Handles gridTokens.MouseDown
        ' A mouse button is passed on only when pressed on a cell, so clicks on headers or empty
        ' grid areas are not forwarded.
        If gridTokens.HitTest = Janus.Windows.GridEX.GridArea.Cell Then
            Dim key As String = Conv.ToString(gridTokens.GetRow.Cells("key").Value, "")
            Dim tok As TokenBoxToken = TokenBox.GetToken(key)
            TokenBox.PerformTokenMouseDown(tok, e.Button)
        End If
    End Sub

    Private Sub gridTokens_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) _
        Handles gridTokens.MouseUp
        If gridTokens.HitTest = Janus.Windows.GridEX.GridArea.Cell Then
            Dim key As String = Conv.ToString(gridTokens.GetRow.Cells("key").Value, "")
            Dim tok As TokenBoxToken = TokenBox.GetToken(key)
            TokenBox.PerformTokenMouseUp(tok, e.Button)
        End If
    End Sub

    Private Sub gridTokens_RowDrag(sender As Object, e As Janus.Windows.GridEX.RowDragEventArgs) _
        Handles gridTokens.RowDrag
        ' A drag is passed on only when the TokenBox allows dragging; the dragged token is the one
        ' in the current row.
        If TokenBox.AllowDrag Then
            Dim key As String = Conv.ToString(gridTokens.GetRow.Cells("key").Value, "")
            Dim tok As TokenBoxToken = TokenBox.GetToken(key)
            TokenBox.PerformTokenDrag(tok)
        End If
    End Sub
End Class
End Namespace
