' Sets up a bound, single-column grid of user names when the control loads, and turns maintenance
' button clicks into fixed command strings raised through ExecuteCommand. The handler of that
' event runs them. A link label reveals a tools panel.
Imports Quavitix.CERP.LibDatabase
Imports Quavitix.CERP.LibDatabase.CeDBFunctions
Imports Quavitix.CERP.LibDatabase.DBMSJobs
Imports Quavitix.CERP.LibControls
Imports Quavitix.CERP.LibDatabase.DBMSDatabaseMaintenance

Public Class FolderDatabaseContentOverview

    ''' <summary>
    ''' Subscribers receive a fixed command key and decide how to run it. This class never runs the
    ''' command itself.
    ''' </summary>
    Event ExecuteCommand(cmd As String)
    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)

        With gridUser
            .AddIconColumn(My.Resources.png_16_man_blue)
            .AddColumn("username", "Benutzername", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.False, Janus.Windows.GridEX.ColumnType.Text, CERPGridEXBase.colformattypes.None, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, True, Janus.Windows.GridEX.InheritableBoolean.False, True, True, "", Nothing, "", CERPGridEXBase.TextColumnFilterModes.Contains)
            .ColumnHeaders = Janus.Windows.GridEX.InheritableBoolean.True
            .BoundMode = Janus.Windows.GridEX.BoundMode.Bound
            .FilterMode = Janus.Windows.GridEX.FilterMode.None
            .EmptyGridInfoAlignment = ContentAlignment.TopLeft
            ' This text appears when the bound data source has no rows.
            .BuiltInTexts(Janus.Windows.GridEX.GridEXBuiltInText.EmptyGridInfo) = "Keine Benutzer angemeldet"
            .GridLines = Janus.Windows.GridEX.GridLines.Vertical
            .FocusStyle = Janus.Windows.GridEX.FocusStyle.None
            ' Empty back colors keep selected rows looking the same as unselected ones.
            .SelectedFormatStyle.BackColor = Color.Empty
            .SelectedInactiveFormatStyle.BackColor = Color.Empty
            ' This sort key must match the "username" key given to AddColumn above.
            .RootTable.SortKeys.Add("username")
        End With

    End Sub

    ''' <summary>
    ''' This handler is wired to cmdFreeProcCache even though its name differs.
    ''' </summary>
    Private Sub cmdAdmSysFreeProcCache_Click(sender As Object, e As EventArgs) Handles cmdFreeProcCache.Click

        RaiseEvent ExecuteCommand("db_freeproccache")

    End Sub

    Private Sub cmdRebuildIndices_Click(sender As Object, e As EventArgs) Handles cmdRebuildIndices.Click

        RaiseEvent ExecuteCommand("db_rebuildindices")

    End Sub



    Private Sub CerpLinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles CerpLinkLabel1.LinkClicked
        ' This only shows the panel. Nothing in this class hides it again.
        PanelTools.Show()
    End Sub
End Class
