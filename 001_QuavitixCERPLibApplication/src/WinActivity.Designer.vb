Partial Class WinActivity
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExRibbonPanel


    'Diese Prozedur ist für den Designer von Windows Forms erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinActivity))
    Dim gridTextfields_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
    Me.ButtonCommand2 = New Janus.Windows.Ribbon.ButtonCommand()
    Me.btInfo = New Janus.Windows.Ribbon.BackstageTab()
    Me.rtcInfo = New Janus.Windows.Ribbon.BackstageTabControl()
    Me.PictureBox18 = New System.Windows.Forms.PictureBox()
    Me.lblActivityId = New System.Windows.Forms.Label()
    Me.lblSysDateChanged = New System.Windows.Forms.Label()
    Me.lblSysDateCreated = New System.Windows.Forms.Label()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.lblSysUserChanged = New System.Windows.Forms.Label()
    Me.lblSysUserCreated = New System.Windows.Forms.Label()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.lblObjectTypeDescription = New System.Windows.Forms.Label()
    Me.lblActivityTypeName = New System.Windows.Forms.Label()
    Me.backstage_print = New Janus.Windows.Ribbon.BackstageTab()
    Me.rtcPrint = New Janus.Windows.Ribbon.BackstageTabControl()
    Me.rtcPrintPreviewStart = New System.Windows.Forms.Panel()
    Me.cmdPrintPreview = New Janus.Windows.EditControls.UIButton()
    Me.Label50 = New System.Windows.Forms.Label()
    Me.cmdPrintPreviewPagePrevious = New Janus.Windows.EditControls.UIButton()
    Me.rtcPrintPreview = New System.Windows.Forms.Panel()
    Me.cmdPrintPreviewPageNext = New Janus.Windows.EditControls.UIButton()
    Me.txtPrintPreviewPage = New Janus.Windows.GridEX.EditControls.EditBox()
    Me.Panel4 = New System.Windows.Forms.Panel()
    Me.lblPrintCurrentCopies = New System.Windows.Forms.Label()
    Me.lblPrintCurrentRange = New System.Windows.Forms.Label()
    Me.lblPrintCurrentPrinter = New System.Windows.Forms.Label()
    Me.Label44 = New System.Windows.Forms.Label()
    Me.Label39 = New System.Windows.Forms.Label()
    Me.Label42 = New System.Windows.Forms.Label()
    Me.cmdPrintSettings = New Janus.Windows.EditControls.UIButton()
    Me.Label36 = New System.Windows.Forms.Label()
    Me.PictureBox13 = New System.Windows.Forms.PictureBox()
    Me.Label43 = New System.Windows.Forms.Label()
    Me.PictureBox19 = New System.Windows.Forms.PictureBox()
    Me.Label31 = New System.Windows.Forms.Label()
    Me.PictureBox12 = New System.Windows.Forms.PictureBox()
    Me.cmdPrint = New Janus.Windows.EditControls.UIButton()
    Me.Label32 = New System.Windows.Forms.Label()
    Me.Label35 = New System.Windows.Forms.Label()
    Me.lblPrintPreviewCount = New System.Windows.Forms.Label()
    Me.ButtonCommand1 = New Janus.Windows.Ribbon.ButtonCommand()
    Me.rbCmdSave = New Janus.Windows.Ribbon.ButtonCommand()
    Me.rbCmdQuit = New Janus.Windows.Ribbon.ButtonCommand()
    Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
    Me.lblSubject = New System.Windows.Forms.Label()
    Me.txtSubject = New Janus.Windows.GridEX.EditControls.EditBox()
    Me.cmbDate = New Janus.Windows.CalendarCombo.CalendarCombo()
    Me.lblDate = New System.Windows.Forms.Label()
    Me.lstOwner = New Quavitix.CERP.LibApplication.ActivityMemberSelector()
    Me.PanelTextfields = New Janus.Windows.UI.Dock.UIPanel()
    Me.PanelTextfieldsContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
    Me.gridTextfields = New Quavitix.CERP.LibControls.CERPGridEX()
    Me.chkFlagFollowup = New Janus.Windows.EditControls.UICheckBox()
    Me.chkFlagClosed = New Janus.Windows.EditControls.UICheckBox()
    Me.rtgCmdStartActionsSaveClose = New Janus.Windows.Ribbon.ButtonCommand()
    Me.CommandFlagFollowup = New Janus.Windows.Ribbon.ContainerControlCommand()
    Me.CommandFlagClosed = New Janus.Windows.Ribbon.ContainerControlCommand()
    Me.rtgCmdStartShareDispoCloud = New Janus.Windows.Ribbon.ButtonCommand()
    Me.ButtonCommand3 = New Janus.Windows.Ribbon.ButtonCommand()
    Me.BackstageTab1 = New Janus.Windows.Ribbon.BackstageTab()
    Me.BackstageTabControl1 = New Janus.Windows.Ribbon.BackstageTabControl()
    Me.BackstageTab2 = New Janus.Windows.Ribbon.BackstageTab()
    Me.BackstageTabControl2 = New Janus.Windows.Ribbon.BackstageTabControl()
    Me.ButtonCommand4 = New Janus.Windows.Ribbon.ButtonCommand()
    Me.ButtonCommand5 = New Janus.Windows.Ribbon.ButtonCommand()
    Me.ButtonCommand6 = New Janus.Windows.Ribbon.ButtonCommand()
    Me.rtgStartActions = New Janus.Windows.Ribbon.RibbonGroup()
    Me.rtgCmdStartActionsSaveCloseConfirmation = New Janus.Windows.Ribbon.DropDownCommand()
    Me.rtgCmdStartActionsSaveCloseConfirm = New Janus.Windows.Ribbon.DropDownCommand()
    Me.rtgCmdStartActionsSaveCloseUnconfirm = New Janus.Windows.Ribbon.DropDownCommand()
    Me.SeparatorCommand1 = New Janus.Windows.Ribbon.SeparatorCommand()
    Me.rtgCmdStartActionsSaveClose2 = New Janus.Windows.Ribbon.DropDownCommand()
    Me.rtgCmdStartRelations = New Janus.Windows.Ribbon.DropDownCommand()
    Me.rtgStartFlags = New Janus.Windows.Ribbon.RibbonGroup()
    Me.rtgStartInsert = New Janus.Windows.Ribbon.RibbonGroup()
    Me.StatusBar = New Janus.Windows.Ribbon.RibbonStatusBar()
    Me.StatusCommon = New Janus.Windows.Ribbon.StatusBarPanel()
    Me.StatusCreated = New Janus.Windows.Ribbon.StatusBarPanel()
    Me.StatusSave = New Janus.Windows.Ribbon.StatusBarPanel()
    Me.rtgStartOrganize = New Janus.Windows.Ribbon.RibbonGroup()
    Me.rtgCmdStartConfirmations = New Janus.Windows.Ribbon.DropDownCommand()
    Me.rtgCmdStartOrganizeArchive = New Janus.Windows.Ribbon.DropDownCommand()
    Me.rtgStartOrganizeArchivePDFA3B = New Janus.Windows.Ribbon.DropDownCommand()
    Me.rtgCmdStartOrganizeArchiveZip = New Janus.Windows.Ribbon.DropDownCommand()
    Me.SeparatorCommand2 = New Janus.Windows.Ribbon.SeparatorCommand()
    Me.rtgCmdStartOrganizeArchiveBrowse = New Janus.Windows.Ribbon.DropDownCommand()
    Me.rtgCmdStartOrganizeNotify = New Janus.Windows.Ribbon.DropDownCommand()
    Me.rtgCmdStartOrganizeNotifyClerks = New Janus.Windows.Ribbon.DropDownCommand()
    Me.SeparatorCommand3 = New Janus.Windows.Ribbon.SeparatorCommand()
    Me.rtgCmdStartOrganizeNotifyUsers = New Janus.Windows.Ribbon.DropDownCommand()
    Me.rtgLblStartOrganizeNotifyDivider = New Janus.Windows.Ribbon.LabelCommand()
    Me.rtgLblStartOrganizeNotifyUsers = New Janus.Windows.Ribbon.LabelCommand()
    Me.txtText = New Quavitix.CERP.LibControls.CERPRichText()
    Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
    Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
    Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
    Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
    Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
    Me.RibbonTab1 = New Janus.Windows.Ribbon.RibbonTab()
    Me.rtgStartShare = New Janus.Windows.Ribbon.RibbonGroup()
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
    Me.rtcInfo.SuspendLayout()
    CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.rtcPrint.SuspendLayout()
    Me.rtcPrintPreviewStart.SuspendLayout()
    CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PanelTextfields, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.PanelTextfields.SuspendLayout()
    Me.PanelTextfieldsContainer.SuspendLayout()
    CType(Me.gridTextfields, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'Ribbon
    '
    Me.Ribbon.BackstageCommands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ButtonCommand3, Me.btInfo, Me.backstage_print, Me.ButtonCommand4, Me.ButtonCommand5, Me.ButtonCommand6})
    resources.ApplyResources(Me.Ribbon, "Ribbon")
    Me.Ribbon.ControlBoxMode = Janus.Windows.Ribbon.ControlBoxMode.None
    Me.Ribbon.Controls.Add(Me.chkFlagFollowup)
    Me.Ribbon.Controls.Add(Me.chkFlagClosed)
    Me.Ribbon.FirstTabOffset = 20
    Me.Ribbon.HelpButton.Image = CType(resources.GetObject("Ribbon.HelpButton.Image"), System.Drawing.Image)
    Me.Ribbon.HelpButton.Key = "HelpButton"
    Me.Ribbon.MinimizeOnDoubleClick = True
    Me.Ribbon.OfficeScrollBarStyle = Janus.Windows.Ribbon.OfficeScrollBarStyle.ScrollBar12
    Me.Ribbon.ShowCustomizeButton = False
    Me.Ribbon.SuperTipComponent.AutoPopDelay = 2000
    Me.Ribbon.SuperTipComponent.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Ribbon.SuperTipComponent.ImageList = Nothing
    Me.Ribbon.Tabs.AddRange(New Janus.Windows.Ribbon.RibbonTab() {Me.RibbonTab1})
    Me.Ribbon.TabStripHeight = 30
    '
    'rtStart
    '
    Me.rtStart.ForegroundStyle.FontBold = New System.Nullable(Of Boolean)(True)
    Me.rtStart.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.rtgStartActions, Me.rtgStartInsert, Me.rtgStartFlags, Me.rtgStartOrganize})
    resources.ApplyResources(Me.rtStart, "rtStart")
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
    Me.PanelTitle.Id = New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e")
    Me.PanelManager.Panels.Add(Me.PanelTitle)
    PanelRibbon.Id = New System.Guid("c0e3d2e0-2cc7-403d-9fa9-5cedb100f24f")
    Me.PanelManager.Panels.Add(PanelRibbon)
    Me.PanelTextfields.Id = New System.Guid("34c2a799-a2ca-4c66-8e88-094d73a3f505")
    Me.PanelManager.Panels.Add(Me.PanelTextfields)
    Me.PanelContent.Id = New System.Guid("9e7cd15a-092b-4b12-9ae4-85ad39c428d3")
    Me.PanelManager.Panels.Add(Me.PanelContent)
    Me.PanelManager.BeginPanelInfo()
    Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(733, 48), true)
    Me.PanelManager.AddDockPanelInfo(New System.Guid("c0e3d2e0-2cc7-403d-9fa9-5cedb100f24f"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(1078, 122), true)
    Me.PanelManager.AddDockPanelInfo(New System.Guid("9e7cd15a-092b-4b12-9ae4-85ad39c428d3"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(750, 453), true)
    Me.PanelManager.AddDockPanelInfo(New System.Guid("34c2a799-a2ca-4c66-8e88-094d73a3f505"), Janus.Windows.UI.Dock.PanelDockStyle.Right, New System.Drawing.Size(328, 453), true)
    Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9e7cd15a-092b-4b12-9ae4-85ad39c428d3"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), false)
    Me.PanelManager.AddFloatingPanelInfo(New System.Guid("34c2a799-a2ca-4c66-8e88-094d73a3f505"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), false)
    Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), false)
    Me.PanelManager.AddFloatingPanelInfo(New System.Guid("c0e3d2e0-2cc7-403d-9fa9-5cedb100f24f"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), false)
    Me.PanelManager.EndPanelInfo()
    '
    'PanelContentContainer
    '
    Me.PanelContentContainer.Controls.Add(Me.lstOwner)
    Me.PanelContentContainer.Controls.Add(Me.cmbDate)
    Me.PanelContentContainer.Controls.Add(Me.txtSubject)
    Me.PanelContentContainer.Controls.Add(Me.lblDate)
    Me.PanelContentContainer.Controls.Add(Me.lblSubject)
    Me.PanelContentContainer.Controls.Add(Me.txtText)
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
    'ButtonCommand2
    '
    Me.ButtonCommand2.Enabled = False
    Me.ButtonCommand2.Key = "ButtonCommand2"
    Me.ButtonCommand2.Name = "ButtonCommand2"
    '
    'btInfo
    '
    Me.btInfo.Font = New System.Drawing.Font("Tahoma", 9.0!)
    Me.btInfo.Key = "backstage_info"
    Me.btInfo.Name = "btInfo"
    Me.btInfo.TabPage = Me.rtcInfo
    resources.ApplyResources(Me.btInfo, "btInfo")
    '
    'rtcInfo
    '
    Me.rtcInfo.Controls.Add(Me.PictureBox18)
    Me.rtcInfo.Controls.Add(Me.lblActivityId)
    Me.rtcInfo.Controls.Add(Me.lblSysDateChanged)
    Me.rtcInfo.Controls.Add(Me.lblSysDateCreated)
    Me.rtcInfo.Controls.Add(Me.Label8)
    Me.rtcInfo.Controls.Add(Me.lblSysUserChanged)
    Me.rtcInfo.Controls.Add(Me.lblSysUserCreated)
    Me.rtcInfo.Controls.Add(Me.Label10)
    Me.rtcInfo.Controls.Add(Me.Label1)
    Me.rtcInfo.Controls.Add(Me.lblObjectTypeDescription)
    Me.rtcInfo.Controls.Add(Me.lblActivityTypeName)
    resources.ApplyResources(Me.rtcInfo, "rtcInfo")
    Me.rtcInfo.Name = "rtcInfo"
    '
    'PictureBox18
    '
    resources.ApplyResources(Me.PictureBox18, "PictureBox18")
    Me.PictureBox18.Name = "PictureBox18"
    Me.PictureBox18.TabStop = false
    '
    'lblActivityId
    '
    resources.ApplyResources(Me.lblActivityId, "lblActivityId")
    Me.lblActivityId.ForeColor = System.Drawing.SystemColors.GrayText
    Me.lblActivityId.Name = "lblActivityId"
    '
    'lblSysDateChanged
    '
    resources.ApplyResources(Me.lblSysDateChanged, "lblSysDateChanged")
    Me.lblSysDateChanged.Name = "lblSysDateChanged"
    '
    'lblSysDateCreated
    '
    resources.ApplyResources(Me.lblSysDateCreated, "lblSysDateCreated")
    Me.lblSysDateCreated.Name = "lblSysDateCreated"
    '
    'Label8
    '
    resources.ApplyResources(Me.Label8, "Label8")
    Me.Label8.Name = "Label8"
    '
    'lblSysUserChanged
    '
    resources.ApplyResources(Me.lblSysUserChanged, "lblSysUserChanged")
    Me.lblSysUserChanged.Name = "lblSysUserChanged"
    '
    'lblSysUserCreated
    '
    resources.ApplyResources(Me.lblSysUserCreated, "lblSysUserCreated")
    Me.lblSysUserCreated.Name = "lblSysUserCreated"
    '
    'Label10
    '
    resources.ApplyResources(Me.Label10, "Label10")
    Me.Label10.Name = "Label10"
    '
    'Label1
    '
    resources.ApplyResources(Me.Label1, "Label1")
    Me.Label1.Name = "Label1"
    '
    'lblObjectTypeDescription
    '
    resources.ApplyResources(Me.lblObjectTypeDescription, "lblObjectTypeDescription")
    Me.lblObjectTypeDescription.Name = "lblObjectTypeDescription"
    '
    'lblActivityTypeName
    '
    resources.ApplyResources(Me.lblActivityTypeName, "lblActivityTypeName")
    Me.lblActivityTypeName.Name = "lblActivityTypeName"
    '
    'backstage_print
    '
    Me.backstage_print.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.backstage_print.Key = "backstage_print"
    Me.backstage_print.Name = "backstage_print"
    Me.backstage_print.TabPage = Me.rtcPrint
    resources.ApplyResources(Me.backstage_print, "backstage_print")
    '
    'rtcPrint
    '
    Me.rtcPrint.Controls.Add(Me.rtcPrintPreviewStart)
    Me.rtcPrint.Controls.Add(Me.cmdPrintPreviewPagePrevious)
    Me.rtcPrint.Controls.Add(Me.rtcPrintPreview)
    Me.rtcPrint.Controls.Add(Me.cmdPrintPreviewPageNext)
    Me.rtcPrint.Controls.Add(Me.txtPrintPreviewPage)
    Me.rtcPrint.Controls.Add(Me.Panel4)
    Me.rtcPrint.Controls.Add(Me.lblPrintCurrentCopies)
    Me.rtcPrint.Controls.Add(Me.lblPrintCurrentRange)
    Me.rtcPrint.Controls.Add(Me.lblPrintCurrentPrinter)
    Me.rtcPrint.Controls.Add(Me.Label44)
    Me.rtcPrint.Controls.Add(Me.Label39)
    Me.rtcPrint.Controls.Add(Me.Label42)
    Me.rtcPrint.Controls.Add(Me.cmdPrintSettings)
    Me.rtcPrint.Controls.Add(Me.Label36)
    Me.rtcPrint.Controls.Add(Me.PictureBox13)
    Me.rtcPrint.Controls.Add(Me.Label43)
    Me.rtcPrint.Controls.Add(Me.PictureBox19)
    Me.rtcPrint.Controls.Add(Me.Label31)
    Me.rtcPrint.Controls.Add(Me.PictureBox12)
    Me.rtcPrint.Controls.Add(Me.cmdPrint)
    Me.rtcPrint.Controls.Add(Me.Label32)
    Me.rtcPrint.Controls.Add(Me.Label35)
    Me.rtcPrint.Controls.Add(Me.lblPrintPreviewCount)
    resources.ApplyResources(Me.rtcPrint, "rtcPrint")
    Me.rtcPrint.Name = "rtcPrint"
    '
    'rtcPrintPreviewStart
    '
    resources.ApplyResources(Me.rtcPrintPreviewStart, "rtcPrintPreviewStart")
    Me.rtcPrintPreviewStart.Controls.Add(Me.cmdPrintPreview)
    Me.rtcPrintPreviewStart.Controls.Add(Me.Label50)
    Me.rtcPrintPreviewStart.Name = "rtcPrintPreviewStart"
    '
    'cmdPrintPreview
    '
    Me.cmdPrintPreview.BackColor = System.Drawing.Color.FromArgb(CType(CType(253,Byte),Integer), CType(CType(253,Byte),Integer), CType(CType(253,Byte),Integer))
    Me.cmdPrintPreview.FlatBorderColor = System.Drawing.SystemColors.ButtonHighlight
    Me.cmdPrintPreview.HighlightActiveButton = false
    Me.cmdPrintPreview.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Far
    resources.ApplyResources(Me.cmdPrintPreview, "cmdPrintPreview")
    Me.cmdPrintPreview.ImageVerticalAlignment = Janus.Windows.EditControls.ImageVerticalAlignment.Far
    Me.cmdPrintPreview.Name = "cmdPrintPreview"
    Me.cmdPrintPreview.TextHorizontalAlignment = Janus.Windows.EditControls.TextAlignment.Near
    Me.cmdPrintPreview.TextVerticalAlignment = Janus.Windows.EditControls.TextAlignment.Near
    Me.cmdPrintPreview.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
    '
    'Label50
    '
    Me.Label50.BackColor = System.Drawing.Color.Transparent
    resources.ApplyResources(Me.Label50, "Label50")
    Me.Label50.ForeColor = System.Drawing.Color.Gray
    Me.Label50.Name = "Label50"
    '
    'cmdPrintPreviewPagePrevious
    '
    resources.ApplyResources(Me.cmdPrintPreviewPagePrevious, "cmdPrintPreviewPagePrevious")
    Me.cmdPrintPreviewPagePrevious.BackColor = System.Drawing.Color.FromArgb(CType(CType(253,Byte),Integer), CType(CType(253,Byte),Integer), CType(CType(253,Byte),Integer))
    Me.cmdPrintPreviewPagePrevious.HighlightActiveButton = false
    Me.cmdPrintPreviewPagePrevious.Name = "cmdPrintPreviewPagePrevious"
    Me.cmdPrintPreviewPagePrevious.OfficeColorScheme = Janus.Windows.UI.OfficeColorScheme.Custom
    Me.cmdPrintPreviewPagePrevious.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
    '
    'rtcPrintPreview
    '
    resources.ApplyResources(Me.rtcPrintPreview, "rtcPrintPreview")
    Me.rtcPrintPreview.Name = "rtcPrintPreview"
    '
    'cmdPrintPreviewPageNext
    '
    resources.ApplyResources(Me.cmdPrintPreviewPageNext, "cmdPrintPreviewPageNext")
    Me.cmdPrintPreviewPageNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(253,Byte),Integer), CType(CType(253,Byte),Integer), CType(CType(253,Byte),Integer))
    Me.cmdPrintPreviewPageNext.HighlightActiveButton = false
    Me.cmdPrintPreviewPageNext.Name = "cmdPrintPreviewPageNext"
    Me.cmdPrintPreviewPageNext.OfficeColorScheme = Janus.Windows.UI.OfficeColorScheme.Custom
    Me.cmdPrintPreviewPageNext.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
    '
    'txtPrintPreviewPage
    '
    resources.ApplyResources(Me.txtPrintPreviewPage, "txtPrintPreviewPage")
    Me.txtPrintPreviewPage.Name = "txtPrintPreviewPage"
    Me.txtPrintPreviewPage.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
    '
    'Panel4
    '
    resources.ApplyResources(Me.Panel4, "Panel4")
    Me.Panel4.Name = "Panel4"
    '
    'lblPrintCurrentCopies
    '
    Me.lblPrintCurrentCopies.AutoEllipsis = true
    resources.ApplyResources(Me.lblPrintCurrentCopies, "lblPrintCurrentCopies")
    Me.lblPrintCurrentCopies.Name = "lblPrintCurrentCopies"
    '
    'lblPrintCurrentRange
    '
    Me.lblPrintCurrentRange.AutoEllipsis = true
    resources.ApplyResources(Me.lblPrintCurrentRange, "lblPrintCurrentRange")
    Me.lblPrintCurrentRange.Name = "lblPrintCurrentRange"
    '
    'lblPrintCurrentPrinter
    '
    Me.lblPrintCurrentPrinter.AutoEllipsis = true
    resources.ApplyResources(Me.lblPrintCurrentPrinter, "lblPrintCurrentPrinter")
    Me.lblPrintCurrentPrinter.Name = "lblPrintCurrentPrinter"
    '
    'Label44
    '
    resources.ApplyResources(Me.Label44, "Label44")
    Me.Label44.Name = "Label44"
    '
    'Label39
    '
    resources.ApplyResources(Me.Label39, "Label39")
    Me.Label39.Name = "Label39"
    '
    'Label42
    '
    resources.ApplyResources(Me.Label42, "Label42")
    Me.Label42.Name = "Label42"
    '
    'cmdPrintSettings
    '
    Me.cmdPrintSettings.BackColor = System.Drawing.Color.FromArgb(CType(CType(253,Byte),Integer), CType(CType(253,Byte),Integer), CType(CType(253,Byte),Integer))
    Me.cmdPrintSettings.FlatBorderColor = System.Drawing.SystemColors.ButtonHighlight
    Me.cmdPrintSettings.HighlightActiveButton = false
    Me.cmdPrintSettings.Image = CType(resources.GetObject("cmdPrintSettings.Image"), System.Drawing.Image)
    resources.ApplyResources(Me.cmdPrintSettings, "cmdPrintSettings")
    Me.cmdPrintSettings.Name = "cmdPrintSettings"
    Me.cmdPrintSettings.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
    '
    'Label36
    '
    resources.ApplyResources(Me.Label36, "Label36")
    Me.Label36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80,Byte),Integer), CType(CType(80,Byte),Integer), CType(CType(80,Byte),Integer))
    Me.Label36.Name = "Label36"
    '
    'PictureBox13
    '
    resources.ApplyResources(Me.PictureBox13, "PictureBox13")
    Me.PictureBox13.Name = "PictureBox13"
    Me.PictureBox13.TabStop = false
    '
    'Label43
    '
    resources.ApplyResources(Me.Label43, "Label43")
    Me.Label43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80,Byte),Integer), CType(CType(80,Byte),Integer), CType(CType(80,Byte),Integer))
    Me.Label43.Name = "Label43"
    '
    'PictureBox19
    '
    resources.ApplyResources(Me.PictureBox19, "PictureBox19")
    Me.PictureBox19.Name = "PictureBox19"
    Me.PictureBox19.TabStop = false
    '
    'Label31
    '
    resources.ApplyResources(Me.Label31, "Label31")
    Me.Label31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80,Byte),Integer), CType(CType(80,Byte),Integer), CType(CType(80,Byte),Integer))
    Me.Label31.Name = "Label31"
    '
    'PictureBox12
    '
    resources.ApplyResources(Me.PictureBox12, "PictureBox12")
    Me.PictureBox12.Name = "PictureBox12"
    Me.PictureBox12.TabStop = false
    '
    'cmdPrint
    '
    Me.cmdPrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(253,Byte),Integer), CType(CType(253,Byte),Integer), CType(CType(253,Byte),Integer))
    Me.cmdPrint.FlatBorderColor = System.Drawing.SystemColors.ButtonHighlight
    Me.cmdPrint.HighlightActiveButton = false
    Me.cmdPrint.Image = CType(resources.GetObject("cmdPrint.Image"), System.Drawing.Image)
    Me.cmdPrint.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Far
    resources.ApplyResources(Me.cmdPrint, "cmdPrint")
    Me.cmdPrint.ImageVerticalAlignment = Janus.Windows.EditControls.ImageVerticalAlignment.Far
    Me.cmdPrint.Name = "cmdPrint"
    Me.cmdPrint.TextHorizontalAlignment = Janus.Windows.EditControls.TextAlignment.Near
    Me.cmdPrint.TextVerticalAlignment = Janus.Windows.EditControls.TextAlignment.Far
    Me.cmdPrint.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
    '
    'Label32
    '
    Me.Label32.BackColor = System.Drawing.Color.Transparent
    resources.ApplyResources(Me.Label32, "Label32")
    Me.Label32.ForeColor = System.Drawing.Color.Gray
    Me.Label32.Name = "Label32"
    '
    'Label35
    '
    Me.Label35.BackColor = System.Drawing.Color.Transparent
    resources.ApplyResources(Me.Label35, "Label35")
    Me.Label35.ForeColor = System.Drawing.Color.Black
    Me.Label35.Name = "Label35"
    '
    'lblPrintPreviewCount
    '
    resources.ApplyResources(Me.lblPrintPreviewCount, "lblPrintPreviewCount")
    Me.lblPrintPreviewCount.Name = "lblPrintPreviewCount"
    '
    'ButtonCommand1
    '
    Me.ButtonCommand1.Enabled = False
    Me.ButtonCommand1.Key = "ButtonCommand1"
    Me.ButtonCommand1.Name = "ButtonCommand1"
    '
    'rbCmdSave
    '
    resources.ApplyResources(Me.rbCmdSave, "rbCmdSave")
    Me.rbCmdSave.Key = "backstage_save"
    Me.rbCmdSave.Name = "rbCmdSave"
    Me.rbCmdSave.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
    '
    'rbCmdQuit
    '
    resources.ApplyResources(Me.rbCmdQuit, "rbCmdQuit")
    Me.rbCmdQuit.Key = "backstage_quit"
    Me.rbCmdQuit.Name = "rbCmdQuit"
    Me.rbCmdQuit.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
    '
    'ImageList
    '
    Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
    Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
    Me.ImageList.Images.SetKeyName(0, "user")
    Me.ImageList.Images.SetKeyName(1, "applicant")
    Me.ImageList.Images.SetKeyName(2, "staff")
    Me.ImageList.Images.SetKeyName(3, "contact")
    '
    'lblSubject
    '
    resources.ApplyResources(Me.lblSubject, "lblSubject")
    Me.lblSubject.BackColor = System.Drawing.Color.Transparent
    Me.lblSubject.Name = "lblSubject"
    '
    'txtSubject
    '
    resources.ApplyResources(Me.txtSubject, "txtSubject")
    Me.txtSubject.Name = "txtSubject"
    Me.txtSubject.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
    '
    'cmbDate
    '
    resources.ApplyResources(Me.cmbDate, "cmbDate")
    Me.cmbDate.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2010
    Me.cmbDate.Name = "cmbDate"
    Me.cmbDate.Value = New Date(2015, 3, 14, 0, 0, 0, 0)
    Me.cmbDate.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2010
    '
    'lblDate
    '
    resources.ApplyResources(Me.lblDate, "lblDate")
    Me.lblDate.BackColor = System.Drawing.Color.Transparent
    Me.lblDate.Name = "lblDate"
    '
    'lstOwner
    '
    Me.lstOwner.AllowMultipleObjectSelection = false
    resources.ApplyResources(Me.lstOwner, "lstOwner")
    Me.lstOwner.BackColor = System.Drawing.Color.Transparent
    Me.lstOwner.IsReadOnly = false
    Me.lstOwner.Mode = Quavitix.CERP.LibApplication.ActivityMemberSelector.ActivityMemberSelectorModes.SingleSelect
    Me.lstOwner.Name = "lstOwner"
    Me.lstOwner.ParentObjectBaseType = ""
    Me.lstOwner.ParentObjectID = 0
    Me.lstOwner.ParentObjectName = ""
    Me.lstOwner.ParentObjectType = ""
    Me.lstOwner.SelectorMode = Quavitix.CERP.LibApplication.ActivityMemberSelector.SelectorModes.Standard
    Me.lstOwner.SingleSelectType = ""
    '
    'PanelTextfields
    '
    Me.PanelTextfields.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.Always
    Me.PanelTextfields.AllowPanelDrag = Janus.Windows.UI.InheritableBoolean.True
    Me.PanelTextfields.AllowPanelDrop = Janus.Windows.UI.InheritableBoolean.True
    Me.PanelTextfields.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.True
    Me.PanelTextfields.BorderPanel = Janus.Windows.UI.InheritableBoolean.True
    Me.PanelTextfields.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
    Me.PanelTextfields.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.Large
    Me.PanelTextfields.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.True
    Me.PanelTextfields.InnerContainer = Me.PanelTextfieldsContainer
    resources.ApplyResources(Me.PanelTextfields, "PanelTextfields")
    Me.PanelTextfields.Name = "PanelTextfields"
    '
    'PanelTextfieldsContainer
    '
    Me.PanelTextfieldsContainer.Controls.Add(Me.gridTextfields)
    resources.ApplyResources(Me.PanelTextfieldsContainer, "PanelTextfieldsContainer")
    Me.PanelTextfieldsContainer.Name = "PanelTextfieldsContainer"
    '
    'gridTextfields
    '
    Me.gridTextfields.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[False]
    resources.ApplyResources(Me.gridTextfields, "gridTextfields")
    Me.gridTextfields.BorderStyle = Janus.Windows.GridEX.BorderStyle.FixedSingle
    Me.gridTextfields.CanPrint = false
    Me.gridTextfields.CellToolTip = Janus.Windows.GridEX.CellToolTip.ColumnValue
    Me.gridTextfields.ColumnAutoResize = true
    Me.gridTextfields.ColumnLockIndicator = ""
    Me.gridTextfields.ColumnLockState = ""
    Me.gridTextfields.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
    Me.gridTextfields.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.MarkRowAsDeleted
    resources.ApplyResources(gridTextfields_DesignTimeLayout, "gridTextfields_DesignTimeLayout")
    Me.gridTextfields.DesignTimeLayout = gridTextfields_DesignTimeLayout
    Me.gridTextfields.FilterEnterSelectsResult = true
    Me.gridTextfields.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
    Me.gridTextfields.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.Manual
    Me.gridTextfields.FirstCursorAsFilter = false
    Me.gridTextfields.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.UseInactiveModeFormatStyle
    Me.gridTextfields.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
    Me.gridTextfields.GridLineColor = System.Drawing.SystemColors.ActiveBorder
    Me.gridTextfields.GridLines = Janus.Windows.GridEX.GridLines.Both
    Me.gridTextfields.GroupByBoxVisible = false
    Me.gridTextfields.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
    Me.gridTextfields.GroupRowFormatStyle.FontName = "Tahoma"
    Me.gridTextfields.GroupRowFormatStyle.FontSize = 8.0!
    Me.gridTextfields.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.Outlook
    Me.gridTextfields.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
    Me.gridTextfields.IndexColumnKey = "id"
    Me.gridTextfields.Name = "gridTextfields"
    Me.gridTextfields.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Standard
    Me.gridTextfields.RaiseRowDoubleClickOnEnter = true
    Me.gridTextfields.RaiseRowEnterPressed = true
    Me.gridTextfields.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.Tile
    Me.gridTextfields.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
    Me.gridTextfields.RowFormatStyle.FontName = "Tahoma"
    Me.gridTextfields.RowFormatStyle.FontSize = 8.0!
    Me.gridTextfields.SaveColumnSettings = true
    Me.gridTextfields.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
    Me.gridTextfields.SelectedFormatStyle.Alpha = 200
    Me.gridTextfields.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.UseAlpha
    Me.gridTextfields.SelectionMode = Janus.Windows.GridEX.SelectionMode.SingleSelection
    Me.gridTextfields.SelectPreviousEnabled = false
    Me.gridTextfields.SuppressCellChangeEvents = false
    Me.gridTextfields.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.NextControl
    Me.gridTextfields.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
    '
    'chkFlagFollowup
    '
    Me.chkFlagFollowup.BackColor = System.Drawing.Color.Transparent
    resources.ApplyResources(Me.chkFlagFollowup, "chkFlagFollowup")
    Me.chkFlagFollowup.Name = "chkFlagFollowup"
    Me.chkFlagFollowup.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
    '
    'chkFlagClosed
    '
    Me.chkFlagClosed.BackColor = System.Drawing.Color.Transparent
    resources.ApplyResources(Me.chkFlagClosed, "chkFlagClosed")
    Me.chkFlagClosed.Name = "chkFlagClosed"
    Me.chkFlagClosed.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
    '
    'rtgCmdStartActionsSaveClose
    '
    resources.ApplyResources(Me.rtgCmdStartActionsSaveClose, "rtgCmdStartActionsSaveClose")
    Me.rtgCmdStartActionsSaveClose.Key = "startactionssaveclose"
    Me.rtgCmdStartActionsSaveClose.Name = "rtgCmdStartActionsSaveClose"
    '
    'CommandFlagFollowup
    '
    Me.CommandFlagFollowup.Control = Me.chkFlagFollowup
    Me.CommandFlagFollowup.ControlWidth = 200
    Me.CommandFlagFollowup.Key = "ContainerControlCommand1"
    Me.CommandFlagFollowup.Name = "CommandFlagFollowup"
    resources.ApplyResources(Me.CommandFlagFollowup, "CommandFlagFollowup")
    '
    'CommandFlagClosed
    '
    Me.CommandFlagClosed.Control = Me.chkFlagClosed
    Me.CommandFlagClosed.ControlWidth = 200
    Me.CommandFlagClosed.Key = "ContainerControlCommand2"
    Me.CommandFlagClosed.Name = "CommandFlagClosed"
    resources.ApplyResources(Me.CommandFlagClosed, "CommandFlagClosed")
    '
    'rtgCmdStartShareDispoCloud
    '
    resources.ApplyResources(Me.rtgCmdStartShareDispoCloud, "rtgCmdStartShareDispoCloud")
    Me.rtgCmdStartShareDispoCloud.Key = "startshareactivity"
    Me.rtgCmdStartShareDispoCloud.Name = "rtgCmdStartShareDispoCloud"
    '
    'ButtonCommand3
    '
    Me.ButtonCommand3.Enabled = False
    Me.ButtonCommand3.Key = "ButtonCommand2"
    Me.ButtonCommand3.Name = "ButtonCommand2"
    '
    'BackstageTab1
    '
    Me.BackstageTab1.Font = New System.Drawing.Font("Tahoma", 9.0!)
    Me.BackstageTab1.Key = "backstage_info"
    Me.BackstageTab1.Name = "btInfo"
    Me.BackstageTab1.TabPage = Me.BackstageTabControl1
    resources.ApplyResources(Me.BackstageTab1, "BackstageTab1")
    '
    'BackstageTabControl1
    '
    resources.ApplyResources(Me.BackstageTabControl1, "BackstageTabControl1")
    Me.BackstageTabControl1.Name = "BackstageTabControl1"
    '
    'BackstageTab2
    '
    Me.BackstageTab2.Font = New System.Drawing.Font("Tahoma", 9.0!)
    Me.BackstageTab2.Key = "backstage_print"
    Me.BackstageTab2.Name = "backstage_print"
    Me.BackstageTab2.TabPage = Me.BackstageTabControl2
    resources.ApplyResources(Me.BackstageTab2, "BackstageTab2")
    '
    'BackstageTabControl2
    '
    resources.ApplyResources(Me.BackstageTabControl2, "BackstageTabControl2")
    Me.BackstageTabControl2.Name = "BackstageTabControl2"
    '
    'ButtonCommand4
    '
    Me.ButtonCommand4.Enabled = False
    Me.ButtonCommand4.Key = "ButtonCommand1"
    Me.ButtonCommand4.Name = "ButtonCommand1"
    '
    'ButtonCommand5
    '
    resources.ApplyResources(Me.ButtonCommand5, "ButtonCommand5")
    Me.ButtonCommand5.Key = "backstage_save"
    Me.ButtonCommand5.Name = "rbCmdSave"
    Me.ButtonCommand5.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
    '
    'ButtonCommand6
    '
    resources.ApplyResources(Me.ButtonCommand6, "ButtonCommand6")
    Me.ButtonCommand6.Key = "backstage_quit"
    Me.ButtonCommand6.Name = "rbCmdQuit"
    Me.ButtonCommand6.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
    '
    'rtgStartActions
    '
    Me.rtgStartActions.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdStartActionsSaveClose, Me.rtgCmdStartActionsSaveCloseConfirmation})
    Me.rtgStartActions.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartActions
    Me.rtgStartActions.Key = "startactions"
    resources.ApplyResources(Me.rtgStartActions, "rtgStartActions")
    Me.rtgStartActions.Name = "rtgStartActions"
    '
    'rtgCmdStartActionsSaveCloseConfirmation
    '
    Me.rtgCmdStartActionsSaveCloseConfirmation.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdStartActionsSaveCloseConfirm, Me.rtgCmdStartActionsSaveCloseUnconfirm, Me.SeparatorCommand1, Me.rtgCmdStartActionsSaveClose2})
    Me.rtgCmdStartActionsSaveCloseConfirmation.DropDownStyle = Janus.Windows.Ribbon.DropDownButtonStyle.SplitDropDown
    resources.ApplyResources(Me.rtgCmdStartActionsSaveCloseConfirmation, "rtgCmdStartActionsSaveCloseConfirmation")
    Me.rtgCmdStartActionsSaveCloseConfirmation.Key = "startactionssavecloseconfirmation"
    Me.rtgCmdStartActionsSaveCloseConfirmation.Name = "rtgCmdStartActionsSaveCloseConfirmation"
    '
    'rtgCmdStartActionsSaveCloseConfirm
    '
    Me.rtgCmdStartActionsSaveCloseConfirm.Enabled = False
    resources.ApplyResources(Me.rtgCmdStartActionsSaveCloseConfirm, "rtgCmdStartActionsSaveCloseConfirm")
    Me.rtgCmdStartActionsSaveCloseConfirm.Key = "startactionssavecloseconfirm"
    Me.rtgCmdStartActionsSaveCloseConfirm.Name = "rtgCmdStartActionsSaveCloseConfirm"
    '
    'rtgCmdStartActionsSaveCloseUnconfirm
    '
    Me.rtgCmdStartActionsSaveCloseUnconfirm.Enabled = False
    resources.ApplyResources(Me.rtgCmdStartActionsSaveCloseUnconfirm, "rtgCmdStartActionsSaveCloseUnconfirm")
    Me.rtgCmdStartActionsSaveCloseUnconfirm.Key = "startactionssavecloseunconfirm"
    Me.rtgCmdStartActionsSaveCloseUnconfirm.Name = "rtgCmdStartActionsSaveCloseUnconfirm"
    '
    'SeparatorCommand1
    '
    Me.SeparatorCommand1.Key = "SeparatorCommand1"
    Me.SeparatorCommand1.Name = "SeparatorCommand1"
    '
    'rtgCmdStartActionsSaveClose2
    '
    resources.ApplyResources(Me.rtgCmdStartActionsSaveClose2, "rtgCmdStartActionsSaveClose2")
    Me.rtgCmdStartActionsSaveClose2.Key = "startactionssaveclose"
    Me.rtgCmdStartActionsSaveClose2.Name = "rtgCmdStartActionsSaveClose2"
    '
    'rtgCmdStartRelations
    '
    resources.ApplyResources(Me.rtgCmdStartRelations, "rtgCmdStartRelations")
    Me.rtgCmdStartRelations.Key = "startrelations"
    Me.rtgCmdStartRelations.Name = "rtgCmdStartRelations"
    Me.rtgCmdStartRelations.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
    '
    'rtgStartFlags
    '
    Me.rtgStartFlags.CenterItems = true
    Me.rtgStartFlags.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.CommandFlagFollowup, Me.CommandFlagClosed})
    Me.rtgStartFlags.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartFlags
    Me.rtgStartFlags.Key = "startflags"
    resources.ApplyResources(Me.rtgStartFlags, "rtgStartFlags")
    Me.rtgStartFlags.Name = "rtgStartFlags"
    '
    'rtgStartInsert
    '
    Me.rtgStartInsert.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartInsert
    Me.rtgStartInsert.Key = "startinsert"
    Me.rtgStartInsert.Name = "rtgStartInsert"
    resources.ApplyResources(Me.rtgStartInsert, "rtgStartInsert")
    Me.rtgStartInsert.Visible = false
    '
    'StatusBar
    '
    Me.StatusBar.LeftPanelCommands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.StatusCommon, Me.StatusCreated, Me.StatusSave})
    resources.ApplyResources(Me.StatusBar, "StatusBar")
    Me.StatusBar.Name = "StatusBar"
    Me.StatusBar.ShowSizeGrip = false
    Me.StatusBar.SuperTipComponent.AutoPopDelay = 2000
    Me.StatusBar.SuperTipComponent.ImageList = Nothing
    Me.StatusBar.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2010
    '
    'StatusCommon
    '
    Me.StatusCommon.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
    Me.StatusCommon.Key = "statuscommon"
    Me.StatusCommon.Name = "StatusCommon"
    Me.StatusCommon.PanelBehavior = Janus.Windows.Ribbon.PanelBehavior.Width
    Me.StatusCommon.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
    Me.StatusCommon.Visible = false
    '
    'StatusCreated
    '
    Me.StatusCreated.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
    Me.StatusCreated.ForegroundStyle.FontBold = New System.Nullable(Of Boolean)(True)
    Me.StatusCreated.Key = "statuscreated"
    Me.StatusCreated.Name = "StatusCreated"
    Me.StatusCreated.PanelBehavior = Janus.Windows.Ribbon.PanelBehavior.Width
    Me.StatusCreated.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
    Me.StatusCreated.Visible = false
    '
    'StatusSave
    '
    Me.StatusSave.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
    Me.StatusSave.ForegroundStyle.FontBold = New System.Nullable(Of Boolean)(True)
    resources.ApplyResources(Me.StatusSave, "StatusSave")
    Me.StatusSave.Key = "statussave"
    Me.StatusSave.Name = "StatusSave"
    Me.StatusSave.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
    Me.StatusSave.Visible = false
    '
    'rtgStartOrganize
    '
    Me.rtgStartOrganize.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdStartConfirmations, Me.rtgCmdStartRelations, Me.rtgCmdStartOrganizeArchive, Me.rtgCmdStartOrganizeNotify})
    Me.rtgStartOrganize.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartOrganize
    Me.rtgStartOrganize.Key = "RibbonGroup1"
    resources.ApplyResources(Me.rtgStartOrganize, "rtgStartOrganize")
    Me.rtgStartOrganize.Name = "rtgStartOrganize"
    '
    'rtgCmdStartConfirmations
    '
    resources.ApplyResources(Me.rtgCmdStartConfirmations, "rtgCmdStartConfirmations")
    Me.rtgCmdStartConfirmations.Key = "startconfirmations"
    Me.rtgCmdStartConfirmations.Name = "rtgCmdStartConfirmations"
    '
    'rtgCmdStartOrganizeArchive
    '
    Me.rtgCmdStartOrganizeArchive.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgStartOrganizeArchivePDFA3B, Me.rtgCmdStartOrganizeArchiveZip, Me.SeparatorCommand2, Me.rtgCmdStartOrganizeArchiveBrowse})
    resources.ApplyResources(Me.rtgCmdStartOrganizeArchive, "rtgCmdStartOrganizeArchive")
    Me.rtgCmdStartOrganizeArchive.Key = "startorganizearchive"
    Me.rtgCmdStartOrganizeArchive.Name = "rtgCmdStartOrganizeArchive"
    Me.rtgCmdStartOrganizeArchive.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
    '
    'rtgStartOrganizeArchivePDFA3B
    '
    Me.rtgStartOrganizeArchivePDFA3B.Key = "startorganizearchive_pdfa3b"
    Me.rtgStartOrganizeArchivePDFA3B.Name = "rtgStartOrganizeArchivePDFA3B"
    resources.ApplyResources(Me.rtgStartOrganizeArchivePDFA3B, "rtgStartOrganizeArchivePDFA3B")
    '
    'rtgCmdStartOrganizeArchiveZip
    '
    Me.rtgCmdStartOrganizeArchiveZip.Key = "startorganizearchive_zip"
    Me.rtgCmdStartOrganizeArchiveZip.Name = "rtgCmdStartOrganizeArchiveZip"
    resources.ApplyResources(Me.rtgCmdStartOrganizeArchiveZip, "rtgCmdStartOrganizeArchiveZip")
    '
    'SeparatorCommand2
    '
    Me.SeparatorCommand2.Key = "SeparatorCommand2"
    Me.SeparatorCommand2.Name = "SeparatorCommand2"
    '
    'rtgCmdStartOrganizeArchiveBrowse
    '
    Me.rtgCmdStartOrganizeArchiveBrowse.Key = "startorganizearchivebrowse"
    Me.rtgCmdStartOrganizeArchiveBrowse.Name = "rtgCmdStartOrganizeArchiveBrowse"
    resources.ApplyResources(Me.rtgCmdStartOrganizeArchiveBrowse, "rtgCmdStartOrganizeArchiveBrowse")
    '
    'rtgCmdStartOrganizeNotify
    '
    Me.rtgCmdStartOrganizeNotify.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdStartOrganizeNotifyClerks, Me.SeparatorCommand3, Me.rtgCmdStartOrganizeNotifyUsers, Me.rtgLblStartOrganizeNotifyDivider, Me.rtgLblStartOrganizeNotifyUsers})
    resources.ApplyResources(Me.rtgCmdStartOrganizeNotify, "rtgCmdStartOrganizeNotify")
    Me.rtgCmdStartOrganizeNotify.Key = "DropDownCommand1"
    Me.rtgCmdStartOrganizeNotify.Name = "rtgCmdStartOrganizeNotify"
    Me.rtgCmdStartOrganizeNotify.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
    '
    'rtgCmdStartOrganizeNotifyClerks
    '
    Me.rtgCmdStartOrganizeNotifyClerks.Key = "notify_clerks"
    Me.rtgCmdStartOrganizeNotifyClerks.Name = "rtgCmdStartOrganizeNotifyClerks"
    resources.ApplyResources(Me.rtgCmdStartOrganizeNotifyClerks, "rtgCmdStartOrganizeNotifyClerks")
    '
    'SeparatorCommand3
    '
    Me.SeparatorCommand3.Key = "SeparatorCommand3"
    Me.SeparatorCommand3.Name = "SeparatorCommand3"
    '
    'rtgCmdStartOrganizeNotifyUsers
    '
    Me.rtgCmdStartOrganizeNotifyUsers.Key = "notify_users"
    Me.rtgCmdStartOrganizeNotifyUsers.Name = "rtgCmdStartOrganizeNotifyUsers"
    resources.ApplyResources(Me.rtgCmdStartOrganizeNotifyUsers, "rtgCmdStartOrganizeNotifyUsers")
    '
    'rtgLblStartOrganizeNotifyDivider
    '
    Me.rtgLblStartOrganizeNotifyDivider.Key = "LabelCommand1"
    Me.rtgLblStartOrganizeNotifyDivider.Name = "rtgLblStartOrganizeNotifyDivider"
    '
    'rtgLblStartOrganizeNotifyUsers
    '
    Me.rtgLblStartOrganizeNotifyUsers.ForegroundStyle.FontBold = New System.Nullable(Of Boolean)(True)
    Me.rtgLblStartOrganizeNotifyUsers.Key = "LabelCommand2"
    Me.rtgLblStartOrganizeNotifyUsers.Name = "rtgLblStartOrganizeNotifyUsers"
    resources.ApplyResources(Me.rtgLblStartOrganizeNotifyUsers, "rtgLblStartOrganizeNotifyUsers")
    '
    'txtText
    '
    Me.txtText.AcceptsTab = false
    resources.ApplyResources(Me.txtText, "txtText")
    Me.txtText.EnableAutoDragDrop = false
    Me.txtText.InnerBorderCustomColor = System.Drawing.SystemColors.Control
    Me.txtText.innerBorderOfficeColor = true
    Me.txtText.InnerBorderWidth = 1
    Me.txtText.InnerPadding = New System.Windows.Forms.Padding(1)
    Me.txtText.Name = "txtText"
    Me.txtText.OfficeColorScheme = Nothing
    Me.txtText.OfficeCustomColor = Nothing
    Me.txtText.PlainTextMode = true
    Me.txtText.Rtf = ""
    Me.txtText.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Both
    Me.txtText.ShowBorder = false
    Me.txtText.ToolBarVisible = false
    '
    'CommandManager
    '
    Me.CommandManager.BottomRebar = Me.BottomRebar1
    Me.CommandManager.ContainerControl = Me
    Me.CommandManager.EditContextMenu.Key = resources.GetString("CommandManager.EditContextMenu.Key")
    Me.CommandManager.Id = New System.Guid("fd5f325a-4b9c-4d46-88c7-802beccbc577")
    Me.CommandManager.LeftRebar = Me.LeftRebar1
    Me.CommandManager.RightRebar = Me.RightRebar1
    Me.CommandManager.TopRebar = Me.TopRebar1
    '
    'BottomRebar1
    '
    Me.BottomRebar1.CommandManager = Me.CommandManager
    resources.ApplyResources(Me.BottomRebar1, "BottomRebar1")
    Me.BottomRebar1.Name = "BottomRebar1"
    '
    'LeftRebar1
    '
    Me.LeftRebar1.CommandManager = Me.CommandManager
    resources.ApplyResources(Me.LeftRebar1, "LeftRebar1")
    Me.LeftRebar1.Name = "LeftRebar1"
    '
    'RightRebar1
    '
    Me.RightRebar1.CommandManager = Me.CommandManager
    resources.ApplyResources(Me.RightRebar1, "RightRebar1")
    Me.RightRebar1.Name = "RightRebar1"
    '
    'TopRebar1
    '
    Me.TopRebar1.CommandManager = Me.CommandManager
    resources.ApplyResources(Me.TopRebar1, "TopRebar1")
    Me.TopRebar1.Name = "TopRebar1"
    '
    'RibbonTab1
    '
    Me.RibbonTab1.ForegroundStyle.FontBold = New System.Nullable(Of Boolean)(True)
    Me.RibbonTab1.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.rtgStartShare})
    Me.RibbonTab1.Key = "RibbonTab1"
    Me.RibbonTab1.Name = "RibbonTab1"
    resources.ApplyResources(Me.RibbonTab1, "RibbonTab1")
    '
    'rtgStartShare
    '
    Me.rtgStartShare.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdStartShareDispoCloud})
    Me.rtgStartShare.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartShare
    Me.rtgStartShare.Key = "rtgStartShare"
    Me.rtgStartShare.Name = "RibbonGroup1"
    resources.ApplyResources(Me.rtgStartShare, "rtgStartShare")
    '
    'WinActivity
    '
    resources.ApplyResources(Me, "$this")
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.PanelTextfields)
    Me.Controls.Add(Me.StatusBar)
    Me.Controls.Add(Me.LeftRebar1)
    Me.Controls.Add(Me.RightRebar1)
    Me.Controls.Add(Me.TopRebar1)
    Me.Controls.Add(Me.BottomRebar1)
    Me.HelpButtonMode = Quavitix.CERP.LibSystem.CERPWindowOffice2016Base.HelpButtonModes.Hidden
    Me.Name = "WinActivity"
    Me.UseComposite = true
    Me.Controls.SetChildIndex(Me.BottomRebar1, 0)
    Me.Controls.SetChildIndex(Me.TopRebar1, 0)
    Me.Controls.SetChildIndex(Me.RightRebar1, 0)
    Me.Controls.SetChildIndex(Me.LeftRebar1, 0)
    Me.Controls.SetChildIndex(Me.StatusBar, 0)
    Me.Controls.SetChildIndex(Me.PanelTitle, 0)
    Me.Controls.SetChildIndex(PanelRibbon, 0)
    Me.Controls.SetChildIndex(Me.PanelTextfields, 0)
    Me.Controls.SetChildIndex(Me.PanelContent, 0)
    Me.Controls.SetChildIndex(Me.GadgetMaximize, 0)
    Me.Controls.SetChildIndex(Me.GadgetClose, 0)
    Me.Controls.SetChildIndex(Me.GadgetMinimize, 0)
    Me.Controls.SetChildIndex(Me.GadgetHelp, 0)
    CType(Me.Ribbon, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Ribbon.ResumeLayout(false)
    Me.PanelRibbonContainer.ResumeLayout(false)
    CType(Me.PanelRibbon, System.ComponentModel.ISupportInitialize).EndInit()
    Me.PanelRibbon.ResumeLayout(false)
    CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
    Me.PanelContentContainer.ResumeLayout(false)
    Me.PanelContentContainer.PerformLayout()
    Me.PanelTitleContainer.ResumeLayout(false)
    CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
    Me.PanelTitle.ResumeLayout(false)
    CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
    Me.PanelContent.ResumeLayout(false)
    Me.rtcInfo.ResumeLayout(false)
    Me.rtcInfo.PerformLayout()
    CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
    Me.rtcPrint.ResumeLayout(false)
    Me.rtcPrint.PerformLayout()
    Me.rtcPrintPreviewStart.ResumeLayout(false)
    CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PanelTextfields, System.ComponentModel.ISupportInitialize).EndInit()
    Me.PanelTextfields.ResumeLayout(false)
    Me.PanelTextfieldsContainer.ResumeLayout(false)
    CType(Me.gridTextfields, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(false)

End Sub

End Class
