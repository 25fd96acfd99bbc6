' A form for editing a phone-call activity. On load it fills the regarding list, the category
' ribbon, and the call-type and work-state combos. It also offers the regarding members' business
' phone numbers as choices. Edits to the number, call type and work state are written straight
' back to the shared m_activity, guarded by the m_isloading and m_changedetectionenabled flags.
' Adding or removing a regarding member refreshes the category selector and info bar, because both
' depend on the first regarding member. Ribbon commands dial the number or hand the note to a
' chosen user, and a timer disables dialing while that number is in a current call.
Imports Quavitix.CERP.LibSystem
Imports Janus.Windows.GridEX
Imports System.Collections.Generic

Public Class WinActivityPhoneCall

    Sub New()
        MyBase.New()

        ' The scale mode is set before InitializeComponent, so it is already in place when the
        ' designer builds the controls.
        Me.AutoScaleMode = Quavitix.CERP.LibSystem.FrameWork.GetAutoScaleMode

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

   
    Protected Overrides Sub OnCustomLoad()
        MyBase.OnCustomLoad()

        ' The regarding members are loaded first, because both category routines read the first
        ' regarding member's object type.
        UpdateRegarding()
        UpdateCategory()
        UpdateCategorySelector()

        cmbPhonecalltype.Items.Clear()
        ' Each item carries the integer that the SelectedValueChanged handler casts to
        ' PhoneCallTypes, so the values 0, 1 and 2 must stay in step with that enum.
        cmbPhonecalltype.Items.Add(My.Resources.GlobalStrings.not_available, 0)
        cmbPhonecalltype.Items.Add(My.Resources.GlobalStrings.incoming_call, 1)
        cmbPhonecalltype.Items.Add(My.Resources.GlobalStrings.outgoing_call, 2)

        Me.txtPhoneNumber.Text = Conv.ToString(CType(Me.m_activity, ActivityPhoneCall).PhoneNumber, "")

        cmbPhonecalltype.SelectedValue = Conv.ToInteger(CType(Me.m_activity, ActivityPhoneCall).PhoneCallType, 0)
        ' The item values are numeric enum values, so the handler's TryParse turns a value such as
        ' "20" into the matching WorkStates member.
        cmbWorkState.Items.Add("Geplant", 0)
        cmbWorkState.Items.Add("Erreicht", 20)
        cmbWorkState.Items.Add("Nicht erreicht", 21)

        cmbWorkState.SelectedValue = Conv.ToInteger(Me.m_activity.WorkState, 0)
    End Sub

    Protected Overridable Sub UpdateRegarding()
        lstRegarding.ShowMembers(CType(Me.m_activity, ActivityPhoneCall).Regarding.Values, False)

        ' The suggestion list is rebuilt from scratch on each call, so numbers from removed
        ' members disappear. A number shared by two members is added twice.
        txtPhoneNumber.Items.Clear()
        ' Without an application instance no contact data can be looked up, and the list stays
        ' empty.
        If CERPApplication.Instance IsNot Nothing Then
            For Each m As ActivityMember In Me.m_activity(Activity.ActivityMemberTypes.Regarding).Values
                Dim cc_oc As ObjectContactData

                cc_oc = CERPApplication.Instance.GetObjectContactData(m.ObjectType, m.ObjectID)
                If cc_oc IsNot Nothing Then
                    ' Only non-blank numbers are offered, in the order business 1, business 2,
                    ' mobile for each member.
                    If cc_oc.Phone_Business1.Trim.Length > 0 Then
                        txtPhoneNumber.Items.Add(cc_oc.Phone_Business1)
                    End If

                    If cc_oc.Phone_Business2.Trim.Length > 0 Then
                        txtPhoneNumber.Items.Add(cc_oc.Phone_Business2)
                    End If

                    If cc_oc.Phone_Business_Mobile.Trim.Length > 0 Then
                        txtPhoneNumber.Items.Add(cc_oc.Phone_Business_Mobile)
                    End If
                End If
            Next
        End If

    End Sub

    Private Sub cmbWorkState_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbWorkState.SelectedIndexChanged
        ' This skips the write-back while the form is loading, so setting the initial
        ' SelectedValue does not overwrite the activity.
        If m_isloading Then
            Exit Sub
        End If

        ' Telefonat setzen
        Activity.WorkStates.TryParse(cmbWorkState.SelectedValue.ToString(), Me.m_activity.WorkState)
        ' Erreicht oder nicht erreicht bedeutet Erledigt
        Select Case Me.m_activity.WorkState
            ' Both outcomes of a call close the activity; any other state reopens it.
            Case Activity.WorkStates.Reached, Activity.WorkStates.NotReached
                m_activity.Flag_Closed = True
            Case Else
                m_activity.Flag_Closed = False
        End Select

        ' CheckboxEvents killen
        m_changedetectionenabled = False
        ' Change detection is off around this assignment, so the programmatic checkbox change is
        ' not treated as a user edit.
        Me.chkFlagClosed.Checked = m_activity.Flag_Closed
        m_changedetectionenabled = True
    End Sub

    Private Sub lstregarding_ObjectSelected(ByVal id As Integer, ByVal objecttype As String, ByVal objectname As String, ByVal objectaddress As String) Handles lstRegarding.ObjectSelected
        ' After the insert, the member list, category selector and category are refreshed, since a
        ' new first member can change which categories fit.
        m_activity.InsertMember(id, objecttype, Activity.ActivityMemberTypes.Regarding, "")
        UpdateRegarding()
        UpdateCategorySelector()
        UpdateCategory()
    End Sub

    Private Sub lstRegarding_ObjectOpen(ByVal key As String) Handles lstRegarding.ObjectOpen
        Me.OpenMember(key)
    End Sub

    Private Sub lstRegarding_MemberDelete(_key As String) Handles lstRegarding.MemberDelete
        ' Removing a member can change the first regarding member, so the available categories and
        ' the current one are re-evaluated.
        Me.DeleteMember(_key)
        UpdateCategorySelector()
        UpdateCategory()
    End Sub


    Private Sub txtPhoneNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhoneNumber.TextChanged
        If m_changedetectionenabled Then
            ' Typed text is written to the activity only while change detection is on.
            CType(Me.m_activity, ActivityPhoneCall).PhoneNumber = txtPhoneNumber.Text
        End If
    End Sub

    Private Sub cmbPhonecalltype_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPhonecalltype.SelectedValueChanged
        If m_changedetectionenabled Then
            CType(Me.m_activity, ActivityPhoneCall).PhoneCallType = CType(Conv.ToInteger(cmbPhonecalltype.SelectedValue, 0), Activity.PhoneCallTypes)
        End If
    End Sub

    
    'standardprozeduren für neue activitywindow types
    Public Overrides Sub ContentUpdate()
        ' The base refresh runs first, then the regarding list and phone suggestions are rebuilt
        ' from the updated activity.
        MyBase.ContentUpdate()

        UpdateRegarding()
    End Sub

    Protected Overrides Sub ExecuteCommand(ByVal cmd As String)
        Select Case cmd
            Case "startactionsphonecall"
                ' This dials whatever text is currently in the number box, whether typed or picked
                ' from the suggestions.
                CERPApplication.Instance.TAPI_MakePhoneCall(Me.txtPhoneNumber.Text)
            Case "startactionssavetouser"
                ' A single-select user picker. A Nothing or empty result, as on cancel, leaves the
                ' activity untouched.
                Dim rowcoll As System.Collections.Generic.List(Of System.Data.DataRow) = CERPApplication.Instance.ActivityMemberSelect("user", "", ActivityMemberSelector.SelectorModes.Standard, "", 0, "", ActivityMemberSelector.ActivityMemberSelectorModes.SingleSelect, False, False)

                If rowcoll Is Nothing Then
                Else
                    If rowcoll.Count = 0 Then
                    Else
                        ' The first selected row becomes the Owner. Follow-up is set and closed is
                        ' cleared, so the note is handed over as open, and it is saved before the
                        ' window closes.
                        m_activity.InsertMember(Conv.ToInteger(rowcoll.Item(0)("objectid"), 0), Conv.ToString(rowcoll.Item(0)("objecttype"), ""), Activity.ActivityMemberTypes.Owner, "")
                        CType(Me.m_activity, ActivityPhoneCall).Flag_Followup = True
                        CType(Me.m_activity, ActivityPhoneCall).Flag_Closed = False
                        m_activity.Save()
                        MyBase.Close()
                        Quavitix.CERP.LibSystem.MessageBox.ShowInfo("Die Telefonnotiz wurde an Benutzer '" & Conv.ToString(rowcoll.Item(0)("fullname"), "") & "' zur Wiedervorlage übergeben.", "Information", Nothing)
                    End If
                End If
            Case Else
                MyBase.ExecuteCommand(cmd)
        End Select
    End Sub

    Private Sub m_updatetimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_updatetimer.Tick
        ' On each tick the dial command is disabled while the entered number matches the current
        ' call, and re-enabled otherwise.
        If CERPApplication.Instance.TAPI_IsCurrentPhoneCall(Me.txtPhoneNumber.Text) Then
            Me.Ribbon.GetAllCommands().Item("startactionsphonecall").Enabled = False
        Else
            Me.Ribbon.GetAllCommands().Item("startactionsphonecall").Enabled = True
        End If
    End Sub

    'standardprozeduren für categories
    Protected Sub UpdateCategorySelector()
        Dim rc As DataRow
        Dim addbtn As Boolean

        Me.rtgCmdStartCategoriesSelect.Commands.Clear()
        Dim i As Integer = 0

        ' Only categories whose activitytype is 4 are considered.
        For Each rc In CERPApplication.Instance.ValueList("activitiescategories").Dataset.Tables(0).Select("activitytype=4")
            addbtn = False

            ' A category with no objecttype fits any activity. Otherwise it must match the first
            ' regarding member's object type, ignoring case.
            If IsDBNull(rc("objecttype")) Then
                addbtn = True
            Else
                If Me.m_activity(Activity.ActivityMemberTypes.Regarding).Count > 0 Then
                    If Me.m_activity(Activity.ActivityMemberTypes.Regarding).Values(0).ObjectType.ToLower = rc("objecttype").ToString.ToLower Then
                        addbtn = True
                    End If
                End If
            End If


            ' A second filter keeps a row only if its objecttype converts to this ActivityType or
            ' to 0, so a row accepted above can still be dropped here.
            If Me.m_activity.ActivityType = Conv.ToInteger(rc("objecttype"), 0) Then
            ElseIf Conv.ToInteger(rc("objecttype"), 0) = 0 Then
            Else
                addbtn = False
            End If

            If addbtn Then
                ' The command key embeds the row id, e.g. id 7 gives "selectcategory:7", and the
                ' caption is the category name.
                Dim cmd As New Janus.Windows.Ribbon.ButtonCommand("selectcategory:" & rc("id").ToString, rc("category").ToString)
                Me.rtgCmdStartCategoriesSelect.Commands.Add(cmd)
                i += 1
            End If
        Next

        ' The separator and "Keine Kategorie" entry are added only when at least one category was
        ' offered. Otherwise the whole group is hidden.
        If i > 0 Then
            Dim sep As New Janus.Windows.Ribbon.SeparatorCommand
            Me.rtgCmdStartCategoriesSelect.Commands.Add(sep)
            Dim cmdnone As New Janus.Windows.Ribbon.ButtonCommand("selectcategory_none", "Keine Kategorie")
            Me.rtgCmdStartCategoriesSelect.Commands.Add(cmdnone)

            Me.rtgStartCategories.Visible = True
        Else
            Me.rtgStartCategories.Visible = False
        End If
    End Sub

    Protected Overrides Sub UpdateCategory()
        ' Ersetzt wegen objecttype separator prio kategorie
        MyBase.UpdateCategory()

        ' An activity without a category shows no info bar.
        If Microsoft.VisualBasic.IsDBNull(Me.m_activity.CategoryID) Then
            Me.PanelInfoBar.Hide()
        Else
            Dim row() As DataRow = _
             CERPApplication.Instance.ValueList("activitiescategories").Dataset.Tables(0).Select("id=" & _
              Conv.ToInteger(Me.m_activity.CategoryID, 0).ToString)

            ' An id missing from the value list shows a gray "unknown category" bar, but the id
            ' itself is kept.
            If row.Length = 0 Then
                lblInfobar.GradientColorTwo = Color.Gray
                lblInfobar.TextBold = "Unbekannte Kategorie"
            Else
                Dim addbtn As Boolean

                If IsDBNull(row(0)("objecttype")) Then
                    addbtn = True
                Else
                    If Me.m_activity(Activity.ActivityMemberTypes.Regarding).Count > 0 Then
                        If Me.m_activity(Activity.ActivityMemberTypes.Regarding).Values(0).ObjectType.ToLower = row(0)("objecttype").ToString.ToLower Then
                            addbtn = True
                        End If
                    End If
                End If

                ' A category that no longer fits the first Regarding member is reset to null on
                ' the activity itself, so a later call hides the bar.
                If addbtn = False Then
                    Me.m_activity.CategoryID = DBNull.Value
                    lblInfobar.GradientColorTwo = Color.Gray
                    lblInfobar.TextBold = "Unbekannte Kategorie"
                Else
                    Dim backcolor As Color
                    Dim textbold As String

                    ' The color column holds an ARGB integer, converted directly to a Color.
                    backcolor = Color.FromArgb(Conv.ToInteger(row(0)("color"), 0))
                    textbold = row(0)("category").ToString
                    lblInfobar.TextBold = textbold
                    lblInfobar.GradientColorTwo = backcolor
                End If
            End If

            lblInfobar.Text = " "
            ' The light end of the gradient is the category color with brightness set to 0.9, and
            ' the marker uses the full color.
            lblInfobar.GradientColorOne = RGBHSL.SetBrightness(lblInfobar.GradientColorTwo, 0.9)
            lblInfobar.MarkerColor = lblInfobar.GradientColorTwo
            Me.PanelInfoBar.Show()
        End If

        ' The text box is resized in every case to fill the main panel below its top, leaving a
        ' 10-pixel margin.
        Me.txtText.Height = Me.PanelMain.ClientSize.Height - Me.txtText.Top - 10
    End Sub

End Class
