<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinActivityCircular
    Inherits WinActivity

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinActivityCircular))
        Me.lstRegarding = New Quavitix.CERP.LibApplication.ActivityMemberSelector
        Me.lstAttachments = New Quavitix.CERP.LibApplication.ActivityAttachmentSelector
        Me.line1 = New Quavitix.CERP.LibControls.CERPLine
        Me.lstEMailTo = New Quavitix.CERP.LibApplication.ActivityMemberSelector
        Me.CerpLine1 = New Quavitix.CERP.LibControls.CERPLine
        Me.MailBody = New Quavitix.CERP.LibControls.HTMLEditor
        Me.cmbDateEnd = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.lblDateEnd = New System.Windows.Forms.Label
        Me.rtgCmdStartInsertAttachment = New Janus.Windows.Ribbon.DropDownCommand
        CType(Me.PanelTextfields, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ribbon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Ribbon.SuspendLayout()
        Me.PanelRibbonContainer.SuspendLayout()
        CType(Me.PanelRibbon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelRibbon.SuspendLayout()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtSubject
        '
        resources.ApplyResources(Me.txtSubject, "txtSubject")
        '
        'lblSubject
        '
        resources.ApplyResources(Me.lblSubject, "lblSubject")
        '
        'cmbDate
        '
        resources.ApplyResources(Me.cmbDate, "cmbDate")
        Me.cmbDate.DropDownCalendar.VisualStyle = CType(6, Janus.Windows.CalendarCombo.VisualStyle)
        '
        'lblDate
        '
        resources.ApplyResources(Me.lblDate, "lblDate")
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.Images.SetKeyName(0, "user")
        Me.ImageList.Images.SetKeyName(1, "applicant")
        Me.ImageList.Images.SetKeyName(2, "staff")
        Me.ImageList.Images.SetKeyName(3, "contact")
        '
        'lstOwner
        '
        resources.ApplyResources(Me.lstOwner, "lstOwner")
        '
        'chkFlagFollowup
        '
        resources.ApplyResources(Me.chkFlagFollowup, "chkFlagFollowup")
        '
        'chkFlagClosed
        '
        resources.ApplyResources(Me.chkFlagClosed, "chkFlagClosed")
        '
        'rtgStartActions
        '
        Me.rtgStartActions.DialogButtonSuperTipSettings.ImageListProvider = CType(Me.rtgStartActions, Janus.Windows.Common.IImageListProvider)
        '
        'rtgStartInsert
        '
        Me.rtgStartInsert.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdStartInsertAttachment})
        Me.rtgStartInsert.DialogButtonSuperTipSettings.ImageListProvider = CType(Me.rtgStartInsert, Janus.Windows.Common.IImageListProvider)
        Me.rtgStartInsert.Visible = True
        '
        'rtgStartFlags
        '
        Me.rtgStartFlags.DialogButtonSuperTipSettings.ImageListProvider = CType(Me.rtgStartFlags, Janus.Windows.Common.IImageListProvider)
        '
        'PanelTextfields
        '
        Me.PanelTextfields.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        resources.ApplyResources(Me.PanelTextfields, "PanelTextfields")
        '
        'txtText
        '
        resources.ApplyResources(Me.txtText, "txtText")
        '
        'CommandManager
        '
        Me.CommandManager.EditContextMenu.Key = resources.GetString("CommandManager.EditContextMenu.Key")
        '
        'Ribbon
        '
        resources.ApplyResources(Me.Ribbon, "Ribbon")
        Me.Ribbon.HelpButton.Image = CType(resources.GetObject("Ribbon.HelpButton.Image"), System.Drawing.Image)
        Me.Ribbon.HelpButton.Key = "HelpButton"
        '
        'Ribbon.SuperTipComponent
        '
        Me.Ribbon.SuperTipComponent.AutoPopDelay = 2000
        Me.Ribbon.SuperTipComponent.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ribbon.SuperTipComponent.ImageList = Nothing
        Me.rtStart.ForegroundStyle.FontBold = True
        '
        'PanelRibbonContainer
        '
        resources.ApplyResources(Me.PanelRibbonContainer, "PanelRibbonContainer")
        '
        'PanelRibbon
        '
        resources.ApplyResources(Me.PanelRibbon, "PanelRibbon")
        '
        'PanelManager
        '
        Me.PanelManager.PanelPadding.Bottom = CType(resources.GetObject("PanelManager.PanelPadding.Bottom"), Integer)
        Me.PanelManager.PanelPadding.Left = CType(resources.GetObject("PanelManager.PanelPadding.Left"), Integer)
        Me.PanelManager.PanelPadding.Right = CType(resources.GetObject("PanelManager.PanelPadding.Right"), Integer)
        Me.PanelManager.PanelPadding.Top = CType(resources.GetObject("PanelManager.PanelPadding.Top"), Integer)
        Me.PanelRibbon.Id = New System.Guid("c0e3d2e0-2cc7-403d-9fa9-5cedb100f24f")
        Me.PanelManager.Panels.Add(Me.PanelRibbon)
        Me.PanelTextfields.Id = New System.Guid("34c2a799-a2ca-4c66-8e88-094d73a3f505")
        Me.PanelManager.Panels.Add(Me.PanelTextfields)
        Me.PanelTitle.Id = New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e")
        Me.PanelManager.Panels.Add(Me.PanelTitle)
        Me.PanelContent.Id = New System.Guid("9e7cd15a-092b-4b12-9ae4-85ad39c428d3")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("c0e3d2e0-2cc7-403d-9fa9-5cedb100f24f"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(996, 122), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("34c2a799-a2ca-4c66-8e88-094d73a3f505"), Janus.Windows.UI.Dock.PanelDockStyle.Right, New System.Drawing.Size(286, 531), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(733, 48), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9e7cd15a-092b-4b12-9ae4-85ad39c428d3"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(710, 531), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9e7cd15a-092b-4b12-9ae4-85ad39c428d3"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("34c2a799-a2ca-4c66-8e88-094d73a3f505"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("c0e3d2e0-2cc7-403d-9fa9-5cedb100f24f"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.cmbDateEnd)
        Me.PanelContentContainer.Controls.Add(Me.lblDateEnd)
        Me.PanelContentContainer.Controls.Add(Me.MailBody)
        Me.PanelContentContainer.Controls.Add(Me.CerpLine1)
        Me.PanelContentContainer.Controls.Add(Me.line1)
        Me.PanelContentContainer.Controls.Add(Me.lstEMailTo)
        Me.PanelContentContainer.Controls.Add(Me.lstAttachments)
        Me.PanelContentContainer.Controls.Add(Me.lstRegarding)
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
        Me.PanelContentContainer.Controls.SetChildIndex(Me.lstOwner, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.lblSubject, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.lblDate, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.txtSubject, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmbDate, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.txtText, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.lstRegarding, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.lstAttachments, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.lstEMailTo, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.line1, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.CerpLine1, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.MailBody, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.lblDateEnd, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmbDateEnd, 0)
        '
        'PanelTitleContainer
        '
        resources.ApplyResources(Me.PanelTitleContainer, "PanelTitleContainer")
        '
        'PanelTitle
        '
        Me.PanelTitle.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.PanelTitle, "PanelTitle")
        '
        'PanelContent
        '
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        resources.ApplyResources(Me.PanelContent, "PanelContent")
        '
        'DialogCaption
        '
        resources.ApplyResources(Me.DialogCaption, "DialogCaption")
        '
        'DialogCaptionDescription
        '
        resources.ApplyResources(Me.DialogCaptionDescription, "DialogCaptionDescription")
        '
        'GadgetClose
        '
        resources.ApplyResources(Me.GadgetClose, "GadgetClose")
        '
        'GadgetMaximize
        '
        resources.ApplyResources(Me.GadgetMaximize, "GadgetMaximize")
        '
        'GadgetMinimize
        '
        resources.ApplyResources(Me.GadgetMinimize, "GadgetMinimize")
        '
        'GadgetHelp
        '
        resources.ApplyResources(Me.GadgetHelp, "GadgetHelp")
        '
        'lstRegarding
        '
        Me.lstRegarding.AllowMultipleObjectSelection = False
        resources.ApplyResources(Me.lstRegarding, "lstRegarding")
        Me.lstRegarding.BackColor = System.Drawing.Color.Transparent
        Me.lstRegarding.IsReadOnly = False
        Me.lstRegarding.Mode = Quavitix.CERP.LibApplication.ActivityMemberSelector.ActivityMemberSelectorModes.MultiSelect
        Me.lstRegarding.Name = "lstRegarding"
        Me.lstRegarding.ParentObjectBaseType = ""
        Me.lstRegarding.ParentObjectID = 0
        Me.lstRegarding.ParentObjectName = ""
        Me.lstRegarding.ParentObjectType = ""
        Me.lstRegarding.SelectorMode = Quavitix.CERP.LibApplication.ActivityMemberSelector.SelectorModes.Standard
        Me.lstRegarding.SingleSelectType = ""
        '
        'lstAttachments
        '
        resources.ApplyResources(Me.lstAttachments, "lstAttachments")
        Me.lstAttachments.BackColor = System.Drawing.Color.Transparent
        Me.lstAttachments.ButtonText = "Dateianlagen"
        Me.lstAttachments.IsReadOnly = True
        Me.lstAttachments.Name = "lstAttachments"
        '
        'line1
        '
        resources.ApplyResources(Me.line1, "line1")
        Me.line1.BackColor = System.Drawing.Color.Transparent
        Me.line1.LineColor = System.Drawing.SystemColors.ControlDark
        Me.line1.LineOfficeColor = False
        Me.line1.LineWidth = 0
        Me.line1.Name = "line1"
        Me.line1.set3DStyle = True
        Me.line1.TabStop = False
        '
        'lstEMailTo
        '
        Me.lstEMailTo.AllowMultipleObjectSelection = True
        resources.ApplyResources(Me.lstEMailTo, "lstEMailTo")
        Me.lstEMailTo.BackColor = System.Drawing.Color.Transparent
        Me.lstEMailTo.IsReadOnly = False
        Me.lstEMailTo.Mode = Quavitix.CERP.LibApplication.ActivityMemberSelector.ActivityMemberSelectorModes.SingleSelect
        Me.lstEMailTo.Name = "lstEMailTo"
        Me.lstEMailTo.ParentObjectBaseType = ""
        Me.lstEMailTo.ParentObjectID = 0
        Me.lstEMailTo.ParentObjectName = ""
        Me.lstEMailTo.ParentObjectType = ""
        Me.lstEMailTo.SelectorMode = Quavitix.CERP.LibApplication.ActivityMemberSelector.SelectorModes.EMail
        Me.lstEMailTo.SingleSelectType = "user"
        '
        'CerpLine1
        '
        resources.ApplyResources(Me.CerpLine1, "CerpLine1")
        Me.CerpLine1.BackColor = System.Drawing.Color.Transparent
        Me.CerpLine1.LineColor = System.Drawing.SystemColors.ControlDark
        Me.CerpLine1.LineOfficeColor = False
        Me.CerpLine1.LineWidth = 0
        Me.CerpLine1.Name = "CerpLine1"
        Me.CerpLine1.set3DStyle = True
        Me.CerpLine1.TabStop = False
        '
        'MailBody
        '
        resources.ApplyResources(Me.MailBody, "MailBody")
        Me.MailBody.BaseUrl = "C:\AppData\Local\Temp\"
        Me.MailBody.BodyHTML = ""
        Me.MailBody.BodyText = ""
        Me.MailBody.BorderWidth = 1
        Me.MailBody.EditorMode = SpiceLogic.HtmlEditorControl.Domain.BOs.EditorModes.iFrame
        Me.MailBody.EnableInlineSpellCheck = True
        Me.MailBody.IsReadOnly = False
        Me.MailBody.Name = "MailBody"
        Me.MailBody.ShowFooterBar = False
        Me.MailBody.ShowToolbar = True
        Me.MailBody.ShowToolBarOnlyWhenFocused = False
        Me.MailBody.SpellCheckAffixFile = ""
        Me.MailBody.SpellCheckDictFile = ""
        '
        'cmbDateEnd
        '
        resources.ApplyResources(Me.cmbDateEnd, "cmbDateEnd")
        Me.cmbDateEnd.DropDownCalendar.VisualStyle = CType(6, Janus.Windows.CalendarCombo.VisualStyle)
        Me.cmbDateEnd.Name = "cmbDateEnd"
        Me.cmbDateEnd.Value = New Date(2015, 3, 14, 0, 0, 0, 0)
        Me.cmbDateEnd.VisualStyle = CType(6, Janus.Windows.CalendarCombo.VisualStyle)
        '
        'lblDateEnd
        '
        resources.ApplyResources(Me.lblDateEnd, "lblDateEnd")
        Me.lblDateEnd.BackColor = System.Drawing.Color.Transparent
        Me.lblDateEnd.Name = "lblDateEnd"
        '
        'rtgCmdStartInsertAttachment
        '
        resources.ApplyResources(Me.rtgCmdStartInsertAttachment, "rtgCmdStartInsertAttachment")
        Me.rtgCmdStartInsertAttachment.Key = "insertattachment"
        Me.rtgCmdStartInsertAttachment.Name = "rtgCmdStartInsertAttachment"
        '
        'WinActivityCircular
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "WinActivityCircular"
        Me.Controls.SetChildIndex(Me.PanelRibbon, 0)
        Me.Controls.SetChildIndex(Me.PanelTextfields, 0)
        Me.Controls.SetChildIndex(Me.PanelTitle, 0)
        Me.Controls.SetChildIndex(Me.PanelContent, 0)
        Me.Controls.SetChildIndex(Me.GadgetMaximize, 0)
        Me.Controls.SetChildIndex(Me.GadgetClose, 0)
        Me.Controls.SetChildIndex(Me.GadgetMinimize, 0)
        Me.Controls.SetChildIndex(Me.GadgetHelp, 0)
        CType(Me.PanelTextfields, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ribbon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Ribbon.ResumeLayout(False)
        Me.PanelRibbonContainer.ResumeLayout(False)
        CType(Me.PanelRibbon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelRibbon.ResumeLayout(False)
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContentContainer.ResumeLayout(False)
        Me.PanelContentContainer.PerformLayout()
        Me.PanelTitleContainer.ResumeLayout(False)
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstRegarding As ActivityMemberSelector
    Friend WithEvents lstAttachments As ActivityAttachmentSelector
    Friend WithEvents line1 As Quavitix.CERP.LibControls.CERPLine
    Friend WithEvents lstEMailTo As ActivityMemberSelector
    Friend WithEvents CerpLine1 As Quavitix.CERP.LibControls.CERPLine
    Friend WithEvents MailBody As Quavitix.CERP.LibControls.HTMLEditor
    Public WithEvents cmbDateEnd As Janus.Windows.CalendarCombo.CalendarCombo
    Public WithEvents lblDateEnd As System.Windows.Forms.Label
    Friend WithEvents rtgCmdStartInsertAttachment As Janus.Windows.Ribbon.DropDownCommand
End Class
