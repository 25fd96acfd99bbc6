' Shows a send journal as a read-only grid. On load, the grid's columns are defined and then bound
' to the first table of SendJournal's dataset. On show, the first row is selected. A small
' ellipsis button column opens a text window that displays the current row's hidden sentdatastream
' value.
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibControls
Imports Quavitix.CERP.LibDatabase.Sql
Imports Janus.Windows.GridEX

Public Class WinActivitySendJournal
    Inherits CERPWindowOffice2016ExDialogWhite_OK

    ''' <summary>
    ''' Must be assigned before the window loads, because OnLoadInternal reads its Dataset and table
    ''' 0 without any check.
    ''' </summary>
    Public Property SendJournal As CERPSqlDataObject

    Protected Overrides Sub OnLoadInternal()
        MyBase.OnLoadInternal()

        With gridProtocol
            .RootTable.RowHeight = 23
            .AddIconColumn(My.Resources.png_16_journal)
            .AddColumn("senddate", "Datum", 100, "", True, True, False, InheritableBoolean.True, ColumnType.Text, CERPGridEXBase.colformattypes.DateTime, EditType.NoEdit, FilterEditType.TextBox, True, InheritableBoolean.True, True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.Contains)
            .AddColumn("recipients", "Empfänger", 100, "", True, True, False, InheritableBoolean.True, ColumnType.Text, CERPGridEXBase.colformattypes.Text, EditType.NoEdit, FilterEditType.TextBox, True, InheritableBoolean.True, True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.Contains)
            .AddColumn("recipients_cc", "Empfänger (CC)", 100, "", True, True, False, InheritableBoolean.True, ColumnType.Text, CERPGridEXBase.colformattypes.Text, EditType.NoEdit, FilterEditType.TextBox, True, InheritableBoolean.True, True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.Contains)
            .AddColumn("recipients_bcc", "Empfänger (BCC)", 100, "", True, True, False, InheritableBoolean.True, ColumnType.Text, CERPGridEXBase.colformattypes.Text, EditType.NoEdit, FilterEditType.TextBox, True, InheritableBoolean.True, True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.Contains)
            .AddColumn("status", "Status", 100, "", True, True, False, InheritableBoolean.True, ColumnType.Text, CERPGridEXBase.colformattypes.Text, EditType.NoEdit, FilterEditType.TextBox, True, InheritableBoolean.True, True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.Contains)
            ' Kept as a hidden column so the button handler can still read the value through the
            ' row's Cells collection.
            .AddHiddenColumn("sentdatastream")
            ' This column is unbound and holds no data of its own. It exists only to show the
            ' ellipsis button whose click is handled in gridProtocol_ColumnButtonClick, with a
            ' fixed 20-pixel width.
            With .AddColumn("sentdata", "", 20, "", True, True, False, InheritableBoolean.True, ColumnType.Text, CERPGridEXBase.colformattypes.Text, EditType.NoEdit, FilterEditType.TextBox, True, InheritableBoolean.True, True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.Contains)
                .AllowSize = False
                .Width = 20
                .BoundMode = Janus.Windows.GridEX.ColumnBoundMode.Unbound
                .ButtonDisplayMode = Janus.Windows.GridEX.CellButtonDisplayMode.OnMouseOverAndSelect
                .ButtonStyle = Janus.Windows.GridEX.ButtonStyle.Ellipsis
            End With

            ' Binding comes after the columns are defined, so the column keys can line up with the
            ' table's field names.
            .SetDataBinding(SendJournal.Dataset, SendJournal.Dataset.Tables(0).TableName)
        End With
    End Sub

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)

        gridProtocol.MoveFirst()
    End Sub

    Private Sub gridProtocol_ColumnButtonClick(sender As Object, e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gridProtocol.ColumnButtonClick
        Select Case e.Column.Key
            Case "sentdata"
                ' Using disposes the text window once ShowDialog returns. Passing Me makes this
                ' journal window its owner.
                Using win As New WinCommonText()
                    ' An empty string is passed to Conv.ToStringT as the fallback for the current
                    ' row's sentdatastream cell.
                    win.txtText.Text = Conv.ToStringT(gridProtocol.GetRow.Cells("sentdatastream").Value, "")

                    win.ShowDialog(Me)
                End Using
        End Select
    End Sub
End Class
