' Edits an announcement activity in a window built on WinActivity, with the body in an HTML editor
' and lists for regarding members and attachments. Loading sets up the hidden editor: its temp
' base folder, optional spell checking, the lists, the end date and edit rights from the
' activity's lock mode. Only then is the editor shown. When the window is shown, the stored
' message is turned into HTML and loaded into the editor. Saving converts the editor HTML back to
' MIME text in the activity before the base save runs. Leaving the editor by keyboard briefly
' disables it, and a shared timer re-enables it.
Imports CERP.LibSystem.UI

Public Class WinActivityAnnouncement
    Inherits WinActivity

#Region "Consts"
    Protected m_assetPath As String = ""
    Protected m_imageTempFolder As String = ""
#End Region

#Region "Constructors"
    Public Sub New()
        MyBase.New()

        ' The scale mode is set before InitializeComponent, so the designer-built controls are
        ' laid out under the framework-wide mode.
        Me.AutoScaleMode = LibSystem.FrameWork.GetAutoScaleMode

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
    End Sub
#End Region

    Protected Overrides Sub OnCustomLoad()
        MyBase.OnCustomLoad()
        ' The editor stays hidden while it is configured and is shown again once edit rights and
        ' bindings are applied further down.
        Me.MailBody.Hide()
        Me.PanelTextfields.Closed = True

        'Creating temporary directory
        m_imageTempFolder = LibSystem.TempDirs.CreateLocalTempDir
        ' The temp folder is the editor's base URL. The same BaseUrl is passed back when the HTML
        ' is converted to MIME on save.
        Me.MailBody.BaseUrl = m_imageTempFolder

        If CERPApplication.Instance.ContentDatabase.GetSettingBoolValue("system.spellcheck.helpdesk.enabled") Then
            Dim dicfolder As String = CERPApplication.GetLocalApplicationFolder("SpellCheck")
            ' The .aff and .dic files share one base name from the default dictionary setting,
            ' falling back to "de_DE_frami". Both are looked up in the local SpellCheck folder.
            Dim Affsuffix As String = CERPApplication.Instance.ContentDatabase.GetSettingStringValue("system.spellcheck.helpdesk.defaultdictionary", , "de_DE_frami") & ".aff"
            Dim dicsuffix As String = CERPApplication.Instance.ContentDatabase.GetSettingStringValue("system.spellcheck.helpdesk.defaultdictionary", , "de_DE_frami") & ".dic"
            Me.MailBody.SpellCheckAffixFile = My.Computer.FileSystem.CombinePath(dicfolder, Affsuffix)
            Me.MailBody.SpellCheckDictFile = My.Computer.FileSystem.CombinePath(dicfolder, dicsuffix)
            Me.MailBody.EnableInlineSpellCheck = True
        Else
            Me.MailBody.EnableInlineSpellCheck = False
        End If

        UpdateAttachments()
        UpdateRegarding()

        ' Fills the ribbon's insert-attachment menu from the attachment list's "insert" context
        ' command. It is rebuilt each time the drop-down opens.
        UpdateAttachmentMenu(Me.rtgCmdStartInsertAttachment, Me.lstAttachments.ctxSelectFiles.Commands("insert"))

        rtgStartFlags.Visible = False
        cmbDateEnd.BindableValue = CType(m_activity, ActivityAnnouncement).Date_End
        Me.MailBody.Show()
        ' OnlyOwner allows editing only if the current user is among the owners with object type
        ' "user" and a matching ID. For example, if the owners are just one group, the toolbar is
        ' hidden and the body is read-only. NoLock always allows editing, and any other mode is
        ' read-only.
        Select Case m_activity.LockEditMode
            Case Activity.LockEditModes.OnlyOwner
                Dim editable As Boolean = False
                For Each member As ActivityMember In m_activity.Owner.Values
                    If member.ObjectType = "user" And member.ObjectID = CERPApplication.Instance.UserInfo.ID Then
                        editable = True
                    End If
                Next
                Me.MailBody.ShowToolbar = editable
                Me.MailBody.IsReadOnly = Not editable
            Case Activity.LockEditModes.NoLock
                Me.MailBody.ShowToolbar = True
                Me.MailBody.IsReadOnly = False
            Case Else
                Me.MailBody.ShowToolbar = False
                Me.MailBody.IsReadOnly = True
        End Select
        ' Runs after edit rights are set, so the view reflects the final state.
        UpdateView()
    End Sub
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)
        Dim str As String
        ' The stored message becomes readable HTML, loaded with the default template's font name
        ' and size.
        str = MailHelper.GetReadableDocumentHTML(CType(m_activity, ActivityAnnouncement).MailBeeMessage, m_assetPath)
        Dim msg As New BaseEMailTemplate()
        MailBody.SetDocument(str, msg.DefaultFontName, msg.DefaultFontSize)

        'System-Signatur als Signatur übernehmen
        If m_activity(Activity.ActivityMemberTypes.Owner).Count > 0 Then
            m_activity.SignatureID = m_activity(Activity.ActivityMemberTypes.Owner).Values(0).MemberGuid.ToString
        End If
    End Sub
    Protected Overrides Sub OnShownDelayed()
        MyBase.OnShownDelayed()
        ' Focuses the subject with the caret at the start. Shift+Tab and then Tab are sent, with
        ' DoEvents before each so pending messages are processed first.
        Me.txtSubject.Focus()
        Me.txtSubject.SelectionStart = 0
        Me.txtSubject.SelectionLength = 0
        System.Windows.Forms.Application.DoEvents()
        System.Windows.Forms.SendKeys.Send("+{TAB}")
        System.Windows.Forms.Application.DoEvents()
        System.Windows.Forms.SendKeys.Send("{TAB}")
    End Sub

    ''' <summary>
    ''' Adds read-only regarding, attachment and end-date controls on top of the base lock.
    ''' </summary>
    Protected Overrides Sub LockActivity()
        MyBase.LockActivity()
        Me.lstRegarding.IsReadOnly = True
        Me.lstAttachments.IsReadOnly = True
        Me.cmbDateEnd.ReadOnly = True
    End Sub

#Region "Beziehungen"
    Protected Overridable Sub UpdateRegarding()
        lstRegarding.ShowMembers(CType(m_activity, ActivityAnnouncement).Regarding.Values)
    End Sub

    Private Sub lstregarding_ObjectSelected(ByVal id As Integer, ByVal objecttype As String, ByVal objectname As String, ByVal objectaddress As String) Handles lstRegarding.ObjectSelected
        ' The picked object is added as a Regarding member and the list is redrawn from the
        ' activity.
        m_activity.InsertMember(id, objecttype, Activity.ActivityMemberTypes.Regarding)
        UpdateRegarding()
    End Sub
    Private Sub lstRegarding_ObjectOpen(ByVal key As String) Handles lstRegarding.ObjectOpen
        OpenMember(key)
    End Sub

    Public Overrides Sub ContentUpdate()
        MyBase.ContentUpdate()
        UpdateRegarding()
    End Sub
    Private Sub lstRegarding_MemberDelete(ByVal key As String) Handles lstRegarding.MemberDelete
        DeleteMember(key)
    End Sub
#End Region

#Region "Anhänge"
    Protected Overrides Sub UpdateAttachments()
        MyBase.UpdateAttachments()
        lstAttachments.ShowAttachments(CType(m_activity, ActivityAnnouncement).Attachments.Values)
        UpdateView()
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
#End Region

    Private Sub cmbDateEnd_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDateEnd.ValueChanged
        ' Only copied to the activity while change detection is enabled.
        If m_changedetectionenabled Then m_activity.Date_End = cmbDateEnd.BindableValue
    End Sub

    Protected Overrides Sub ExecuteCommand(ByVal cmd As String)
        Select Case cmd
            Case "startactionssave", "backstage_save", "startactionssaveclose"
                ' All three save commands share this path. The body is re-encoded only if the
                ' activity has changes; otherwise the existing Text is saved as is.
                If m_activity.HasChanges Then
                    CType(m_activity, ActivityAnnouncement).Text = MailHelper.GetMimeStringFromHTML(MailBody.DocumentHTML, MailBody.BaseUrl)
                End If
                MyBase.ExecuteCommand(cmd)
            Case Else
                MyBase.ExecuteCommand(cmd)
        End Select
    End Sub
    Protected Overrides Sub OnActivitySaved()
        MyBase.OnActivitySaved()
        ' The attachment list is redrawn from the activity after each save.
        UpdateAttachments()
    End Sub

#Region "Properties"

    Public Overrides ReadOnly Property OnShownDelayedInterval As Integer
        Get
            ' Returned to the base as the delay before OnShownDelayed runs.
            Return 200
        End Get
    End Property
#End Region

    Protected Overrides Sub DeleteMember(ByVal key As String)
        MyBase.DeleteMember(key)
        ' After the base removal, each delete inserts a Regarding member with ID 0 and type
        ' "announcement_all".
        m_activity.InsertMember(0, "announcement_all", Activity.ActivityMemberTypes.Regarding)
    End Sub

    Private Sub MailBody_FocusNext(ByVal sender As Object, ByVal e As System.EventArgs) Handles MailBody.FocusNext
        ' Focus goes to the owner list, while redraw is locked and the editor disabled. The timer
        ' undoes both after 100 ms.
        lstOwner.Focus()
        LibSystem.CERPWindowOffice2016Base.LockWindowUpdate(Me.Handle)
        Me.MailBody.Enabled = False
        mTimerReenable.Interval = 100
        mTimerReenable.Start()
    End Sub

    Private Sub MailBody_FocusPrevious(ByVal sender As Object, ByVal e As System.EventArgs) Handles MailBody.FocusPrevious
        ' Same pattern as FocusNext, but focus moves back to the subject.
        Me.txtSubject.Focus()
        LibSystem.CERPWindowOffice2016Base.LockWindowUpdate(Me.Handle)
        Me.MailBody.Enabled = False
        mTimerReenable.Interval = 100
        mTimerReenable.Start()
    End Sub

    ''' <summary>
    ''' Shared by both focus handlers. It fires once per start because the tick stops it.
    ''' </summary>
    Protected WithEvents mTimerReenable As New System.Windows.Forms.Timer

    ''' <summary>
    ''' Stops first, then re-enables the editor and releases the window update lock by passing
    ''' IntPtr.Zero.
    ''' </summary>
    Private Sub mTimerReenable_Tick(sender As Object, e As EventArgs) Handles mTimerReenable.Tick
        mTimerReenable.Stop()
        Me.MailBody.Enabled = True
        LibSystem.CERPWindowOffice2016Base.LockWindowUpdate(IntPtr.Zero)
    End Sub

    Private Sub lstAttachments_ShowEncyrptionInfo() Handles lstAttachments.ShowEncyrptionInfo
        ShowEncryptionInfo()
    End Sub

    Private Sub rtgCmdInsertAttachment_DropDownOpening(sender As Object, e As Janus.Windows.Ribbon.CommandCancelEventArgs) Handles rtgCmdStartInsertAttachment.DropDownOpening
        UpdateAttachmentMenu(Me.rtgCmdStartInsertAttachment, Me.lstAttachments.ctxSelectFiles.Commands("insert"))
        ' Marks the command as checked while its drop-down is open. The closing handler clears it.
        rtgCmdStartInsertAttachment.Checked = True
    End Sub

    Private Sub rtgCmdStartInsertAttachment_DropDownClosing(sender As Object, e As Janus.Windows.Ribbon.DropDownClosingEventArgs) Handles rtgCmdStartInsertAttachment.DropDownClosing
        rtgCmdStartInsertAttachment.Checked = False
    End Sub

    Private Sub MailBody_HTMLChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MailBody.HTMLChanged
        ' HTML changes mark the activity changed only while m_isshown is true.
        If Me.m_isshown Then m_activity.Touch()
    End Sub

End Class
