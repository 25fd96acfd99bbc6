<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinActivityEMail
    Inherits Quavitix.CERP.LibApplication.WinActivity

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinActivityEMail))
        Dim UiComboBoxItem3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem4 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Me.lstRegarding = New Quavitix.CERP.LibApplication.ActivityMemberSelector()
        Me.line1 = New Quavitix.CERP.LibControls.CERPLine()
        Me.lstEMailTo = New Quavitix.CERP.LibApplication.ActivityMemberSelector()
        Me.lstEMailCC = New Quavitix.CERP.LibApplication.ActivityMemberSelector()
        Me.lstEMailBCC = New Quavitix.CERP.LibApplication.ActivityMemberSelector()
        Me.line2 = New Quavitix.CERP.LibControls.CERPLine()
        Me.ButtonCommand1 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.ButtonCommand2 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rtgCmdStartActionSend = New Janus.Windows.Ribbon.ButtonCommand()
        Me.lstAttachments = New Quavitix.CERP.LibApplication.ActivityAttachmentSelector()
        Me.MailBody = New Quavitix.CERP.LibControls.HTMLEditor()
        Me.rtgStartOptions2 = New Janus.Windows.Ribbon.RibbonGroup()
        Me.rtgCmbStartStatus = New Janus.Windows.Ribbon.ComboBoxCommand()
        Me.CheckBoxCommandConfirmationRequest = New Janus.Windows.Ribbon.CheckBoxCommand()
        Me.ButtonCommand3 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.ButtonCommand4 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.CheckBoxCommandBCC = New Janus.Windows.Ribbon.CheckBoxCommand()
        Me.rtgCmdStartInsertTemplate = New Janus.Windows.Ribbon.DropDownCommand()
        Me.LabelCommand1 = New Janus.Windows.Ribbon.LabelCommand()
        Me.rtgCmdStartActionCopy = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rtgCmdInsertTextfields = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rtgStartMarker = New Janus.Windows.Ribbon.RibbonGroup()
        Me.rtgCmdStartMarkerPriorityHigh = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rtgCmdStartMarkerPriorityLow = New Janus.Windows.Ribbon.ButtonCommand()
        Me.DropDownCommand1 = New Janus.Windows.Ribbon.DropDownCommand()
        Me.rtgCmdStartInsertAttachment = New Janus.Windows.Ribbon.DropDownCommand()
        Me.PanelInfoBar = New System.Windows.Forms.Panel()
        Me.lblInfobar = New Quavitix.CERP.LibControls.CERPLabelGradient()
        Me.rtgStartCategories = New Janus.Windows.Ribbon.RibbonGroup()
        Me.rtgCmdStartCategoriesSelect = New Janus.Windows.Ribbon.DropDownCommand()
        Me.PanelMain = New System.Windows.Forms.Panel()
        Me.RibbonTabExtras = New Janus.Windows.Ribbon.RibbonTab()
        Me.RibbonGroupExtrasProtocols = New Janus.Windows.Ribbon.RibbonGroup()
        Me.ButtonCommand5 = New Janus.Windows.Ribbon.ButtonCommand()
        CType(Me.PanelTextfields, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ribbon, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.PanelInfoBar.SuspendLayout()
        Me.PanelMain.SuspendLayout()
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
        Me.cmbDate.DropDownCalendar.VisualStyle = CType(6, Janus.Windows.CalendarCombo.VisualStyle)
        resources.ApplyResources(Me.cmbDate, "cmbDate")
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
        Me.rtgStartActions.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdStartActionSend, Me.rtgCmdStartActionCopy})
        Me.rtgStartActions.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartActions
        '
        'rtgStartInsert
        '
        Me.rtgStartInsert.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdStartInsertAttachment, Me.rtgCmdStartInsertTemplate, Me.rtgCmdInsertTextfields, Me.DropDownCommand1})
        Me.rtgStartInsert.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartInsert
        Me.rtgStartInsert.Visible = True
        '
        'rtgStartFlags
        '
        Me.rtgStartFlags.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartFlags
        Me.rtgStartFlags.Visible = False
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
        'CommandManager.EditContextMenu
        '
        Me.CommandManager.EditContextMenu.Key = resources.GetString("CommandManager.EditContextMenu.Key")
        '
        'Ribbon
        '
        resources.ApplyResources(Me.Ribbon, "Ribbon")
        Me.Ribbon.HelpButton.Image = CType(resources.GetObject("Ribbon.HelpButton.Image"), System.Drawing.Image)
        Me.Ribbon.HelpButton.Key = "HelpButton"
        Me.Ribbon.SuperTipComponent.AutoPopDelay = 2000
        Me.Ribbon.SuperTipComponent.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ribbon.SuperTipComponent.ImageList = Nothing
        Me.Ribbon.Tabs.AddRange(New Janus.Windows.Ribbon.RibbonTab() {Me.RibbonTabExtras})
        '
        'rtStart
        '
        Me.rtStart.ForegroundStyle.FontBold = True
        Me.rtStart.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.rtgStartCategories, Me.rtgStartOptions2, Me.rtgStartMarker})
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
        Me.PanelManager.AddDockPanelInfo(New System.Guid("c0e3d2e0-2cc7-403d-9fa9-5cedb100f24f"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(1583, 122), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("34c2a799-a2ca-4c66-8e88-094d73a3f505"), Janus.Windows.UI.Dock.PanelDockStyle.Right, New System.Drawing.Size(267, 542), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(745, 48), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9e7cd15a-092b-4b12-9ae4-85ad39c428d3"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(1583, 605), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9e7cd15a-092b-4b12-9ae4-85ad39c428d3"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("34c2a799-a2ca-4c66-8e88-094d73a3f505"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("c0e3d2e0-2cc7-403d-9fa9-5cedb100f24f"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.PanelMain)
        Me.PanelContentContainer.Controls.Add(Me.PanelInfoBar)
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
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
        Me.lstEMailTo.Mode = Quavitix.CERP.LibApplication.ActivityMemberSelector.ActivityMemberSelectorModes.MultiSelect
        Me.lstEMailTo.Name = "lstEMailTo"
        Me.lstEMailTo.ParentObjectBaseType = ""
        Me.lstEMailTo.ParentObjectID = 0
        Me.lstEMailTo.ParentObjectName = ""
        Me.lstEMailTo.ParentObjectType = ""
        Me.lstEMailTo.SelectorMode = Quavitix.CERP.LibApplication.ActivityMemberSelector.SelectorModes.EMail
        Me.lstEMailTo.SingleSelectType = ""
        '
        'lstEMailCC
        '
        Me.lstEMailCC.AllowMultipleObjectSelection = True
        resources.ApplyResources(Me.lstEMailCC, "lstEMailCC")
        Me.lstEMailCC.BackColor = System.Drawing.Color.Transparent
        Me.lstEMailCC.IsReadOnly = False
        Me.lstEMailCC.Mode = Quavitix.CERP.LibApplication.ActivityMemberSelector.ActivityMemberSelectorModes.MultiSelect
        Me.lstEMailCC.Name = "lstEMailCC"
        Me.lstEMailCC.ParentObjectBaseType = ""
        Me.lstEMailCC.ParentObjectID = 0
        Me.lstEMailCC.ParentObjectName = ""
        Me.lstEMailCC.ParentObjectType = ""
        Me.lstEMailCC.SelectorMode = Quavitix.CERP.LibApplication.ActivityMemberSelector.SelectorModes.EMail
        Me.lstEMailCC.SingleSelectType = ""
        '
        'lstEMailBCC
        '
        Me.lstEMailBCC.AllowMultipleObjectSelection = True
        resources.ApplyResources(Me.lstEMailBCC, "lstEMailBCC")
        Me.lstEMailBCC.BackColor = System.Drawing.Color.Transparent
        Me.lstEMailBCC.IsReadOnly = False
        Me.lstEMailBCC.Mode = Quavitix.CERP.LibApplication.ActivityMemberSelector.ActivityMemberSelectorModes.MultiSelect
        Me.lstEMailBCC.Name = "lstEMailBCC"
        Me.lstEMailBCC.ParentObjectBaseType = ""
        Me.lstEMailBCC.ParentObjectID = 0
        Me.lstEMailBCC.ParentObjectName = ""
        Me.lstEMailBCC.ParentObjectType = ""
        Me.lstEMailBCC.SelectorMode = Quavitix.CERP.LibApplication.ActivityMemberSelector.SelectorModes.EMail
        Me.lstEMailBCC.SingleSelectType = ""
        '
        'line2
        '
        resources.ApplyResources(Me.line2, "line2")
        Me.line2.BackColor = System.Drawing.Color.Transparent
        Me.line2.LineColor = System.Drawing.SystemColors.ControlDark
        Me.line2.LineOfficeColor = False
        Me.line2.LineWidth = 0
        Me.line2.Name = "line2"
        Me.line2.set3DStyle = True
        Me.line2.TabStop = False
        '
        'ButtonCommand1
        '
        Me.ButtonCommand1.Key = "ButtonCommand1"
        Me.ButtonCommand1.Name = "ButtonCommand1"
        resources.ApplyResources(Me.ButtonCommand1, "ButtonCommand1")
        '
        'ButtonCommand2
        '
        Me.ButtonCommand2.Key = "ButtonCommand2"
        Me.ButtonCommand2.Name = "ButtonCommand2"
        resources.ApplyResources(Me.ButtonCommand2, "ButtonCommand2")
        '
        'rtgCmdStartActionSend
        '
        resources.ApplyResources(Me.rtgCmdStartActionSend, "rtgCmdStartActionSend")
        Me.rtgCmdStartActionSend.Key = "startactionsend"
        Me.rtgCmdStartActionSend.Name = "rtgCmdStartActionSend"
        '
        'lstAttachments
        '
        resources.ApplyResources(Me.lstAttachments, "lstAttachments")
        Me.lstAttachments.BackColor = System.Drawing.Color.Transparent
        Me.lstAttachments.ButtonText = "Dateianlagen"
        Me.lstAttachments.IsReadOnly = False
        Me.lstAttachments.Name = "lstAttachments"
        '
        'MailBody
        '
        resources.ApplyResources(Me.MailBody, "MailBody")
        Me.MailBody.BaseUrl = "C:\AppData\Local\Temp\"
        Me.MailBody.BodyHTML = ""
        Me.MailBody.BodyText = ""
        Me.MailBody.BorderWidth = 1
        Me.MailBody.EditorMode = SpiceLogic.HtmlEditorControl.Domain.BOs.EditorModes.WYSIWYG
        Me.MailBody.EnableInlineSpellCheck = True
        Me.MailBody.IsReadOnly = False
        Me.MailBody.Name = "MailBody"
        Me.MailBody.ShowFooterBar = False
        Me.MailBody.ShowToolbar = True
        Me.MailBody.ShowToolBarOnlyWhenFocused = False
        Me.MailBody.SpellCheckAffixFile = ""
        Me.MailBody.SpellCheckDictFile = ""
        '
        'rtgStartOptions2
        '
        Me.rtgStartOptions2.CenterItems = True
        Me.rtgStartOptions2.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmbStartStatus, Me.CheckBoxCommandConfirmationRequest, Me.ButtonCommand3, Me.ButtonCommand4, Me.CheckBoxCommandBCC})
        Me.rtgStartOptions2.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartOptions2
        Me.rtgStartOptions2.Key = "startstatus"
        Me.rtgStartOptions2.Name = "rtgStartOptions2"
        resources.ApplyResources(Me.rtgStartOptions2, "rtgStartOptions2")
        '
        'rtgCmbStartStatus
        '
        Me.rtgCmbStartStatus.ComboBox.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        UiComboBoxItem3.FormatStyle.Alpha = 0
        UiComboBoxItem3.IsSeparator = False
        resources.ApplyResources(UiComboBoxItem3, "UiComboBoxItem3")
        UiComboBoxItem4.FormatStyle.Alpha = 0
        UiComboBoxItem4.IsSeparator = False
        resources.ApplyResources(UiComboBoxItem4, "UiComboBoxItem4")
        Me.rtgCmbStartStatus.ComboBox.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem3, UiComboBoxItem4})
        Me.rtgCmbStartStatus.ComboBox.Location = CType(resources.GetObject("rtgCmbStartStatus.ComboBox.Location"), System.Drawing.Point)
        Me.rtgCmbStartStatus.ComboBox.Name = ""
        Me.rtgCmbStartStatus.ComboBox.Size = CType(resources.GetObject("rtgCmbStartStatus.ComboBox.Size"), System.Drawing.Size)
        Me.rtgCmbStartStatus.ComboBox.TabIndex = CType(resources.GetObject("rtgCmbStartStatus.ComboBox.TabIndex"), Integer)
        Me.rtgCmbStartStatus.ComboBox.VisualStyle = CType(7, Janus.Windows.UI.VisualStyle)
        Me.rtgCmbStartStatus.ControlWidth = 180
        Me.rtgCmbStartStatus.Key = "ComboBoxCommand1"
        Me.rtgCmbStartStatus.Name = "rtgCmbStartStatus"
        '
        'CheckBoxCommandConfirmationRequest
        '
        Me.CheckBoxCommandConfirmationRequest.CheckBox.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxCommandConfirmationRequest.CheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBoxCommandConfirmationRequest.CheckBox.Location = CType(resources.GetObject("CheckBoxCommandConfirmationRequest.CheckBox.Location"), System.Drawing.Point)
        Me.CheckBoxCommandConfirmationRequest.CheckBox.Name = ""
        Me.CheckBoxCommandConfirmationRequest.CheckBox.ShowFocusRectangle = False
        Me.CheckBoxCommandConfirmationRequest.CheckBox.Size = CType(resources.GetObject("CheckBoxCommandConfirmationRequest.CheckBox.Size"), System.Drawing.Size)
        Me.CheckBoxCommandConfirmationRequest.CheckBox.TabIndex = CType(resources.GetObject("CheckBoxCommandConfirmationRequest.CheckBox.TabIndex"), Integer)
        Me.CheckBoxCommandConfirmationRequest.CheckBox.Text = resources.GetString("CheckBoxCommandConfirmationRequest.CheckBox.Text")
        Me.CheckBoxCommandConfirmationRequest.CheckBox.VisualStyle = CType(7, Janus.Windows.UI.VisualStyle)
        Me.CheckBoxCommandConfirmationRequest.ControlWidth = 180
        Me.CheckBoxCommandConfirmationRequest.Key = "confirmationrequest"
        Me.CheckBoxCommandConfirmationRequest.Name = "CheckBoxCommandConfirmationRequest"
        '
        'ButtonCommand3
        '
        Me.ButtonCommand3.Key = "ButtonCommand3"
        Me.ButtonCommand3.Name = "ButtonCommand3"
        Me.ButtonCommand3.SizeStyle = CType(2, Janus.Windows.Ribbon.CommandSizeStyle)
        resources.ApplyResources(Me.ButtonCommand3, "ButtonCommand3")
        Me.ButtonCommand3.Visible = False
        '
        'ButtonCommand4
        '
        Me.ButtonCommand4.Key = "ButtonCommand4"
        Me.ButtonCommand4.Name = "ButtonCommand4"
        Me.ButtonCommand4.SizeStyle = CType(2, Janus.Windows.Ribbon.CommandSizeStyle)
        resources.ApplyResources(Me.ButtonCommand4, "ButtonCommand4")
        Me.ButtonCommand4.Visible = False
        '
        'CheckBoxCommandBCC
        '
        Me.CheckBoxCommandBCC.CheckBox.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxCommandBCC.CheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CheckBoxCommandBCC.CheckBox.Location = CType(resources.GetObject("CheckBoxCommandBCC.CheckBox.Location"), System.Drawing.Point)
        Me.CheckBoxCommandBCC.CheckBox.Name = ""
        Me.CheckBoxCommandBCC.CheckBox.ShowFocusRectangle = False
        Me.CheckBoxCommandBCC.CheckBox.Size = CType(resources.GetObject("CheckBoxCommandBCC.CheckBox.Size"), System.Drawing.Size)
        Me.CheckBoxCommandBCC.CheckBox.TabIndex = CType(resources.GetObject("CheckBoxCommandBCC.CheckBox.TabIndex"), Integer)
        Me.CheckBoxCommandBCC.CheckBox.Text = resources.GetString("CheckBoxCommandBCC.CheckBox.Text")
        Me.CheckBoxCommandBCC.CheckBox.VisualStyle = CType(7, Janus.Windows.UI.VisualStyle)
        Me.CheckBoxCommandBCC.ControlWidth = 180
        Me.CheckBoxCommandBCC.Key = "bcc"
        Me.CheckBoxCommandBCC.Name = "CheckBoxCommandBCC"
        '
        'rtgCmdStartInsertTemplate
        '
        Me.rtgCmdStartInsertTemplate.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.LabelCommand1})
        resources.ApplyResources(Me.rtgCmdStartInsertTemplate, "rtgCmdStartInsertTemplate")
        Me.rtgCmdStartInsertTemplate.Key = "DropDownCommand1"
        Me.rtgCmdStartInsertTemplate.Name = "rtgCmdStartInsertTemplate"
        '
        'LabelCommand1
        '
        Me.LabelCommand1.Key = "LabelCommand1"
        Me.LabelCommand1.Name = "LabelCommand1"
        resources.ApplyResources(Me.LabelCommand1, "LabelCommand1")
        '
        'rtgCmdStartActionCopy
        '
        resources.ApplyResources(Me.rtgCmdStartActionCopy, "rtgCmdStartActionCopy")
        Me.rtgCmdStartActionCopy.Key = "startactioncopy"
        Me.rtgCmdStartActionCopy.Name = "rtgCmdStartActionCopy"
        '
        'rtgCmdInsertTextfields
        '
        resources.ApplyResources(Me.rtgCmdInsertTextfields, "rtgCmdInsertTextfields")
        Me.rtgCmdInsertTextfields.Key = "textfields"
        Me.rtgCmdInsertTextfields.Name = "rtgCmdInsertTextfields"
        '
        'rtgStartMarker
        '
        Me.rtgStartMarker.CenterItems = True
        Me.rtgStartMarker.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdStartMarkerPriorityHigh, Me.rtgCmdStartMarkerPriorityLow})
        Me.rtgStartMarker.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartMarker
        Me.rtgStartMarker.Key = "startmarker"
        Me.rtgStartMarker.Name = "rtgStartMarker"
        resources.ApplyResources(Me.rtgStartMarker, "rtgStartMarker")
        '
        'rtgCmdStartMarkerPriorityHigh
        '
        resources.ApplyResources(Me.rtgCmdStartMarkerPriorityHigh, "rtgCmdStartMarkerPriorityHigh")
        Me.rtgCmdStartMarkerPriorityHigh.Key = "startmarkerpriorityhigh"
        Me.rtgCmdStartMarkerPriorityHigh.Name = "rtgCmdStartMarkerPriorityHigh"
        Me.rtgCmdStartMarkerPriorityHigh.SizeStyle = CType(2, Janus.Windows.Ribbon.CommandSizeStyle)
        '
        'rtgCmdStartMarkerPriorityLow
        '
        resources.ApplyResources(Me.rtgCmdStartMarkerPriorityLow, "rtgCmdStartMarkerPriorityLow")
        Me.rtgCmdStartMarkerPriorityLow.Key = "startmarkerprioritylow"
        Me.rtgCmdStartMarkerPriorityLow.Name = "rtgCmdStartMarkerPriorityLow"
        Me.rtgCmdStartMarkerPriorityLow.SizeStyle = CType(2, Janus.Windows.Ribbon.CommandSizeStyle)
        '
        'DropDownCommand1
        '
        resources.ApplyResources(Me.DropDownCommand1, "DropDownCommand1")
        Me.DropDownCommand1.Key = "signature"
        Me.DropDownCommand1.Name = "DropDownCommand1"
        Me.DropDownCommand1.Visible = False
        '
        'rtgCmdStartInsertAttachment
        '
        resources.ApplyResources(Me.rtgCmdStartInsertAttachment, "rtgCmdStartInsertAttachment")
        Me.rtgCmdStartInsertAttachment.Key = "insertattachment"
        Me.rtgCmdStartInsertAttachment.Name = "rtgCmdStartInsertAttachment"
        '
        'PanelInfoBar
        '
        Me.PanelInfoBar.BackColor = System.Drawing.Color.Transparent
        Me.PanelInfoBar.Controls.Add(Me.lblInfobar)
        resources.ApplyResources(Me.PanelInfoBar, "PanelInfoBar")
        Me.PanelInfoBar.Name = "PanelInfoBar"
        '
        'lblInfobar
        '
        Me.lblInfobar.BorderStyle = System.Windows.Forms.Border3DStyle.Flat
        Me.lblInfobar.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.lblInfobar, "lblInfobar")
        Me.lblInfobar.GradientColorOne = System.Drawing.Color.LightSteelBlue
        Me.lblInfobar.GradientColorTwo = System.Drawing.Color.LightSlateGray
        Me.lblInfobar.HasImage = False
        Me.lblInfobar.HasMarker = True
        Me.lblInfobar.MarkerColor = System.Drawing.Color.LightSlateGray
        Me.lblInfobar.Name = "lblInfobar"
        Me.lblInfobar.StandardCursor = System.Windows.Forms.Cursors.Default
        Me.lblInfobar.StateIcon1 = Nothing
        Me.lblInfobar.StateIcon2 = Nothing
        Me.lblInfobar.Style = Quavitix.CERP.LibControls.CERPLabelGradient.Styles.HorizontalSingle
        Me.lblInfobar.TextBold = "Object"
        '
        'rtgStartCategories
        '
        Me.rtgStartCategories.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdStartCategoriesSelect})
        Me.rtgStartCategories.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartCategories
        Me.rtgStartCategories.Key = "RibbonGroup1"
        Me.rtgStartCategories.Name = "rtgStartCategories"
        resources.ApplyResources(Me.rtgStartCategories, "rtgStartCategories")
        '
        'rtgCmdStartCategoriesSelect
        '
        resources.ApplyResources(Me.rtgCmdStartCategoriesSelect, "rtgCmdStartCategoriesSelect")
        Me.rtgCmdStartCategoriesSelect.Key = "DropDownCommand2"
        Me.rtgCmdStartCategoriesSelect.Name = "rtgCmdStartCategoriesSelect"
        '
        'PanelMain
        '
        Me.PanelMain.BackColor = System.Drawing.Color.Transparent
        Me.PanelMain.Controls.Add(Me.txtSubject)
        Me.PanelMain.Controls.Add(Me.lblSubject)
        Me.PanelMain.Controls.Add(Me.lstOwner)
        Me.PanelMain.Controls.Add(Me.lstAttachments)
        Me.PanelMain.Controls.Add(Me.line2)
        Me.PanelMain.Controls.Add(Me.line1)
        Me.PanelMain.Controls.Add(Me.lstEMailBCC)
        Me.PanelMain.Controls.Add(Me.lstEMailCC)
        Me.PanelMain.Controls.Add(Me.lstEMailTo)
        Me.PanelMain.Controls.Add(Me.lstRegarding)
        Me.PanelMain.Controls.Add(Me.txtText)
        Me.PanelMain.Controls.Add(Me.MailBody)
        Me.PanelMain.Controls.Add(Me.cmbDate)
        Me.PanelMain.Controls.Add(Me.lblDate)
        resources.ApplyResources(Me.PanelMain, "PanelMain")
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Controls.SetChildIndex(Me.lblDate, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.cmbDate, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.MailBody, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.txtText, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.lstRegarding, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.lstEMailTo, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.lstEMailCC, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.lstEMailBCC, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.line1, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.line2, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.lstAttachments, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.lstOwner, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.lblSubject, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.txtSubject, 0)
        '
        'RibbonTabExtras
        '
        Me.RibbonTabExtras.ForegroundStyle.FontBold = True
        Me.RibbonTabExtras.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.RibbonGroupExtrasProtocols})
        Me.RibbonTabExtras.Key = "extras"
        Me.RibbonTabExtras.Name = "RibbonTabExtras"
        resources.ApplyResources(Me.RibbonTabExtras, "RibbonTabExtras")
        '
        'RibbonGroupExtrasProtocols
        '
        Me.RibbonGroupExtrasProtocols.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ButtonCommand5})
        Me.RibbonGroupExtrasProtocols.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroupExtrasProtocols
        Me.RibbonGroupExtrasProtocols.Key = "RibbonGroupExtrasProtocols"
        Me.RibbonGroupExtrasProtocols.Name = "RibbonGroupExtrasProtocols"
        resources.ApplyResources(Me.RibbonGroupExtrasProtocols, "RibbonGroupExtrasProtocols")
        '
        'ButtonCommand5
        '
        resources.ApplyResources(Me.ButtonCommand5, "ButtonCommand5")
        Me.ButtonCommand5.Key = "extrassendjournal"
        Me.ButtonCommand5.Name = "ButtonCommand5"
        '
        'WinActivityEMail
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "WinActivityEMail"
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
        Me.PanelRibbonContainer.ResumeLayout(False)
        CType(Me.PanelRibbon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelRibbon.ResumeLayout(False)
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContentContainer.ResumeLayout(False)
        Me.PanelTitleContainer.ResumeLayout(False)
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        Me.PanelInfoBar.ResumeLayout(False)
        Me.PanelMain.ResumeLayout(False)
        Me.PanelMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstRegarding As Quavitix.CERP.LibApplication.ActivityMemberSelector
    Friend WithEvents line1 As Quavitix.CERP.LibControls.CERPLine
    Friend WithEvents lstEMailTo As Quavitix.CERP.LibApplication.ActivityMemberSelector
    Friend WithEvents lstEMailBCC As Quavitix.CERP.LibApplication.ActivityMemberSelector
    Friend WithEvents lstEMailCC As Quavitix.CERP.LibApplication.ActivityMemberSelector
    Friend WithEvents line2 As Quavitix.CERP.LibControls.CERPLine
    Friend WithEvents ButtonCommand1 As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents ButtonCommand2 As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rtgCmdStartActionSend As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents lstAttachments As Quavitix.CERP.LibApplication.ActivityAttachmentSelector
    Friend WithEvents rtgStartOptions2 As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rtgCmbStartStatus As Janus.Windows.Ribbon.ComboBoxCommand
    Friend WithEvents ButtonCommand3 As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents ButtonCommand4 As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rtgCmdStartInsertTemplate As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents LabelCommand1 As Janus.Windows.Ribbon.LabelCommand
    Friend WithEvents rtgCmdStartActionCopy As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rtgCmdInsertTextfields As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents CheckBoxCommandConfirmationRequest As Janus.Windows.Ribbon.CheckBoxCommand
    Friend WithEvents rtgStartMarker As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rtgCmdStartMarkerPriorityHigh As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rtgCmdStartMarkerPriorityLow As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents CheckBoxCommandBCC As Janus.Windows.Ribbon.CheckBoxCommand
    Friend WithEvents MailBody As Quavitix.CERP.LibControls.HTMLEditor
    Friend WithEvents DropDownCommand1 As Janus.Windows.Ribbon.DropDownCommand
    Public WithEvents rtgCmdStartInsertAttachment As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents PanelInfoBar As System.Windows.Forms.Panel
    Public WithEvents lblInfobar As Quavitix.CERP.LibControls.CERPLabelGradient
    Public WithEvents PanelMain As System.Windows.Forms.Panel
    Public WithEvents rtgStartCategories As Janus.Windows.Ribbon.RibbonGroup
    Public WithEvents rtgCmdStartCategoriesSelect As Janus.Windows.Ribbon.DropDownCommand
    Public WithEvents RibbonTabExtras As Janus.Windows.Ribbon.RibbonTab
    Public WithEvents RibbonGroupExtrasProtocols As Janus.Windows.Ribbon.RibbonGroup
    Public WithEvents ButtonCommand5 As Janus.Windows.Ribbon.ButtonCommand
End Class
