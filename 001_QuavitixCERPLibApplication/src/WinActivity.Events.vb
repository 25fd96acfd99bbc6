' Handles the events and ribbon commands of the activity editing window and keeps the held
' activity object (m_activity) in step with its controls. Control edits are written into the
' activity only while m_changedetectionenabled is true. Ribbon and command-bar clicks go through
' ExecuteCommand, which parses a few prefixed keys of the form "name:value" and otherwise
' dispatches on exact lower-cased keys. Actions that need a stored record first call
' EnsureFirstSave, which prompts while the ID is below zero, or EnsureSave, which prompts while
' changes are pending. Many overridable methods here have empty bodies, so derived windows can
' override them to react to saves, category changes, text-field inserts and drop-downs.
Imports Quavitix.CERP.LibSystem

Partial Public Class WinActivity
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExRibbonPanel

#Region "Variablen"

#End Region

#Region "Properties"

#End Region

#Region "Initialisierung"

    ''' <summary>
    ''' Runs the base close handling first, then passes this window to
    ''' CERPApplication.UpdateWindows.
    ''' </summary>
    Protected Overrides Sub OnFormClosed(ByVal e As System.Windows.Forms.FormClosedEventArgs)
        MyBase.OnFormClosed(e)
        CERPApplication.UpdateWindows(Me, True, False)
    End Sub

    ''' <summary>
    ''' Focusing the subject field can select its whole text, so the selection length is reset to
    ''' leave the caret without a highlighted selection. The "textfields" command goes through the
    ''' overridable ExecuteCommand, so an override receives it.
    ''' </summary>
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)
        txtSubject.Focus()
        txtSubject.TextBox.SelectionLength = 0
        If AutoShowTextFieldPanel Then ExecuteCommand("textfields")
    End Sub

    ''' <summary>
    ''' Growing and then shrinking the width by one pixel makes the form run a resize and layout
    ''' pass while leaving its final size unchanged. m_isshown becomes true only after this delayed
    ''' step.
    ''' </summary>
    Protected Overrides Sub OnShownDelayed()
        MyBase.OnShownDelayed()
        If AdjustSizeOnShown Then
            Me.Width = Me.Width + 1
            Me.Width = Me.Width - 1
        End If
        m_isshown = True
    End Sub

#End Region

#Region "Private Window updating"

#End Region

#Region "Private control events"

    ''' <summary>
    ''' While change detection is off, the subject box can be filled without writing back into the
    ''' activity.
    ''' </summary>
    Private Sub txtSubject_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubject.TextChanged
        If m_changedetectionenabled Then m_activity.Subject = txtSubject.Text
    End Sub

    ''' <summary>
    ''' The text is written back only when change detection is on, but the OnActivityTextChanged
    ''' hook runs on every change, including changes made while loading.
    ''' </summary>
    Private Sub txtText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtText.TextChanged
        If m_changedetectionenabled Then m_activity.Text = txtText.Text
        OnActivityTextChanged()
    End Sub

    Protected Overridable Sub OnActivityTextChanged()
    End Sub

    Private Sub cmbDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDate.ValueChanged
        If m_changedetectionenabled Then m_activity.Date_Start = cmbDate.BindableValue
    End Sub

    ''' <summary>
    ''' Checking follow-up unchecks Closed. That raises chkFlagClosed_CheckedChanged, which writes
    ''' Flag_Closed = False because detection is still on. Unchecking follow-up leaves Closed as it
    ''' is.
    ''' </summary>
    Private Sub chkFlagFollowup_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFlagFollowup.CheckedChanged
        If m_changedetectionenabled Then
            m_activity.Flag_Followup = chkFlagFollowup.Checked
            If chkFlagFollowup.Checked Then chkFlagClosed.Checked = False
        End If
    End Sub

    Private Sub chkFlagClosed_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFlagClosed.CheckedChanged
        If m_changedetectionenabled Then m_activity.Flag_Closed = chkFlagClosed.Checked
    End Sub

    ''' <summary>
    ''' The object is added as an Owner member whatever the change-detection flag is, and the owner
    ''' list is then redrawn from m_activity.Owner.
    ''' </summary>
    Private Sub lstOwner_ObjectSelected(ByVal id As Integer, ByVal objecttype As String, ByVal objectname As String, ByVal objectaddress As String) Handles lstOwner.ObjectSelected
        m_activity.InsertMember(id, objecttype, Activity.ActivityMemberTypes.Owner, objectaddress)
        UpdateOwner()
    End Sub

    ''' <summary>
    ''' The Alt+F4 test compares the modifiers for equality, so only a plain Alt+F4 matches. The
    ''' Ctrl+D test masks the Control bit, so Ctrl+Shift+D also opens the print tab.
    ''' LockWindowUpdate with the handle stops redrawing while the backstage switches tabs, and
    ''' IntPtr.Zero releases it. Ctrl+D is consumed even when CanPrint is false. Escape closes the
    ''' window only if the per-user registry value is true, and it defaults to False.
    ''' </summary>
    Private Sub WinObjectGenericEx_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F4 And e.Modifiers = Keys.Alt Then
            Me.Close()
            e.Handled = True
        End If
        If e.KeyCode = Keys.D And (e.Modifiers And Keys.Control) > 0 Then
            If m_activity.CanPrint() Then
                CERPWindowOffice2016Base.LockWindowUpdate(Me.Handle)
                Ribbon.BackstageMenu.Selected = True
                Ribbon.BackstageMenu.SelectedTab = backstage_print
                CERPWindowOffice2016Base.LockWindowUpdate(IntPtr.Zero)
            End If
            e.Handled = True
            e.SuppressKeyPress = True
        End If
        If e.KeyCode = Keys.Escape Then
            If CERPRegistry.GetBoolValue("UserInterface", "CloseActivityWindowsWithEscape", False, CERPRegistry.Hives.CurrentUser) Then
                Me.Close()
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only when the activity has unsaved changes. Cancel keeps the window open, Yes saves
    ''' before it closes, and No lets it close without saving.
    ''' </summary>
    Private Sub WinActivity_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If m_activity.HasChanges Then
            Select Case LibSystem.MessageBox.Show(My.Resources.GlobalStrings.save_before_closing_warning, MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, My.Resources.GlobalStrings.close, Nothing)
                Case DialogResult.Cancel
                    e.Cancel = True
                Case DialogResult.Yes
                    m_activity.Save()
                Case DialogResult.No
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The three save icons are released only after the form has fully closed, so they stay valid
    ''' while closing is still being decided.
    ''' </summary>
    Private Sub WinActivity_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Memory.DisposeObject(m_ico_save)
        Memory.DisposeObject(m_ico_save_tick)
        Memory.DisposeObject(m_ico_save_revert)
    End Sub

    Private Sub lstOwner_ObjectOpen(ByVal key As String) Handles lstOwner.ObjectOpen
        OpenMember(key)
    End Sub

    ''' <summary>
    ''' On a group header, the group is expanded and every data row whose category matches the group
    ''' value (compared case-insensitively) adds its trimmed field text on its own line. For
    ''' example, header caption "X" with fields "a" and "b" inserts CRLF "X:" CRLF "a" CRLF "b" CRLF
    ''' CRLF. On a record row, only that field plus a trailing space is inserted. Other row types
    ''' are ignored.
    ''' </summary>
    Private Sub gridTextfields_RowDoubleClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles gridTextfields.RowDoubleClick
        If e.Row.RowType = Janus.Windows.GridEX.RowType.GroupHeader Then
            e.Row.Expanded = True
            Dim category As String = e.Row.GroupValue.ToString()
            Dim fieldsText As String = ""
            For Each row As Janus.Windows.GridEX.GridEXRow In gridTextfields.GetDataRows()
                If row.Cells("category").Value.ToString().ToLower() = category.ToLower() Then fieldsText = fieldsText & row.Cells("field").Value.ToString().Trim() & vbCrLf
            Next
            fieldsText &= vbCrLf
            fieldsText = vbCrLf & e.Row.GroupCaption & ":" & vbCrLf & fieldsText
            OnInsertTextfield(fieldsText)
        ElseIf e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then
            OnInsertTextfield(e.Row.Cells("field").Value.ToString() & " ")
        End If
    End Sub

    Protected Overridable Sub OnInsertTextfield(ByVal value As String)
    End Sub

#End Region

#Region "Public Ribbon command handling"

    ''' <summary>
    ''' Callers pass either lower-cased keys (ribbon) or raw keys (command manager), so every test
    ''' here lower-cases the key itself. The value after a prefix is cut from the original cmd, so
    ''' its case is kept. The first two prefix tests are separate If blocks, so their keys also
    ''' reach the Select below, where no case matches them.
    ''' </summary>
    Protected Overridable Sub ExecuteCommand(ByVal cmd As String)
        If cmd.ToLower().Trim().StartsWith("selectcategory:") Then
            ' The text after "selectcategory:" is converted with 0 as the fallback.
            Dim categoryId As Integer = Conv.ToInteger(cmd.Substring("selectcategory:".Length), 0)
            ' The category row comes from the cached "activitiescategories" value list. If no row
            ' has this id, isPoll stays False.
            Dim rows As DataRow() = CERPApplication.Instance.ValueList("activitiescategories").Dataset.Tables(0).Select("id=" & categoryId)
            Dim isPoll As Boolean = False
            If rows.Length > 0 Then isPoll = Conv.ToBool(rows(0)("ispoll"), False)
            ' A poll category needs a stored activity (ID below zero means not yet saved).
            ' Answering No, which is the default button, returns without changing the category.
            ' Yes saves first and then applies the category.
            If m_activity.ID < 0 AndAlso isPoll Then
                If LibSystem.MessageBox.Show(My.Resources.GlobalStrings.to_select_this_category_the_activity_has_to_be_saved & vbCrLf & vbCrLf & My.Resources.GlobalStrings.would_you_like_to_save_this_activity, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, My.Resources.GlobalStrings.change_category, Nothing) = DialogResult.No Then Return
                m_activity.Save()
                OnActivitySaved()
            End If
            m_activity.CategoryID = categoryId
            UpdateCategory()
            ' Poll data is prepared only for poll categories, after the category has been stored
            ' on the activity.
            If isPoll Then UpdatePollData()
        End If

        ' Removes one user from the semicolon-separated NotifyUsers list, comparing trimmed names
        ' case-insensitively and dropping empty entries. Kept entries are not trimmed. For
        ' example, "A; b;;C" with "notify_user:B" becomes "A;C".
        If cmd.ToLower().StartsWith("notify_user:") Then
            Dim userName As String = cmd.Substring("notify_user:".Length)
            Dim joiner As New StringJoiner(Nothing)
            Dim users As String() = m_activity.NotifyUsers.Split(";"c)
            For Each user As String In users
                If user.Trim().Length > 0 Then
                    If user.Trim().ToUpper() <> userName.Trim().ToUpper() Then joiner.Add(user)
                End If
            Next
            m_activity.NotifyUsers = joiner.GetString(";")
            UpdateNotify()
        End If

        ' The parameter is split on colons: the first part is the database and the second is the
        ' file id, with 0 as the fallback. Only this prefix takes the If branch; every other key
        ' falls through to the Select below.
        If cmd.ToLower().StartsWith("insertfilesfromfilestorage:") Then
            Dim parameter As String = cmd.Substring("insertfilesfromfilestorage:".Length)
            Dim parts As String() = parameter.Split(":"c)
            Dim database As String = parts(0)
            Dim fileId As Integer = Conv.ToInteger(parts(1), 0)
            InsertAttachment(AttachmentInsertModes.FilesFromFilestorage, database, fileId)
        Else
            Select Case cmd.ToLower().Trim()
                Case "selectcategory_none"
                    ' DBNull clears the category instead of setting an id.
                    m_activity.CategoryID = DBNull.Value
                    UpdateCategory()

                Case "notify_clerks"
                    m_activity.NotifyClerks = Not m_activity.NotifyClerks
                    UpdateNotify()

                Case "notify_users"
                    ' Opens the user selector in single-select mode. A Nothing result leaves the
                    ' list unchanged. For each selected row, the user's system name is looked up,
                    ' and the list is rebuilt from the current non-empty entries, with the name
                    ' appended only if no entry matches it case-insensitively. For example, "A;B"
                    ' plus a user named "c" gives "A;B;c", and plus "b" stays "A;B".
                    Dim selected As List(Of DataRow) = CERPApplication.Instance.ActivityMemberSelect("user", "", ActivityMemberSelector.SelectorModes.Standard, "", 0, "", ActivityMemberSelector.ActivityMemberSelectorModes.SingleSelect, True, False)
                    If selected IsNot Nothing Then
                        Dim notifyJoiner As New StringJoiner(Nothing)
                        Dim notifyUsers As String() = m_activity.NotifyUsers.Split(";"c)
                        For Each row As DataRow In selected
                            Dim userId As Integer = Conv.ToInteger(row("objectid"), 0)
                            Dim userData As DataRow = CERPApplication.Instance.GetUserData(userId)
                            If userData IsNot Nothing Then
                                Dim systemName As String = Conv.ToString(userData("usersystemname"), "")
                                Dim found As Boolean = False
                                For Each notifyUser As String In notifyUsers
                                    If notifyUser.Trim().Length > 0 Then
                                        notifyJoiner.Add(notifyUser)
                                        If notifyUser.Trim().ToUpper() = systemName.Trim().ToUpper() Then found = True
                                    End If
                                Next
                                If Not found Then notifyJoiner.Add(systemName)
                            End If
                            m_activity.NotifyUsers = notifyJoiner.GetString(";")
                            UpdateNotify()
                        Next
                    End If

                ' EnsureSave ensures the archive is built from stored data. The archive goes under
                ' "Aktivität/<type name>" and is named "<type name>-<subject>". The Finally block
                ' restores the normal cursor even if archiving throws.
                Case "startorganizearchive_pdfa3b"
                    If EnsureSave() Then
                        Try
                            SetCursor(Cursors.WaitCursor)
                            Archiver.CreateArchive(m_activity, Archiver.ArchiveTypes.PDFA3B, "Aktivität/" & m_activity.ActivityTypeName, m_activity.ActivityTypeName & "-" & m_activity.Subject.ToString(), "archivefile.activity.default.html", True, Me)
                        Finally
                            SetCursor(Cursors.Default)
                        End Try
                    End If

                ' Same as the PDF/A-3b archive except that a ZIP archive is created.
                Case "startorganizearchive_zip"
                    If EnsureSave() Then
                        Try
                            SetCursor(Cursors.WaitCursor)
                            Archiver.CreateArchive(m_activity, Archiver.ArchiveTypes.ZIP, "Aktivität/" & m_activity.ActivityTypeName, m_activity.ActivityTypeName & "-" & m_activity.Subject.ToString(), "archivefile.activity.default.html", True, Me)
                        Finally
                            SetCursor(Cursors.Default)
                        End Try
                    End If

                Case "startorganizearchivebrowse"
                    ' Browsing only needs the activity's ID, so a first save is enough and pending
                    ' changes are not forced to be saved.
                    If EnsureFirstSave() Then Archiver.ShowArchiveBrowser(m_activity.ID, Me, False)

                ' The ribbon save command and the backstage save share this handling.
                Case "startactionssave", "backstage_save"
                    m_activity.Save()
                    OnActivitySaved()

                Case "startactionssaveclose"
                    m_activity.Save()
                    OnActivitySaved()
                    Me.Close()

                Case "startshareactivity"
                    ' The dialog is seeded with the four share flags, and they are copied back
                    ' only when the user confirms with OK.
                    Dim shareDialog As New WinActivityShare()
                    shareDialog.chkShareStaff.Checked = m_activity.Flag_Share_Staff
                    shareDialog.chkShareApplicants.Checked = m_activity.Flag_Share_Applicants
                    shareDialog.chkShareCustomers.Checked = m_activity.Flag_Share_Customers
                    shareDialog.chkShareVendors.Checked = m_activity.Flag_Share_Vendors
                    If shareDialog.ShowDialog(Me) = DialogResult.OK Then
                        m_activity.Flag_Share_Staff = shareDialog.chkShareStaff.Checked
                        m_activity.Flag_Share_Applicants = shareDialog.chkShareApplicants.Checked
                        m_activity.Flag_Share_Customers = shareDialog.chkShareCustomers.Checked
                        m_activity.Flag_Share_Vendors = shareDialog.chkShareVendors.Checked
                        UpdateShareState()
                    End If

                Case "startassignparent"
                    ' Needs a stored activity and a Regarding member. The first Regarding member
                    ' found gives the object whose activities are offered as parents. The parent
                    ' link is written to the database at once through the procedure, and the
                    ' in-memory ParentID is then set to match.
                    If EnsureFirstSave() Then
                        Dim regardingType As String = ""
                        Dim regardingId As Integer = 0
                        For Each regardingMember As ActivityMember In m_activity.Members.Values
                            If regardingMember.MemberType = Activity.ActivityMemberTypes.Regarding Then
                                regardingType = regardingMember.ObjectType
                                regardingId = regardingMember.ObjectID
                                Exit For
                            End If
                        Next
                        If regardingType = "" Then
                            LibSystem.MessageBox.ShowWarning(My.Resources.GlobalStrings.first_assign_this_activity_to_an_object_in_the_related_to_field_before_selecting_a_parent_activity, "Warnung", Nothing)
                        Else
                            Dim selector As New WinSelectEx_ActivitiesOfObject()
                            selector.RegardingObjectID = regardingId
                            selector.RegardingObjectType = regardingType
                            selector.ActivityID = m_activity.ParentID
                            If selector.ShowDialog(Me) = DialogResult.OK Then
                                CERPApplication.Instance.ContentDatabase.ExecuteProcedure("cerp_userconf.xupd_activity_parentid", New Object() {m_activity.ID, selector.ActivityID}, Quavitix.CERP.LibDatabase.Sql.CERPSqlDatabase.ConnectionModes.Default)
                                m_activity.ParentID = selector.ActivityID
                                UpdateParent()
                            End If
                        End If
                    End If

                Case "startactionssavecloseconfirm"
                    ' The member returned by OnCheckMemberConfirmation, if any, is marked
                    ' Confirmed before Save. The procedure that records confirmation flag 1 runs
                    ' after Save, so it receives the activity ID as it stands after saving.
                    Dim confirmMember As ActivityMember = OnCheckMemberConfirmation()
                    If confirmMember IsNot Nothing Then confirmMember.ConfirmationState = ActivityMember.ConfirmationStates.Confirmed
                    m_activity.Save()
                    If confirmMember IsNot Nothing Then CERPApplication.Instance.ContentDatabase.ExecuteProcedure("cerp_userconf.xupd_activity_member_confirmation", New Object() {m_activity.ID, DBNull.Value, confirmMember.MemberGuid, 1}, Quavitix.CERP.LibDatabase.Sql.CERPSqlDatabase.ConnectionModes.Default)
                    OnActivitySaved()
                    Me.Close()

                Case "startactionssavecloseunconfirm"
                    ' Mirrors the confirm command, but resets the member to New and records flag 0
                    ' after the save.
                    Dim unconfirmMember As ActivityMember = OnCheckMemberConfirmation()
                    If unconfirmMember IsNot Nothing Then unconfirmMember.ConfirmationState = ActivityMember.ConfirmationStates.New
                    m_activity.Save()
                    If unconfirmMember IsNot Nothing Then CERPApplication.Instance.ContentDatabase.ExecuteProcedure("cerp_userconf.xupd_activity_member_confirmation", New Object() {m_activity.ID, DBNull.Value, unconfirmMember.MemberGuid, 0}, Quavitix.CERP.LibDatabase.Sql.CERPSqlDatabase.ConnectionModes.Default)
                    OnActivitySaved()
                    Me.Close()

                Case "startactionssavecloseconfirmation"
                    ' Chooses save, close and confirm when the ribbon's confirm command is
                    ' enabled, and plain save and close otherwise, by calling ExecuteCommand again
                    ' with the chosen key.
                    If rtgCmdStartActionsSaveCloseConfirm.Enabled Then
                        ExecuteCommand("startactionssavecloseconfirm")
                    Else
                        ExecuteCommand("startactionssaveclose")
                    End If

                Case "insertfilesfromfolder"
                    ' Inserting from a folder needs no database name or file id, so an empty
                    ' string and 0 are passed.
                    InsertAttachment(AttachmentInsertModes.FilesFromFolder, "", 0)

                Case "backstage_quit"
                    Me.Close()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Ribbon keys are lower-cased here before dispatch.
    ''' </summary>
    Private Sub Ribbon_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles Ribbon.CommandClick
        ExecuteCommand(e.Command.Key.ToLower())
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only where it is attached with AddHandler.
    ''' The key is passed unchanged and relies on ExecuteCommand's own lower-casing.
    ''' </summary>
    Private Sub CommandManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs)
        ExecuteCommand(e.Command.Key)
    End Sub

    ''' <summary>
    ''' Forwards drop-down opening to an overridable hook, so derived windows can fill or cancel the
    ''' drop-down.
    ''' </summary>
    Private Sub Ribbon_CommandDropDownOpening(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandCancelEventArgs) Handles Ribbon.CommandDropDownOpening
        OnDropDownCommandOpening(sender, e)
    End Sub

    ''' <summary>
    ''' Forwards drop-down closing to an overridable hook.
    ''' </summary>
    Private Sub Ribbon_CommandDropDownClosing(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.DropDownClosingEventArgs) Handles Ribbon.CommandDropDownClosing
        OnDropDownCommandClosing(sender, e)
    End Sub

    Protected Overridable Sub OnDropDownCommandOpening(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandCancelEventArgs)
    End Sub

    Protected Overridable Sub OnDropDownCommandClosing(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.DropDownClosingEventArgs)
    End Sub

#Region "Ribbon options"

#End Region

#End Region

#Region "Parent handling"

#End Region

#Region "Window updating"

    ''' <summary>
    ''' The save status indicator is visible exactly while the activity has unsaved changes.
    ''' </summary>
    Protected Overridable Sub UpdateView()
        If m_activity.HasChanges Then
            StatusSave.Visible = True
        Else
            StatusSave.Visible = False
        End If
    End Sub

    Protected Overridable Sub OnActivitySaved()
    End Sub

    Protected Overridable Sub UpdateCategory()
    End Sub

    ''' <summary>
    ''' Builds the text fields offered for insertion. Each Regarding member reuses the preloaded
    ''' regarding object when the type (trimmed, case-insensitive) and the ID both match. Otherwise
    ''' the object is opened here and disposed right after use, so the preloaded one is never
    ''' disposed. Only entries with a non-blank value are added, and a key already present from an
    ''' earlier object makes SortedList.Add throw. Static fields get fresh GUID keys, so they never
    ''' collide with each other or with object keys.
    ''' </summary>
    Protected Function LoadRegardingTextfields() As SortedList(Of String, Activity.TextfieldData)
        Dim result As New SortedList(Of String, Activity.TextfieldData)
        For Each regardingMember As ActivityMember In m_activity(Activity.ActivityMemberTypes.Regarding).Values
            Dim regardingObject As ObjectGenericBase = Nothing
            Dim opened As Boolean = False
            If m_activity.PreloadedRegarding IsNot Nothing Then
                If regardingMember.ObjectType.ToLower().Trim() = m_activity.PreloadedRegarding.ObjectType.ToLower().Trim() AndAlso regardingMember.ObjectID = m_activity.PreloadedRegarding.ID Then regardingObject = m_activity.PreloadedRegarding
            End If
            If regardingObject Is Nothing Then
                regardingObject = CERPApplication.Instance.OpenObject(regardingMember.ObjectType.ToLower(), regardingMember.ObjectID)
                opened = True
            End If
            If regardingObject IsNot Nothing Then
                Dim objectData As SortedList(Of String, Activity.TextfieldData) = regardingObject.GetObjectDataForActivities()
                For Each key As String In objectData.Keys
                    If objectData(key).Value.Trim().Length > 0 Then result.Add(key, objectData(key))
                Next
            End If
            If opened Then Memory.DisposeObject(regardingObject)
        Next
        For Each field As Activity.TextfieldData In m_activity.StaticTextFields
            result.Add(Guid.NewGuid().ToString(), field)
        Next
        Return result
    End Function

#End Region

#Region "Window updating: Attachments"

    Protected Overridable Sub UpdateAttachments()
    End Sub

#End Region

#Region "Window updating: Relation"

#End Region

#Region "Window updating: Members"

    Protected Overridable Sub OpenMember(ByVal key As String)
        ' If opening the member returns a window, it is handed with this window to
        ' CERPApplication.WaitForUpdate.
        Dim memberWindow As Form = m_activity.OpenMember(m_activity.Members(key))
        If memberWindow IsNot Nothing Then CERPApplication.WaitForUpdate(memberWindow, Me)
    End Sub

    Protected Overridable Sub DeleteMember(ByVal key As String)
        ' After removing the member, ContentUpdate refreshes member names and the owner list.
        Dim member As ActivityMember = m_activity.Members(key)
        m_activity.RemoveMember(member)
        ContentUpdate()
    End Sub

#End Region

#Region "Window updating: Owner"

    Protected Overridable Sub UpdateOwner()
        ' Only the Owner members are shown, and False is passed as the second argument to
        ' ShowMembers.
        lstOwner.ShowMembers(m_activity.Owner.Values, False)
    End Sub

#End Region

#Region "Window updating: Poll"

    Protected Overridable Sub UpdatePoll()
    End Sub

    Private Sub UpdatePollData()
        ' A missing category counts as id 0. Poll items are reset only when the current category
        ' has none, so existing answers are kept.
        If m_activity.PollItems(Conv.ToInteger(m_activity.CategoryID, 0)).Values.Count = 0 Then m_activity.ResetPollItems()
        UpdatePoll()
    End Sub

#End Region

#Region "Window updating: Confirmations"

    ''' <summary>
    ''' Rebuilds the confirmations gallery in this order: the "confirmed" header, confirmed members
    ''' with their date as dd.MM.yy HH:mm, a blank separator, the "unconfirmed" header, then open
    ''' members. Only members whose type bit is set in ConfirmationMembers count. A header is hidden
    ''' when its group is empty, and the separator is hidden unless both groups have entries. For
    ''' example, 2 confirmed and 1 open give caption parameters "2" and "3". Finally the closed flag
    ''' is updated, with m_isloading passed through.
    ''' </summary>
    Protected Overridable Sub UpdateConfirmations()
        Dim lblConfirmed As New Janus.Windows.Ribbon.LabelCommand("lbl1", My.Resources.GlobalStrings.confirmed)
        lblConfirmed.ForegroundStyle.FontBold = True
        Dim lblSeparator As New Janus.Windows.Ribbon.LabelCommand("lbl2", "")
        Dim lblUnconfirmed As New Janus.Windows.Ribbon.LabelCommand("lbl3", My.Resources.GlobalStrings.unconfirmed)
        lblUnconfirmed.ForegroundStyle.FontBold = True
        Dim confirmedCount As Integer = 0
        Dim unconfirmedCount As Integer = 0
        rtgCmdStartConfirmations.Commands.Clear()
        rtgCmdStartConfirmations.Commands.Add(lblConfirmed)
        For Each member As ActivityMember In m_activity.Members.Values
            If (m_activity.ConfirmationMembers And member.MemberType) > 0 AndAlso member.ConfirmationState <> ActivityMember.ConfirmationStates.New Then
                Dim lblMember As New Janus.Windows.Ribbon.LabelCommand("lbl" & confirmedCount.ToString(), member.MemberName & " (" & Format(member.ConfirmationDate, "dd.MM.yy HH:mm") & ")")
                rtgCmdStartConfirmations.Commands.Add(lblMember)
                confirmedCount += 1
            End If
        Next
        rtgCmdStartConfirmations.Commands.Add(lblSeparator)
        rtgCmdStartConfirmations.Commands.Add(lblUnconfirmed)
        For Each openMember As ActivityMember In m_activity.Members.Values
            If (m_activity.ConfirmationMembers And openMember.MemberType) > 0 AndAlso openMember.ConfirmationState = ActivityMember.ConfirmationStates.New Then
                Dim lblOpenMember As New Janus.Windows.Ribbon.LabelCommand("lbl" & unconfirmedCount.ToString(), openMember.MemberName)
                rtgCmdStartConfirmations.Commands.Add(lblOpenMember)
                unconfirmedCount += 1
            End If
        Next
        If confirmedCount = 0 Then lblConfirmed.Visible = False
        If unconfirmedCount = 0 Then lblUnconfirmed.Visible = False
        If confirmedCount = 0 Or unconfirmedCount = 0 Then lblSeparator.Visible = False
        rtgCmdStartConfirmations.Text = ApplicationCommon.LocStr(My.Resources.GlobalStrings.confirmations_p1_of_p2, confirmedCount.ToString(), (confirmedCount + unconfirmedCount).ToString(), "", "")
        m_activity.UpdateFlagClosed4Confirmations(m_isloading)
    End Sub

#End Region

#Region "Ensure first save"

    ''' <summary>
    ''' Checks only whether the activity was ever stored (ID below zero), not whether it has pending
    ''' changes. A stored activity returns True without a prompt. Otherwise Yes saves and returns
    ''' True, and No returns False.
    ''' </summary>
    Protected Function EnsureFirstSave() As Boolean
        If m_activity.ID < 0 Then
            If LibSystem.MessageBox.ShowWarningYesNo(My.Resources.GlobalStrings.the_activity_has_to_be_saved_in_order_to_performe_this_action & vbCrLf & My.Resources.GlobalStrings.would_you_like_to_save_this_activity, "Warnung", Nothing) = DialogResult.Yes Then
                m_activity.Save()
                Return True
            Else
                Return False
            End If
        Else
            Return True
        End If
    End Function

#End Region

#Region "Ensure save"

    ''' <summary>
    ''' Unlike EnsureFirstSave, this tests for pending changes, so a stored activity with unsaved
    ''' edits is also prompted. Yes saves and returns True, and No returns False.
    ''' </summary>
    Protected Function EnsureSave() As Boolean
        If m_activity.HasChanges Then
            If LibSystem.MessageBox.ShowWarningYesNo(My.Resources.GlobalStrings.the_activity_has_to_be_saved_in_order_to_performe_this_action & vbCrLf & My.Resources.GlobalStrings.would_you_like_to_save_this_activity, "Warnung", Nothing) = DialogResult.Yes Then
                m_activity.Save()
                Return True
            Else
                Return False
            End If
        Else
            Return True
        End If
    End Function

#End Region

#Region "Auto update functionality"

    ''' <summary>
    ''' Member names are refreshed before the owner list is redrawn, so the list shows the updated
    ''' names.
    ''' </summary>
    Public Overrides Sub ContentUpdate()
        MyBase.ContentUpdate()
        m_activity.UpdateMemberNames()
        UpdateOwner()
    End Sub

#End Region

End Class
