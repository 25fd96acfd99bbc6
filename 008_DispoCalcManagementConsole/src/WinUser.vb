' A dialog that edits one user record held in UserData. It copies columns of the first table row
' into text boxes, check boxes, combo boxes and a color picker. It also binds two grids to the
' user_roles and user_costcenters tables of the same dataset. Only when the dialog closes with OK
' are the control values written back into that row. The add, remove and inactive handlers change
' the dataset directly as the user clicks, and the row-formatting handlers rewrite cell text for
' display only.
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibControls
Imports Quavitix.CERP.LibControls.CERPGridEXBase
Imports Quavitix.CERP.LibControls.CERPGridEX
Imports Quavitix.CERP.LibDatabase

Imports Janus.Windows.GridEX
Imports System.Drawing

Partial Public Class WinUser
    Inherits CERPWindowOffice2016ExDialog_OKCancel

    ''' <summary>
    ''' Calls the base load first, then copies every column into its control; each Conv call
    ''' supplies a fallback, so a DBNull column shows as an empty text box, an unchecked box or
    ''' combo value 0 instead of raising an error.
    ''' </summary>
    Protected Overrides Sub OnLoadInternal()
        MyBase.OnLoadInternal()

        ' Every read and write in this class goes through this same first row, so UserData is
        ' expected to hold exactly the edited user there.
        Dim row = UserData.GetFirstTableRow
        lblUserSystemName.Text = Conv.ToString(row("usersystemname"), "")
        txtUserName.Text = Conv.ToString(row("username"), "")
        txtUserNameFirst.Text = Conv.ToString(row("username_first"), "")
        txtUserNameShort.Text = Conv.ToString(row("username_short"), "")
        txtUserTitle.Text = Conv.ToString(row("usertitle"), "")
        txtUserPosition.Text = Conv.ToString(row("userposition"), "")
        txtUserPhone.Text = Conv.ToString(row("userphone"), "")
        txtUserFax.Text = Conv.ToString(row("userfax"), "")
        txtUserCellPhone.Text = Conv.ToString(row("usercellphone"), "")
        txtUserMail.Text = Conv.ToString(row("usermail"), "")

        Dim c As Color = Color.Empty
        ' A DBNull color stays Color.Empty, meaning no color; otherwise the stored integer is an
        ' ARGB value, e.g. -65536 gives opaque red, the same number ToArgb produces on save.
        If Not IsDBNull(row("color")) Then c = Color.FromArgb(Conv.ToInteger(row("color"), 0))
        ' With no automatic color, an empty selection can only come from a DBNull column, and
        ' OnFormClosing turns it back into DBNull.
        cmdColorPicker.ColorPicker.AutomaticColor = Color.Empty
        cmdColorPicker.SelectedColor = c

        EditBox10txtUserMailDisplayName.Text = Conv.ToString(row("usermail_displayname"), "")
        chkRightsDelete.Checked = Conv.ToBool(row("rights_delete"), False)
        chkRightsEditForeignCompanies.Checked = Conv.ToBool(row("rights_editforeigncompanies"), False)
        chkRightsEditOwnCompanies.Checked = Conv.ToBool(row("rights_editowncompanies"), False)
        ' These two rights fall back to True when the column is DBNull, unlike the other flags, so
        ' a user with no stored value is shown, and on OK saved, as allowed.
        chkRightsEditSchedule.Checked = Conv.ToBool(row("rights_editschedule"), True)
        chkRightsCanBeClerk.Checked = Conv.ToBool(row("rights_canbeclerk"), True)
        chkRightsCanSeeStaffBirthdays.Checked = Conv.ToBool(row("rights_canseestaffbirthdays"), False)
        chkRightsCanSeeStaffBirthdaysFull.Checked = Conv.ToBool(row("rights_canseestaffbirthdaysfull"), False)
        chkRightsAdminMessages.Checked = Conv.ToBool(row("rights_cansendadminmessages"), False)
        ' The delete-activity combos hold integer codes; 0 is selected when the column is DBNull,
        ' and OnFormClosing writes whatever SelectedValue holds back unchanged.
        cmbRightsActivitiesAppointments.SelectedValue = Conv.ToInteger(row("rights_deleteactivities_appointments"), 0)
        cmbRightsActivitiesAppointmentsGarage.SelectedValue = Conv.ToInteger(row("rights_deleteactivities_appointmentsgarage"), 0)
        cmbRightsActivitiesEMails.SelectedValue = Conv.ToInteger(row("rights_deleteactivities_emails"), 0)
        cmbRightsActivitiesNotes.SelectedValue = Conv.ToInteger(row("rights_deleteactivities_notes"), 0)
        cmbRightsActivitiesPhoneCalls.SelectedValue = Conv.ToInteger(row("rights_deleteactivities_phonecalls"), 0)
        cmbRightsActivitiesSMS.SelectedValue = Conv.ToInteger(row("rights_deleteactivities_sms"), 0)
        cmbRightsActivitiesSocialPosts.SelectedValue = Conv.ToInteger(row("rights_deleteactivities_socialposts"), 0)
        cmbRightsActivitiesTasks.SelectedValue = Conv.ToInteger(row("rights_deleteactivities_tasks"), 0)
        cmbRightsActivitiesAnnouncements.SelectedValue = Conv.ToInteger(row("rights_deleteactivities_announcements"), 0)
        cmbRightsActivitiesCirculars.SelectedValue = Conv.ToInteger(row("rights_deleteactivities_circulars"), 0)

        chkSalesIsSalesPerson.Checked = Conv.ToBool(row("sales_issalesperson"), False)
        chkRightsCanDiscardInvoicesOutgoing.Checked = Conv.ToBool(row("rights_candiscardinvoicesoutgoing"), False)
        chkEditAccountingRange.Checked = Conv.ToBool(row("isaccounting_admin"), False)

        ' The check box shows the inverse of the disabled column: checked means disabled is false.
        ' Setting it here can raise CheckedChanged, which writes the same state back into the row.
        chkIsInaktiv.Checked = Not Conv.ToBool(row("disabled"), False)

        chkRightsDeleteGDPRApplicants.Checked = Conv.ToBool(row("rights_delete_gdpr_applicant"), False)
        chkRightsDeleteGDPRStaff.Checked = Conv.ToBool(row("rights_delete_gdpr_staff"), False)
        chkRightsDeleteGDPRCRM.Checked = Conv.ToBool(row("rights_delete_gdpr_crm"), False)
        chkRightsDeleteGDPRVendor.Checked = Conv.ToBool(row("rights_delete_gdpr_vendor"), False)

        chkPolicyJobDontShowPrices.Checked = Conv.ToBool(row("policy_job_dontshowprices"), False)
        chkPolicyJobLimitEditToPersons.Checked = Conv.ToBool(row("policy_job_limitedittopersons"), False)
        chkPolicyJobLimitEditRequirements.Checked = Conv.ToBool(row("policy_job_limiteditrequirements"), False)
        chkPolicyJobDisableContactChange.Checked = Conv.ToBool(row("policy_job_disablecontactchange"), False)

        chkPolicyContactDisableOpenCompany.Checked = Conv.ToBool(row("policy_contact_disableopen_company"), False)
        chkPolicyContactLimitedEditCode.Checked = Conv.ToBool(row("policy_contact_limitededitcode"), False)
        chkPolicyContactDisableOpenPerson.Checked = Conv.ToBool(row("policy_contact_disableopen_person"), False)

        chkPolicyOpportunityDisableOpen.Checked = Conv.ToBool(row("policy_opportunity_disableopen"), False)

        chkPolicyReportDisableEditWhenValidated.Checked = Conv.ToBool(row("policy_report_disableeditwhenvalidated"), False)
        chkPolicyReportDisableUnvalidateWhenValidated.Checked = Conv.ToBool(row("policy_report_disableunvalidatewhenvalidate"), False)
        chkPolicyStaffDisableCreate.Checked = Conv.ToBool(row("policy_staff_disablecreate"), False)
        chkPolicyStaffForeignextDisableCreate.Checked = Conv.ToBool(row("policy_staff_foreignext_disablecreate"), False)

        chkPolicyAccountingDisableStaff.Checked = Conv.ToBool(row("policy_accounting_disablestaff"), False)


        ' Rows are 23 pixels high and the grid is sorted by role name with the filter row turned
        ' off.
        With gridRoles
            .RootTable.RowHeight = 23
            .AddColumn("rolename", "Benutzerrolle").ColumnType = ColumnType.ImageAndText
            .GetColumn("rolename").Image = My.Resources.png_16_database_connections
            ' The Typ column's raw value is a flag; gridRoles_FormattingRow replaces its text, and
            ' the column is set to compare on text.
            .AddColumn("is_adgroup", "Typ").CompareTarget = ColumnCompareTarget.Text
            ' sourcename is hidden but must stay in the table, because gridRoles_FormattingRow
            ' reads it to build the AD group label.
            .AddHiddenColumn("sourcename")

            ' Binding to the dataset table means rows added in cmdAddrole_Click appear after
            ' Refetch without a separate list.
            .SetDataBinding(UserData.Dataset, "user_roles")
            .RootTable.SortKeys.Add("rolename")
            .FilterMode = Janus.Windows.GridEX.FilterMode.None
        End With

        With gridCostCenters
            .RootTable.RowHeight = 23
            .AddHiddenColumn("id")
            .AddHiddenColumn("userid")

            ' The column stores the numeric cost center id; gridCostCenters_FormattingRow swaps
            ' the shown text for the name, and the column is set to compare on text.
            .AddColumn("costcenterid", "Kostenstelle").ColumnType = ColumnType.ImageAndText
            .GetColumn("costcenterid").CompareTarget = ColumnCompareTarget.Text
            .GetColumn("costcenterid").Image = My.Resources.png_16_task_euro

            .SetDataBinding(UserData.Dataset, "user_costcenters")
            .RootTable.SortKeys.Add("costcenterid")
            .FilterMode = Janus.Windows.GridEX.FilterMode.None
        End With

    End Sub

    ''' <summary>
    ''' The base handler runs first, then the row is written only for OK; Cancel or the close box
    ''' leaves the scalar columns as loaded.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(e As System.Windows.Forms.FormClosingEventArgs)
        MyBase.OnFormClosing(e)

        If Me.DialogResult = Windows.Forms.DialogResult.OK Then

            Dim row = UserData.GetFirstTableRow
            ' BeginEdit and EndEdit group all assignments into one edit of the row, so change
            ' events on it fire once at EndEdit rather than per column.
            row.BeginEdit()
            ' The system name label is read-only in the dialog, so this writes back the loaded
            ' value.
            row("usersystemname") = lblUserSystemName.Text
            row("username") = txtUserName.Text
            row("username_first") = txtUserNameFirst.Text
            row("username_short") = txtUserNameShort.Text
            row("usertitle") = txtUserTitle.Text
            row("userphone") = txtUserPhone.Text
            row("userfax") = txtUserFax.Text
            row("usercellphone") = txtUserCellPhone.Text
            row("usermail") = txtUserMail.Text
            row("usermail_displayname") = EditBox10txtUserMailDisplayName.Text
            row("userposition") = txtUserPosition.Text

            ' Color.Empty means no color was ever set, so the column gets DBNull instead of an
            ' ARGB integer.
            If cmdColorPicker.SelectedColor = System.Drawing.Color.Empty Then
                row("color") = DBNull.Value
            Else
                row("color") = cmdColorPicker.SelectedColor.ToArgb
            End If

            ' Flags are stored as integers 1 and 0, not Booleans; Conv.ToBool in OnLoadInternal
            ' reads them back.
            row("rights_delete") = If(chkRightsDelete.Checked, 1, 0)
            row("rights_editforeigncompanies") = If(chkRightsEditForeignCompanies.Checked, 1, 0)
            row("rights_editowncompanies") = If(chkRightsEditOwnCompanies.Checked, 1, 0)
            row("rights_editschedule") = If(chkRightsEditSchedule.Checked, 1, 0)
            row("rights_canbeclerk") = If(chkRightsCanBeClerk.Checked, 1, 0)
            row("rights_canseestaffbirthdays") = If(chkRightsCanSeeStaffBirthdays.Checked, 1, 0)
            row("rights_canseestaffbirthdaysfull") = If(chkRightsCanSeeStaffBirthdaysFull.Checked, 1, 0)

            row("rights_delete_gdpr_applicant") = If(chkRightsDeleteGDPRApplicants.Checked, 1, 0)
            row("rights_delete_gdpr_staff") = If(chkRightsDeleteGDPRStaff.Checked, 1, 0)
            row("rights_delete_gdpr_crm") = If(chkRightsDeleteGDPRCRM.Checked, 1, 0)
            row("rights_delete_gdpr_vendor") = If(chkRightsDeleteGDPRVendor.Checked, 1, 0)

            ' SelectedValue is written as is, so the column receives whatever object the combo's
            ' value member holds.
            row("rights_deleteactivities_appointments") = cmbRightsActivitiesAppointments.SelectedValue
            row("rights_deleteactivities_appointmentsgarage") = cmbRightsActivitiesAppointmentsGarage.SelectedValue
            row("rights_deleteactivities_emails") = cmbRightsActivitiesEMails.SelectedValue
            row("rights_deleteactivities_notes") = cmbRightsActivitiesNotes.SelectedValue
            row("rights_deleteactivities_phonecalls") = cmbRightsActivitiesPhoneCalls.SelectedValue
            row("rights_deleteactivities_sms") = cmbRightsActivitiesSMS.SelectedValue
            row("rights_deleteactivities_socialposts") = cmbRightsActivitiesSocialPosts.SelectedValue
            row("rights_deleteactivities_tasks") = cmbRightsActivitiesTasks.SelectedValue
            row("rights_deleteactivities_announcements") = cmbRightsActivitiesAnnouncements.SelectedValue
            row("rights_deleteactivities_circulars") = cmbRightsActivitiesCirculars.SelectedValue

            row("rights_candiscardinvoicesoutgoing") = If(chkRightsCanDiscardInvoicesOutgoing.Checked, 1, 0)
            row("rights_cansendadminmessages") = If(chkRightsAdminMessages.Checked, 1, 0)

            row("sales_issalesperson") = If(chkSalesIsSalesPerson.Checked, 1, 0)
            row("isaccounting_admin") = If(chkEditAccountingRange.Checked, 1, 0)

            row("policy_job_dontshowprices") = If(chkPolicyJobDontShowPrices.Checked, 1, 0)
            row("policy_job_limitedittopersons") = If(chkPolicyJobLimitEditToPersons.Checked, 1, 0)
            row("policy_job_limiteditrequirements") = If(chkPolicyJobLimitEditRequirements.Checked, 1, 0)
            row("policy_job_disablecontactchange") = If(chkPolicyJobDisableContactChange.Checked, 1, 0)

            row("policy_contact_disableopen_company") = If(chkPolicyContactDisableOpenCompany.Checked, 1, 0)
            row("policy_contact_disableopen_person") = If(chkPolicyContactDisableOpenPerson.Checked, 1, 0)
            row("policy_contact_limitededitcode") = If(chkPolicyContactLimitedEditCode.Checked, 1, 0)

            row("policy_opportunity_disableopen") = If(chkPolicyOpportunityDisableOpen.Checked, 1, 0)

            row("policy_report_disableeditwhenvalidated") = If(chkPolicyReportDisableEditWhenValidated.Checked, 1, 0)
            row("policy_report_disableunvalidatewhenvalidate") = If(chkPolicyReportDisableUnvalidateWhenValidated.Checked, 1, 0)
            row("policy_staff_disablecreate") = If(chkPolicyStaffDisableCreate.Checked, 1, 0)
            row("policy_staff_foreignext_disablecreate") = If(chkPolicyStaffForeignextDisableCreate.Checked, 1, 0)

            row("policy_accounting_disablestaff") = If(chkPolicyAccountingDisableStaff.Checked, 1, 0)

            ' Role and cost-center rows, and the disabled flag set in chkIsInaktiv_CheckedChanged,
            ' are changed in the dataset as the user acts, so the OK test above does not cover
            ' them.
            row.EndEdit()
        End If
    End Sub


    Private Sub m_updatetimer_Tick(sender As Object, e As EventArgs) Handles m_updatetimer.Tick

        If gridRoles.IsRecord Then
            Me.cmdRemoveRole.Enabled = False
        Else
            Me.cmdRemoveRole.Enabled = False
        End If

        ' The remove button is enabled only while the cost-center grid's current row is a data
        ' record, so cmdRemoveCostCenter_Click always has a row to delete.
        If gridCostCenters.IsRecord Then
            Me.cmdRemoveCostCenter.Enabled = True
        Else
            Me.cmdRemoveCostCenter.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Opens the role picker and adds the chosen role as a new user_roles row unless the user
    ''' already has it.
    ''' </summary>
    Private Sub cmdAddrole_Click(sender As Object, e As EventArgs) Handles cmdAddrole.Click

        Dim dlg As New WinSelectEx_UserRoles
        dlg.Database = Me.Database

        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            ' The dialog's ObjectID is taken as the role name; a null ID becomes an empty string.
            Dim rolename = Conv.ToString(dlg.ObjectID, "")
            ' Single quotes are doubled so the name stays one literal in the filter expression;
            ' a'b becomes rolename='a''b'.
            Dim rows = UserData.GetTableSelect("user_roles", "rolename='" & rolename.Replace("'", "''") & "'", "")

            ' Any existing row with that name, direct or from an AD group, blocks the add and
            ' shows a warning.
            If rows.Length > 0 Then
                MessageBox.ShowWarning("Der Benutzer ist bereits Mitglied dieser Rolle.", "Warnung", Nothing)
            Else
                Dim row = UserData.Dataset.Tables("user_roles").NewRow
                row.BeginEdit()
                row("rolename") = rolename
                ' sourcename gets the role name itself; is_adgroup stays unset, so the formatter
                ' treats it as false and shows the row as Direkt.
                row("sourcename") = rolename
                row("username") = lblUserSystemName.Text
                row.EndEdit()
                UserData.Dataset.Tables("user_roles").Rows.Add(row)
                ' Refetch reloads the grid from the bound table so the new row shows in sorted
                ' order.
                gridRoles.Refetch()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs per grid row while it is drawn and changes only displayed text and icon, never the
    ''' bound values.
    ''' </summary>
    Private Sub gridRoles_FormattingRow(sender As Object, e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gridRoles.FormattingRow
        If e.Row.RowType = RowType.Record Then
            ' A DBNull or false is_adgroup means a direct membership; true shows the group's
            ' sourcename, e.g. AD-Gruppe (Sales), plus a lock icon.
            If Not Conv.ToBool(e.Row.Cells("is_adgroup").Value, False) Then
                e.Row.Cells("is_adgroup").Text = "Direkt"
                e.Row.Cells("rolename").Image = My.Resources.png_16_recipients_list
            Else
                e.Row.Cells("is_adgroup").Text = "AD-Gruppe (" & e.Row.Cells("sourcename").Value.ToString & ")"
                e.Row.Cells("rolename").Image = My.Resources.png_16_recipients_list_lock
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resolves the stored cost center id to its name for display by looking it up in the
    ''' costcenters table of the same dataset.
    ''' </summary>
    Private Sub gridCostCenters_FormattingRow(sender As Object, e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gridCostCenters.FormattingRow
        If e.Row.RowType = RowType.Record Then
            Dim id As Integer = Conv.ToInteger(e.Row.Cells("costcenterid").Value, 0)
            ' A null or non-numeric id becomes 0 before the lookup.
            Dim rows = UserData.GetTableSelect("costcenters", "id=" & id.ToString, "")

            ' When no costcenters row matches, the cell keeps showing the raw id.
            If rows.Length > 0 Then
                e.Row.Cells("costcenterid").Text = rows(0)("name").ToString
            End If
        End If
    End Sub


    ''' <summary>
    ''' Opens the cost center picker and adds a user_costcenters row linking this user to the picked
    ''' entry.
    ''' </summary>
    Private Sub cmdAddCostCenter_Click(sender As Object, e As EventArgs) Handles cmdAddCostCenter.Click

        Dim dlg As New WinSelectCostCentersOrCarriers
        dlg.Database = Me.Database

        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim newrow As DataRow
            newrow = UserData.Dataset.Tables("user_costcenters").NewRow
            newrow.BeginEdit()
            ' userid comes from the id column of the edited user's row, tying the new link row to
            ' that user.
            newrow("userid") = UserData.GetFirstTableValue("id")
            ' The id is read from the picker's current grid row after it closes with OK.
            newrow("costcenterid") = dlg.gridCostCenters.GetRow.Cells("id").Value
            newrow.EndEdit()

            UserData.Dataset.Tables("user_costcenters").Rows.Add(newrow)

            ' Refetch makes the grid show the added row, which gridCostCenters_FormattingRow then
            ' labels by name.
            gridCostCenters.Refetch()

        End If

    End Sub

    ''' <summary>
    ''' Deletes the grid's current row; the timer keeps this button enabled only while that row is a
    ''' record.
    ''' </summary>
    Private Sub cmdRemoveCostCenter_Click(sender As Object, e As EventArgs) Handles cmdRemoveCostCenter.Click
        gridCostCenters.GetRow.Delete()

    End Sub

    ''' <summary>
    ''' Opens the detailed delete-rights dialog for this user's id, or 0 when the row has none.
    ''' </summary>
    Private Sub linkRightsDeleteDetailed_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkRightsDeleteDetailed.LinkClicked
        Dim dlg As New WinUserObjectRights
        dlg.UserID = Conv.ToInteger(UserData.GetFirstTableValue("id"), 0)

        ' The dialog's result triggers no action in this window.
        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

        End If

    End Sub

    ''' <summary>
    ''' Writes the state into the row right away rather than waiting for OK, storing a Boolean,
    ''' where OnFormClosing stores 1 or 0 for the other flags.
    ''' </summary>
    Private Sub chkIsInaktiv_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsInaktiv.CheckedChanged
        With UserData.GetFirstTableRow
            .BeginEdit()
            ' Checked means active, so disabled becomes False; unchecking stores True.
            .Item("disabled") = Not chkIsInaktiv.Checked
            .EndEdit()
        End With
    End Sub


    ''' <summary>
    ''' Starts the standard color dialog from the current selection and applies its result only on
    ''' OK; cancelling keeps the old color.
    ''' </summary>
    Private Sub cmdColorPicker_MoreColorsButtonClick(sender As Object, e As EventArgs) Handles cmdColorPicker.MoreColorsButtonClick
        Dim dlg As New ColorDialog
        dlg.Color = Me.cmdColorPicker.SelectedColor

        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Me.cmdColorPicker.SelectedColor = dlg.Color
        End If

    End Sub
End Class
