''' <summary>
''' A ribbon form for editing an appointment activity, which mirrors the regarding members, required
''' and optional attendees, location, end date, attachments and category of an ActivityAppointment
''' and writes user edits back to it. OnCustomLoad fills every list, builds the category menu and
''' then lays the form out, while ContentUpdate redraws the member lists and category later on. List
''' events insert or delete members on m_activity and then call the matching Update method to
''' redraw. UpdateView owns the vertical layout and the switch between the common pane and the poll
''' panel, using m_currentview and m_attendeesOptionalVisible as state shared with ExecuteCommand.
''' </summary>
Public Class WinActivityAppointment
    Inherits WinActivity

    ''' <summary>
    ''' Selects the pane UpdateView shows: Common hides PanelPoll and Poll shows it. Only the
    ''' startview commands in ExecuteCommand change it.
    ''' </summary>
    Private m_currentview As Views = Views.Common
    ''' <summary>
    ''' Starts True so that, when the optional-attendee toggle is unchecked, the first UpdateView
    ''' hides the list and pulls the fields below it upward; later calls re-lay out only when the
    ''' toggle and this flag disagree.
    ''' </summary>
    Private m_attendeesOptionalVisible As Boolean = True

    Public Enum Views As Integer
        Common = 1
        Poll = 2
    End Enum
    Public Sub New()
        Me.AutoScaleMode = LibSystem.FrameWork.GetAutoScaleMode
        InitializeComponent()


    End Sub


    Protected Overrides Sub OnCustomLoad()
        MyBase.OnCustomLoad()

        UpdateRegarding()
        UpdateAttendeesRequired()
        UpdateAttendeesOptional()
        UpdateCategory()

        Me.txtLocation.Text = CType(m_activity, ActivityAppointment).Location.ToString()
        Me.cmbDateEnd.BindableValue = CType(m_activity, ActivityAppointment).Date_End
        ' The toggle must be set before UpdateView runs at the end of this method, so an
        ' appointment that already has optional attendees opens with their list visible.
        If m_activity(Activity.ActivityMemberTypes.Attendee_Optional).Count > 0 Then Me.rtgCmdStartViewOptionalAttendees.Checked = True

        UpdateAttachments()
        UpdateCategorySelector()
        UpdateAttachmentMenu(rtgCmdStartInsertAttachment, lstAttachments.ctxSelectFiles.Commands("insert"))

        ' Stretches PanelPoll across PanelMain with equal margins on both sides. For example, a
        ' PanelMain width of 600 and a Left of 10 give a width of 580. The anchors set next keep
        ' it stretched when the form resizes.
        Me.PanelPoll.Width = Me.PanelMain.Width - 2 * Me.PanelPoll.Left
        Me.PanelPoll.Height = Me.PanelMain.Height - Me.PanelPoll.Top

        Me.PanelPoll.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top Or AnchorStyles.Bottom
        Me.PanelPoll.BackColor = Color.Transparent
        UpdateView()
    End Sub
    Protected Overridable Sub UpdateRegarding()
        Me.lstRegarding.ShowMembers(CType(m_activity, ActivityAppointment).Regarding.Values, False)
    End Sub

    ''' <summary>
    ''' A new regarding member can change which categories apply, so the category menu and the info
    ''' bar are rebuilt before the list redraws; UpdateCategory may clear a category that no longer
    ''' fits.
    ''' </summary>
    Private Sub lstregarding_ObjectSelected(ByVal id As Integer, ByVal objecttype As String, ByVal objectname As String, ByVal objectaddress As String) Handles lstRegarding.ObjectSelected
        m_activity.InsertMember(id, objecttype, Activity.ActivityMemberTypes.Regarding, "")

        UpdateCategorySelector()
        UpdateCategory()
        UpdateRegarding()
    End Sub

    Private Sub lstRegarding_ObjectOpen(ByVal key As String) Handles lstRegarding.ObjectOpen
        OpenMember(key)
    End Sub

    ''' <summary>
    ''' Removing a regarding member also changes which categories fit, so both the menu and the
    ''' category are checked again.
    ''' </summary>
    Private Sub lstRegarding_MemberDelete(ByVal key As String) Handles lstRegarding.MemberDelete
        DeleteMember(key)
        UpdateCategorySelector()
        UpdateCategory()
    End Sub

    Private Sub lstAttachments_AttachmentInsert(ByVal mode As AttachmentInsertModes, ByVal objecttype As String, ByVal objectid As Integer) Handles lstAttachments.AttachmentInsert
        InsertAttachment(mode, objecttype, objectid)
    End Sub

    Private Sub lstAttachments_AttachmentDelete(ByVal id As Integer) Handles lstAttachments.AttachmentDelete
        DeleteAttachment(id)
    End Sub

    Private Sub lstAttachments_AttachmentOpen(ByVal id As Integer) Handles lstAttachments.AttachmentOpen
        OpenAttachment(id)
    End Sub

    Protected Overridable Sub UpdateAttendeesRequired()
        Me.lstAttendees.ShowMembers(CType(m_activity, ActivityAppointment).Attendees_Required.Values, False)
    End Sub

    ''' <summary>
    ''' The member returned by InsertMember gets the picked display name before the list is redrawn
    ''' from m_activity.
    ''' </summary>
    Private Sub lstAttendees_ObjectSelected(ByVal id As Integer, ByVal objecttype As String, ByVal objectname As String, ByVal objectaddress As String) Handles lstAttendees.ObjectSelected
        Dim member As ActivityMember
        member = m_activity.InsertMember(id, objecttype, Activity.ActivityMemberTypes.Attendee_Required, "")
        member.MemberName = objectname
        UpdateAttendeesRequired()
    End Sub

    Private Sub lstAttendees_ObjectOpen(ByVal key As String) Handles lstAttendees.ObjectOpen
        OpenMember(key)
    End Sub

    Private Sub lstAttendees_MemberDelete(ByVal key As String) Handles lstAttendees.MemberDelete
        DeleteMember(key)
    End Sub

    Protected Overridable Sub UpdateAttendeesOptional()
        Me.lstAttendeesOptional.ShowMembers(CType(m_activity, ActivityAppointment).Attendees_Optional.Values, False)
    End Sub

    Private Sub lstAttendeesOptional_ObjectSelected(ByVal id As Integer, ByVal objecttype As String, ByVal objectname As String, ByVal objectaddress As String) Handles lstAttendeesOptional.ObjectSelected

        Dim member As ActivityMember
        member = m_activity.InsertMember(id, objecttype, Activity.ActivityMemberTypes.Attendee_Optional, "")
        member.MemberName = objectname
        UpdateAttendeesOptional()
    End Sub

    Private Sub lstAttendeesOptional_ObjectOpen(ByVal key As String) Handles lstAttendeesOptional.ObjectOpen
        OpenMember(key)
    End Sub

    Private Sub lstAttendeesOptional_MemberDelete(ByVal key As String) Handles lstAttendeesOptional.MemberDelete
        DeleteMember(key)
    End Sub

    Private Sub txtLocation_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLocation.TextChanged
        ' The text is written back only while m_changedetectionenabled is set; otherwise the edit
        ' stays in the control alone.
        If m_changedetectionenabled Then m_activity.Location = Me.txtLocation.Text
    End Sub

    Private Sub cmbDateEnd_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDateEnd.ValueChanged
        If m_changedetectionenabled Then
            m_activity.Date_End = Me.cmbDateEnd.BindableValue
        End If
    End Sub

    Private Sub txtLocation_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLocation.ButtonClick
        OnLocationChange(txtLocation)
    End Sub

    Public Overrides Sub ContentUpdate()
        MyBase.ContentUpdate()

        UpdateRegarding()
        UpdateAttendeesRequired()
        UpdateAttendeesOptional()
        UpdateCategory()
    End Sub

    Protected Overrides Sub ExecuteCommand(ByVal cmd As String)
        ' Keys are matched after lowercasing and trimming. The cases handled here return early,
        ' and every other key, including the selectcategory keys built in UpdateCategorySelector,
        ' goes on to the base class.
        Select Case cmd.ToLower.Trim
            Case "startviewoptionalattendees"
                ' Flips the toggle itself; UpdateView then shows or hides the optional list, since
                ' it compares the toggle with m_attendeesOptionalVisible.
                rtgCmdStartViewOptionalAttendees.Checked = Not rtgCmdStartViewOptionalAttendees.Checked
                UpdateView()
                Return
            Case "startviewcommon"
                m_currentview = Views.Common
                UpdateView()
                Return
            Case "startviewpoll"
                m_currentview = Views.Poll
                UpdateView()
                Return
            Case "insertattachment"
                Me.lstAttachments.PerformInsertFiles()
                Return
        End Select
        MyBase.ExecuteCommand(cmd)
    End Sub
    Protected Overrides Sub UpdateAttachments()
        MyBase.UpdateAttachments()

        lstAttachments.ShowAttachments(CType(m_activity, ActivityAppointment).Attachments.Values)
        ' UpdateView is needed here because the attachment count decides whether lstAttachments is
        ' shown and where txtText starts.
        UpdateView()
    End Sub
    ''' <summary>
    ''' Rebuilds the category drop-down from the activitiescategories value list, using only rows
    ''' with activitytype 2. It offers a row when its objecttype is null or matches,
    ''' case-insensitively, the ObjectType of the first regarding member. With no regarding members
    ''' the compared type is empty, so only null-typed rows pass that test. The menu shows only when
    ''' at least one category was added.
    ''' </summary>
    Protected Sub UpdateCategorySelector()
        Dim cmd As Janus.Windows.Ribbon.ButtonCommand
        Dim row As DataRow
        Dim addok As Boolean
        Dim cnt As Integer = 0

        Me.rtgCmdStartCategoriesSelect.Commands.Clear()
        For Each row In CERPApplication.Instance.ValueList("activitiescategories").Dataset.Tables(0).Select("activitytype=2")
            addok = False
            If IsDBNull(row("objecttype")) Then
                addok = True
            Else
                Dim o As String = ""
                If Me.m_activity(Activity.ActivityMemberTypes.Regarding).Count > 0 Then o = Me.m_activity(Activity.ActivityMemberTypes.Regarding).Values(0).ObjectType.ToLower
                If o = row("objecttype").ToString.ToLower Then
                    addok = True
                End If
            End If
            ' A later filter that can overrule the match above: a row stays only if its objecttype
            ' converts to 0 or equals the activity's ActivityType.
            If LibSystem.Conv.ToInteger(row("objecttype"), 0) = 0 Or LibSystem.Conv.ToInteger(row("objecttype"), 0) = Me.m_activity.ActivityType Then
            Else
                addok = False
            End If

            If addok Then
                cmd = New Janus.Windows.Ribbon.ButtonCommand("selectcategory:" & row("id").ToString, row("category").ToString)
                Me.rtgCmdStartCategoriesSelect.Commands.Add(cmd)
                cnt += 1
            End If
        Next

        ' A separator and a no-category entry are added only after real categories, so an empty
        ' result hides the whole group and never shows a lone reset entry.
        If cnt > 0 Then
            Dim sep As New Janus.Windows.Ribbon.SeparatorCommand
            Me.rtgCmdStartCategoriesSelect.Commands.Add(sep)
            cmd = New Janus.Windows.Ribbon.ButtonCommand("selectcategory_none", "Keine Kategorie")
            Me.rtgCmdStartCategoriesSelect.Commands.Add(cmd)
            Me.rtgStartCategories.Visible = True
        Else
            Me.rtgStartCategories.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the current category in the info bar and adjusts the view buttons to it. A null
    ''' CategoryID hides the bar. An id with no row shows a fallback label in gray. A row bound to
    ''' an object type needs the first regarding member to match it; for example, objecttype
    ''' "contact" with a member of type "Contact" matches, and the category name and colour are
    ''' shown.
    ''' </summary>
    Protected Overrides Sub UpdateCategory()
        MyBase.UpdateCategory()

        If IsDBNull(m_activity.CategoryID) Then
            Me.PanelInfoBar.Hide()

        Else
            Dim c As Integer = LibSystem.Conv.ToInteger(m_activity.CategoryID, 0)
            Dim rows() As DataRow
            rows = CERPApplication.Instance.ValueList("activitiescategories").Dataset.Tables(0).Select("id=" & c.ToString)
            If rows.Length = 0 Then
                lblInfobar.GradientColorTwo = Color.Gray
                lblInfobar.TextBold = "Unbekannte Kategorie"
            Else
                Dim doupdateinfobar As Boolean = False
                If IsDBNull(rows(0)("objecttype")) Then
                    doupdateinfobar = True
                Else
                    Dim o As String = ""
                    If Me.m_activity(Activity.ActivityMemberTypes.Regarding).Count > 0 Then o = Me.m_activity(Activity.ActivityMemberTypes.Regarding).Values(0).ObjectType.ToLower
                    If o = rows(0)("objecttype").ToString.ToLower Then
                        doupdateinfobar = True
                    End If
                End If

                ' A category bound to an object type that no longer matches the first regarding
                ' member is reset to null.
                If Not doupdateinfobar Then
                    m_activity.CategoryID = DBNull.Value
                    lblInfobar.GradientColorTwo = Color.Gray
                    lblInfobar.TextBold = "Unbekannte Kategorie"

                Else
                    Dim categoryColor As Color
                    Dim categoryName As String
                    ' The stored colour is read as a packed ARGB integer.
                    categoryColor = Color.FromArgb(LibSystem.Conv.ToInteger(rows(0)("color"), 0))
                    categoryName = rows(0)("category").ToString
                    lblInfobar.TextBold = categoryName
                    lblInfobar.GradientColorTwo = categoryColor
                End If
            End If

            lblInfobar.Text = " "
            lblInfobar.GradientColorOne = LibSystem.RGBHSL.SetBrightness(lblInfobar.GradientColorOne, 1.1)
            ' Both gradient colours and the marker follow the category colour, with the first
            ' gradient colour set to a 0.9 brightness of it.
            lblInfobar.GradientColorOne = LibSystem.RGBHSL.SetBrightness(lblInfobar.GradientColorTwo, 0.9)
            lblInfobar.MarkerColor = lblInfobar.GradientColorTwo

            ' Both branches click the common-view button, so each category refresh goes back to
            ' that button's view. The poll button appears only for categories that allow several
            ' views and are polls.
            If m_activity.CategoryCanUseMultiView Then
                Me.rtgCmdStartViewSeparator.Visible = True
                Me.rtgCmdStartViewCommon.Visible = True
                If m_activity.CategoryIsPoll Then
                    Me.rtgCmdStartViewPoll.Visible = True
                Else
                    Me.rtgCmdStartViewPoll.Visible = False
                End If
                Me.rtgCmdStartViewCommon.InvokeOnClick()
            Else
                Me.rtgCmdStartViewCommon.InvokeOnClick()
                Me.rtgCmdStartViewSeparator.Visible = False
                Me.rtgCmdStartViewCommon.Visible = False
                Me.rtgCmdStartViewPoll.Visible = False
            End If
            Me.PanelInfoBar.Show()
        End If

        ' The same layout rule as at the end of UpdateView, applied here without showing or hiding
        ' lstAttachments.
        If m_activity.Attachments.Count = 0 Then
            Me.txtText.Top = cmbDateEnd.Top + 27
            Me.txtText.Height = Me.PanelMain.ClientSize.Height - Me.txtText.Top - 10
        Else
            lstAttachments.Top = Me.cmbDateEnd.Top + 27
            Me.txtText.Top = lstAttachments.Top + 27
            Me.txtText.Height = Me.PanelMain.ClientSize.Height - Me.txtText.Top - 10
        End If

    End Sub
    Protected Overrides Sub UpdatePoll()
        MyBase.UpdatePoll()
        Me.ActivityPoll.Activity = m_activity
        ' Poll items are looked up by the category id as an integer. Activity is assigned first
        ' and Initialize runs last, after both inputs are set.
        Me.ActivityPoll.PollItems = Me.m_activity.PollItems(LibSystem.Conv.ToInteger(m_activity.CategoryID, 0))
        Me.ActivityPoll.Initialize()
    End Sub

    ''' <summary>
    ''' Fields are stacked in 27-pixel rows with each label 4 pixels below its control. For example,
    ''' txtSubject at 100 puts txtLocation at 127, cmbDate at 154 and cmbDateEnd at 181. txtText
    ''' then starts at 208, or lstAttachments takes 208 and txtText starts at 235, and txtText fills
    ''' PanelMain down to 10 pixels from the bottom.
    ''' </summary>
    Protected Overrides Sub UpdateView()
        MyBase.UpdateView()

        ' The stack moves only when the toggle changes: it sits below lstAttendeesOptional when
        ' that list is shown and below lstAttendees when it is hidden.
        If Me.rtgCmdStartViewOptionalAttendees.Checked AndAlso Me.m_attendeesOptionalVisible = False Then
            Me.lstAttendeesOptional.Show()
            Me.m_attendeesOptionalVisible = True

            Me.line1.Top = lstAttendeesOptional.Top + lstAttendeesOptional.Height
            Me.txtSubject.Top = line1.Top + line1.Height
            Me.lblSubject.Top = Me.txtSubject.Top + 4

            Me.txtLocation.Top = Me.txtSubject.Top + 27
            Me.lblLocation.Top = Me.txtLocation.Top + 4

            Me.cmbDate.Top = Me.txtLocation.Top + 27
            Me.lblDate.Top = Me.cmbDate.Top + 4
            Me.cmbDateEnd.Top = Me.cmbDate.Top + 27
            Me.lblDateEnd.Top = Me.cmbDateEnd.Top + 4

        ElseIf Not Me.rtgCmdStartViewOptionalAttendees.Checked AndAlso Me.m_attendeesOptionalVisible Then
            Me.lstAttendeesOptional.Hide()
            Me.m_attendeesOptionalVisible = False

            Me.line1.Top = lstAttendees.Top + lstAttendees.Height
            Me.txtSubject.Top = line1.Top + line1.Height
            Me.lblSubject.Top = Me.txtSubject.Top + 4

            Me.txtLocation.Top = Me.txtSubject.Top + 27
            Me.lblLocation.Top = Me.txtLocation.Top + 4

            Me.cmbDate.Top = Me.txtLocation.Top + 27
            Me.lblDate.Top = Me.cmbDate.Top + 4
            Me.cmbDateEnd.Top = Me.cmbDate.Top + 27
            Me.lblDateEnd.Top = Me.cmbDateEnd.Top + 4
        End If

        If m_activity.Attachments.Count = 0 Then
            lstAttachments.Hide()
            Me.txtText.Top = cmbDateEnd.Top + 27
            Me.txtText.Height = Me.PanelMain.ClientSize.Height - Me.txtText.Top - 10
        Else
            lstAttachments.Show()
            lstAttachments.Top = Me.cmbDateEnd.Top + 27
            Me.txtText.Top = lstAttachments.Top + 27
            Me.txtText.Height = Me.PanelMain.ClientSize.Height - Me.txtText.Top - 10
        End If

        ' The two view buttons are kept mutually exclusive here, whatever their earlier checked
        ' state.
        If Me.m_currentview = Views.Common Then
            rtgCmdStartViewCommon.Checked = True
            rtgCmdStartViewPoll.Checked = False
            Me.PanelPoll.Hide()
        Else
            rtgCmdStartViewCommon.Checked = False
            rtgCmdStartViewPoll.Checked = True
            Me.PanelPoll.Show()
        End If

    End Sub

    Private Sub lstAttachments_ShowEncyrptionInfo() Handles lstAttachments.ShowEncyrptionInfo
        ShowEncryptionInfo()
    End Sub

    ''' <summary>
    ''' The attachment menu is rebuilt each time it opens. The button stays checked while the menu
    ''' is open and is cleared again when it closes.
    ''' </summary>
    Private Sub rtgCmdInsertAttachment_DropDownOpening(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandCancelEventArgs) Handles rtgCmdStartInsertAttachment.DropDownOpening
        UpdateAttachmentMenu(rtgCmdStartInsertAttachment, lstAttachments.ctxSelectFiles.Commands("insert"))
        rtgCmdStartInsertAttachment.Checked = True
    End Sub

    Private Sub rtgCmdStartInsertAttachment_DropDownClosing(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.DropDownClosingEventArgs) Handles rtgCmdStartInsertAttachment.DropDownClosing
        rtgCmdStartInsertAttachment.Checked = False
    End Sub
End Class
