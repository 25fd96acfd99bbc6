' Shows a dialog for editing which roles and modules may read, write, delete or approve one file
' storage item, and writes the result back through a stored procedure. OnLoadInternal checks the
' item, loads role descriptions and, for object partitions, the module access list, and builds the
' grid. UpdateRoles gathers the row names into m_roles, and UpdateRolesRights rebuilds every grid
' row from m_roles and the item's four role lists. Cell clicks, adds and deletes change those
' lists or m_roles and then rebuild the grid. SaveRoles persists the lists only when the dialog
' closes with OK or before effective rights are shown.
Imports Quavitix.CERP.LibControls
Imports Quavitix.CERP.LibDatabase.Sql
Imports Quavitix.CERP.LibSystem
Imports Janus.Windows.GridEX
Imports Quavitix.CERP.LibApplication.ApplicationCommon

Public Class WinFileStorageItemRights
    Inherits CERPWindowOffice2016ExDialog_OKCancel
    ''' <summary>
    ''' Holds the rights of one grid row. True means the name is in the item's list for that right,
    ''' Empty means not set, and False is used only on the "#other" summary row to show the right is
    ''' held by listed roles alone.
    ''' </summary>
    Public Class Role
        Public Property Name As String
        Public Property CanRead As TriState = TriState.Empty
        Public Property CanWrite As TriState = TriState.Empty
        Public Property CanDelete As TriState = TriState.Empty
        ''' <summary>
        ''' Unlike the other rights, approval starts as False, but UpdateRolesRights sets all four
        ''' values explicitly.
        ''' </summary>
        Public Property CanApproval As TriState = TriState.False
    End Class
    Protected Overrides Sub OnLoadInternal()
        MyBase.OnLoadInternal()
        ' FileStorageItem must be assigned before the dialog loads. These checks throw before any
        ' data is loaded or any column is built.
        If Me.FileStorageItem Is Nothing Then Throw New InvalidOperationException("Element wurde nicht angegeben")
        If Me.FileStorageItem.FileStorage Is Nothing Then Throw New InvalidOperationException("Dateiablage wurde nicht angegeben")
        If TryCast(Me.FileStorageItem.FileStorage, FileStorage_SQLInternal) Is Nothing Then Throw New InvalidOperationException("Zugriffsrechte können nur für Elemente einer FileStorage_SQLInternal gesetzt werden")

        ' The result supplies role descriptions to gridACL_FormattingRow and is disposed in
        ' OnFormClosed.
        m_do_roles = CERPApplication.Instance.ContentDatabase.GetData("cerp_public.usr_getroles_all", New Object() {CERPApplication.Instance.UserInfo.UserSystemName}, Nothing, "Datenobjekt", CERPSqlDatabase.ConnectionModes.Automatic, False, "", False)
        ' For object partitions with an object type, the module list is loaded and modules are
        ' offered first, with role adding hidden behind linkExtended. Otherwise the role button
        ' takes the module button's place.
        If Me.FileStorageItem.FileStorage.PartitionKey = "object" AndAlso Me.FileStorageItem.FileStorage.ObjectType.Length > 0 Then
            m_dt_accesslist = CERPApplication.Instance.GetObjectAccessList(Me.FileStorageItem.FileStorage.ObjectType)
            cmdAddModule.Show()
            cmdAddRole.Hide()
            linkExtended.Show()
        Else
            cmdAddModule.Hide()
            cmdAddRole.Show()
            cmdAddRole.Top = cmdAddModule.Top
            linkExtended.Hide()
        End If
        Me.Info.TextCaption = "Hinweis"

        ' Columns are added in the order icon, role, roletype, read, write, delete, approval,
        ' sorter. The object arrays passed to AddItem in UpdateRolesRights must keep exactly this
        ' order.
        With gridACL
            .SaveColumnSettings = False
            .RootTable.RowHeight = 30
            .FilterMode = FilterMode.None
            .BoundMode = BoundMode.Unbound
            .HideSelection = HideSelection.Highlight
            .SelectedFormatStyle.ForeColor = Color.Empty
            .SelectedInactiveFormatStyle.ForeColor = Color.Empty

            With .AddIconColumn(My.Resources.png_16_database_security)
            End With
            With .AddColumn("role", "Berechtigendes Element", 300)
                .CompareTarget = ColumnCompareTarget.Text
            End With
            With .AddColumn("roletype", "Elementtyp", 80)
                .CompareTarget = ColumnCompareTarget.Text
            End With
            With .AddColumn("read", "Lesen", 80)
                .HeaderAlignment = TextAlignment.Center
                .TextAlignment = TextAlignment.Center
                .LineAlignment = TextAlignment.Center
                .CellStyle.ImageHorizontalAlignment = ImageHorizontalAlignment.Near
                .CellStyle.ImageVerticalAlignment = ImageVerticalAlignment.Top
                .CellStyle.ForeColor = SystemColors.GrayText
                .WordWrap = True
                .MaxLines = 3
            End With
            With .AddColumn("write", "Schreiben", 80)
                .HeaderAlignment = TextAlignment.Center
                .TextAlignment = TextAlignment.Center
                .LineAlignment = TextAlignment.Center
                .CellStyle.ImageHorizontalAlignment = ImageHorizontalAlignment.Near
                .CellStyle.ImageVerticalAlignment = ImageVerticalAlignment.Top
                .CellStyle.ForeColor = SystemColors.GrayText
                .WordWrap = True
                .MaxLines = 3
            End With
            With .AddColumn("delete", "Löschen", 80)
                .HeaderAlignment = TextAlignment.Center
                .TextAlignment = TextAlignment.Center
                .LineAlignment = TextAlignment.Center
                .CellStyle.ImageHorizontalAlignment = ImageHorizontalAlignment.Near
                .CellStyle.ImageVerticalAlignment = ImageVerticalAlignment.Top
                .CellStyle.ForeColor = SystemColors.GrayText
                .WordWrap = True
                .MaxLines = 3
            End With
            With .AddColumn("approval", "Genehmigen", 80)
                .HeaderAlignment = TextAlignment.Center
                .TextAlignment = TextAlignment.Center
                .LineAlignment = TextAlignment.Center
                .CellStyle.ImageHorizontalAlignment = ImageHorizontalAlignment.Near
                .CellStyle.ImageVerticalAlignment = ImageVerticalAlignment.Top
                .CellStyle.ForeColor = SystemColors.GrayText
                ' The approval column is shown only when the item forces approval. Its list is
                ' still loaded, saved and toggled either way.
                .Visible = Conv.ToBool(Me.FileStorageItem.Flag_ForceApproval)
            End With

            ' Role and module rows get sorter 1 and the "#other" row gets 2, so sorting by sorter
            ' and then role puts the summary row last. Within each group, rows sort by the stored
            ' role value, so "~" module names sort by their raw text.
            .AddHiddenColumn("sorter")
            .RootTable.SortKeys.Add("sorter")
            .RootTable.SortKeys.Add("role")

            Dim col As GridEXColumn = Nothing
            ' User sorting and dragging are turned off, so only the fixed sort keys decide row
            ' order.
            For Each col In .RootTable.Columns
                col.AllowRemove = InheritableBoolean.True
                col.AllowSort = False
                col.AllowDrag = False
            Next col

            col.WordWrap = True
            col.MaxLines = 3
        End With

        ' UpdateRoles must run first because UpdateRolesRights builds rows only from m_roles.
        Me.UpdateRoles()
        Me.UpdateRolesRights()
    End Sub
    ''' <summary>
    ''' Builds the union of the four role lists without duplicates, in first-seen order. Example:
    ''' Read {A,B} and Write {B,C} give m_roles [A,B,C].
    ''' </summary>
    Private Sub UpdateRoles()
        m_roles.Clear()

        For Each s As String In Me.FileStorageItem.Roles4Read
            If Not m_roles.Contains(s) Then
                m_roles.Add(s)
            End If
        Next s
        For Each s As String In Me.FileStorageItem.Roles4Write
            If Not m_roles.Contains(s) Then
                m_roles.Add(s)
            End If
        Next s
        For Each s As String In Me.FileStorageItem.Roles4Delete
            If Not m_roles.Contains(s) Then
                m_roles.Add(s)
            End If
        Next s
        For Each s As String In Me.FileStorageItem.Roles4Approval
            If Not m_roles.Contains(s) Then
                m_roles.Add(s)
            End If
        Next s
    End Sub
    ''' <summary>
    ''' Rebuilds every row from the item's lists. Each listed right becomes True for its role and
    ''' otherwise Empty. Any True right of any role turns the same right on "#other" to False.
    ''' Example: Read {A}, Write {} gives A read True and write Empty, while "#other" gets read
    ''' False and write Empty.
    ''' </summary>
    Private Sub UpdateRolesRights()
        ' Alle Einträge sortieren, aktuellen Benutzer als letzten darstellen
        gridACL.ClearItems()
        Dim roles As New SortedList(Of String, Role)
        ' Hinzufügen des aktuellen Benutzers an letzte Stelle
        Dim curruser As New Role
        curruser.Name = "#other"
        curruser.CanRead = TriState.Empty
        curruser.CanWrite = TriState.Empty
        curruser.CanDelete = TriState.Empty
        curruser.CanApproval = TriState.False
        ' When approval is forced, write and delete on "#other" start as False even if no role
        ' holds them.
        If Conv.ToBool(Me.FileStorageItem.Flag_ForceApproval) Then
            curruser.CanRead = TriState.Empty
            curruser.CanWrite = TriState.False
            curruser.CanDelete = TriState.False
            curruser.CanApproval = TriState.False
        End If
        ' SortedList.Add throws on a duplicate key. m_roles stays duplicate-free because every add
        ' to it checks Contains first.
        For Each s As String In m_roles
            Dim roleEntry As New Role
            roleEntry.Name = s
            roleEntry.CanRead = If(Me.FileStorageItem.Roles4Read.Contains(s), TriState.True, TriState.Empty)
            roleEntry.CanWrite = If(Me.FileStorageItem.Roles4Write.Contains(s), TriState.True, TriState.Empty)
            roleEntry.CanDelete = If(Me.FileStorageItem.Roles4Delete.Contains(s), TriState.True, TriState.Empty)
            roleEntry.CanApproval = If(Me.FileStorageItem.Roles4Approval.Contains(s), TriState.True, TriState.Empty)
            If roleEntry.CanRead = TriState.True Then
                curruser.CanRead = TriState.False
            End If
            If roleEntry.CanWrite = TriState.True Then
                curruser.CanWrite = TriState.False
            End If
            If roleEntry.CanDelete = TriState.True Then
                curruser.CanDelete = TriState.False
            End If
            If roleEntry.CanApproval = TriState.True Then
                curruser.CanApproval = TriState.False
            End If
            roles.Add(s, roleEntry)
        Next s

        roles.Add("#other", curruser)

        ' Einträge anzeigen - AKTUELLER BENUZTER ALS LETZTER
        m_isupdating = True
        ' Names starting with "#" are skipped here, so "#other" is added only once, after the
        ' loop.
        For Each s As Role In roles.Values
            If Not s.Name.StartsWith("#") Then
                Dim ismodule As Boolean = s.Name.StartsWith("~")

                ' An Empty right on a role row is replaced by the "#other" value, so the cell
                ' shows the fallback for that right. Example: if B is in no write list and no role
                ' has write, the cell stays Empty and shows "vererbt".
                gridACL.AddItem(New Object() {DBNull.Value, _
                                              s.Name, _
                                              If(ismodule, "module", "role"), _
                                              If(s.CanRead = TriState.Empty, roles("#other").CanRead, s.CanRead), _
                                              If(s.CanWrite = TriState.Empty, roles("#other").CanWrite, s.CanWrite), _
                                              If(s.CanDelete = TriState.Empty, roles("#other").CanDelete, s.CanDelete), _
                                              If(s.CanApproval = TriState.Empty, roles("#other").CanApproval, s.CanApproval), 1})
            End If
        Next s
        Dim u As Role = roles("#other")
        ' The summary row's type is "object" for object partitions. Otherwise it is an empty
        ' string, which the formatter shows as "Sonstige".
        gridACL.AddItem(New Object() {DBNull.Value, _
                                      u.Name, _
                                      If(Me.FileStorageItem.FileStorage.PartitionKey = "object", "object", ""), _
                                      u.CanRead, _
                                      u.CanWrite, _
                                      u.CanDelete, _
                                      u.CanApproval, _
                                      2})

        ' m_isupdating keeps gridACL_FormattingRow idle while rows are added. Refresh then formats
        ' all rows once.
        m_isupdating = False
        gridACL.Refresh()
        gridACL.MoveFirst()
    End Sub

    ''' <summary>
    ''' Only display text and images are changed here. Cell values keep their raw codes ("module",
    ''' "~name", TriState) because the click and delete handlers read them.
    ''' </summary>
    Private Sub gridACL_FormattingRow(sender As Object, e As RowLoadEventArgs) Handles gridACL.FormattingRow
        If m_isupdating Then Return
        If e.Row.RowType <> RowType.Record Then Return
        ' Zuweisung der Hilfstexte (grayed)
        Dim r As TriState

        ' Zuweisung der Bilder
        Select Case Conv.ToStringLT(e.Row.Cells("roletype").Value, "")
            ' The roletype codes come from UpdateRolesRights: "module" for "~" names, "role" for
            ' others, and "object" or empty for the summary row.
            Case "module"
                e.Row.Cells("roletype").Text = "Modul"
                e.Row.Cells("icon").Image = m_png_16_module
            Case "role"
                e.Row.Cells("roletype").Text = "Gruppe"
                e.Row.Cells("icon").Image = m_png_16_role
            Case "object"
                e.Row.Cells("roletype").Text = "Objekt"
                e.Row.Cells("icon").Image = m_png_16_role
            Case Else
                e.Row.Cells("roletype").Text = "Sonstige"
                e.Row.Cells("icon").Image = m_png_16_role
        End Select

        ' Each right maps to an image or text: True shows the ok image, False the cancel image,
        ' and Empty the text "vererbt" with no image. The same pattern repeats for write, delete
        ' and approval.
        r = CType(e.Row.Cells("read").Value, TriState)
        If r = TriState.True Then
            e.Row.Cells("read").Text = ""
            e.Row.Cells("read").Image = m_png_16_ok
        ElseIf r = TriState.False Then
            e.Row.Cells("read").Text = ""
            e.Row.Cells("read").Image = m_png_16_cancel
        ElseIf r = TriState.Empty Then
            e.Row.Cells("read").Text = "vererbt"
            e.Row.Cells("read").Image = Nothing
        End If
        r = CType(e.Row.Cells("write").Value, TriState)
        If r = TriState.True Then
            e.Row.Cells("write").Text = ""
            e.Row.Cells("write").Image = m_png_16_ok
        ElseIf r = TriState.False Then
            e.Row.Cells("write").Text = ""
            e.Row.Cells("write").Image = m_png_16_cancel
        ElseIf r = TriState.Empty Then
            e.Row.Cells("write").Text = "vererbt"
            e.Row.Cells("write").Image = Nothing
        End If
        r = CType(e.Row.Cells("delete").Value, TriState)
        If r = TriState.True Then
            e.Row.Cells("delete").Text = ""
            e.Row.Cells("delete").Image = m_png_16_ok
        ElseIf r = TriState.False Then
            e.Row.Cells("delete").Text = ""
            e.Row.Cells("delete").Image = m_png_16_cancel
        ElseIf r = TriState.Empty Then
            e.Row.Cells("delete").Text = "vererbt"
            e.Row.Cells("delete").Image = Nothing
        End If
        r = CType(e.Row.Cells("approval").Value, TriState)
        If r = TriState.True Then
            e.Row.Cells("approval").Text = ""
            e.Row.Cells("approval").Image = m_png_16_ok
        ElseIf r = TriState.False Then
            e.Row.Cells("approval").Text = ""
            e.Row.Cells("approval").Image = m_png_16_cancel
        ElseIf r = TriState.Empty Then
            e.Row.Cells("approval").Text = "vererbt"
            e.Row.Cells("approval").Image = Nothing
        End If

        ' The summary row is labelled "Benutzer" when it is the only row in the grid, and "Andere
        ' Benutzer" otherwise.
        If Conv.ToString(e.Row.Cells("role").Value, "").StartsWith("#other") Then
            If gridACL.RowCount = 1 Then
                e.Row.Cells("role").Text = "Benutzer"
            Else
                e.Row.Cells("role").Text = "Andere Benutzer"
            End If
        ElseIf Conv.ToString(e.Row.Cells("role").Value, "").StartsWith("~") Then
            ' The "~" prefix is stripped and the module is looked up in the access list. Quotes
            ' are doubled for the DataTable filter, and anything other than exactly one match is
            ' shown as unknown.
            Dim modulename As String = Conv.ToString(e.Row.Cells("role").Value, "").Substring(1)
            Dim drs() As DataRow = m_dt_accesslist.Select("modulename='" & modulename.Replace("'", "''") & "'")
            If drs.Length = 1 Then
                e.Row.Cells("role").Text = drs(0)("moduledescription").ToString()
            Else
                e.Row.Cells("role").Text = ApplicationCommon.LocStr("Unbekanntes Modul (%p1%)", modulename)
            End If

        Else
            ' The role name is matched with a LIKE filter and quotes are doubled. The first
            ' matching row's description is used, a blank description falls back to the raw name,
            ' and no match is shown as an unknown group.
            Dim dr As DataRow = m_do_roles.GetFirstTableRow("rolename like '" & Conv.ToString(e.Row.Cells("role").Value, "").Replace("'", "''") & "'")
            If dr IsNot Nothing Then
                Dim txt As String = Conv.ToString(dr("roledescription"), "").Trim
                If txt.Length = 0 Then txt = Conv.ToString(e.Row.Cells("role").Value, "")
                e.Row.Cells("role").Text = txt
            Else
                e.Row.Cells("role").Text = ApplicationCommon.LocStr("Unbekannte Gruppe (%p1%)", Conv.ToString(e.Row.Cells("role").Value, ""))
            End If


        End If
    End Sub
    ''' <summary>
    ''' A left click on a right cell toggles the role name's membership in the matching list on
    ''' FileStorageItem itself, then rebuilds the grid. These changes stay on the item in memory
    ''' even if the dialog is later cancelled; only the database write waits for OK.
    ''' </summary>
    Private Sub gridACL_MouseDown(sender As Object, e As MouseEventArgs) Handles gridACL.MouseDown
        ' Prüfen ob die Zelle editierbar ist
        If e.Button <> Windows.Forms.MouseButtons.Left Then Return
        Dim col As GridEXColumn = gridACL.ColumnFromPoint
        Dim rowp As Integer = gridACL.RowPositionFromPoint
        ' A negative row position means the click landed outside any data row, for example on the
        ' header.
        If col Is Nothing OrElse rowp <= -1 Then Return
        Dim row As GridEXRow = gridACL.GetRow(rowp)
        Dim rolename As String = Conv.ToString(row.Cells("role").Value, "")
        ' The "#other" row is derived from the other rows, so its cells cannot be toggled.
        If rolename.StartsWith("#") Then Return

        Select Case col.Key.ToLower
            Case "read"
                If Me.FileStorageItem.Roles4Read.Contains(rolename) Then Me.FileStorageItem.Roles4Read.Remove(rolename) Else Me.FileStorageItem.Roles4Read.Add(rolename)
                Me.UpdateRolesRights()
            Case "write"
                If Me.FileStorageItem.Roles4Write.Contains(rolename) Then Me.FileStorageItem.Roles4Write.Remove(rolename) Else Me.FileStorageItem.Roles4Write.Add(rolename)
                Me.UpdateRolesRights()
            Case "delete"
                If Me.FileStorageItem.Roles4Delete.Contains(rolename) Then Me.FileStorageItem.Roles4Delete.Remove(rolename) Else Me.FileStorageItem.Roles4Delete.Add(rolename)
                Me.UpdateRolesRights()
            Case "approval"
                If Me.FileStorageItem.Roles4Approval.Contains(rolename) Then Me.FileStorageItem.Roles4Approval.Remove(rolename) Else Me.FileStorageItem.Roles4Approval.Add(rolename)
                Me.UpdateRolesRights()
            ' Clicks on the icon, name or type columns return early, so m_isdirty is left
            ' unchanged for them.
            Case Else
                Return
        End Select

        m_isdirty = True
    End Sub

    Protected Overrides Sub OnFormClosing(e As System.Windows.Forms.FormClosingEventArgs)
        MyBase.OnFormClosing(e)
        ' Rights are written only when the dialog closes with OK. Any other close skips SaveRoles.
        If Me.DialogResult = System.Windows.Forms.DialogResult.OK Then
            Me.SaveRoles()
        End If
    End Sub

    Protected Overrides Sub OnFormClosed(e As System.Windows.Forms.FormClosedEventArgs)
        MyBase.OnFormClosed(e)
        Memory.DisposeObject(m_do_roles)
    End Sub

    ''' <summary>
    ''' Sends the item's UniqueId and the four lists, each turned into one string by StringJoiner
    ''' with ";" as separator. Names that are only in m_roles and in no list are not saved.
    ''' </summary>
    Protected Sub SaveRoles()
        Dim joiner As StringJoiner

        joiner = New StringJoiner
        For Each s As String In Me.FileStorageItem.Roles4Read
            joiner.Add(s)
        Next s
        Dim sread As String = joiner.GetString(";")
        joiner = New StringJoiner
        For Each s As String In Me.FileStorageItem.Roles4Write
            joiner.Add(s)
        Next s
        Dim swrite As String = joiner.GetString(";")
        joiner = New StringJoiner
        For Each s As String In Me.FileStorageItem.Roles4Delete
            joiner.Add(s)
        Next s
        Dim sdelete As String = joiner.GetString(";")
        joiner = New StringJoiner
        For Each s As String In Me.FileStorageItem.Roles4Approval
            joiner.Add(s)
        Next s
        Dim sapproval As String = joiner.GetString(";")

        Dim parameters() As Object = New Object() {Me.FileStorageItem.UniqueId, sread, swrite, sdelete, sapproval}
        CERPApplication.Instance.ContentDatabase.ExecuteProcedure("cerp_userconf.xupd_filestorage_file_rights", parameters)
        ' The folder refresh comes after the procedure so it can pick up the new rights.
        Me.FileStorageItem.FileStorage.UpdateFolders()
        ' Exceptions from refreshing the current files are swallowed, so the save still counts as
        ' done and m_isdirty is cleared. Exceptions from UpdateFolders are not caught.
        Try
            Me.FileStorageItem.FileStorage.UpdateCurrentFiles()
        Catch ex As Exception
        End Try
        m_isdirty = False
    End Sub

    ''' <summary>
    ''' Delete is enabled whenever the grid has a current row, including "#other", which
    ''' cmdDeleteRole_Click then refuses.
    ''' </summary>
    Private Sub m_updatetimer_Tick(sender As Object, e As EventArgs) Handles m_updatetimer.Tick
        If Me.gridACL.GetRow IsNot Nothing Then
            Me.cmdDeleteRole.Enabled = True
        Else
            Me.cmdDeleteRole.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' On confirmation, the name is removed from all four lists and from m_roles. Without the
    ''' m_roles removal, the row would come back with all rights Empty on the next rebuild.
    ''' </summary>
    Private Sub cmdDeleteRole_Click(sender As Object, e As EventArgs) Handles cmdDeleteRole.Click
        If gridACL.IsRecord Then
            Dim sitem As String = Conv.ToString(gridACL.GetRow().Cells("role").Value, "")
            If sitem.StartsWith("#other") Then
                MessageBox.ShowWarning("Dieses Element kann nicht entfernt werden.", "Warnung")
                Return
            End If

            If MessageBox.ShowWarningYesNo("Möchten Sie dieses Element wirklich entfernen?", _
                                           "Warnung") = System.Windows.Forms.DialogResult.Yes Then

                If Me.FileStorageItem.Roles4Read.Contains(sitem) Then Me.FileStorageItem.Roles4Read.Remove(sitem)
                If Me.FileStorageItem.Roles4Write.Contains(sitem) Then Me.FileStorageItem.Roles4Write.Remove(sitem)
                If Me.FileStorageItem.Roles4Delete.Contains(sitem) Then Me.FileStorageItem.Roles4Delete.Remove(sitem)
                If Me.FileStorageItem.Roles4Approval.Contains(sitem) Then Me.FileStorageItem.Roles4Approval.Remove(sitem)

                If m_roles.Contains(sitem) Then m_roles.Remove(sitem)
                Me.UpdateRolesRights()
            End If
        End If

    End Sub

    ''' <summary>
    ''' A new role is added only to m_roles, so its row first shows the "#other" fallbacks. It
    ''' reaches a list, and so the save, only after a right cell is clicked.
    ''' </summary>
    Private Sub cmdAddRole_Click(sender As Object, e As EventArgs) Handles cmdAddRole.Click
        Dim db As New WinSelectEx_DatabaseRoles
        If db.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            Dim srole As String = Conv.ToString(db.RoleName, "").Trim()
            If m_roles.Contains(srole) Then
                MessageBox.ShowWarning("Die ausgewählte Gruppe ist bereits in der Liste enthalten.", _
                                       "Warnung")
            Else
                m_roles.Add(srole)
                Me.UpdateRolesRights()
            End If
        End If
        db.Dispose()

    End Sub

    ''' <summary>
    ''' Module entries are stored with a "~" prefix, which separates them from roles in the type
    ''' column and in formatting. An empty selection yields just "~" and is dropped.
    ''' </summary>
    Private Sub cmdAddModule_Click(sender As Object, e As EventArgs) Handles cmdAddModule.Click
        Dim db As New WinSelectEx_ObjectModules
        db.ObjectType2 = Me.FileStorageItem.FileStorage.ObjectType
        If db.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            Dim srole As String = "~" & Conv.ToString(db.ObjectModuleName, "").Trim()
            If srole = "~" Then db.Dispose() : Return

            If m_roles.Contains(srole) Then
                MessageBox.ShowWarning("Das ausgewählte Modul ist bereits in der Liste enthalten.", "Warnung")
            Else
                m_roles.Add(srole)
                Me.UpdateRolesRights()
            End If
        End If
        db.Dispose()

    End Sub

    Private Sub cmdShowEffectiveRights_Click(sender As Object, e As EventArgs) Handles cmdShowEffectiveRights.Click
        ' Effective rights are read from what is saved, so unsaved toggles must be written first.
        ' Answering No aborts without showing the dialog.
        If m_isdirty Then
            Dim th As System.Windows.Forms.DialogResult = MessageBox.ShowWarningYesNo("Um die effektiven Berechtigungen anzuzeigen, müssen die von Ihnen durchgeführten Änderungen gespeichert werden." & vbNewLine & "Möchten Sie die Änderungen jetzt speichern?", "Warnung")
            If th = System.Windows.Forms.DialogResult.Yes Then
                If m_isdirty Then Me.SaveRoles()
            Else
                Return
            End If
        End If

        Dim wi As New WinFileStorageItemRightsEffective
        wi.FileStorageItem = Me.FileStorageItem
        wi.ShowDialog(Me)
        wi.Dispose()

    End Sub

    ''' <summary>
    ''' This must be set before the dialog is shown, because OnLoadInternal throws if it is missing.
    ''' </summary>
    Public Property FileStorageItem As FileStorageItem

    ''' <summary>
    ''' These are the names shown as rows: every name in the four lists, plus roles or modules added
    ''' but not yet given any right.
    ''' </summary>
    Protected m_roles As New List(Of String)
    Protected m_do_roles As CERPSqlDataObject
    ''' <summary>
    ''' This table is loaded only for object partitions with an object type. It is read when a "~"
    ''' module row is formatted.
    ''' </summary>
    Protected m_dt_accesslist As DataTable

    ''' <summary>
    ''' Set by cell toggles and cleared by SaveRoles. It enables the cancel button and triggers the
    ''' save prompt before effective rights are shown.
    ''' </summary>
    Protected m_isdirty As Boolean = False
    Protected m_png_16_ok As Image = My.Resources.png_16_ok
    Protected m_png_16_cancel As Image = My.Resources.png_16_cancel
    Protected m_png_16_role As Image = My.Resources.png_16_database_security
    Protected m_png_16_module As Image = My.Resources.png_16_document_text1
    Protected m_png_16_other As Image = My.Resources.png_16_paper_man_blue

    ''' <summary>
    ''' A second handler on the same timer enables cancel only while there are unsaved toggles.
    ''' </summary>
    Private Sub m_updatetimer_Tick_1(sender As Object, e As EventArgs) Handles m_updatetimer.Tick
        Me.cmdCancel.Enabled = m_isdirty
    End Sub

    ''' <summary>
    ''' Reveals role adding in object partitions and moves the delete button below the add-role
    ''' button, 6 pixels apart.
    ''' </summary>
    Private Sub linkExtended_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkExtended.LinkClicked
        Me.linkExtended.Hide()
        cmdAddRole.Show()
        cmdDeleteRole.Top = cmdAddRole.Top + cmdAddRole.Height + 6
    End Sub
End Class
