' Provides the compose window for an SMS activity, built on the generic activity window and
' working on the ActivitySMS held in m_activity. On load, and after any member is added or
' deleted, it rebuilds three things from the activity: the regarding list, the SMS recipient list
' and the template commands. The first regarding member also scopes the recipient picker. Ribbon
' commands arrive as string keys in ExecuteCommand, which applies templates, toggles the textfield
' panel, shows the send journal or sends and closes. Text edits refresh a status line with the
' character count and the estimated number of SMS parts.
Imports Janus.Windows.Ribbon
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibApplication.Activity

Public Class WinActivitySMS
    Inherits WinActivity

    Public Sub New()
        ' The scaling mode is set before InitializeComponent, so the designer code lays out
        ' controls under the framework's mode.
        AutoScaleMode = FrameWork.GetAutoScaleMode
        InitializeComponent()
    End Sub

    Protected Overrides Sub OnCustomLoad()
        MyBase.OnCustomLoad()

        ' UpdateRegarding runs first so the recipient picker's parent object is set before the
        ' recipients are shown.
        UpdateRegarding()
        UpdateSMSTo()
        UpdateTemplates()

        '  Move send command to beginning
        Ribbon.Tabs(0).Groups(0).Commands.Remove(rtgCmdStartActionSend)
        ' Removing before inserting moves the send command to the front instead of listing it
        ' twice.
        Ribbon.Tabs(0).Groups(0).Commands.Insert(0, rtgCmdStartActionSend)

        rtgStartFlags.Visible = False

    End Sub


    Protected Overridable Sub UpdateRegarding()

        lstRegarding.ShowMembers(DirectCast(m_activity, ActivitySMS).Regarding.Values, False)
        ' Only the first regarding member scopes the recipient picker, with the base type fixed to
        ' "company"; with no regarding members the parent ID is reset to 0.
        If DirectCast(m_activity, ActivitySMS).Regarding.Values.Count > 0 Then
            lstSMSTo.ParentObjectID = DirectCast(m_activity, ActivitySMS).Regarding.Values(0).ObjectID
            lstSMSTo.ParentObjectName = DirectCast(m_activity, ActivitySMS).Regarding.Values(0).MemberName
            lstSMSTo.ParentObjectType = DirectCast(m_activity, ActivitySMS).Regarding.Values(0).ObjectType
            lstSMSTo.ParentObjectBaseType = "company"
        Else
            lstSMSTo.ParentObjectID = 0
        End If

    End Sub

    Protected Sub UpdateTemplates()

        Dim cmd As ButtonCommand
        Dim label As LabelCommand
        Dim count As Integer
        Dim dr As DataRow

        ' Clearing first keeps repeated calls from piling up duplicate template buttons.
        rtgCmdStartInsertTemplate.Commands.Clear()
        count = 0
        If Not DirectCast(m_activity, ActivitySMS).Templates Is Nothing Then
            ' Only rows whose template_type is 'smsdocument' become buttons, named "mailtemplate_"
            ' plus the row id, e.g. "mailtemplate_42", which ExecuteCommand parses back.
            For Each dr In DirectCast(m_activity, ActivitySMS).Templates.Select("template_type='smsdocument'")
                count += 1
                cmd = New ButtonCommand("mailtemplate_" & dr("id").ToString, dr("template_name").ToString)
                rtgCmdStartInsertTemplate.Commands.Add(cmd)
            Next
        End If
        ' Covers both a missing Templates table and a table with no SMS rows.
        If count = 0 Then
            label = New LabelCommand("notemplates", "- " & My.Resources.GlobalStrings.no_templates_available & " -")
            rtgCmdStartInsertTemplate.Commands.Add(label)
        End If
    End Sub

    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)
        txtText.Focus()
        ' Puts the caret after any existing text and shows the character count once the window is
        ' visible.
        txtText.RichTextBox.SelectionStart = txtText.Text.Length
        txtText.RichTextBox.SelectionLength = 0
        OnActivityTextChanged()


    End Sub

    Protected Overridable Sub UpdateSMSTo()

        lstSMSTo.ShowMembers(DirectCast(m_activity, ActivitySMS).SMSTo.Values, True)

    End Sub

    Private Sub lstregarding_ObjectSelected(ByVal id As Integer, ByVal objecttype As String, ByVal objectname As String, ByVal objectaddress As String) Handles lstRegarding.ObjectSelected

        ' Regarding members carry no address, so an empty string is passed; the text field panel
        ' is then closed because its content was loaded for the previous regarding set.
        m_activity.InsertMember(id, objecttype, ActivityMemberTypes.Regarding, "")

        UpdateRegarding()
        UpdateTemplates()

        'close the textfields because they are maybe not for the right regarding
        PanelTextfields.Closed = True
        rtgCmdTextfields.Checked = False


    End Sub

    Private Sub lstRegarding_ObjectOpen(ByVal key As String) Handles lstRegarding.ObjectOpen
        OpenMember(key)
    End Sub

    Private Sub lstSMSTo_ObjectSelected(ByVal id As Integer, ByVal objecttype As String, ByVal objectname As String, ByVal objectaddress As String) Handles lstSMSTo.ObjectSelected

        ' The recipient keeps the address chosen in the picker.
        m_activity.InsertMember(id, objecttype, ActivityMemberTypes.SMSTo, objectaddress)

        UpdateSMSTo()

    End Sub

    Private Sub lst_ObjectOpen(ByVal key As String) Handles lstSMSTo.ObjectOpen

        Dim parts() As String

        ' The key is ActivityMember.Key: member type, object type, object id and address,
        ' '|'-separated.
        parts = key.Split("|"c)
        ' parts(1) is the object type and parts(0) the numeric member type; only an externalmail
        ' SMSTo member opens the manual address dialog, any other key goes to OpenMember.
        If parts(1) = "externalmail" Then
            Select Case CType(CInt(parts(0)), ActivityMemberTypes)
                Case ActivityMemberTypes.SMSTo
                    lstSMSTo_ObjectExternalMailSelect()
            End Select
        Else 'not externalmail
            OpenMember(key)
        End If

    End Sub


    Private Sub lstSMSTo_ObjectExternalMailSelect() Handles lstSMSTo.ObjectExternalMailSelect

        'open details of person

        Dim winAddressesManual As WinActivityAddressesManual

        Dim am As ActivityMember
        Dim SMS As String

        SMS = ""
        am = Nothing
        ' Only the first externalmail recipient is edited; its ObjectMail text seeds the dialog.
        For Each item As ActivityMember In m_activity(ActivityMemberTypes.SMSTo).Values
            If item.ObjectType = "externalmail" Then
                am = item
                SMS = item.ObjectMail
                Exit For
            End If
        Next

        winAddressesManual = New WinActivityAddressesManual
        winAddressesManual.txtAddresses.AddressValidationEnabled = False
        winAddressesManual.txtAddresses.Text = SMS
        ' Any lock mode other than NoLock makes the dialog read-only.
        If m_activity.LockEditMode <> Activity.LockEditModes.NoLock Then winAddressesManual.IsReadonly = True

        If winAddressesManual.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            SMS = winAddressesManual.txtAddresses.Text

            'update display
            If Not am Is Nothing Then
                ' The old entry is replaced by a new externalmail member with ID 1 whose address
                ' is the whole edited text.
                m_activity.RemoveMember(am)
            End If
            m_activity.InsertMember(1, "externalmail", ActivityMemberTypes.SMSTo, SMS)

            UpdateSMSTo()

        End If
        ' The dialog is disposed whether it was confirmed or cancelled.
        winAddressesManual.Dispose()

    End Sub

    Private Sub lst_MemberDelete(ByVal key As String) Handles lstRegarding.MemberDelete, lstSMSTo.MemberDelete

        ' The key may come from either list, so all lists and the templates are refreshed.
        DeleteMember(key)

        UpdateRegarding()
        UpdateTemplates()

        UpdateSMSTo()

    End Sub

    Public Overrides Sub ContentUpdate()
        MyBase.ContentUpdate()
        UpdateRegarding()
        UpdateSMSTo()
    End Sub

    Protected Overrides Sub ExecuteCommand(ByVal cmd As String)

        'reset document
        Dim drs() As DataRow
        Dim o As EMailTemplate
        Dim tid As Integer

        If cmd.StartsWith("mailtemplate_") Then

            ' An unparsable suffix yields 0, and if no row matches that id nothing is applied.
            tid = Conv.ToInteger(cmd.Substring("mailtemplate_".Length), 0)
            drs = CType(m_activity, ActivitySMS).Templates.Select("id=" & tid.ToString)
            If drs.Length > 0 Then
                o = New EMailTemplate(drs(0))
                CType(m_activity, ActivitySMS).ApplyTemplate(o)
                ' After ApplyTemplate the text and subject boxes are reloaded from the activity;
                ' the template command then also falls through to Case Else and reaches the base
                ' ExecuteCommand.
                txtText.Text = Conv.ToString(m_activity.Text, "")
                txtSubject.Text = Conv.ToString(m_activity.Subject, "")
            End If

        End If

        Select Case cmd

            Case "extrassendjournal"
                If m_activity.SendJounal Is Nothing Then
                    MessageBox.ShowInfo("Es ist noch kein Sendeprotokoll vorhanden.", "Information", Nothing)
                    Exit Sub
                End If

                Dim winSendJournal As New WinActivitySendJournal
                winSendJournal.SendJournal = m_activity.SendJounal
                winSendJournal.ShowDialog(Me)

            Case "textfields"
                ' Acts as a toggle: when the panel is closed it loads the regarding textfields,
                ' fills the grid in key order and opens the panel; otherwise it only closes the
                ' panel.
                If PanelTextfields.Closed Then

                    Cursor = Windows.Forms.Cursors.WaitCursor

                    Dim ts As SortedList(Of String, Activity.TextfieldData)
                    Dim s As String
                    Dim td As Activity.TextfieldData

                    ts = LoadRegardingTextfields()
                    gridTextfields.ClearItems()
                    For Each s In ts.Keys
                        td = ts(s)
                        gridTextfields.AddItem(td.Category, td.Value)
                    Next
                    PanelTextfields.Closed = False
                    rtgCmdTextfields.Checked = True

                    Cursor = Windows.Forms.Cursors.Default

                Else
                    PanelTextfields.Closed = True
                    rtgCmdTextfields.Checked = False
                End If

            Case "startactionsend"
                Try
                    ' Close runs only if Send returns without an exception; on failure a soft
                    ' error is shown and the window stays open.
                    DirectCast(m_activity, ActivitySMS).Send(False, Nothing)
                    Close()
                Catch ex As Exception
                    ErrorHandler.ShowError(ex, ErrorHandler.ErrorDisplayModes.Soft, "Die SMS konnte nicht versendet werden.", "Fehler", True)
                End Try


            Case Else
                MyBase.ExecuteCommand(cmd)
        End Select

    End Sub

    Protected Overrides Sub OnInsertTextfield(ByVal value As String)

        MyBase.OnInsertTextfield(value)

        ' Pasting through the clipboard inserts at the caret, and it overwrites whatever the
        ' clipboard held before.
        Clipboard.SetText(value)
        txtText.RichTextBox.Paste()

        txtText.Focus()

    End Sub


    Protected Overrides Sub OnActivityTextChanged()

        Dim cnt As Integer
        Dim cntSMS As Double

        MyBase.OnActivityTextChanged()

        ' Counting is skipped while the activity is still loading.
        If m_isloading Then
            Return
        End If

        '  now display how many sms will be send in the status field
        '  max is 160 chars
        cnt = txtText.Text.Length
        ' Each SMS holds 160 characters, rounded up: 161 characters give Ceiling(1.00625) = 2;
        ' empty text gives 0, which is shown as 1.
        cntSMS = Math.Ceiling(cnt / 160)
        If cntSMS = 0 Then cntSMS = 1

        StatusCommon.Text = cnt.ToString & " Zeichen (" & Format(cntSMS, "#0") & " SMS)"
        StatusCommon.Visible = True

    End Sub

End Class
