''' <summary>
''' Edits one e-mail activity, reached through m_activity cast to ActivityEMail, in a ribbon form.
''' OnCustomLoad fills the member lists, category, templates and spell-check setup, and
''' UpdateEMailBCC may set mShowBcc before the BCC checkbox is read. OnShown then loads the message
''' HTML into MailBody and inserts the owner's signature. Member pickers insert members into
''' m_activity and refresh the matching list, while ExecuteCommand turns the editor HTML back into
''' MIME text before saving, copying, sending or printing. UpdateView and UpdateCategory share the
''' layout state in mShowBcc and mBCCVisible, and OnFormClosed removes the two temp folders.
''' </summary>
Public Class WinActivityEMail
    Inherits WinActivity


    ''' <summary>
    ''' Requested state of the BCC list. UpdateEMailBCC sets it when BCC members exist, load and
    ''' StatusChanged copy it from the BCC checkbox, and UpdateView compares it with mBCCVisible to
    ''' decide whether to relayout.
    ''' </summary>
    Protected mShowBcc As Boolean = False
    ''' <summary>
    ''' Layout state the form currently shows. It starts True, so the first UpdateView with mShowBcc
    ''' False hides the BCC list and moves the subject up. Each show or hide step runs only when the
    ''' two flags differ.
    ''' </summary>
    Protected mBCCVisible As Boolean = True
    ''' <summary>
    ''' Folder handed to GetReadableDocumentHTML whenever the body is rebuilt from the message, and
    ''' deleted as a local temp dir when the form closes.
    ''' </summary>
    Protected m_assetPath As String = ""
    ''' <summary>
    ''' Created in OnCustomLoad and used as MailBody.BaseUrl. That base is passed to
    ''' GetMimeStringFromHTML on every save, copy, send and print, and the folder is deleted in
    ''' OnFormClosed.
    ''' </summary>
    Protected m_imageTempFolder As String = ""
    ''' <summary>
    ''' One-shot timer used by the editor focus handlers to re-enable MailBody and release the
    ''' window update lock after 100 ms.
    ''' </summary>
    Protected WithEvents mTimerReenable As New System.Windows.Forms.Timer

    Public Overrides ReadOnly Property OnShownDelayedInterval As Integer = 200

    Public Overrides Property AdjustSizeOnShown As Boolean = True

    Public Sub New()
        MyBase.New()
        ' The scale mode comes from the framework helper and is assigned before the designer code
        ' runs.
        Me.AutoScaleMode = LibSystem.FrameWork.GetAutoScaleMode()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        Me.InitializeComponent()

        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub


    Public Overrides Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False)
        MyBase.OnSetAppearance(bDontStyle)
    End Sub

    ''' <summary>
    ''' Order matters here. UpdateCategory comes first, and UpdateEMailBCC must run before the BCC
    ''' checkbox is read at the end, so existing BCC members force the list visible. UpdateView runs
    ''' last to apply all layout and status rules.
    ''' </summary>
    Protected Overrides Sub OnCustomLoad()
        MyBase.OnCustomLoad()


        UpdateCategory()

        lstOwner.SelectorMode = ActivityMemberSelector.SelectorModes.EMail


        Me.MailBody.Hide() 'verhindert das Flackern beim Laden


        PanelTextfields.Closed = True

        ' Each form gets its own temp folder. Using it as BaseUrl ties the editor content to the
        ' folder that GetMimeStringFromHTML later receives.
        m_imageTempFolder = LibSystem.TempDirs.CreateLocalTempDir()

        MailBody.BaseUrl = m_imageTempFolder


        ' Spell checking is off unless the setting is True. Both file names come from the same
        ' dictionary setting plus an extension, so the default gives de_DE_frami.aff and
        ' de_DE_frami.dic in the local SpellCheck folder.
        If CERPApplication.Instance.ContentDatabase.GetSettingBoolValue("system.spellcheck.helpdesk.enabled", Nothing, False) = True Then
            Dim dictpath As String = CERPApplication.GetLocalApplicationFolder("SpellCheck", False, True)

            Dim affix = CERPApplication.Instance.ContentDatabase.GetSettingStringValue("system.spellcheck.helpdesk.defaultdictionary", Nothing, "de_DE_frami") & ".aff"
            Dim dict = CERPApplication.Instance.ContentDatabase.GetSettingStringValue("system.spellcheck.helpdesk.defaultdictionary", Nothing, "de_DE_frami") & ".dic"

            MailBody.SpellCheckAffixFile = My.Computer.FileSystem.CombinePath(dictpath, affix)
            MailBody.SpellCheckDictFile = My.Computer.FileSystem.CombinePath(dictpath, dict)
            MailBody.EnableInlineSpellCheck = True

        Else
            MailBody.EnableInlineSpellCheck = False
        End If

        UpdateRegarding()

        UpdateEMailTo()

        UpdateEMailCC()

        UpdateEMailBCC()

        UpdateAttachments()

        UpdateCategorySelector()

        UpdateTemplates()

        ' The attachment menu is built from the attachment list's "insert" commands. It is rebuilt
        ' again each time its dropdown opens.
        UpdateAttachmentMenu(rtgCmdStartInsertAttachment, lstAttachments.ctxSelectFiles.Commands("insert"))

        ' Both commands are removed and reinserted to fix their order. Send goes to index 0, and
        ' Copy is then inserted at index 2, after whatever command now sits at index 1.
        Ribbon.Tabs(0).Groups(0).Commands.Remove(Me.rtgCmdStartActionSend)
        Ribbon.Tabs(0).Groups(0).Commands.Remove(Me.rtgCmdStartActionCopy)
        Ribbon.Tabs(0).Groups(0).Commands.Insert(0, Me.rtgCmdStartActionSend)
        Ribbon.Tabs(0).Groups(0).Commands.Insert(2, Me.rtgCmdStartActionCopy)

        ' All three controls share StatusChanged, which rereads all three each time. It does
        ' nothing until m_isloaded is True, so the checkbox assignments below only write back once
        ' loading has finished.
        AddHandler rtgCmbStartStatus.ComboBox.SelectedValueChanged, AddressOf StatusChanged
        AddHandler CheckBoxCommandConfirmationRequest.CheckedChanged, AddressOf StatusChanged
        AddHandler CheckBoxCommandBCC.CheckedChanged, AddressOf StatusChanged


        ' Inbound mails cannot be sent from here, so the send button and status combo are hidden.
        ' The owner selector gets the "mail_manual" single-select type.
        If m_activity.Flag_Type = "inbound" Then
            Me.rtgCmdStartActionSend.Visible = False
            Me.rtgCmbStartStatus.Visible = False
            Me.lstOwner.SingleSelectType = "mail_manual"
        End If

        If m_activity.Flag_ConfirmationRequest Then
            CheckBoxCommandConfirmationRequest.Checked = True
        Else
            CheckBoxCommandConfirmationRequest.Checked = False
        End If

        ' The checkbox is on if the stored preference is on or if existing BCC members already set
        ' mShowBcc. With the preference off and one BCC member, the list still shows.
        CheckBoxCommandBCC.Checked = LibSystem.CERPRegistry.GetBoolValue("EMail", "ShowBCC", False) OrElse mShowBcc
        ' From here mShowBcc follows the stored preference. It keeps the True that
        ' UpdateEMailBCC set above for existing BCC members.
        mShowBcc = CheckBoxCommandBCC.Checked

        Me.MailBody.Show() 'verhindert das Flackern beim Laden

        ' The editor becomes read-only for Received, ReceivedExternal, SentExternal and Sent.
        ' NotSent and Pending stay editable, and Receiving is not listed, so it keeps the editor's
        ' current setting.
        Select Case (m_activity.Flag_Sent)
            Case Activity.FlagSent.Received
                Me.MailBody.IsReadOnly = True
                Me.MailBody.ShowToolbar = False
            Case Activity.FlagSent.ReceivedExternal
                Me.MailBody.IsReadOnly = True
                Me.MailBody.ShowToolbar = False
            Case Activity.FlagSent.NotSent
            Case Activity.FlagSent.Pending
            Case Activity.FlagSent.SentExternal
                Me.MailBody.IsReadOnly = True
                Me.MailBody.ShowToolbar = False
            Case Activity.FlagSent.Sent
                Me.MailBody.IsReadOnly = True
                Me.MailBody.ShowToolbar = False
        End Select


        UpdateView()
    End Sub

    ''' <summary>
    ''' The body is loaded here rather than during load, using the default font from
    ''' BaseEMailTemplate. UpdateSignature runs afterwards so the signature is inserted into the
    ''' loaded HTML.
    ''' </summary>
    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)

        Dim strhtml As String = MailHelper.GetReadableDocumentHTML(CType(m_activity, ActivityEMail).MailBeeMessage, m_assetPath)
        Dim defaults As New LibApplication.BaseEMailTemplate
        MailBody.SetDocument(strhtml, defaults.DefaultFontName, defaults.DefaultFontSize)


        UpdateSignature()

        ' SignatureID records whose signature is in the body. UpdateSignature and template
        ' application pass or set it, so a later owner change can replace the right signature.
        If m_activity(Activity.ActivityMemberTypes.Owner).Count > 0 Then
            m_activity.SignatureID = m_activity(Activity.ActivityMemberTypes.Owner).Values(0).MemberGuid.ToString
        End If
    End Sub

    ''' <summary>
    ''' The caret goes to the start of the subject. The keystrokes then move focus to the previous
    ''' control and back, and DoEvents lets queued messages run before each keystroke is sent.
    ''' </summary>
    Protected Overrides Sub OnShownDelayed()
        MyBase.OnShownDelayed()

        txtSubject.Focus()
        txtSubject.SelectionStart = 0
        txtSubject.SelectionLength = 0

        Application.DoEvents()
        SendKeys.Send("+{TAB}")
        Application.DoEvents()
        SendKeys.Send("{TAB}")
    End Sub

    Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
        ' The base runs first, then both temp folders are deleted and the timer is disposed.
        MyBase.OnFormClosed(e)

        LibSystem.TempDirs.DeleteLocalTempDir(m_assetPath)
        LibSystem.TempDirs.DeleteLocalTempDir(m_imageTempFolder)

        LibSystem.Memory.DisposeObject(mTimerReenable)
    End Sub

    ''' <summary>
    ''' The first regarding member becomes the parent object of the To, CC and BCC selectors, with
    ''' base type "contact". With no regarding member, all three ParentObjectID values are reset to
    ''' 0, and the other parent fields keep their old values.
    ''' </summary>
    Protected Overridable Sub UpdateRegarding()
        lstRegarding.ShowMembers(CType(m_activity, ActivityEMail).Regarding.Values, False)


        If CType(m_activity, ActivityEMail).Regarding.Values.Count > 0 Then
            lstEMailTo.ParentObjectID = CType(m_activity, ActivityEMail).Regarding.Values(0).ObjectID
            lstEMailTo.ParentObjectName = CType(m_activity, ActivityEMail).Regarding.Values(0).MemberName
            lstEMailTo.ParentObjectType = CType(m_activity, ActivityEMail).Regarding.Values(0).ObjectType
            lstEMailTo.ParentObjectBaseType = "contact"


            lstEMailCC.ParentObjectID = CType(m_activity, ActivityEMail).Regarding.Values(0).ObjectID
            lstEMailCC.ParentObjectName = CType(m_activity, ActivityEMail).Regarding.Values(0).MemberName
            lstEMailCC.ParentObjectType = CType(m_activity, ActivityEMail).Regarding.Values(0).ObjectType
            lstEMailCC.ParentObjectBaseType = "contact"

            lstEMailBCC.ParentObjectID = CType(m_activity, ActivityEMail).Regarding.Values(0).ObjectID
            lstEMailBCC.ParentObjectName = CType(m_activity, ActivityEMail).Regarding.Values(0).MemberName
            lstEMailBCC.ParentObjectType = CType(m_activity, ActivityEMail).Regarding.Values(0).ObjectType
            lstEMailBCC.ParentObjectBaseType = "contact"
        Else
            lstEMailTo.ParentObjectID = 0
            lstEMailCC.ParentObjectID = 0
            lstEMailBCC.ParentObjectID = 0
        End If


    End Sub
    Protected Overridable Sub UpdateEMailTo()
        lstEMailTo.ShowMembers(CType(m_activity, ActivityEMail).EMailTo.Values, True)
    End Sub
    Protected Overridable Sub UpdateEMailCC()
        lstEMailCC.ShowMembers(CType(m_activity, ActivityEMail).EMailCC.Values, True)
    End Sub
    ''' <summary>
    ''' Any BCC member forces mShowBcc to True and relays the form. This method never sets it back
    ''' to False, so removing the last BCC member leaves the list shown until the checkbox is
    ''' cleared.
    ''' </summary>
    Protected Overridable Sub UpdateEMailBCC()
        lstEMailBCC.ShowMembers(CType(m_activity, ActivityEMail).EMailBCC.Values, True)

        If CType(m_activity, ActivityEMail).EMailBCC.Values.Count > 0 Then
            mShowBcc = True
            UpdateView()
        End If
    End Sub

    ''' <summary>
    ''' The regarding member is inserted with an empty address. Category, category menu, list
    ''' parents and templates all depend on it, so they are refreshed. Closing the text-fields panel
    ''' makes the next "textfields" command reload the fields for the new record.
    ''' </summary>
    Private Sub lstregarding_ObjectSelected(id As Integer, objecttype As String, objectname As String, objectaddress As String) Handles lstRegarding.ObjectSelected
        m_activity.InsertMember(id, objecttype, Activity.ActivityMemberTypes.Regarding, "")
        UpdateCategory()
        UpdateCategorySelector()
        UpdateRegarding()
        UpdateTemplates()
        PanelTextfields.Closed = True
        rtgCmdInsertTextfields.Checked = False
    End Sub


    ''' <summary>
    ''' The selected address is stored with the member, and only the To list is redrawn. The CC and
    ''' BCC handlers below follow the same pattern.
    ''' </summary>
    Private Sub lstEMailTo_ObjectSelected(id As Integer, objecttype As String, objectname As String, objectaddress As String) Handles lstEMailTo.ObjectSelected
        m_activity.InsertMember(id, objecttype, Activity.ActivityMemberTypes.EMailTo, objectaddress)
        UpdateEMailTo()
    End Sub
    Private Sub lstEMailCC_ObjectSelected(id As Integer, objecttype As String, objectname As String, objectaddress As String) Handles lstEMailCC.ObjectSelected
        m_activity.InsertMember(id, objecttype, Activity.ActivityMemberTypes.EMailCC, objectaddress)
        UpdateEMailCC()
    End Sub
    Private Sub lstEMailBCC_ObjectSelected(id As Integer, objecttype As String, objectname As String, objectaddress As String) Handles lstEMailBCC.ObjectSelected
        m_activity.InsertMember(id, objecttype, Activity.ActivityMemberTypes.EMailBCC, objectaddress)
        UpdateEMailBCC()
    End Sub

    ''' <summary>
    ''' After the attachment list is filled, UpdateView shows or hides it and recomputes the body
    ''' position and height.
    ''' </summary>
    Protected Overrides Sub UpdateAttachments()
        MyBase.UpdateAttachments()

        lstAttachments.ShowAttachments(CType(m_activity, ActivityEMail).Attachments.Values)
        UpdateView()
    End Sub

    Private Sub lstAttachments_AttachmentInsert(mode As AttachmentInsertModes, objecttype As String, objectid As Integer) Handles lstAttachments.AttachmentInsert
        InsertAttachment(mode, objecttype, objectid)
    End Sub

    Private Sub lstAttachments_AttachmentDelete(id As Integer) Handles lstAttachments.AttachmentDelete
        DeleteAttachment(id)
    End Sub

    Private Sub lstAttachments_AttachmentOpen(id As Integer) Handles lstAttachments.AttachmentOpen
        OpenAttachment(id)
    End Sub


    ' Separates Mail Empfangen für Owner hinzugefügt am 21.01.2014
    Private Sub lstOwner_ObjectExternalMailSelect() Handles lstOwner.ObjectExternalMailSelect
        ' Only the first owner member of type "externalmail" is edited. The dialog is read-only
        ' unless LockEditMode is Owner. On OK the old member is removed and a new one is inserted
        ' with ID 1 and the dialog text, even if that text is empty. Cancel changes nothing.
        Dim externalmail As String = ""
        Dim externalmaildummy As ActivityMember = Nothing
        For Each member As ActivityMember In m_activity(Activity.ActivityMemberTypes.Owner).Values
            If member.ObjectType = "externalmail" Then
                externalmaildummy = member
                externalmail = member.ObjectMail
                Exit For
            End If
        Next

        Dim frm As New WinActivityAddressesManual
        frm.txtAddresses.Text = externalmail

        If m_activity.LockEditMode <> Activity.LockEditModes.Owner Then
            frm.IsReadonly = True
        End If
        If frm.ShowDialog(Me) = DialogResult.OK Then
            externalmail = frm.txtAddresses.Text
            If Not externalmaildummy Is Nothing Then
                m_activity.RemoveMember(externalmaildummy)
            End If

            m_activity.InsertMember(1, "externalmail", Activity.ActivityMemberTypes.Owner, externalmail)
            UpdateOwner()

        End If
        frm.Dispose()
    End Sub


    ''' <summary>
    ''' Same flow as the owner handler, applied to the external addresses in the To list.
    ''' </summary>
    Private Sub lstEMailTo_ObjectExternalMailSelect() Handles lstEMailTo.ObjectExternalMailSelect
        Dim externalmail As String = ""
        Dim externalmaildummy As ActivityMember = Nothing
        For Each member As ActivityMember In m_activity(Activity.ActivityMemberTypes.EMailTo).Values
            If member.ObjectType = "externalmail" Then
                externalmaildummy = member
                externalmail = member.ObjectMail
                Exit For
            End If
        Next

        Dim frm As New WinActivityAddressesManual
        frm.txtAddresses.Text = externalmail
        If m_activity.LockEditMode <> Activity.LockEditModes.Owner Then
            frm.IsReadonly = True
        End If

        If frm.ShowDialog(Me) = DialogResult.OK Then
            externalmail = frm.txtAddresses.Text
            If Not externalmaildummy Is Nothing Then
                m_activity.RemoveMember(externalmaildummy)
            End If

            m_activity.InsertMember(1, "externalmail", Activity.ActivityMemberTypes.EMailTo, externalmail)
            UpdateEMailTo()
        End If
        frm.Dispose()
    End Sub


    ''' <summary>
    ''' Same flow as the owner handler, applied to the external addresses in the CC list.
    ''' </summary>
    Private Sub lstEMailCC_ObjectExternalMailSelect() Handles lstEMailCC.ObjectExternalMailSelect
        Dim externalmail As String = ""
        Dim externalmaildummy As ActivityMember = Nothing
        For Each member As ActivityMember In m_activity(Activity.ActivityMemberTypes.EMailCC).Values
            If member.ObjectType = "externalmail" Then
                externalmaildummy = member
                externalmail = member.ObjectMail
                Exit For
            End If
        Next

        Dim frm As New WinActivityAddressesManual
        frm.txtAddresses.Text = externalmail
        If m_activity.LockEditMode <> Activity.LockEditModes.Owner Then
            frm.IsReadonly = True
        End If

        If frm.ShowDialog(Me) = DialogResult.OK Then
            externalmail = frm.txtAddresses.Text
            If Not externalmaildummy Is Nothing Then
                m_activity.RemoveMember(externalmaildummy)
            End If

            m_activity.InsertMember(1, "externalmail", Activity.ActivityMemberTypes.EMailCC, externalmail)
            UpdateEMailCC()
        End If
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Same flow as the owner handler, applied to the external addresses in the BCC list.
    ''' </summary>
    Private Sub lstEMailBCC_ObjectExternalMailSelect() Handles lstEMailBCC.ObjectExternalMailSelect
        Dim externalmail As String = ""
        Dim externalmaildummy As ActivityMember = Nothing
        For Each member As ActivityMember In m_activity(Activity.ActivityMemberTypes.EMailBCC).Values
            If member.ObjectType = "externalmail" Then
                externalmaildummy = member
                externalmail = member.ObjectMail
                Exit For
            End If
        Next

        Dim frm As New WinActivityAddressesManual
        frm.txtAddresses.Text = externalmail
        If m_activity.LockEditMode <> Activity.LockEditModes.Owner Then
            frm.IsReadonly = True
        End If

        If frm.ShowDialog(Me) = DialogResult.OK Then
            externalmail = frm.txtAddresses.Text
            If Not externalmaildummy Is Nothing Then
                m_activity.RemoveMember(externalmaildummy)
            End If
            m_activity.InsertMember(1, "externalmail", Activity.ActivityMemberTypes.EMailBCC, externalmail)
            UpdateEMailBCC()
        End If
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' One handler serves all four lists. OpenMember below decides from the key which dialog or
    ''' base action applies.
    ''' </summary>
    Private Sub lst_ObjectOpen(key As String) Handles lstRegarding.ObjectOpen, lstEMailTo.ObjectOpen, lstEMailCC.ObjectOpen, lstEMailBCC.ObjectOpen
        OpenMember(key)
    End Sub

    Protected Overrides Sub OpenMember(key As String)
        ' The key is ActivityMember.Key: skey(0) is the member type and skey(1) the object type,
        ' '|'-separated. For example, an "externalmail" key of an EMailTo member opens the To
        ' address dialog. An externalmail key with another member type does nothing.
        Dim skey As String() = key.Split("|"c)

        If skey(1) = "externalmail" Then
            Select Case CType(CInt(skey(0)), Activity.ActivityMemberTypes)
                Case Activity.ActivityMemberTypes.Owner
                    lstOwner_ObjectExternalMailSelect()
                Case Activity.ActivityMemberTypes.EMailTo
                    lstEMailTo_ObjectExternalMailSelect()
                Case Activity.ActivityMemberTypes.EMailCC
                    lstEMailCC_ObjectExternalMailSelect()
                Case Activity.ActivityMemberTypes.EMailBCC
                    lstEMailBCC_ObjectExternalMailSelect()
            End Select
        Else
            MyBase.OpenMember(key)
        End If
    End Sub


    ''' <summary>
    ''' After DeleteMember, templates and the category menu are refreshed because removing a
    ''' regarding member changes which entries apply.
    ''' </summary>
    Private Sub lst_MemberDelete(key As String) Handles lstRegarding.MemberDelete, lstEMailCC.MemberDelete, lstEMailBCC.MemberDelete, lstEMailTo.MemberDelete
        DeleteMember(key)
        UpdateTemplates()
        ' Templates and categories depend on the regarding record. UpdateCategory may reset
        ' CategoryID to null when the category no longer fits.
        UpdateCategorySelector()
        UpdateCategory()
    End Sub


    ''' <summary>
    ''' The owner list is redrawn from m_activity.Owner. The externalmail owner dialog relies on
    ''' this after it replaces a member.
    ''' </summary>
    Protected Overrides Sub UpdateOwner()
        lstOwner.ShowMembers(m_activity.Owner.Values, True)
    End Sub

    ''' <summary>
    ''' The signature is inserted only after loading, for an unsaved activity (ID below 0) that is
    ''' not a copy, whose first owner has user data with a non-blank signature. The previous
    ''' SignatureID and the new owner guid go to InsertSignatureInHTML, then SignatureID becomes
    ''' that guid.
    ''' </summary>
    Protected Sub UpdateSignature()

        If m_isloaded = True Then
            If m_activity.ID < 0 And m_activity.IsCopy = False Then
                If m_activity(Activity.ActivityMemberTypes.Owner).Count > 0 Then
                    Dim row As DataRow

                    row = CERPApplication.Instance.GetUserData(m_activity(Activity.ActivityMemberTypes.Owner).Values(0).ObjectID)
                    If Not row Is Nothing Then
                        Dim strSignature As String = row.Item("usermail_signatur").ToString
                        If strSignature.Trim <> "" Then
                            MailBody.BodyHTML = MailHelper.InsertSignatureInHTML(m_activity.SignatureID, m_activity(Activity.ActivityMemberTypes.Owner).Values(0).MemberGuid.ToString, MailBody.BodyHTML, strSignature)
                            m_activity.SignatureID = m_activity(Activity.ActivityMemberTypes.Owner).Values(0).MemberGuid.ToString

                        End If
                    End If
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Template commands are handled before the Select Case. For "mailtemplate_12" the suffix
    ''' parses to 12, and a suffix that is not a number gives 0. The command then also reaches Case
    ''' Else, so the base class sees it too.
    ''' </summary>
    Protected Overrides Sub ExecuteCommand(cmd As String)
        If cmd.StartsWith("mailtemplate_") Then
            Dim templateId As Integer = LibSystem.Conv.ToInteger(cmd.Substring("mailtemplate_".Length), 0)
            Dim templaterows As DataRow() = CType(m_activity, ActivityEMail).Templates.Select("id=" & templateId.ToString)
            If templaterows.Length > 0 Then
                ' The template is applied to the activity first. The editor and subject are then
                ' rebuilt from the activity's message, so the template's body and subject replace
                ' the current ones.
                Dim template As New EMailTemplate(templaterows(0))
                CType(m_activity, ActivityEMail).ApplyTemplate(template)

                Dim strhtml As String = MailHelper.GetReadableDocumentHTML(CType(m_activity, ActivityEMail).MailBeeMessage, m_assetPath)
                Dim defaults As New LibApplication.BaseEMailTemplate
                MailBody.SetDocument(strhtml, defaults.DefaultFontName, defaults.DefaultFontSize)


                txtSubject.Text = LibSystem.Conv.ToString(m_activity.Subject, "")
                If m_activity(Activity.ActivityMemberTypes.Owner).Count > 0 Then
                    m_activity.SignatureID = m_activity(Activity.ActivityMemberTypes.Owner).Values(0).MemberGuid.ToString
                End If

            End If
        End If

        Select Case cmd
            Case "extrassendjournal"
                ' A missing send journal only shows an info message. Otherwise the journal is
                ' shown in a modal window.
                If m_activity.SendJounal Is Nothing Then
                    LibSystem.MessageBox.ShowInfo("Es ist noch kein Sendeprotokoll vorhanden.", "Information", Nothing)
                Else
                    Dim winsendjournal As New WinActivitySendJournal
                    winsendjournal.SendJournal = m_activity.SendJounal
                    winsendjournal.ShowDialog(Me)
                End If
            Case "startactionssave", "startactionssaveclose", "backstage_save"

                ' The body is converted to MIME text only when the activity reports changes,
                ' before the base class performs the save.
                If m_activity.HasChanges Then CType(m_activity, ActivityEMail).Text = MailHelper.GetMimeStringFromHTML(MailBody.DocumentHTML, MailBody.BaseUrl)

                MyBase.ExecuteCommand(cmd)

            ' The priority buttons toggle. Pressing High while already High returns to Normal, and
            ' otherwise sets High. The Low command below works the same way.
            Case "startmarkerpriorityhigh"
                If m_activity.Priority = Activity.ActivityPriorities.High Then
                    m_activity.Priority = Activity.ActivityPriorities.Normal
                Else
                    m_activity.Priority = Activity.ActivityPriorities.High
                End If
                UpdateView()

            Case "startmarkerprioritylow"
                If m_activity.Priority = Activity.ActivityPriorities.Low Then
                    m_activity.Priority = Activity.ActivityPriorities.Normal
                Else
                    m_activity.Priority = Activity.ActivityPriorities.Low
                End If
                UpdateView()
            ' The command toggles the panel. Opening it loads the regarding text fields and fills
            ' the grid with category and value, in the SortedList's key order. The wait cursor
            ' covers only the loading.
            Case "textfields"
                If PanelTextfields.Closed Then
                    Me.Cursor = Cursors.WaitCursor
                    Dim fieldsList As SortedList(Of String, Activity.TextfieldData) = LoadRegardingTextfields()

                    gridTextfields.ClearItems()
                    Dim data As Activity.TextfieldData
                    For Each key As String In fieldsList.Keys
                        data = fieldsList(key)
                        gridTextfields.AddItem(New Object() {data.Category, data.Value})
                    Next
                    PanelTextfields.Closed = False
                    rtgCmdInsertTextfields.Checked = True
                    Me.Cursor = Cursors.Default
                Else
                    PanelTextfields.Closed = True
                    rtgCmdInsertTextfields.Checked = False
                End If
            ' The flag is toggled and the checkbox follows it. Its CheckedChanged reaches
            ' StatusChanged, which copies the checkbox back into the same flag.
            Case "confirmationrequest"
                m_activity.Flag_ConfirmationRequest = Not m_activity.Flag_ConfirmationRequest

                If m_activity.Flag_ConfirmationRequest Then
                    CheckBoxCommandConfirmationRequest.Checked = True
                Else
                    CheckBoxCommandConfirmationRequest.Checked = False
                End If
            ' Only the checkbox is toggled here. Its CheckedChanged runs StatusChanged, which
            ' updates mShowBcc, stores the preference and relays the form.
            Case "bcc"
                If CheckBoxCommandBCC.Checked = False Then
                    CheckBoxCommandBCC.Checked = True
                Else
                    CheckBoxCommandBCC.Checked = False
                End If

            ' The current editor content is written to Text first so the copy includes unsaved
            ' edits. The copy opens with this form's Owner when there is one.
            Case "startactioncopy"
                CType(m_activity, ActivityEMail).Text = MailHelper.GetMimeStringFromHTML(MailBody.DocumentHTML, MailBody.BaseUrl)
                Dim newactivity As Activity = m_activity.Copy()
                If Not Owner Is Nothing Then
                    newactivity.Open(Owner, Nothing, False, Nothing, False)
                Else
                    newactivity.Open(Nothing, Nothing, False, Nothing, False)
                End If

            Case "startactionsend"

                ' With encrypted attachments, Yes sends with password, No sends without it, and
                ' any other result leaves the method without sending.
                If m_activity.HasEncryptedAttachments Then

                    Dim passwordfield As New WinActivityEMailSendWithPassword
                    passwordfield.txtPassword.Text = m_activity.Attachment_Secret
                    Dim res = passwordfield.ShowDialog(Me)
                    If res = System.Windows.Forms.DialogResult.Yes Then
                        m_activity.IsSendWithPassword = True
                    ElseIf res = System.Windows.Forms.DialogResult.No Then
                        m_activity.IsSendWithPassword = False
                    Else
                        Exit Sub
                    End If

                End If


                ' Send returning False keeps the form open. An exception shows a soft error, and
                ' the form also stays open.
                CType(m_activity, ActivityEMail).Text = MailHelper.GetMimeStringFromHTML(MailBody.DocumentHTML, MailBody.BaseUrl)
                Try
                    If CType(m_activity, ActivityEMail).Send(False, Nothing) Then
                        Me.Close()
                    End If
                Catch ex As Exception
                    ErrorHandler.ShowError(ex, ErrorHandler.ErrorDisplayModes.Soft, My.Resources.GlobalStrings.email_could_not_be_send, "Fehler", True)
                End Try
            Case Else
                MyBase.ExecuteCommand(cmd)
        End Select

    End Sub

    ''' <summary>
    ''' After the base refresh, the regarding and address lists are redrawn. UpdateEMailBCC may
    ''' again force the BCC list visible.
    ''' </summary>
    Public Overrides Sub ContentUpdate()
        MyBase.ContentUpdate()

        UpdateRegarding()

        UpdateEMailTo()

        UpdateEMailCC()

        UpdateEMailBCC()

    End Sub

    Public Overrides Sub PreparePrintView(Optional settings As System.Drawing.Printing.PrinterSettings = Nothing)
        ' The print view is built from Text, so the current editor content is converted first.
        CType(m_activity, ActivityEMail).Text = MailHelper.GetMimeStringFromHTML(MailBody.DocumentHTML, MailBody.BaseUrl)
        MyBase.PreparePrintView(settings)

    End Sub
    ''' <summary>
    ''' With BCC shown, the separator and subject move down 27 px (129 to 156, 153 to 180). With
    ''' attachments, the list sits 27 px below the subject and the body 30 px below the list.
    ''' Example: subject at 180 gives list 207, body 237, height = panel client height - 247.
    ''' </summary>
    Protected Overrides Sub UpdateView()
        MyBase.UpdateView()

        '----------------------------------------------------------------------------------------------------
        ' Zum Aktualisieren des Elements bcc

        If mShowBcc = True And mBCCVisible = False Then

            lstEMailBCC.Visible = True
            mBCCVisible = True
            line2.Top = 156
            txtSubject.Top = 180
            lblSubject.Top = 185
        ElseIf mShowBcc = False And mBCCVisible = True Then
            lstEMailBCC.Hide()
            mBCCVisible = False
            line2.Top = 129
            txtSubject.Top = 153
            lblSubject.Top = 157
        End If

        ' Without attachments, the list is hidden and the body and plain-text box start 30 px
        ' below the subject. The plain-text box always gets the body's top and height.
        If m_activity.Attachments.Count = 0 Then
            Me.lstAttachments.Hide()
            Me.MailBody.Top = Me.txtSubject.Top + 30
            Me.txtText.Top = Me.txtSubject.Top + 30
            Me.MailBody.Height = Me.PanelMain.ClientSize.Height - Me.MailBody.Top - 10
            Me.txtText.Height = Me.MailBody.Height
        Else
            Me.lstAttachments.Show()
            Me.lstAttachments.Top = Me.txtSubject.Top + 27
            Me.MailBody.Top = Me.lstAttachments.Top + 30
            Me.txtText.Top = Me.lstAttachments.Top + 30
            Me.MailBody.Height = Me.PanelMain.ClientSize.Height - Me.MailBody.Top - 10
            Me.txtText.Height = Me.MailBody.Height
        End If


        '-------------------------------------------------------------------------------------------------------------------------------
        ' Laden von Priorität(Markierer)
        Select Case m_activity.Priority
            Case Activity.ActivityPriorities.High
                rtgCmdStartMarkerPriorityHigh.Checked = True
                rtgCmdStartMarkerPriorityLow.Checked = False

            Case Activity.ActivityPriorities.Low
                rtgCmdStartMarkerPriorityHigh.Checked = False
                rtgCmdStartMarkerPriorityLow.Checked = True

            Case Activity.ActivityPriorities.Normal
                rtgCmdStartMarkerPriorityHigh.Checked = False
                rtgCmdStartMarkerPriorityLow.Checked = False
        End Select


        ' Each send state sets the status text and which ribbon groups and lists stay editable.
        ' The regarding list stays editable even for received and sent mails.
        Select Case (m_activity.Flag_Sent)
            Case Activity.FlagSent.Receiving
                Me.StatusCommon.Text = "Dies ist eine eingehende Nachricht"

                StatusCommon.Visible = True

                rtgStartOptions2.Visible = False
                rtgStartMarker.Visible = False
                rtgStartInsert.Visible = False
                rtgCmdStartActionSend.Visible = False

            Case Activity.FlagSent.Received
                Me.StatusCommon.Text = "Dies ist eine eingehende Nachricht"

                StatusCommon.Visible = True

                rtgStartOptions2.Visible = False
                rtgStartMarker.Visible = False
                rtgStartInsert.Visible = False
                rtgCmdStartActionSend.Visible = False

                txtSubject.ReadOnly = True
                lstOwner.IsReadOnly = True
                lstRegarding.IsReadOnly = False
                lstEMailTo.IsReadOnly = True
                lstEMailCC.IsReadOnly = True
                lstEMailBCC.IsReadOnly = True
                lstAttachments.IsReadOnly = True

            Case Activity.FlagSent.ReceivedExternal
                Me.StatusCommon.Text = "Diese Nachricht wird von einer externen Quelle übernommen"

                StatusCommon.Visible = True

                rtgStartOptions2.Visible = False
                rtgStartMarker.Visible = False
                rtgStartInsert.Visible = False
                rtgCmdStartActionSend.Visible = False

            Case Activity.FlagSent.NotSent, Activity.FlagSent.Pending
                Me.StatusCommon.Text = My.Resources.GlobalStrings.this_message_has_not_yet_been_sent

                StatusCommon.Visible = True

                rtgStartOptions2.Visible = True
                rtgStartMarker.Visible = True
                rtgStartInsert.Visible = True

                ' Unsent mails always show "draft", and the value is assigned only when it
                ' differs. StatusChanged maps "draft" back to NotSent and not closed.
                If rtgCmbStartStatus.ComboBox.SelectedValue Is Nothing Then
                    rtgCmbStartStatus.ComboBox.SelectedValue = "draft"
                Else
                    If rtgCmbStartStatus.ComboBox.SelectedValue.ToString <> "draft" Then
                        rtgCmbStartStatus.ComboBox.SelectedValue = "draft"
                    End If
                End If


            Case Activity.FlagSent.SentExternal
                Me.StatusCommon.Text = My.Resources.GlobalStrings.this_message_was_sent_by_external_application
                StatusCommon.Visible = True
                rtgCmbStartStatus.Enabled = True 'Mail kann zugestellt werden, auch wenn jmd. Anderer sie momentan aushebeln will
                rtgCmdStartActionSend.Visible = False
                rtgCmdStartActionsSaveClose.Visible = True
                rtgCmdStartInsertAttachment.Enabled = False
                rtgCmdStartInsertTemplate.Enabled = False
                rtgCmdInsertTextfields.Enabled = False
                rtgStartInsert.Visible = False

                txtSubject.ReadOnly = True
                lstOwner.IsReadOnly = True
                lstRegarding.IsReadOnly = False
                lstEMailTo.IsReadOnly = True
                lstEMailCC.IsReadOnly = True
                lstEMailBCC.IsReadOnly = True
                lstAttachments.IsReadOnly = True

                ' Externally sent mails are forced to "archive". StatusChanged treats any value
                ' other than "draft" as SentExternal and closed.
                If rtgCmbStartStatus.ComboBox.SelectedValue Is Nothing Then
                    rtgCmbStartStatus.ComboBox.SelectedValue = "archive"
                Else
                    If rtgCmbStartStatus.ComboBox.SelectedValue.ToString <> "archive" Then
                        rtgCmbStartStatus.ComboBox.SelectedValue = "archive"
                    End If
                End If

            Case Activity.FlagSent.Sent
                Me.StatusCommon.Text = My.Resources.GlobalStrings.message_already_sent

                StatusCommon.Visible = True


                rtgStartOptions2.Visible = False
                rtgStartMarker.Visible = False
                rtgStartInsert.Visible = False
                rtgCmdStartActionSend.Visible = False


                txtSubject.ReadOnly = True
                lstOwner.IsReadOnly = True
                lstRegarding.IsReadOnly = False
                lstEMailTo.IsReadOnly = True
                lstEMailCC.IsReadOnly = True
                lstEMailBCC.IsReadOnly = True
                lstAttachments.IsReadOnly = True

                ' For sent mails, the save-and-close button becomes a plain close button. The text
                ' check means the icon and text are assigned only once.
                If rtgCmdStartActionsSaveClose.Text <> My.Resources.GlobalStrings.close Then
                    rtgCmdStartActionsSaveClose.Icon = My.Resources.Resources.ico_exit
                    rtgCmdStartActionsSaveClose.Text = My.Resources.GlobalStrings.close
                End If

        End Select
        '---------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' The template menu is rebuilt from Templates rows with template_type 'document'. Each button
    ''' id "mailtemplate_&lt;id&gt;" is parsed by ExecuteCommand. With no rows or no table, a single
    ''' "notemplates" label is added instead.
    ''' </summary>
    Protected Sub UpdateTemplates()
        Me.rtgCmdStartInsertTemplate.Commands.Clear()
        Dim nr As Integer = 0
        If Not CType(m_activity, ActivityEMail).Templates Is Nothing Then
            For Each row As DataRow In CType(m_activity, ActivityEMail).Templates.Select("template_type='document'")
                nr += 1
                Dim cmd As New Janus.Windows.Ribbon.ButtonCommand("mailtemplate_" & row("id").ToString, row("template_name").ToString)
                Me.rtgCmdStartInsertTemplate.Commands.Add(cmd)
            Next
        End If

        If nr = 0 Then
            Dim cmd As New Janus.Windows.Ribbon.LabelCommand("notemplates", "- " & My.Resources.GlobalStrings.no_templates_available & " -")
            Me.rtgCmdStartInsertTemplate.Commands.Add(cmd)
        End If
    End Sub

    ''' <summary>
    ''' Once loaded, the three ribbon controls are copied into the activity. "draft" means NotSent
    ''' and open, any other value means SentExternal and closed. The BCC state is stored as a string
    ''' under EMail/ShowBCC, then the layout is refreshed.
    ''' </summary>
    Protected Sub StatusChanged(sender As Object, e As EventArgs)
        If m_isloaded = True Then
            If LibSystem.Conv.ToString(rtgCmbStartStatus.ComboBox.SelectedValue, "") = "draft" Then
                m_activity.Flag_Sent = Activity.FlagSent.NotSent
                m_activity.Flag_Closed = False
            Else
                m_activity.Flag_Sent = Activity.FlagSent.SentExternal
                m_activity.Flag_Closed = True
            End If

            If CheckBoxCommandConfirmationRequest.Checked Then
                m_activity.Flag_ConfirmationRequest = True
            Else
                m_activity.Flag_ConfirmationRequest = False
            End If

            If CheckBoxCommandBCC.Checked Then
                mShowBcc = True
            Else
                mShowBcc = False
            End If

            LibSystem.CERPRegistry.SetValue("EMail", "ShowBCC", mShowBcc, Microsoft.Win32.RegistryValueKind.String)
            UpdateView()
        End If
    End Sub

    Protected Overrides Sub OnInsertTextfield(value As String)
        MyBase.OnInsertTextfield(value)

        ' The value goes through the clipboard so the editor's Paste inserts it at the caret. This
        ' replaces whatever the clipboard held before.
        Clipboard.SetText(value)
        MailBody.Paste()
        MailBody.Focus()
    End Sub

    Protected Overrides Sub OnActivitySaved()
        MyBase.OnActivitySaved()
        ' The attachment list is redrawn after each save, together with the layout that depends on
        ' it.
        UpdateAttachments()
    End Sub

    ''' <summary>
    ''' Focus leaves the editor for the owner list. Window painting is locked and the editor
    ''' disabled. The timer tick undoes both 100 ms later, and the previous-focus handler below does
    ''' the same toward the subject.
    ''' </summary>
    Private Sub MailBody_FocusNext(sender As Object, e As EventArgs) Handles MailBody.FocusNext
        lstOwner.Focus()
        'folgendes verhindert das Flackern des HTML-Editors
        LibSystem.CERPWindowOffice2016Base.LockWindowUpdate(Me.Handle)

        Me.MailBody.Enabled = False
        mTimerReenable.Interval = 100
        mTimerReenable.Start()
    End Sub

    Private Sub MailBody_FocusPrevious(sender As Object, e As EventArgs) Handles MailBody.FocusPrevious
        txtSubject.Focus()

        'folgendes verhindert das Flackern des HTML-Editors
        LibSystem.CERPWindowOffice2016Base.LockWindowUpdate(Me.Handle)

        Me.MailBody.Enabled = False
        mTimerReenable.Interval = 100
        mTimerReenable.Start()
    End Sub

    Private Sub mTimerReenable_Tick(sender As Object, e As EventArgs) Handles mTimerReenable.Tick
        ' Stopping first makes the timer fire only once per focus change. LockWindowUpdate with a
        ' zero handle releases the lock set on this window.
        mTimerReenable.Stop()

        Me.MailBody.Enabled = True
        LibSystem.CERPWindowOffice2016Base.LockWindowUpdate(IntPtr.Zero)
    End Sub


    Private Sub lstAttachments_ShowEncyrptionInfo() Handles lstAttachments.ShowEncyrptionInfo
        ShowEncryptionInfo()
    End Sub

    ''' <summary>
    ''' The attachment menu is rebuilt on each open so it matches the attachment list's current
    ''' insert commands. The button stays checked until the dropdown closes.
    ''' </summary>
    Private Sub rtgCmdInsertAttachment_DropDownOpening(sender As Object, e As Janus.Windows.Ribbon.CommandCancelEventArgs) Handles rtgCmdStartInsertAttachment.DropDownOpening
        UpdateAttachmentMenu(rtgCmdStartInsertAttachment, lstAttachments.ctxSelectFiles.Commands("insert"))
        rtgCmdStartInsertAttachment.Checked = True
    End Sub

    Private Sub rtgCmdStartInsertAttachment_DropDownClosing(sender As Object, e As Janus.Windows.Ribbon.DropDownClosingEventArgs) Handles rtgCmdStartInsertAttachment.DropDownClosing
        rtgCmdStartInsertAttachment.Checked = False
    End Sub

    Private Sub MailBody_HTMLChanged(sender As Object, e As EventArgs) Handles MailBody.HTMLChanged
        ' Changes before m_isshown is True do not touch the activity, so building the body does
        ' not count as a user edit.
        If m_isshown = True Then
            m_activity.Touch()
        End If
    End Sub

    ''' <summary>
    ''' A null CategoryID hides the info bar. An ID with no matching row shows a gray "Unbekannte
    ''' Kategorie". A matching row uses its stored integer as an ARGB color.
    ''' </summary>
    Protected Overrides Sub UpdateCategory()
        MyBase.UpdateCategory()

        If IsDBNull(m_activity.CategoryID) = True Then
            PanelInfoBar.Hide()
        Else
            Dim rows() As DataRow = CERPApplication.Instance.ValueList("activitiescategories").Dataset.Tables(0).Select("id=" & LibSystem.Conv.ToInteger(m_activity.CategoryID, 0).ToString)


            If rows.Length = 0 Then
                lblInfobar.GradientColorTwo = System.Drawing.Color.Gray
                lblInfobar.TextBold = "Unbekannte Kategorie"
            Else
                Dim showCategory As Boolean = False
                ' A category with an objecttype applies only when the first regarding member's
                ' object type matches, ignoring case. Otherwise CategoryID is reset to null and the
                ' bar shows an unknown category.
                If IsDBNull(rows(0).Item("objecttype")) Then
                    showCategory = True
                Else
                    Dim s As String = ""
                    If m_activity(Activity.ActivityMemberTypes.Regarding).Count > 0 Then s = m_activity(Activity.ActivityMemberTypes.Regarding).Values(0).ObjectType.ToLower
                    If s = rows(0).Item("objecttype").ToString.ToLower Then showCategory = True
                End If

                If showCategory = False Then
                    m_activity.CategoryID = DBNull.Value
                    lblInfobar.GradientColorTwo = System.Drawing.Color.Gray
                    lblInfobar.TextBold = "Unbekannte Kategorie"
                Else
                    Dim categoryColor As Color = Color.FromArgb(LibSystem.Conv.ToInteger(rows(0).Item("color"), 0))
                    Dim s As String = rows(0).Item("category").ToString
                    lblInfobar.TextBold = s
                    lblInfobar.GradientColorTwo = categoryColor
                End If

            End If
            lblInfobar.Text = " "
            ' The first gradient color is the category color at brightness 0.9, and the marker
            ' uses the category color itself.
            lblInfobar.GradientColorOne = LibSystem.RGBHSL.SetBrightness(lblInfobar.GradientColorTwo, 0.9)
            lblInfobar.MarkerColor = lblInfobar.GradientColorTwo
            PanelInfoBar.Show()
        End If
        ' This repeats UpdateView's body layout so the sizes stay correct when only the category
        ' changed. It positions the attachment list but does not show or hide it.
        If m_activity.Attachments.Count = 0 Then
            Me.MailBody.Top = Me.txtSubject.Top + 30
            Me.txtText.Top = Me.txtSubject.Top + 30
            Me.MailBody.Height = Me.PanelMain.ClientSize.Height - Me.MailBody.Top - 10
            Me.txtText.Height = Me.MailBody.Height
        Else
            Me.lstAttachments.Top = Me.txtSubject.Top + 27
            Me.MailBody.Top = Me.lstAttachments.Top + 30
            Me.txtText.Top = Me.lstAttachments.Top + 30
            Me.MailBody.Height = Me.PanelMain.ClientSize.Height - Me.MailBody.Top - 10
            Me.txtText.Height = Me.MailBody.Height
        End If
    End Sub

    ''' <summary>
    ''' The category menu is rebuilt from category rows with activitytype 5, filtered by the first
    ''' regarding member's object type like UpdateCategory. Each entry id is
    ''' "selectcategory:&lt;id&gt;". When any entry exists, a separator and "selectcategory_none"
    ''' are added. Otherwise the whole category group is hidden.
    ''' </summary>
    Protected Sub UpdateCategorySelector()
        Me.rtgCmdStartCategoriesSelect.Commands.Clear()
        Dim addok As Boolean
        Dim cnt As Integer = 0
        For Each rowx As DataRow In CERPApplication.Instance.ValueList("activitiescategories").Dataset.Tables(0).Select("activitytype=5")
            addok = False
            If IsDBNull(rowx.Item("objecttype")) Then
                addok = True
            Else
                Dim s As String = ""
                If m_activity(Activity.ActivityMemberTypes.Regarding).Count > 0 Then s = m_activity(Activity.ActivityMemberTypes.Regarding).Values(0).ObjectType.ToLower
                If s = rowx.Item("objecttype").ToString.ToLower Then addok = True
            End If
            If LibSystem.Conv.ToInteger(rowx.Item("objecttype"), 0) = 0 Or LibSystem.Conv.ToInteger(rowx.Item("objecttype"), 0) = m_activity.ActivityType Then
            Else
                addok = False
            End If
            If addok = True Then
                Dim cmd As New Janus.Windows.Ribbon.ButtonCommand("selectcategory:" & rowx.Item("id").ToString, rowx.Item("category").ToString)

                Me.rtgCmdStartCategoriesSelect.Commands.Add(cmd)
                cnt += 1
            End If
        Next
        If cnt > 0 Then
            Dim sp As New Janus.Windows.Ribbon.SeparatorCommand
            Me.rtgCmdStartCategoriesSelect.Commands.Add(sp)
            Dim cmd As New Janus.Windows.Ribbon.ButtonCommand("selectcategory_none", "Keine Kategorie")
            Me.rtgCmdStartCategoriesSelect.Commands.Add(cmd)
            Me.rtgStartCategories.Visible = True
        Else
            Me.rtgStartCategories.Visible = False
        End If
    End Sub
End Class
