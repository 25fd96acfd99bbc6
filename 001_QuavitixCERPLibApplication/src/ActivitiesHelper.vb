' Turns raw activity records into a grid of activities. LoadActivityList fetches rows from the
' content database, merges rows that share an id, and through TransformColumns and the
' TransformRow handler fills the string "_display" and "d_" columns that GridInitialize binds as
' visible columns. Once a grid is bound, the event handlers here format each row and owner-draw
' the category and owner cells. When SetSelfReferencingMode has turned tree mode on, they also let
' the user drag rows under a new parent, which writes parentid back through a stored procedure.
' GetMemberMenu builds a grouped command list from an activity's members, and
' CreateSystemPostActivity saves a closed workflow activity.
Imports System.Drawing.Drawing2D
Imports Quavitix.CERP.LibSystem
Imports CERPLibControls = Quavitix.CERP.LibControls
Imports CERPLibDatabase = Quavitix.CERP.LibDatabase.Sql

''' <summary>
''' Holds only shared members, and the handlers are meant to be attached to a Janus GridEX by the
''' caller. The handlers read cells by key ("id", "d_owner", "categoryid", "flag_type",
''' "attachments", "sysusercreated" and others), so the grid must have been set up by GridInitialize
''' before they run.
''' </summary>
Public Class ActivitiesHelper
    ''' <summary>
    ''' Each image is loaded from the resources once, when the class is first used, and the same
    ''' Image instance is then handed out by GetActivityImage16 and drawn by GridDrawArea for every
    ''' grid and every row.
    ''' </summary>
    Protected Shared m_png_16_calok As Image = My.Resources.png_16_calok
    Protected Shared m_png_16_journal As Image = My.Resources.png_16_journal
    Protected Shared m_png_16_notebook As Image = My.Resources.png_16_notebook
    Protected Shared m_png_16_cal As Image = My.Resources.png_16_cal
    Protected Shared m_png_16_cal_truck As Image = My.Resources.png_16_cal_truck
    Protected Shared m_png_16_task As Image = My.Resources.png_16_task
    Protected Shared m_png_16_circular As Image = My.Resources.png_16_circular
    Protected Shared m_png_16_announcement As Image = My.Resources.png_16_news
    Protected Shared m_png_16_phone As Image = My.Resources.png_16_phone
    Protected Shared m_png_16_mail As Image = My.Resources.png_16_mail
    Protected Shared m_png_16_balloon As Image = My.Resources.png_16_balloon
    Protected Shared m_png_16_mobile As Image = My.Resources.png_16_mobile
    Protected Shared m_png_16_document_text As Image = My.Resources.png_16_document_text
    Protected Shared m_png_16_workflow As Image = My.Resources.png_16_workflow
    Protected Shared m_png_16_attachment As Image = My.Resources.png_16_attachment
    ''' <summary>
    ''' GridDrawArea draws this overlay at the same point as the type icon in the owner cell, so it
    ''' is layered on top of that icon rather than placed beside it.
    ''' </summary>
    Protected Shared m_png_16_shortcut_overlay As Image = My.Resources.png_16_shortcut_overlay

    ''' <summary>
    ''' Maps an activity type to its shared 16-pixel icon. Fax reuses the phone icon, and any value
    ''' not listed, such as a number outside the enum, falls through to the journal icon. The owner
    ''' cell in GridDrawArea repeats this mapping in its own Select, so an icon change has to be
    ''' made in both places.
    ''' </summary>
    Public Shared Function GetActivityImage16(ByVal acttype As Activity.ActivityTypes) As Image
        Select Case acttype
            Case Activity.ActivityTypes.None : Return m_png_16_journal
            Case Activity.ActivityTypes.Note : Return m_png_16_notebook
            Case Activity.ActivityTypes.Appointment : Return m_png_16_cal
            Case Activity.ActivityTypes.AppointmentGarage : Return m_png_16_cal_truck
            Case Activity.ActivityTypes.Task : Return m_png_16_task
            Case Activity.ActivityTypes.Circular : Return m_png_16_circular
            Case Activity.ActivityTypes.Announcement : Return m_png_16_announcement
            Case Activity.ActivityTypes.PhoneCall : Return m_png_16_phone
            Case Activity.ActivityTypes.EMail : Return m_png_16_mail
            Case Activity.ActivityTypes.SMS : Return m_png_16_mobile
            Case Activity.ActivityTypes.Fax : Return m_png_16_phone
            Case Activity.ActivityTypes.SocialPost : Return m_png_16_balloon
            Case Activity.ActivityTypes.Document : Return m_png_16_document_text
            Case Activity.ActivityTypes.SystemPostWorkflow : Return m_png_16_workflow
        End Select
        Return m_png_16_journal
    End Function

    ''' <summary>
    ''' Gives the localized name for a type, and values not listed fall back to the generic activity
    ''' string. This mapping is separate from the one TransformRow uses to fill
    ''' activitytype_display; for example, None here returns activity, while TransformRow writes
    ''' activity_unknown.
    ''' </summary>
    Public Shared Function GetActivityTypeName(ByVal acttype As Activity.ActivityTypes) As String
        Select Case acttype
            Case Activity.ActivityTypes.None : Return My.Resources.GlobalStrings.activity
            Case Activity.ActivityTypes.Note : Return My.Resources.GlobalStrings.activity_note
            Case Activity.ActivityTypes.Appointment : Return My.Resources.GlobalStrings.activity_appointment
            Case Activity.ActivityTypes.AppointmentGarage : Return My.Resources.GlobalStrings.garage_appointment
            Case Activity.ActivityTypes.Task : Return My.Resources.GlobalStrings.activity_task
            Case Activity.ActivityTypes.Circular : Return My.Resources.GlobalStrings.circular
            Case Activity.ActivityTypes.Announcement : Return My.Resources.GlobalStrings.announcement
            Case Activity.ActivityTypes.PhoneCall : Return My.Resources.GlobalStrings.phone_call_note
            Case Activity.ActivityTypes.EMail : Return My.Resources.GlobalStrings.activity_email
            Case Activity.ActivityTypes.SMS : Return My.Resources.GlobalStrings.activity_sms
            Case Activity.ActivityTypes.Fax : Return My.Resources.GlobalStrings.activity_phone_call
            Case Activity.ActivityTypes.SocialPost : Return My.Resources.GlobalStrings.social_post
            Case Activity.ActivityTypes.Document : Return My.Resources.GlobalStrings.document
            Case Activity.ActivityTypes.SystemPostWorkflow : Return My.Resources.GlobalStrings.workflow
        End Select
        Return My.Resources.GlobalStrings.activity
    End Function

    ''' <summary>
    ''' Builds the whole column layout of the activity grid. Visible columns are the string
    ''' "_display" and "d_" columns that LoadActivityList fills. The raw values are added as system
    ''' columns because the formatting and drawing handlers read them by key. issubjectaspreview
    ''' moves the subject into a two-line preview row, noBorder chooses between no border and a
    ''' sunken one, and SaveSettingsEnabled turns on saved column settings and locks the layout.
    ''' </summary>
    Public Shared Sub GridInitialize(ByVal grid As CERPLibControls.FolderGridEX, Optional ByVal issubjectaspreview As Boolean = False, Optional ByVal noBorder As Boolean = False, Optional ByVal SaveSettingsEnabled As Boolean = False)
        With grid
            ' A height of 23 pixels leaves room for the 16-pixel icons that GridDrawArea draws 3
            ' pixels below the top of the owner cell.
            .RootTable.RowHeight = 23
            .GroupByBoxVisible = False
            If noBorder Then
                .BorderStyle = Janus.Windows.GridEX.BorderStyle.None
            Else
                .BorderStyle = Janus.Windows.GridEX.BorderStyle.Sunken
            End If

            ' "id" is read by GridDragDrop and GridFormattingRow and is the parent side of the
            ' self-referencing relation set at the end, so it has to be present even though it is
            ' added as a system column.
            .AddSystemColumn("id", "")

            ' The variable first holds the type column and is then reassigned to the owner column,
            ' and the owner column is the one that ends up as the tree's ExpandColumn.
            Dim col_treecolumn As Janus.Windows.GridEX.GridEXColumn = .AddColumnEx("activitytype_display", My.Resources.GlobalStrings.type, 50, "", False, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, CERPLibControls.CERPGridEXBase.colformattypes.None, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, True, "", Nothing, "", CERPLibControls.CERPGridEXBase.TextColumnFilterModes.Contains)

            col_treecolumn = .AddColumnEx("d_owner", My.Resources.GlobalStrings.responsible, 150, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, CERPLibControls.CERPGridEXBase.colformattypes.None, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, True, "", Nothing, "", CERPLibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
            ' With OwnerDrawnMode All the whole cell is left to GridDrawArea, which paints the
            ' tree indent, type icon, overlays and owner text, so the cell's look depends on that
            ' handler being attached to the grid's draw event.
            col_treecolumn.OwnerDrawnMode = Janus.Windows.GridEX.ColumnOwnerDrawnMode.All
            col_treecolumn.AllowDrag = False
            col_treecolumn.AllowRemove = Janus.Windows.GridEX.InheritableBoolean.False
            col_treecolumn.HideWhenGrouped = Janus.Windows.GridEX.InheritableBoolean.False
            col_treecolumn.CellToolTip = Janus.Windows.GridEX.CellToolTip.VisibleTruncated

            With .AddColumnEx("d_subject_display", My.Resources.GlobalStrings.subject, 200, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, CERPLibControls.CERPGridEXBase.colformattypes.None, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, True, "", Nothing, "", CERPLibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
                ' In preview mode the subject is shown in the preview row set up further down, so
                ' its column is hidden to avoid showing the same text twice.
                If issubjectaspreview Then .Visible = False
            End With

            With .AddColumnEx("date_created_display", My.Resources.GlobalStrings.created, 150, "", False, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, CERPLibControls.CERPGridEXBase.colformattypes.None, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, True, "", Nothing, "", CERPLibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
                .DefaultGroupInterval = Janus.Windows.GridEX.GroupInterval.Day
                .HideWhenGrouped = Janus.Windows.GridEX.InheritableBoolean.False
                ' This column holds text rather than a date, which is why a comparer for dates
                ' held as strings replaces the default one for sorting.
                .SortComparer = New CERPLibControls.CERPGridExDateAsStringComparer
            End With

            ' These raw columns sit next to the display columns. GridFormattingRow, GridDrawArea
            ' and the tree relation read activitytype, parentid, ownerusersystemname,
            ' sysusercreated and the others by key, so removing one breaks the handler that reads
            ' it.
            .AddSystemColumn("activitytype", "")
            .AddSystemColumn("d_subject", "")
            .AddSystemColumn("text", "")
            .AddSystemColumn("location", "")
            .AddSystemColumn("owner", "")
            .AddSystemColumn("member", "")
            .AddSystemColumn("regarding", "")
            .AddSystemColumn("recipient", "")
            .AddSystemColumn("date_due", "")
            .AddSystemColumn("date_start", "")
            .AddSystemColumn("date_end", "")
            .AddSystemColumn("date_created", "")
            .AddSystemColumn("parentid", "")
            .AddSystemColumn("workstate", "")
            .AddSystemColumn("ownerid", "")
            .AddSystemColumn("ownerusersystemname", "")
            .AddSystemColumn("sysusercreated", "")

            ' The caption here is a fixed German string rather than a resource, as are the "Datum"
            ' and "Status" captions further down.
            .AddColumnEx("communicationspartner", "Sender / Empfänger", 100, "", False, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, CERPLibControls.CERPGridEXBase.colformattypes.None, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, True, "", Nothing, "", CERPLibControls.CERPGridEXBase.TextColumnFilterModes.Contains)

            .AddColumnEx("d_regarding", My.Resources.GlobalStrings.referred_to, 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, CERPLibControls.CERPGridEXBase.colformattypes.None, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, True, "", Nothing, "", CERPLibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
            .AddColumnEx("d_recipient", My.Resources.GlobalStrings.Recipient, 100, "", False, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, CERPLibControls.CERPGridEXBase.colformattypes.None, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, True, "", Nothing, "", CERPLibControls.CERPGridEXBase.TextColumnFilterModes.Contains)

            ' TransformRow fills this column from date_start, or from date_created when date_start
            ' is null, so rows without a start still get a value. It is also the column used
            ' further down as the descending sort key, and it uses the same string date comparer
            ' as the created column.
            With .AddColumnEx("date_start_display", "Datum", 120, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, CERPLibControls.CERPGridEXBase.colformattypes.None, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, True, "", Nothing, "", CERPLibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
                .AllowSize = False
                .DefaultGroupInterval = Janus.Windows.GridEX.GroupInterval.Day
                .HideWhenGrouped = Janus.Windows.GridEX.InheritableBoolean.False
                .SortComparer = New CERPLibControls.CERPGridExDateAsStringComparer
            End With

            ' GridFormattingRow rewrites this cell's text for dates near today, and in preview
            ' mode its cells are made bold.
            With .AddColumnEx("date_due_display", My.Resources.GlobalStrings.due, 120, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, CERPLibControls.CERPGridEXBase.colformattypes.None, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, True, "", Nothing, "", CERPLibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
                .AllowSize = False
                .HideWhenGrouped = Janus.Windows.GridEX.InheritableBoolean.False
                .DefaultGroupInterval = Janus.Windows.GridEX.GroupInterval.Day
                .SortComparer = New CERPLibControls.CERPGridExDateAsStringComparer
            End With

            .AddSystemColumn("categoryid", "")
            ' The category cell is owner-drawn by GridDrawArea as a color swatch plus a caption
            ' looked up by categoryid. The text the user sees comes from that lookup, not from
            ' this column's own value.
            With .AddColumnEx("category", My.Resources.GlobalStrings.category, 120, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, CERPLibControls.CERPGridEXBase.colformattypes.None, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, Janus.Windows.GridEX.InheritableBoolean.False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, True, "", Nothing, "", CERPLibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
                .OwnerDrawnMode = Janus.Windows.GridEX.ColumnOwnerDrawnMode.All
            End With

            ' status_display is written by TransformRow from status, status_sent, flag_type,
            ' workstate and the activity type.
            With .AddColumnEx("status_display", "Status", 100, "", True, True, False, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.ColumnType.Text, CERPLibControls.CERPGridEXBase.colformattypes.None, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.FilterEditType.TextBox, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, Janus.Windows.GridEX.InheritableBoolean.True, True, "", Nothing, "", CERPLibControls.CERPGridEXBase.TextColumnFilterModes.Contains)
            End With

            ' status, status_sent and flag_type are what TransformRow reads to build
            ' status_display. flag_type is also checked in GridDrawArea, and a non-blank
            ' attachments value draws the paperclip icon there.
            .AddSystemColumn("status", "")
            .AddSystemColumn("status_sent", "")
            .AddSystemColumn("flag_closed", "")
            .AddSystemColumn("flag_followup", "")
            .AddSystemColumn("flag_type", "")
            .AddSystemColumn("attachments", "")

            ' The newest start comes first. The sort key is added before AllowSort is switched off
            ' on every column, so this order stays the grid's sort while the columns themselves
            ' are no longer sortable.
            .RootTable.SortKeys.Add(.RootTable.Columns("date_start_display"), Janus.Windows.GridEX.SortOrder.Descending)

            For Each gridcol As Janus.Windows.GridEX.GridEXColumn In .RootTable.Columns
                gridcol.AllowSort = False
            Next

            ' Preview mode shows the subject in a two-line preview row in the hot-track color. It
            ' also clears the selection colors and makes the due-date cells bold.
            If issubjectaspreview Then
                .RootTable.PreviewRowMember = "d_subject_display"
                .RootTable.PreviewRow = True
                .RootTable.PreviewRowLines = 2

                .RootTable.PreviewRowFormatStyle.ForeColor = SystemColors.HotTrack

                ' Color.Empty sets no color for the selected and inactive-selected styles, so
                ' selected rows are not given their own back or fore color in preview mode.
                .SelectedFormatStyle.BackColor = Color.Empty
                .SelectedInactiveFormatStyle.BackColor = Color.Empty

                .SelectedFormatStyle.ForeColor = Color.Empty
                .SelectedInactiveFormatStyle.ForeColor = Color.Empty

                .RootTable.Columns("date_due_display").CellStyle.FontBold = Janus.Windows.GridEX.TriState.True
            End If
            ' The created cell shows a tooltip only when its text is cut off. GridFormattingRow
            ' can shorten that text to a relative label plus the time.
            .RootTable.Columns("date_created_display").CellToolTip = Janus.Windows.GridEX.CellToolTip.VisibleTruncated

            .AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.False
            .HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
            ' A row is placed under the row whose id equals its parentid; GridDragDrop changes
            ' parentid to move rows in this tree.
            .RootTable.SelfReferencingSettings.ParentDataMember = "id"
            .RootTable.SelfReferencingSettings.ChildDataMember = "parentid"
            .RootTable.SelfReferencingSettings.ExpandColumn = col_treecolumn
            ' Expanding a node does not resize the owner column, and GridDrawArea draws its own
            ' indent inside that column's fixed width.
            .RootTable.SelfReferencingSettings.AutoSizeColumnOnExpand = False

            ' Only with SaveSettingsEnabled does the grid save column settings and lock all
            ' columns; otherwise the layout stays as built here.
            If SaveSettingsEnabled Then
                .SaveColumnSettings = True
                .LockColumns(CERPLibControls.CERPGridEXBase.LockColumnsMode.All)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Switches between tree and flat display, and AllowDrop follows the mode, so the drag-and-drop
    ''' handlers only take effect while the tree is shown. GridDrawArea checks
    ''' HierarchicalMode.SingleTable to decide whether to indent the owner cell, and
    ''' GridFormattingRow checks Hierarchical before making parent rows bold, so both react to this
    ''' switch.
    ''' </summary>
    Public Shared Sub SetSelfReferencingMode(ByVal grid As CERPLibControls.FolderGridEX, ByVal selfreferencing As Boolean)
        If selfreferencing Then
            grid.RootTable.HierarchicalMode = Janus.Windows.GridEX.HierarchicalMode.SingleTable
            grid.Hierarchical = True
            grid.AllowDrop = True
        Else
            grid.RootTable.HierarchicalMode = Janus.Windows.GridEX.HierarchicalMode.None
            grid.Hierarchical = False
            grid.AllowDrop = False
        End If
    End Sub

    ''' <summary>
    ''' A move starts only on a left-button drag with Shift held. The data handed to DoDragDrop is
    ''' the grid's whole SelectedItems collection, so every selected row is moved, not only the one
    ''' under the pointer.
    ''' </summary>
    Public Shared Sub GridRowDrag(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowDragEventArgs)
        If e.Button = MouseButtons.Left And My.Computer.Keyboard.ShiftKeyDown Then
            Dim _grid As Janus.Windows.GridEX.GridEX = DirectCast(sender, Janus.Windows.GridEX.GridEX)
            _grid.DoDragDrop(_grid.SelectedItems, DragDropEffects.Move)
        End If

    End Sub

    Public Shared Sub GridDragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        ' The format name is the full type name of the collection that GridRowDrag passes to
        ' DoDragDrop. Drags carrying any other data leave Effect unset and so get no drop effect
        ' from this handler.
        If e.Data.GetDataPresent("Janus.Windows.GridEX.GridEXSelectedItemCollection") Then e.Effect = DragDropEffects.Move
    End Sub

    ''' <summary>
    ''' Moves every dragged row under the row at the drop point. If the pointer is over no row, the
    ''' drop is ignored. The target's id becomes the new parentid, or 0 when the id cell is empty.
    ''' Each dragged row gets its own procedure call; for example, dropping rows 7 and 9 onto row 3
    ''' calls the procedure with (7, 3) and then (9, 3).
    ''' </summary>
    Public Shared Sub GridDragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim _grid As Janus.Windows.GridEX.GridEX = DirectCast(sender, Janus.Windows.GridEX.GridEX)

        If e.Data.GetDataPresent("Janus.Windows.GridEX.GridEXSelectedItemCollection") Then
            Dim index_to As Integer = _grid.RowPositionFromPoint
            If index_to < 0 Then Exit Sub
            Dim gexcollection As Janus.Windows.GridEX.GridEXSelectedItemCollection = DirectCast(e.Data.GetData(GetType(Janus.Windows.GridEX.GridEXSelectedItemCollection)), Janus.Windows.GridEX.GridEXSelectedItemCollection)
            Dim targetrow As Janus.Windows.GridEX.GridEXRow = _grid.GetRow(index_to)
            Dim targetparentid As Integer = Conv.ToInteger(targetrow.Cells("id").Value, 0)
            Dim draggedid As Integer

            For Each gexi As Janus.Windows.GridEX.GridEXSelectedItem In gexcollection
                ' Conv.ToInteger with fallback 0 turns an empty id into 0, which is then passed to
                ' the procedure as the dragged id.
                draggedid = Conv.ToInteger(gexi.GetRow.Cells("id").Value, 0)
                CERPApplication.Instance.ContentDatabase.ExecuteProcedure("cerp_userconf.xupd_activity_parentid", New Object() {draggedid, targetparentid}, CERPLibDatabase.CERPSqlDatabase.ConnectionModes.TransactionCommit)
            Next
        End If
    End Sub

    ''' <summary>
    ''' While a drag is in progress, only record rows and group headers accept the drop, using
    ''' whatever effect the source allows (Move, from GridRowDrag); other row kinds show no drop.
    ''' Over an empty area Effect is left as GridDragEnter or the previous DragOver set it.
    ''' </summary>
    Public Shared Sub GridDragOver(ByVal sender As Object, ByVal e As DragEventArgs)
        Dim _grid As Janus.Windows.GridEX.GridEX = DirectCast(sender, Janus.Windows.GridEX.GridEX)

        Dim index_to As Integer = _grid.RowPositionFromPoint
        If index_to >= 0 Then
            Select Case _grid.GetRow(index_to).RowType
                Case Janus.Windows.GridEX.RowType.Record, Janus.Windows.GridEX.RowType.GroupHeader
                    e.Effect = e.AllowedEffect
                Case Else
                    e.Effect = DragDropEffects.None
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Runs for each loaded row. In tree mode with the setting on it makes rows that have children
    ''' bold, and it relabels the three date cells with a relative day and the time. Only record
    ''' rows are touched, so group headers and other row kinds keep their default look.
    ''' </summary>
    Public Shared Sub GridFormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs)

        If e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then
            ' The highlight setting is asked for on each formatted record row, with False passed
            ' as the fallback value, and is only checked when the grid is hierarchical.
            If e.Row.GridEX.Hierarchical AndAlso CERPApplication.Instance.ContentDatabase.GetSettingBoolValue("activitysettings.highlightparentrows", Nothing, False) Then
                Dim rowid As Integer = Conv.ToInteger(e.Row.Cells("id").Value, 0)
                Dim sourcetable As DataTable
                ' The grid's data source must be a DataTable or a DataSet, since anything else
                ' throws at the DirectCast. For a DataSet the first table is searched here, while
                ' GridDrawArea picks the table named by DataMember.
                If TypeOf e.Row.GridEX.DataSource Is DataTable Then
                    sourcetable = DirectCast(e.Row.GridEX.DataSource, DataTable)
                Else
                    sourcetable = DirectCast(e.Row.GridEX.DataSource, DataSet).Tables(0)
                End If

                ' A row counts as a parent when any row in the source table has a parentid equal
                ' to its id; for example, row 12 turns bold as soon as some other row has parentid
                ' 12. A RowStyle is created first when the row has none, because FontBold is set
                ' on that style.
                If sourcetable.Select("parentid=" & rowid.ToString).Length > 0 Then
                    If e.Row.RowStyle Is Nothing Then e.Row.RowStyle = New Janus.Windows.GridEX.GridEXFormatStyle
                    e.Row.RowStyle.FontBold = Janus.Windows.GridEX.TriState.True
                End If
            End If

            e.Row.Cells("d_owner").ToolTipText = If(e.Row.Cells("activitytype_display").Text.Trim.Length = 0, e.Row.Cells("activitytype_display").Text.Trim, e.Row.Cells("activitytype_display").Text.Trim)

            ' The display cell holds text, and CDate parses it back in the current culture to
            ' compare whole days. Only the cell's Text is replaced, and its Value stays as loaded,
            ' so sorting still sees the original string. Example: a value for today at 14:05 is
            ' shown as the today string, " - " and the time in the date_Format_HH_mm resource
            ' format, while a date three days ahead keeps its original text.
            If Not IsDBNull(e.Row.Cells("date_created_display").Value) Then
                Dim datevalue = CDate(e.Row.Cells("date_created_display").Value).Date
                Dim datetext As String = ""
                ' Select Case compares the day part against today and three neighbours only, so
                ' dates two or more days in the past are never relabeled.
                Select Case datevalue
                    Case Date.Today
                        datetext = My.Resources.GlobalStrings.today
                        datetext &= " - " & Format(CDate(e.Row.Cells("date_created_display").Value), My.Resources.GlobalStrings.date_Format_HH_mm)
                        e.Row.Cells("date_created_display").Text = datetext
                    Case Date.Today.AddDays(-1)
                        datetext = My.Resources.GlobalStrings.yesterday
                        datetext &= " - " & Format(CDate(e.Row.Cells("date_created_display").Value), My.Resources.GlobalStrings.date_Format_HH_mm)
                        e.Row.Cells("date_created_display").Text = datetext
                    Case Date.Today.AddDays(1)
                        datetext = My.Resources.GlobalStrings.tomorrow
                        datetext &= " - " & Format(CDate(e.Row.Cells("date_created_display").Value), My.Resources.GlobalStrings.date_Format_HH_mm)
                        e.Row.Cells("date_created_display").Text = datetext
                    Case Date.Today.AddDays(2)
                        datetext = My.Resources.GlobalStrings.day_after_tomorrow
                        datetext &= " - " & Format(CDate(e.Row.Cells("date_created_display").Value), My.Resources.GlobalStrings.date_Format_HH_mm)
                        e.Row.Cells("date_created_display").Text = datetext
                End Select
            End If


            ' The same relabeling is applied to the start column. Since TransformRow puts the
            ' creation date here when there is no start, such rows are relabeled by their creation
            ' day.
            If Not IsDBNull(e.Row.Cells("date_start_display").Value) Then
                Dim datevalue = CDate(e.Row.Cells("date_start_display").Value).Date
                Dim datetext As String = ""
                Select Case datevalue
                    Case Date.Today
                        datetext = My.Resources.GlobalStrings.today
                        datetext &= " - " & Format(CDate(e.Row.Cells("date_start_display").Value), My.Resources.GlobalStrings.date_Format_HH_mm)
                        e.Row.Cells("date_start_display").Text = datetext
                    Case Date.Today.AddDays(-1)
                        datetext = My.Resources.GlobalStrings.yesterday
                        datetext &= " - " & Format(CDate(e.Row.Cells("date_start_display").Value), My.Resources.GlobalStrings.date_Format_HH_mm)
                        e.Row.Cells("date_start_display").Text = datetext
                    Case Date.Today.AddDays(1)
                        datetext = My.Resources.GlobalStrings.tomorrow
                        datetext &= " - " & Format(CDate(e.Row.Cells("date_start_display").Value), My.Resources.GlobalStrings.date_Format_HH_mm)
                        e.Row.Cells("date_start_display").Text = datetext
                    Case Date.Today.AddDays(2)
                        datetext = My.Resources.GlobalStrings.day_after_tomorrow
                        datetext &= " - " & Format(CDate(e.Row.Cells("date_start_display").Value), My.Resources.GlobalStrings.date_Format_HH_mm)
                        e.Row.Cells("date_start_display").Text = datetext
                End Select
            End If

            ' The due column is relabeled the same way, and a null due value is skipped, so its
            ' cell keeps whatever text it already has.
            If Not IsDBNull(e.Row.Cells("date_due_display").Value) Then
                Dim datevalue = CDate(e.Row.Cells("date_due_display").Value).Date
                Dim datetext As String = ""
                Select Case datevalue
                    Case Date.Today
                        datetext = My.Resources.GlobalStrings.today
                        datetext &= " - " & Format(CDate(e.Row.Cells("date_due_display").Value), My.Resources.GlobalStrings.date_Format_HH_mm)
                        e.Row.Cells("date_due_display").Text = datetext
                    Case Date.Today.AddDays(-1)
                        datetext = My.Resources.GlobalStrings.yesterday
                        datetext &= " - " & Format(CDate(e.Row.Cells("date_due_display").Value), My.Resources.GlobalStrings.date_Format_HH_mm)
                        e.Row.Cells("date_due_display").Text = datetext
                    Case Date.Today.AddDays(1)
                        datetext = My.Resources.GlobalStrings.tomorrow
                        datetext &= " - " & Format(CDate(e.Row.Cells("date_due_display").Value), My.Resources.GlobalStrings.date_Format_HH_mm)
                        e.Row.Cells("date_due_display").Text = datetext
                    Case Date.Today.AddDays(2)
                        datetext = My.Resources.GlobalStrings.day_after_tomorrow
                        datetext &= " - " & Format(CDate(e.Row.Cells("date_due_display").Value), My.Resources.GlobalStrings.date_Format_HH_mm)
                        e.Row.Cells("date_due_display").Text = datetext
                End Select
            End If
        End If
    End Sub

    Public Shared Sub GridLoadingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs)

    End Sub

    ''' <summary>
    ''' Owner-draws two cells: the category cell as a color swatch with its name, and the owner cell
    ''' as tree indent, type icon, overlays and owner text. Setting e.Handled tells the grid not to
    ''' paint the cell itself; where it stays False, the grid draws the cell as usual.
    ''' </summary>
    Public Shared Sub GridDrawArea(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.DrawGridAreaEventArgs)
        If e.GridArea = Janus.Windows.GridEX.OwnerDrawnArea.Cell AndAlso e.Column.Key = "category" Then
            Dim catcolor As Color = Color.Empty
            Dim catcaption As String = My.Resources.GlobalStrings.unknown
            ' With categoryid 0 or empty, nothing is painted and Handled stays False, so the grid
            ' draws the cell normally. With -1 the swatch is painted with the empty color and the
            ' unknown caption. Any other id is looked up in the "activitiescategories" value list,
            ' and an id not found there also keeps the empty color and the unknown caption.
            If Conv.ToInteger(e.Row.Cells("categoryid").Value, 0) <> 0 Then
                If Conv.ToInteger(e.Row.Cells("categoryid").Value, 0) = -1 Then
                Else
                    Dim catid As Integer = Conv.ToInteger(e.Row.Cells("categoryid").Value, 0)
                    Dim catind As Integer
                    Dim catrows = CERPApplication.Instance.ValueList("activitiescategories").Dataset.Tables(0).Select("id=" & catid.ToString)
                    If catrows.Length > 0 Then
                        ' The color column holds a 32-bit ARGB integer, which Color.FromArgb
                        ' unpacks with its stored alpha. A null value there makes CInt throw.
                        catind = CInt(catrows(0)("color"))
                        catcolor = Color.FromArgb(catind)
                        catcaption = catrows(0)("category").ToString
                    End If
                End If

                ' Example: a cell at Left 100 and Top 50 with height 23 gets a swatch rectangle at
                ' (105, 52) sized 12 by 17. The caption is drawn from x 120 at y 54, with a width
                ' of Bounds.Width minus 20.
                Dim paintrect As New Rectangle(e.Bounds.Left + 5, e.Bounds.Top + 2, 12, e.Bounds.Height - 6)
                ' The gradient runs top to bottom from the category color passed through
                ' RGBHSL.ModifyBrightness with factor 1.2 to the same color with factor 0.8.
                Using cbrush As New LinearGradientBrush(paintrect, RGBHSL.ModifyBrightness(catcolor, 1.2), RGBHSL.ModifyBrightness(catcolor, 0.8), LinearGradientMode.Vertical)
                    ' The background is painted first because, once Handled is True, the grid
                    ' paints nothing of the cell itself; without this the swatch would sit on an
                    ' unpainted area.
                    e.PaintBackground()
                    e.Graphics.FillRectangle(cbrush, paintrect)
                    e.Graphics.DrawRectangle(Pens.DarkSlateGray, paintrect)

                    Dim textrect As New Rectangle(New Point(e.Bounds.Left + 2 + 16 + 2, e.Bounds.Top + 4), New Size(e.Bounds.Width - 2 - 16 - 2, e.Bounds.Height - 4))
                    Dim format_flags As TextFormatFlags = TextFormatFlags.EndEllipsis
                    ' The category caption is drawn with single-bit grid-fit text, while the owner
                    ' text below uses ClearType; the hint is set on the shared Graphics before
                    ' each DrawText.
                    e.Graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit
                    TextRenderer.DrawText(e.Graphics, catcaption, e.Font, textrect, e.ForeColor, format_flags)
                    e.Handled = True
                End Using
            End If
        ElseIf e.GridArea = Janus.Windows.GridEX.OwnerDrawnArea.Cell AndAlso e.Column.Key = "d_owner" Then
            Dim caption As String

            ' The background is painted before the icons and the text, since this branch always
            ' sets Handled and the grid draws nothing underneath.
            e.PaintBackground()

            caption = Conv.ToString(e.Row.Cells("d_owner").Value, "")

            Dim nestedparentlevel As Integer = 0
            ' Only in single-table tree mode is the cell indented. In flat mode nestedparentlevel
            ' stays 0, so the icon sits at Left+2, the paperclip at Left+22 and the text at
            ' Left+40.
            If e.Row.GridEX.RootTable.HierarchicalMode = Janus.Windows.GridEX.HierarchicalMode.SingleTable Then

                '> Siehe Entwicklerhandbuch: Custom Drawing and Rendering

                nestedparentlevel += 16

                Dim sourcetable As DataTable = Nothing
                If TypeOf e.Row.GridEX.DataSource Is DataTable Then
                    sourcetable = DirectCast(e.Row.GridEX.DataSource, DataTable)
                ElseIf TypeOf e.Row.GridEX.DataSource Is DataSet Then
                    ' For a DataSet the table is chosen by the grid's DataMember name.
                    sourcetable = DirectCast(e.Row.GridEX.DataSource, DataSet).Tables(e.Row.GridEX.DataMember)
                End If

                ' The indent walks up the parentid chain in the source table and adds 16 px
                ' for each ancestor, on top of the first 16 px added in tree mode. A row with
                ' a parent and a grandparent gets 48, so its icon lands at Left + 50 and its
                ' text at Left + 88. The walk ends at a null parentid, at an id that is not in
                ' the table, or at a row it has already passed.
                Dim row As DataRow = DirectCast(e.Row.DataRow, DataRowView).Row
                Dim visited As New HashSet(Of DataRow)
                While Not IsDBNull(row("parentid")) AndAlso visited.Add(row)
                    ' The filter expression is built from the text of parentid, so the value is
                    ' used as a number in "id=..." and each step finds at most the first matching
                    ' row.
                    Dim rows = sourcetable.Select("id=" & row("parentid").ToString)
                    If rows.Length = 0 Then Exit While
                    row = rows(0)
                    nestedparentlevel += 16
                End While
            End If

            ' A null or non-numeric activitytype is read as 0 before the cast to the enum.
            Dim acttype As Activity.ActivityTypes = CType(Conv.ToInteger(e.Row.Cells("activitytype").Value, 0), Activity.ActivityTypes)

            ' This mapping matches GetActivityImage16 but has no fallback, so a type not listed
            ' draws no icon. The paperclip and the text keep their positions either way.
            Select Case acttype
                Case Activity.ActivityTypes.None : e.Graphics.DrawImage(m_png_16_journal, New Point(e.Bounds.Left + 2 + nestedparentlevel, e.Bounds.Top + 3))
                Case Activity.ActivityTypes.Note : e.Graphics.DrawImage(m_png_16_notebook, New Point(e.Bounds.Left + 2 + nestedparentlevel, e.Bounds.Top + 3))
                Case Activity.ActivityTypes.Appointment : e.Graphics.DrawImage(m_png_16_cal, New Point(e.Bounds.Left + 2 + nestedparentlevel, e.Bounds.Top + 3))
                Case Activity.ActivityTypes.AppointmentGarage : e.Graphics.DrawImage(m_png_16_cal_truck, New Point(e.Bounds.Left + 2 + nestedparentlevel, e.Bounds.Top + 3))
                Case Activity.ActivityTypes.Task : e.Graphics.DrawImage(m_png_16_task, New Point(e.Bounds.Left + 2 + nestedparentlevel, e.Bounds.Top + 3))
                Case Activity.ActivityTypes.Circular : e.Graphics.DrawImage(m_png_16_circular, New Point(e.Bounds.Left + 2 + nestedparentlevel, e.Bounds.Top + 3))
                Case Activity.ActivityTypes.Announcement : e.Graphics.DrawImage(m_png_16_announcement, New Point(e.Bounds.Left + 2 + nestedparentlevel, e.Bounds.Top + 3))
                Case Activity.ActivityTypes.PhoneCall : e.Graphics.DrawImage(m_png_16_phone, New Point(e.Bounds.Left + 2 + nestedparentlevel, e.Bounds.Top + 3))
                Case Activity.ActivityTypes.EMail : If e.Row.Cells("flag_type").Value.ToString.ToLower = "inbound" Then e.Graphics.DrawImage(m_png_16_mail, New Point(e.Bounds.Left + 2 + nestedparentlevel, e.Bounds.Top + 3)) Else e.Graphics.DrawImage(m_png_16_mail, New Point(e.Bounds.Left + 2 + nestedparentlevel, e.Bounds.Top + 3))
                Case Activity.ActivityTypes.SMS : e.Graphics.DrawImage(m_png_16_mobile, New Point(e.Bounds.Left + 2 + nestedparentlevel, e.Bounds.Top + 3))
                Case Activity.ActivityTypes.Fax : e.Graphics.DrawImage(m_png_16_phone, New Point(e.Bounds.Left + 2 + nestedparentlevel, e.Bounds.Top + 3))
                Case Activity.ActivityTypes.SocialPost : e.Graphics.DrawImage(m_png_16_balloon, New Point(e.Bounds.Left + 2 + nestedparentlevel, e.Bounds.Top + 3))
                Case Activity.ActivityTypes.Document : e.Graphics.DrawImage(m_png_16_document_text, New Point(e.Bounds.Left + 2 + nestedparentlevel, e.Bounds.Top + 3))
                Case Activity.ActivityTypes.SystemPostWorkflow : e.Graphics.DrawImage(m_png_16_workflow, New Point(e.Bounds.Left + 2 + nestedparentlevel, e.Bounds.Top + 3))
            End Select

            ' The shortcut overlay marks an activity that the current user, by My.User.Name,
            ' created for someone else. It needs sysusercreated to equal that name,
            ' ownerusersystemname to be non-blank and different from the creator, and the type not
            ' to be a workflow post. It is drawn at the icon's own point, on top of it.
            If acttype <> Activity.ActivityTypes.SystemPostWorkflow AndAlso Conv.ToString(e.Row.Cells("sysusercreated").Value, "") = My.User.Name AndAlso Conv.ToString(e.Row.Cells("ownerusersystemname").Value, "").Trim.Length > 0 AndAlso Conv.ToString(e.Row.Cells("ownerusersystemname").Value, "") <> Conv.ToString(e.Row.Cells("sysusercreated").Value, "") Then e.Graphics.DrawImage(m_png_16_shortcut_overlay, New Point(e.Bounds.Left + 2 + nestedparentlevel, e.Bounds.Top + 3))

            ' A non-blank attachments value puts the paperclip 20 pixels right of the type icon; a
            ' DBNull value gives "" from ToString and so no icon. Example with one tree level: the
            ' icon is at Left+18, the paperclip at Left+38 and the text starts at Left+56.
            If e.Row.Cells("attachments").Value.ToString.Trim <> "" Then e.Graphics.DrawImage(m_png_16_attachment, New Point(e.Bounds.Left + 2 + nestedparentlevel + 20, e.Bounds.Top + 3))

            ' The text starts 40 pixels plus the indent from the cell's left edge, leaving room
            ' for the icon and the paperclip. Its width shrinks by the same amount, so the text
            ' still ends at the cell's right edge; with indent 16 the rectangle starts at Left+56
            ' and is Width-56 wide.
            Dim textrect As New Rectangle(New Point(e.Bounds.Left + 40 + nestedparentlevel, e.Bounds.Top + 4), New Size(e.Bounds.Width - 40 - nestedparentlevel, e.Bounds.Height - 4))
            ' EndEllipsis together with PathEllipsis shortens an owner name that does not fit
            ' rather than wrapping or clipping it mid-glyph.
            Dim format_flags As TextFormatFlags = TextFormatFlags.EndEllipsis Or TextFormatFlags.PathEllipsis
            e.Graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
            TextRenderer.DrawText(e.Graphics, caption, e.Font, textrect, e.ForeColor, format_flags)

            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Builds a flat command array for a member menu. Members are sorted into four buckets by
    ''' member type: owner, regarding, required or optional attendees, and all others. Each
    ''' non-empty bucket becomes a bold, underlined label followed by its members, with a separator
    ''' before every bucket except the first one emitted. An activity without members yields an
    ''' empty array.
    ''' </summary>
    Public Shared Function GetMemberMenu(ByVal act As Activity) As Janus.Windows.UI.CommandBars.UICommand()
        Dim uicommands As New List(Of Janus.Windows.UI.CommandBars.UICommand)
        Dim uicommands_owner As New List(Of Janus.Windows.UI.CommandBars.UICommand)
        Dim uicommands_concerns As New List(Of Janus.Windows.UI.CommandBars.UICommand)
        Dim uicommands_attendees As New List(Of Janus.Windows.UI.CommandBars.UICommand)
        Dim uicommands_others As New List(Of Janus.Windows.UI.CommandBars.UICommand)
        Dim com As Janus.Windows.UI.CommandBars.UICommand

        For Each atm As ActivityMember In act.Members.Values
            ' The command key encodes how to open the member: the object type is lower-cased and
            ' trimmed, then joined to the id with "#", so type " Contact " with id 42 gives
            ' "actionopen_contact#42". The member's name is the caption.
            com = New Janus.Windows.UI.CommandBars.UICommand("actionopen_" & atm.ObjectType.ToLower.Trim & "#" & atm.ObjectID.ToString, atm.MemberName)

            ' Members keep the order in which act.Members.Values enumerates them within each
            ' bucket.
            Select Case atm.MemberType
                Case Activity.ActivityMemberTypes.Owner : uicommands_owner.Add(com)
                Case Activity.ActivityMemberTypes.Regarding : uicommands_concerns.Add(com)
                Case Activity.ActivityMemberTypes.Attendee_Required, Activity.ActivityMemberTypes.Attendee_Optional : uicommands_attendees.Add(com)
                Case Else : uicommands_others.Add(com)
            End Select
        Next

        If uicommands_owner.Count > 0 Then
            ' The owner block is the first one built, so the list is still empty at this point and
            ' no separator is ever added before the owner label.
            If uicommands.Count > 0 Then
                com = New Janus.Windows.UI.CommandBars.UICommand("sep0", "")
                com.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
                uicommands.Add(com)
            End If

            ' Labels use the keys lbl0 to lbl3 in bucket order, and their bold and underline set
            ' them apart from the member commands below them.
            com = New Janus.Windows.UI.CommandBars.UICommand("lbl0", My.Resources.GlobalStrings.owner, Janus.Windows.UI.CommandBars.CommandType.Label)
            com.StateStyles.FormatStyle.FontBold = Janus.Windows.UI.TriState.True
            com.StateStyles.FormatStyle.FontUnderline = Janus.Windows.UI.TriState.True
            uicommands.Add(com)
            uicommands.AddRange(uicommands_owner)
        End If

        If uicommands_concerns.Count > 0 Then
            ' A separator goes in only when an earlier bucket already added entries, so a menu
            ' that starts with the regarding bucket has no leading separator.
            If uicommands.Count > 0 Then
                com = New Janus.Windows.UI.CommandBars.UICommand("sep0", "")
                com.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
                uicommands.Add(com)
            End If

            com = New Janus.Windows.UI.CommandBars.UICommand("lbl1", My.Resources.GlobalStrings.concerns, Janus.Windows.UI.CommandBars.CommandType.Label)
            com.StateStyles.FormatStyle.FontBold = Janus.Windows.UI.TriState.True
            com.StateStyles.FormatStyle.FontUnderline = Janus.Windows.UI.TriState.True
            uicommands.Add(com)
            uicommands.AddRange(uicommands_concerns)
        End If

        If uicommands_attendees.Count > 0 Then
            ' Attendees cover both required and optional members and appear under the subscriber
            ' label.
            If uicommands.Count > 0 Then
                com = New Janus.Windows.UI.CommandBars.UICommand("sep0", "")
                com.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
                uicommands.Add(com)
            End If

            com = New Janus.Windows.UI.CommandBars.UICommand("lbl2", My.Resources.GlobalStrings.subscriber, Janus.Windows.UI.CommandBars.CommandType.Label)
            com.StateStyles.FormatStyle.FontBold = Janus.Windows.UI.TriState.True
            com.StateStyles.FormatStyle.FontUnderline = Janus.Windows.UI.TriState.True
            uicommands.Add(com)
            uicommands.AddRange(uicommands_attendees)
        End If

        If uicommands_others.Count > 0 Then
            ' Every separator is created with the same key, "sep0", in each of the four blocks.
            If uicommands.Count > 0 Then
                com = New Janus.Windows.UI.CommandBars.UICommand("sep0", "")
                com.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
                uicommands.Add(com)
            End If

            com = New Janus.Windows.UI.CommandBars.UICommand("lbl3", My.Resources.GlobalStrings.others, Janus.Windows.UI.CommandBars.CommandType.Label)
            com.StateStyles.FormatStyle.FontBold = Janus.Windows.UI.TriState.True
            com.StateStyles.FormatStyle.FontUnderline = Janus.Windows.UI.TriState.True
            uicommands.Add(com)
            uicommands.AddRange(uicommands_others)
        End If

        ' Example: two regarding members and one attendee give six entries: the concerns label,
        ' its two members, a separator, the subscriber label and the attendee.
        Return uicommands.ToArray
    End Function

    ''' <summary>
    ''' Runs the command text cmd into a table named list_activities and then builds
    ''' list_activities_aggregated, with one row per id and the derived display columns. isnologging
    ''' chooses the NoLog connection mode instead of TransactionCommit. The column keys used by
    ''' GridInitialize and the handlers match the columns added here.
    ''' </summary>
    Public Shared Function LoadActivityList(ByVal cmd As String, Optional ByVal isnologging As Boolean = False) As CERPLibDatabase.CERPSqlDataObject
        Dim activities_dataobj As CERPLibDatabase.CERPSqlDataObject

        activities_dataobj = CERPApplication.Instance.ContentDatabase.GetData(cmd, New String() {"list_activities"}, "list_activities", If(isnologging, CERPLibDatabase.CERPSqlDatabase.ConnectionModes.NoLog, CERPLibDatabase.CERPSqlDatabase.ConnectionModes.TransactionCommit))

        ' The query can return several rows with the same id, as the membername and membertype
        ' columns suggest. Aggregate merges rows with an equal id into one and joins the values of
        ' these columns with ", ". For example, two rows for id 5 with owner "A" and "B" become
        ' one row with owner "A, B".
        Dim group_columns As New List(Of String)
        With group_columns
            .Add("membername")
            .Add("membertype")
            .Add("owner")
            .Add("member")
            .Add("regarding")
            .Add("recipient")
            .Add("communicationspartner")
        End With

        activities_dataobj.Aggregate("list_activities", "list_activities_aggregated", "id", group_columns, ", ")
        ' TransformRow writes into these target columns, so each one has to be registered here
        ' before TransformColumns runs; each call names its source column, the new column and
        ' String as its type.
        activities_dataobj.TransformColumn("list_activities_aggregated", "date_created", "date_created_display", GetType(System.String))
        activities_dataobj.TransformColumn("list_activities_aggregated", "date_start", "date_start_display", GetType(System.String))
        activities_dataobj.TransformColumn("list_activities_aggregated", "date_due", "date_due_display", GetType(System.String))
        activities_dataobj.TransformColumn("list_activities_aggregated", "d_subject", "d_subject_display", GetType(System.String))
        activities_dataobj.TransformColumn("list_activities_aggregated", "activitytype", "activitytype_display", GetType(System.String))
        activities_dataobj.TransformColumn("list_activities_aggregated", "owner", "d_owner", GetType(System.String))
        activities_dataobj.TransformColumn("list_activities_aggregated", "regarding", "d_regarding", GetType(System.String))
        activities_dataobj.TransformColumn("list_activities_aggregated", "recipient", "d_recipient", GetType(System.String))
        activities_dataobj.TransformColumn("list_activities_aggregated", "status", "status_display", GetType(System.String))

        activities_dataobj.TransformColumn("list_activities_aggregated", "sysdatecreated", "sysdatecreated_display", GetType(System.String))
        activities_dataobj.TransformColumn("list_activities_aggregated", "sysdatechanged", "sysdatechanged_display", GetType(System.String))
        ' The creator and changer columns are mapped through the "user" value list, matching
        ' usersystemname and taking username_full as the display value.
        activities_dataobj.TransformColumn("list_activities_aggregated", "sysusercreated", "sysusercreated_display", GetType(System.String), CERPLibDatabase.CERPSqlDataObject.TransformTypes.ValueList, CERPApplication.Instance.ValueList("user").Dataset.Tables(0), "usersystemname", "username_full")
        activities_dataobj.TransformColumn("list_activities_aggregated", "sysuserchanged", "sysuserchanged_display", GetType(System.String), CERPLibDatabase.CERPSqlDataObject.TransformTypes.ValueList, CERPApplication.Instance.ValueList("user").Dataset.Tables(0), "usersystemname", "username_full")

        ' The handler is shared, so it is attached only around this one TransformColumns call and
        ' removed right after. Later TransformColumns calls on the same object therefore do not
        ' run it.
        AddHandler activities_dataobj.TransformRow, AddressOf TransformRow
        activities_dataobj.TransformColumns("list_activities_aggregated")
        RemoveHandler activities_dataobj.TransformRow, AddressOf TransformRow

        Return activities_dataobj
    End Function


    ''' <summary>
    ''' Fills the display columns of one aggregated row, and is called per row while
    ''' TransformColumns runs in LoadActivityList. It sets the subject with its attachments, the
    ''' type name, the owner, regarding and recipient, the start text and the status text. Every row
    ''' it receives has to carry the raw columns it reads: attachments, d_subject, activitytype,
    ''' flag_type, owner, date_start, date_created, status, status_sent and workstate.
    ''' </summary>
    Private Shared Sub TransformRow(ByVal tablename As String, ByVal row As DataRow)
        ' A non-blank attachments value is merged into the subject through the
        ' attachments_parameter resource, with the subject as the first parameter and the
        ' attachments text as the second; otherwise the subject is copied unchanged.
        If row("attachments").ToString.Trim <> "" Then
            row("d_subject_display") = LocalizationHelper.LocalizeParameters(My.Resources.GlobalStrings.attachments_parameter, row("d_subject").ToString, row("attachments").ToString, "", "")
        Else
            row("d_subject_display") = row("d_subject")
        End If

        ' Circular and Announcement have no case here, so for those types this Select writes
        ' nothing to activitytype_display.
        Select Case CType(Conv.ToInteger(row("activitytype"), 0), Activity.ActivityTypes)
            Case Activity.ActivityTypes.None : row("activitytype_display") = My.Resources.GlobalStrings.activity_unknown
            Case Activity.ActivityTypes.Note : row("activitytype_display") = My.Resources.GlobalStrings.activity_note
            Case Activity.ActivityTypes.Appointment : row("activitytype_display") = My.Resources.GlobalStrings.activity_appointment
            Case Activity.ActivityTypes.AppointmentGarage : row("activitytype_display") = My.Resources.GlobalStrings.garage_appointment
            Case Activity.ActivityTypes.Task : row("activitytype_display") = My.Resources.GlobalStrings.activity_task
            Case Activity.ActivityTypes.PhoneCall : row("activitytype_display") = My.Resources.GlobalStrings.activity_phone_call
            ' flag_type is compared after ToLower, so "Inbound" and "INBOUND" also count as
            ' inbound e-mail.
            Case Activity.ActivityTypes.EMail : If row("flag_type").ToString.ToLower = "inbound" Then row("activitytype_display") = My.Resources.GlobalStrings.email_inbound Else row("activitytype_display") = My.Resources.GlobalStrings.activity_email
            Case Activity.ActivityTypes.SMS : row("activitytype_display") = My.Resources.GlobalStrings.activity_sms
            Case Activity.ActivityTypes.Fax : row("activitytype_display") = My.Resources.GlobalStrings.fax
            Case Activity.ActivityTypes.SocialPost : row("activitytype_display") = My.Resources.GlobalStrings.social_post
            Case Activity.ActivityTypes.Document : row("activitytype_display") = My.Resources.GlobalStrings.document
            Case Activity.ActivityTypes.SystemPostWorkflow : row("activitytype_display") = My.Resources.GlobalStrings.workflow
        End Select

        ' The owner column was joined by Aggregate, so only the part after the last comma is
        ' shown; "A, B" gives "B". The same cut applies to any single owner value that contains a
        ' comma. A blank owner is shown as the application's short name.
        Dim tmpstr As String = row("owner").ToString
        If tmpstr.Contains(",") Then tmpstr = tmpstr.Substring(tmpstr.LastIndexOf(",") + 1).Trim
        row("d_owner") = If(tmpstr.Trim.Length = 0, CERPApplication.Instance.ApplicationShortName, tmpstr)
        row("d_regarding") = row("regarding")
        row("d_recipient") = row("recipient")

        If Not IsDBNull(row("date_start")) Then
            ' The start is formatted with the application culture's short date and short time
            ' patterns joined by a space, and this is the text GridFormattingRow later parses with
            ' CDate.
            row("date_start_display") = Format(row("date_start"), My.Application.Culture.DateTimeFormat.ShortDatePattern & " " & My.Application.Culture.DateTimeFormat.ShortTimePattern)
        Else
            row("date_start_display") = Format(row("date_created"), My.Application.Culture.DateTimeFormat.ShortDatePattern & " " & My.Application.Culture.DateTimeFormat.ShortTimePattern)
        End If

        ' The status text depends on the type. Inbound e-mail always shows inbound, whatever its
        ' status. For outbound e-mail and SMS, "open" shows the draft text, and closed, closed0 or
        ' closed1 are resolved by status_sent from 0 to 3. Any other status or status_sent value
        ' leaves status_display unset.
        If CType(Conv.ToInteger(row("activitytype"), 0), Activity.ActivityTypes) = Activity.ActivityTypes.EMail Then
            If row("flag_type").ToString.ToLower = "inbound" Then
                row("status_display") = My.Resources.GlobalStrings.inbound
            Else
                Select Case row("status").ToString
                    Case "open" : row("status_display") = My.Resources.GlobalStrings.draft_not_sent
                    Case "closed", "closed0", "closed1"
                        Select Case Conv.ToInteger(row("status_sent"), 0)
                            Case 0 : row("status_display") = My.Resources.GlobalStrings.completed_without_valid_status
                            Case 1 : row("status_display") = My.Resources.GlobalStrings.sent
                            Case 2 : row("status_display") = My.Resources.GlobalStrings.sent_external
                            Case 3 : row("status_display") = My.Resources.GlobalStrings.wait_for_sending
                        End Select
                End Select
            End If
        ElseIf CType(Conv.ToInteger(row("activitytype"), 0), Activity.ActivityTypes) = Activity.ActivityTypes.SMS Then
            Select Case row("status").ToString
                Case "open" : row("status_display") = My.Resources.GlobalStrings.draft_not_sent
                Case "closed", "closed0", "closed1"
                    Select Case Conv.ToInteger(row("status_sent"), 0)
                        Case 0 : row("status_display") = My.Resources.GlobalStrings.completed_without_valid_status
                        Case 1 : row("status_display") = My.Resources.GlobalStrings.sent
                        Case 2 : row("status_display") = My.Resources.GlobalStrings.sent_external
                        Case 3 : row("status_display") = My.Resources.GlobalStrings.wait_for_sending
                    End Select
            End Select
        ElseIf CType(Conv.ToInteger(row("activitytype"), 0), Activity.ActivityTypes) = Activity.ActivityTypes.Task Then
            ' Tasks combine status with workstate. For example, status "scheduled" with workstate
            ' NotStarted gives "offen (geplant, Arbeit nicht begonnen)", and a status that is not
            ' listed gives activity_unknown.
            Select Case row("status").ToString
                Case "open"
                    Dim tmp As Activity.WorkStates = Activity.WorkStates.Started
                    ' TryParse accepts a member name or a numeric string. On failure it sets tmp
                    ' to the enum's zero member rather than keeping the Started assigned above.
                    [Enum].TryParse(Of Activity.WorkStates)(row("workstate").ToString, tmp)
                    Select Case tmp
                        Case Activity.WorkStates.NotStarted : row("status_display") = "offen (Arbeit nicht begonnen)"
                        Case Activity.WorkStates.Started : row("status_display") = "offen (in Arbeit)"
                        Case Else : row("status_display") = "offen"
                    End Select
                Case "closed", "closed0", "closed1" : row("status_display") = My.Resources.GlobalStrings.completed
                Case "scheduled"
                    Dim tmp As Activity.WorkStates = Activity.WorkStates.Started
                    [Enum].TryParse(Of Activity.WorkStates)(row("workstate").ToString, tmp)
                    Select Case tmp
                        Case Activity.WorkStates.NotStarted : row("status_display") = "offen (geplant, Arbeit nicht begonnen)"
                        Case Activity.WorkStates.Started : row("status_display") = "offen (geplant, in Arbeit)"
                        Case Else : row("status_display") = "offen (geplant)"
                    End Select
                Case "running"
                    Dim tmp As Activity.WorkStates = Activity.WorkStates.Started
                    [Enum].TryParse(Of Activity.WorkStates)(row("workstate").ToString, tmp)
                    Select Case tmp
                        Case Activity.WorkStates.NotStarted : row("status_display") = "offen (läuft, Arbeit nicht begonnen)"
                        Case Activity.WorkStates.Started : row("status_display") = "offen (läuft, in Arbeit)"
                        Case Else : row("status_display") = "offen (läuft)"
                    End Select
                Case "overdue"
                    Dim tmp As Activity.WorkStates = Activity.WorkStates.Started
                    [Enum].TryParse(Of Activity.WorkStates)(row("workstate").ToString, tmp)
                    Select Case tmp
                        Case Activity.WorkStates.NotStarted : row("status_display") = "überfällig (Arbeit nicht begonnen)"
                        Case Activity.WorkStates.Started : row("status_display") = "überfällig (in Arbeit)"
                        Case Else : row("status_display") = My.Resources.GlobalStrings.open_overdue
                    End Select
                Case Else : row("status_display") = My.Resources.GlobalStrings.activity_unknown
            End Select
        Else
            ' For all remaining types only status counts: scheduled, running and overdue map to
            ' the open variants, the closed forms to completed, and anything else to
            ' activity_unknown.
            Select Case row("status").ToString
                Case "open" : row("status_display") = My.Resources.GlobalStrings.open
                Case "closed", "closed0", "closed1" : row("status_display") = My.Resources.GlobalStrings.completed
                Case "scheduled" : row("status_display") = My.Resources.GlobalStrings.open_planned
                Case "running" : row("status_display") = My.Resources.GlobalStrings.open_in_progress
                Case "overdue" : row("status_display") = My.Resources.GlobalStrings.open_overdue
                Case Else : row("status_display") = My.Resources.GlobalStrings.activity_unknown
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Saves a closed workflow post whose text may contain %USER%. Every regarding member is
    ''' attached, and the current user is added as a Mentioned member. text must not be Nothing,
    ''' because Replace is called on it.
    ''' </summary>
    Public Shared Sub CreateSystemPostActivity(ByVal text As String, Optional ByVal regardingmembers() As ActivityMemberBag = Nothing, Optional ByVal parentid As Object = Nothing)
        Dim act As Activity = Activity.CreateActivity(Activity.ActivityTypes.SystemPostWorkflow, False)
        Dim username_full As String

        If Not regardingmembers Is Nothing Then
            For Each reg As ActivitiesHelper.ActivityMemberBag In regardingmembers
                act.InsertMember(reg.ObjectID, reg.ObjectType, Activity.ActivityMemberTypes.Regarding, "")
            Next
        End If

        ' The mentioned member is always the logged-in user, whose ID comes from the application's
        ' UserInfo, and it is added after any regarding members.
        act.InsertMember(CERPApplication.Instance.UserInfo.ID, "user", Activity.ActivityMemberTypes.Mentioned, "")
        username_full = CERPApplication.Instance.UserInfo.UsernameFull


        ' A parentid of Nothing becomes DBNull.Value, so the post is saved without a parent; any
        ' other value is passed on unchanged.
        act.ParentID = If(parentid Is Nothing, DBNull.Value, parentid)
        ' Replace is case-sensitive and replaces every occurrence, so "%USER% closed the order"
        ' starts with the user's full name, while "%user%" stays as written.
        act.Text = text.Replace("%USER%", username_full)
        ' The start is set 300 milliseconds after Date.Now rather than exactly at it, and the post
        ' is marked closed before Save writes it.
        act.Date_Start = Date.Now.AddMilliseconds(300)
        act.Flag_Closed = True
        act.Save()
    End Sub

    ''' <summary>
    ''' An immutable pair of object type and id that CreateSystemPostActivity uses for regarding
    ''' members. The read-only auto-properties can only be set in the constructor.
    ''' </summary>
    Public Class ActivityMemberBag
        Public ReadOnly Property ObjectType As String = ""
        Public ReadOnly Property ObjectID As Integer = 0

        Public Sub New(ByVal objecttype As String, ByVal objectid As Integer)
            Me.ObjectType = objecttype
            Me.ObjectID = objectid
        End Sub
    End Class
End Class
