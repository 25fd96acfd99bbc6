' Edit window for a circular activity. It loads the activity's stored MIME message into an HTML
' editor and lets the user maintain the regarding, e-mail recipient and attachment lists. Before
' the base class saves, it writes the editor content back as MIME text. OnCustomLoad configures
' the editor, spell checking, lists and edit permissions; OnShown then fills the editor, and
' OnShownDelayed sets keyboard focus. List events insert or delete members on m_activity and then
' redraw the affected lists, and ExecuteCommand converts the body to MIME for save commands before
' delegating.
Imports Quavitix.CERP.LibSystem
Imports Quavitix.CERP.LibDatabase
Imports System.ComponentModel
Imports Quavitix.CERP.LibControls
Imports MailBeeNet
Imports Janus.Windows.GridEX
Imports System.Web.HttpUtility

Public Class WinActivityCircular
    Inherits WinActivity

#Region "Variables"
    ''' <summary>
    ''' Asset path handed to MailHelper when the stored message is rendered to readable HTML in
    ''' OnShown.
    ''' </summary>
    Protected m_assetPath As String = ""
    ''' <summary>
    ''' Local temp folder created in OnCustomLoad; it becomes the editor's BaseUrl, which is passed
    ''' back to MailHelper when the body is converted to MIME on save.
    ''' </summary>
    Protected m_imageTempFolder As String = ""
#End Region

#Region "sub: New"
    Public Sub New()
        MyBase.New()

        Me.AutoScaleMode = FrameWork.GetAutoScaleMode

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub
#End Region

#Region "sub: OnCustomLoad()"
    Protected Overrides Sub OnCustomLoad()
        MyBase.OnCustomLoad()

        Me.lstOwner.Mode = ActivityMemberSelector.ActivityMemberSelectorModes.SingleSelect

        ' The editor stays hidden while it is configured and is shown again only after the lists,
        ' end date and ribbon state are set up.
        Me.MailBody.Hide()
        Me.PanelTextfields.Closed = True

        'temp. Ordner hinzufügen in dem die Bilder gespeichert werden
        m_imageTempFolder = TempDirs.CreateLocalTempDir
        MailBody.BaseUrl = m_imageTempFolder


        Dim SpellCheckFolder As String
        Dim strAffixFile As String
        Dim strDictFile As String

        ' Inline spell checking is switched on only when this setting is true; otherwise it is
        ' explicitly turned off.
        If CERPApplication.Instance.ContentDatabase.GetSettingBoolValue("system.spellcheck.helpdesk.enabled", Nothing, False) = True Then

            SpellCheckFolder = CERPApplication.GetLocalApplicationFolder("SpellCheck", False, True)

            ' The affix and dictionary file names come from the same setting and differ only by
            ' extension; with the default value they become de_DE_frami.aff and de_DE_frami.dic
            ' inside the local SpellCheck folder.
            strAffixFile = CERPApplication.Instance.ContentDatabase.GetSettingStringValue("system.spellcheck.helpdesk.defaultdictionary", Nothing, "de_DE_frami") & ".aff"
            strDictFile = CERPApplication.Instance.ContentDatabase.GetSettingStringValue("system.spellcheck.helpdesk.defaultdictionary", Nothing, "de_DE_frami") & ".dic"

            Me.MailBody.SpellCheckAffixFile = My.Computer.FileSystem.CombinePath(SpellCheckFolder, strAffixFile)
            Me.MailBody.SpellCheckDictFile = My.Computer.FileSystem.CombinePath(SpellCheckFolder, strDictFile)
            Me.MailBody.EnableInlineSpellCheck = True
        Else
            Me.MailBody.EnableInlineSpellCheck = False
        End If

        ' Only the confirmation variant of save-and-close is offered on the ribbon.
        rtgCmdStartActionsSaveClose.Visible = False

        rtgCmdStartActionsSaveCloseConfirmation.Visible = True

        UpdateAttachments()
        UpdateRegarding()
        UpdateEMailTo()

        'Anlagen
        UpdateAttachmentMenu(Me.rtgCmdStartInsertAttachment, lstAttachments.ctxSelectFiles.Commands("insert"))


        'Ende Enddatum
        Me.cmbDateEnd.BindableValue = CType(m_activity, ActivityCircular).Date_End

        'Tags verbergen aktuell noch im Action Schritt aber später auch bei der Anklickung Insert
        rtgStartFlags.Visible = False

        Me.MailBody.Show()

        ' Sets edit rights for the body. OnlyOwner allows editing only when some owner is a user
        ' whose ID equals the current user's, so an activity with no owners stays read-only.
        ' NoLock always allows editing, and every other mode makes the body read-only without a
        ' toolbar.
        Select Case Me.m_activity.LockEditMode
            Case Activity.LockEditModes.OnlyOwner
                Dim Result As Boolean = False
                For Each Member As ActivityMember In m_activity.Owner.Values
                    If Member.ObjectType = "user" And Member.ObjectID = CERPApplication.Instance.UserInfo.ID Then
                        Result = True
                    End If
                Next

                Me.MailBody.ShowToolbar = Result
                Me.MailBody.IsReadOnly = Not Result

            Case Activity.LockEditModes.NoLock
                Me.MailBody.ShowToolbar = True
                Me.MailBody.IsReadOnly = False
            Case Else
                Me.MailBody.ShowToolbar = False
                Me.MailBody.IsReadOnly = True
        End Select

        UpdateView()
    End Sub
#End Region

#Region "sub: OnShown()"
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)

        Dim readablehtml As String
        ' Renders the circular's MailBee message to HTML for the editor, which then uses the
        ' default font name and size of a fresh BaseEMailTemplate.
        readablehtml = MailHelper.GetReadableDocumentHTML(CType(Me.m_activity, ActivityCircular).MailBeeMessage, m_assetPath)

        Dim templ As New BaseEMailTemplate

        MailBody.SetDocument(readablehtml, templ.DefaultFontName, templ.DefaultFontSize)

        ' The signature follows the first owner's member GUID; with no owners SignatureID is left
        ' as it was.
        If m_activity(Activity.ActivityMemberTypes.Owner).Count > 0 Then
            m_activity.SignatureID = m_activity(Activity.ActivityMemberTypes.Owner).Values(0).MemberGuid.ToString
        End If
    End Sub
#End Region

#Region "sub: OnShownDelayed()"
    Protected WithEvents mTimerReenable As New System.Windows.Forms.Timer

    Public Overrides ReadOnly Property OnShownDelayedInterval As Integer = 200

    Protected Overrides Sub OnShownDelayed()
        MyBase.OnShownDelayed()

        ' Focuses the subject with the caret at the start, then sends Shift+Tab followed by Tab,
        ' pumping messages before each so the previous focus change is processed first; with the
        ' usual tab order, focus ends back on the subject box.
        Me.txtSubject.Focus()
        Me.txtSubject.SelectionStart = 0
        Me.txtSubject.SelectionLength = 0
        System.Windows.Forms.Application.DoEvents()
        SendKeys.Send("+{TAB}")

        System.Windows.Forms.Application.DoEvents()
        SendKeys.Send("{TAB}")
    End Sub
#End Region

#Region "sub: LockActivity()"
    Protected Overrides Sub LockActivity()
        MyBase.LockActivity()

        ' Locking makes the regarding, recipient and attachment lists and the body read-only and
        ' hides the ribbon insert group.
        lstRegarding.IsReadOnly = True
        lstEMailTo.IsReadOnly = True
        lstAttachments.IsReadOnly = True
        MailBody.IsReadOnly = True

        rtgStartInsert.Visible = False
    End Sub
#End Region


#Region "sub: UpdateRegarding()"
    Protected Overridable Sub UpdateRegarding()
        lstRegarding.ShowMembers(CType(m_activity, ActivityCircular).Regarding.Values, False)
    End Sub
#End Region

#Region "sub: lstregarding_ObjectSelected(key)"
    Private Sub lstregarding_ObjectSelected(ByVal id As Integer, ByVal objecttype As String, ByVal objectname As String, ByVal objectaddress As String) Handles lstRegarding.ObjectSelected
        ' Regarding members are stored without an address, unlike e-mail recipients, which keep
        ' the selected object's address.
        m_activity.InsertMember(id, objecttype, LibApplication.Activity.ActivityMemberTypes.Regarding, "")
        UpdateRegarding()
    End Sub
#End Region

#Region "sub: lstRegarding_ObjectOpen(key)"
    Private Sub lstRegarding_ObjectOpen(ByVal key As String) Handles lstRegarding.ObjectOpen
        OpenMember(key)
    End Sub
#End Region

#Region "sub: ContentUpdate()"
    Public Overrides Sub ContentUpdate()
        MyBase.ContentUpdate()
        UpdateRegarding()
    End Sub
#End Region

#Region "sub: lstRegarding_MemberDelete(key)"
    ''' <summary>
    ''' Shared delete handler for both the regarding and the e-mail list; after removing the member
    ''' it redraws the recipient list and recomputes the confirmations.
    ''' </summary>
    Private Sub lstRegarding_MemberDelete(ByVal key As String) Handles lstRegarding.MemberDelete, lstEMailTo.MemberDelete
        DeleteMember(key)
        UpdateEMailTo()
        UpdateConfirmations()
    End Sub
#End Region

#Region "sub: UpdateAttachments()"
    ''' <summary>
    ''' The base refresh runs first, then the list is redrawn from the circular's attachments and
    ''' the view is updated to match.
    ''' </summary>
    Protected Overrides Sub UpdateAttachments()
        MyBase.UpdateAttachments()
        lstAttachments.ShowAttachments(CType(m_activity, ActivityCircular).Attachments.Values)
        UpdateView()
    End Sub
#End Region

#Region "sub: lstAttachments_AttachmentInsert(objecttype,objectid)"
    Private Sub lstAttachments_AttachmentInsert(ByVal mode As AttachmentInsertModes, ByVal objecttype As String, ByVal objectid As Integer) Handles lstAttachments.AttachmentInsert
        InsertAttachment(mode, objecttype, objectid)
    End Sub


#End Region

#Region "sub: lstAttachments_AttachmentDelete(key)"
    Private Sub lstAttachments_AttachmentDelete(ByVal id As Integer) Handles lstAttachments.AttachmentDelete
        DeleteAttachment(id)
    End Sub
#End Region

#Region "sub: lstAttachments_AttachmentOpen(key)"
    Private Sub lstAttachments_AttachmentOpen(ByVal id As Integer) Handles lstAttachments.AttachmentOpen
        OpenAttachment(id)
    End Sub
#End Region

#Region "sub: UpdateEMailTo()"
    Protected Overridable Sub UpdateEMailTo()
        lstEMailTo.ShowMembers(CType(m_activity, ActivityCircular).EMailTo.Values, True)
    End Sub
#End Region

#Region "sub: lstEMailTo_ObjectSelected(id,objecttype,objectname,objectaddress)"
    Private Sub lstEMailTo_ObjectSelected(ByVal id As Integer, ByVal objecttype As String, ByVal objectname As String, ByVal objectaddress As String) Handles lstEMailTo.ObjectSelected
        m_activity.InsertMember(id, objecttype, LibApplication.Activity.ActivityMemberTypes.EMailTo, objectaddress)
        UpdateEMailTo()
        ' The recipients changed, so the confirmations are recomputed as well.
        UpdateConfirmations()
    End Sub
#End Region

#Region "sub: cmbDateEnd_ValueChanged(sender,e)"
    Private Sub cmbDateEnd_ValueChanged(sender As System.Object, e As EventArgs) Handles cmbDateEnd.ValueChanged
        ' Writes the date back only while change detection is enabled, so values set by code while
        ' it is off do not reach the activity.
        If Me.m_changedetectionenabled Then
            m_activity.Date_End = Me.cmbDateEnd.BindableValue
        End If
    End Sub
#End Region

#Region "sub:ExecuteCommand(cmd)"
    Protected Overrides Sub ExecuteCommand(ByVal cmd As String)

        Select Case cmd

            Case "startactionssave", "backstage_save", "startactionssaveclose"
                #Region "STARTACTIONSSAVE und STARTACTIONSAVECLOSE"
                ' Plain save commands rebuild the MIME text from the editor only when the activity
                ' has changes; the text has to be set before the base class performs the save.
                If m_activity.HasChanges Then
                    CType(m_activity, ActivityCircular).Text = MailHelper.GetMimeStringFromHTML(MailBody.DocumentHTML, MailBody.BaseUrl)
                End If

                MyBase.ExecuteCommand(cmd)
                #End Region

            ' Both confirmation variants always rebuild the MIME text, even when no changes are
            ' pending.
            Case "startactionssavecloseconfirm"
                #Region "STARTACTIONSSAVECLOSECONFIRM"
                CType(m_activity, ActivityCircular).Text = MailHelper.GetMimeStringFromHTML(MailBody.DocumentHTML, MailBody.BaseUrl)

                MyBase.ExecuteCommand(cmd)
                #End Region

            Case "startactionssavecloseunconfirm"
                #Region "STARTACTIONSSAVECLOSEUNCONFIRM"
                CType(m_activity, ActivityCircular).Text = MailHelper.GetMimeStringFromHTML(MailBody.DocumentHTML, MailBody.BaseUrl)

                MyBase.ExecuteCommand(cmd)
                #End Region

            Case Else


                MyBase.ExecuteCommand(cmd)

        End Select

    End Sub


   
#End Region

#Region "sub:OnActivitySaved()"
    Protected Overrides Sub OnActivitySaved()
        MyBase.OnActivitySaved()

        ' Attachments are redrawn after a save so the list shows the stored state.
        UpdateAttachments()
    End Sub
#End Region

#Region "MailBody events"
    Private Sub MailBody_FocusNext(ByVal sender As Object, ByVal e As EventArgs) Handles MailBody.FocusNext
        Me.lstOwner.Focus()

        ' Moving focus out of the body freezes window painting and disables the editor; after 100
        ' ms, mTimerReenable enables it again and passes IntPtr.Zero to release the lock.
        CERPWindowOffice2016Base.LockWindowUpdate(Me.Handle)
        Me.MailBody.Enabled = False
        Me.mTimerReenable.Interval = 100
        Me.mTimerReenable.Start()
    End Sub

    Private Sub MailBody_FocusPrevious(ByVal sender As Object, ByVal e As EventArgs) Handles MailBody.FocusPrevious
        Me.txtSubject.Focus()

        CERPWindowOffice2016Base.LockWindowUpdate(Me.Handle)
        Me.MailBody.Enabled = False
        Me.mTimerReenable.Interval = 100
        Me.mTimerReenable.Start()
    End Sub

    Private Sub mTimerReenable_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mTimerReenable.Tick
        ' Stopping first makes the tick run only once per focus move.
        mTimerReenable.Stop()
        Me.MailBody.Enabled = True
        CERPWindowOffice2016Base.LockWindowUpdate(System.IntPtr.Zero)
    End Sub

    Private Sub lstAttachments_ShowEncyrptionInfo() Handles lstAttachments.ShowEncyrptionInfo
        ShowEncryptionInfo()
    End Sub
#End Region

    Private Sub rtgCmdInsertAttachment_DropDownOpening(sender As Object, e As Janus.Windows.Ribbon.CommandCancelEventArgs) Handles rtgCmdStartInsertAttachment.DropDownOpening
        ' The attachment menu is rebuilt each time it opens, and the button stays checked until
        ' the drop-down closes.
        UpdateAttachmentMenu(Me.rtgCmdStartInsertAttachment, lstAttachments.ctxSelectFiles.Commands("insert"))
        Me.rtgCmdStartInsertAttachment.Checked = True
    End Sub


    Private Sub rtgCmdStartInsertAttachment_DropDownClosing(sender As Object, e As Janus.Windows.Ribbon.DropDownClosingEventArgs) Handles rtgCmdStartInsertAttachment.DropDownClosing
        Me.rtgCmdStartInsertAttachment.Checked = False
    End Sub

    Private Sub MailBody_HTMLChanged(sender As Object, e As EventArgs) Handles MailBody.HTMLChanged
        ' Body edits mark the activity as changed only once m_isshown is set, so HTML changes
        ' raised before then are not counted as user edits.
        If m_isshown Then
            m_activity.Touch()
        End If
    End Sub

End Class
