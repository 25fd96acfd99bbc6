<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinActivityAppointment
    Inherits WinActivity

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinActivityAppointment))
        Me.lstRegarding = New Quavitix.CERP.LibApplication.ActivityMemberSelector()
        Me.lstAttendees = New Quavitix.CERP.LibApplication.ActivityMemberSelector()
        Me.lstAttendeesOptional = New Quavitix.CERP.LibApplication.ActivityMemberSelector()
        Me.cmbDateEnd = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.lblDateEnd = New System.Windows.Forms.Label()
        Me.RibbonGroup1 = New Janus.Windows.Ribbon.RibbonGroup()
        Me.ButtonCommand1 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.ButtonCommand2 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.txtLocation = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.PanelInfoBar = New System.Windows.Forms.Panel()
        Me.lblInfobar = New Quavitix.CERP.LibControls.CERPLabelGradient()
        Me.rtgStartView = New Janus.Windows.Ribbon.RibbonGroup()
        Me.rtgCmdStartViewCommon = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rtgCmdStartViewPoll = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rtgCmdStartViewSeparator = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.rtgCmdStartViewOptionalAttendees = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rtgStartCategories = New Janus.Windows.Ribbon.RibbonGroup()
        Me.rtgCmdStartCategoriesSelect = New Janus.Windows.Ribbon.DropDownCommand()
        Me.line1 = New Quavitix.CERP.LibControls.CERPLine()
        Me.PanelPoll = New System.Windows.Forms.Panel()
        Me.ActivityPollContainer = New Quavitix.CERP.LibControls.CERPPanelEx()
        Me.ActivityPoll = New Quavitix.CERP.LibApplication.ActivityPoll()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstAttachments = New Quavitix.CERP.LibApplication.ActivityAttachmentSelector()
        Me.RibbonTab1 = New Janus.Windows.Ribbon.RibbonTab()
        Me.RibbonGroup2 = New Janus.Windows.Ribbon.RibbonGroup()
        Me.rtgCmdInsertAttachmentsAttachment = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rtgCmdStartInsertAttachment = New Janus.Windows.Ribbon.DropDownCommand()
        Me.PanelMain = New System.Windows.Forms.Panel()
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
        Me.PanelInfoBar.SuspendLayout()
        Me.PanelPoll.SuspendLayout()
        Me.ActivityPollContainer.SuspendLayout()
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
        resources.ApplyResources(Me.cmbDate, "cmbDate")
        Me.cmbDate.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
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
        Me.rtgStartActions.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartActions
        '
        'rtgStartInsert
        '
        Me.rtgStartInsert.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdStartInsertAttachment})
        Me.rtgStartInsert.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartInsert
        Me.rtgStartInsert.Visible = True
        '
        'rtgStartFlags
        '
        Me.rtgStartFlags.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartFlags
        '
        'PanelTextfields
        '
        Me.PanelTextfields.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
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
        Me.Ribbon.Tabs.AddRange(New Janus.Windows.Ribbon.RibbonTab() {Me.RibbonTab1})
        '
        'rtStart
        '
        Me.rtStart.ForegroundStyle.FontBold = True
        Me.rtStart.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.rtgStartView, Me.rtgStartCategories})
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
        Me.PanelManager.AddDockPanelInfo(New System.Guid("c0e3d2e0-2cc7-403d-9fa9-5cedb100f24f"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(1247, 122), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("34c2a799-a2ca-4c66-8e88-094d73a3f505"), Janus.Windows.UI.Dock.PanelDockStyle.Right, New System.Drawing.Size(286, 531), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(733, 48), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9e7cd15a-092b-4b12-9ae4-85ad39c428d3"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(961, 531), True)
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
        Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.PanelTitle, "PanelTitle")
        '
        'PanelContent
        '
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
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
        'lstAttendees
        '
        Me.lstAttendees.AllowMultipleObjectSelection = False
        resources.ApplyResources(Me.lstAttendees, "lstAttendees")
        Me.lstAttendees.BackColor = System.Drawing.Color.Transparent
        Me.lstAttendees.IsReadOnly = False
        Me.lstAttendees.Mode = Quavitix.CERP.LibApplication.ActivityMemberSelector.ActivityMemberSelectorModes.MultiSelect
        Me.lstAttendees.Name = "lstAttendees"
        Me.lstAttendees.ParentObjectBaseType = ""
        Me.lstAttendees.ParentObjectID = 0
        Me.lstAttendees.ParentObjectName = ""
        Me.lstAttendees.ParentObjectType = ""
        Me.lstAttendees.SelectorMode = Quavitix.CERP.LibApplication.ActivityMemberSelector.SelectorModes.Standard
        Me.lstAttendees.SingleSelectType = ""
        '
        'lstAttendeesOptional
        '
        Me.lstAttendeesOptional.AllowMultipleObjectSelection = False
        resources.ApplyResources(Me.lstAttendeesOptional, "lstAttendeesOptional")
        Me.lstAttendeesOptional.BackColor = System.Drawing.Color.Transparent
        Me.lstAttendeesOptional.IsReadOnly = False
        Me.lstAttendeesOptional.Mode = Quavitix.CERP.LibApplication.ActivityMemberSelector.ActivityMemberSelectorModes.MultiSelect
        Me.lstAttendeesOptional.Name = "lstAttendeesOptional"
        Me.lstAttendeesOptional.ParentObjectBaseType = ""
        Me.lstAttendeesOptional.ParentObjectID = 0
        Me.lstAttendeesOptional.ParentObjectName = ""
        Me.lstAttendeesOptional.ParentObjectType = ""
        Me.lstAttendeesOptional.SelectorMode = Quavitix.CERP.LibApplication.ActivityMemberSelector.SelectorModes.Standard
        Me.lstAttendeesOptional.SingleSelectType = ""
        '
        'cmbDateEnd
        '
        resources.ApplyResources(Me.cmbDateEnd, "cmbDateEnd")
        Me.cmbDateEnd.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        Me.cmbDateEnd.Name = "cmbDateEnd"
        Me.cmbDateEnd.Value = New Date(2015, 3, 14, 0, 0, 0, 0)
        Me.cmbDateEnd.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        '
        'lblDateEnd
        '
        resources.ApplyResources(Me.lblDateEnd, "lblDateEnd")
        Me.lblDateEnd.BackColor = System.Drawing.Color.Transparent
        Me.lblDateEnd.Name = "lblDateEnd"
        '
        'RibbonGroup1
        '
        Me.RibbonGroup1.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroup1
        Me.RibbonGroup1.Key = "RibbonGroup1"
        Me.RibbonGroup1.Name = "RibbonGroup1"
        resources.ApplyResources(Me.RibbonGroup1, "RibbonGroup1")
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
        'txtLocation
        '
        resources.ApplyResources(Me.txtLocation, "txtLocation")
        Me.txtLocation.ButtonStyle = Janus.Windows.GridEX.EditControls.EditButtonStyle.Ellipsis
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'lblLocation
        '
        resources.ApplyResources(Me.lblLocation, "lblLocation")
        Me.lblLocation.BackColor = System.Drawing.Color.Transparent
        Me.lblLocation.Name = "lblLocation"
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
        Me.lblInfobar.Style = Quavitix.CERP.LibControls.CERPLabelGradient.Styles.RoundTopRight
        Me.lblInfobar.TextBold = "Object"
        '
        'rtgStartView
        '
        Me.rtgStartView.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdStartViewCommon, Me.rtgCmdStartViewPoll, Me.rtgCmdStartViewSeparator, Me.rtgCmdStartViewOptionalAttendees})
        Me.rtgStartView.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartView
        Me.rtgStartView.Key = "startview"
        Me.rtgStartView.Name = "rtgStartView"
        resources.ApplyResources(Me.rtgStartView, "rtgStartView")
        '
        'rtgCmdStartViewCommon
        '
        resources.ApplyResources(Me.rtgCmdStartViewCommon, "rtgCmdStartViewCommon")
        Me.rtgCmdStartViewCommon.Key = "startviewcommon"
        Me.rtgCmdStartViewCommon.Name = "rtgCmdStartViewCommon"
        '
        'rtgCmdStartViewPoll
        '
        resources.ApplyResources(Me.rtgCmdStartViewPoll, "rtgCmdStartViewPoll")
        Me.rtgCmdStartViewPoll.Key = "startviewpoll"
        Me.rtgCmdStartViewPoll.Name = "rtgCmdStartViewPoll"
        '
        'rtgCmdStartViewSeparator
        '
        Me.rtgCmdStartViewSeparator.Key = "startviewseparator"
        Me.rtgCmdStartViewSeparator.Name = "rtgCmdStartViewSeparator"
        '
        'rtgCmdStartViewOptionalAttendees
        '
        resources.ApplyResources(Me.rtgCmdStartViewOptionalAttendees, "rtgCmdStartViewOptionalAttendees")
        Me.rtgCmdStartViewOptionalAttendees.Key = "startviewoptionalattendees"
        Me.rtgCmdStartViewOptionalAttendees.Name = "rtgCmdStartViewOptionalAttendees"
        '
        'rtgStartCategories
        '
        Me.rtgStartCategories.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdStartCategoriesSelect})
        Me.rtgStartCategories.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartCategories
        Me.rtgStartCategories.Key = "RibbonGroup3"
        Me.rtgStartCategories.Name = "rtgStartCategories"
        resources.ApplyResources(Me.rtgStartCategories, "rtgStartCategories")
        '
        'rtgCmdStartCategoriesSelect
        '
        resources.ApplyResources(Me.rtgCmdStartCategoriesSelect, "rtgCmdStartCategoriesSelect")
        Me.rtgCmdStartCategoriesSelect.Key = "startcategoriesselect"
        Me.rtgCmdStartCategoriesSelect.Name = "rtgCmdStartCategoriesSelect"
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
        '
        'PanelPoll
        '
        Me.PanelPoll.Controls.Add(Me.ActivityPollContainer)
        Me.PanelPoll.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.PanelPoll, "PanelPoll")
        Me.PanelPoll.Name = "PanelPoll"
        '
        'ActivityPollContainer
        '
        resources.ApplyResources(Me.ActivityPollContainer, "ActivityPollContainer")
        Me.ActivityPollContainer.BorderColor = System.Drawing.Color.Gray
        Me.ActivityPollContainer.Controls.Add(Me.ActivityPoll)
        Me.ActivityPollContainer.CustomScrollbar = False
        Me.ActivityPollContainer.CustomScrollbarAutoHide = True
        Me.ActivityPollContainer.Name = "ActivityPollContainer"
        Me.ActivityPollContainer.PanelColor = System.Drawing.Color.Empty
        Me.ActivityPollContainer.SuppressFocusScroll = False
        '
        'ActivityPoll
        '
        Me.ActivityPoll.Activity = Nothing
        Me.ActivityPoll.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.ActivityPoll, "ActivityPoll")
        Me.ActivityPoll.Name = "ActivityPoll"
        Me.ActivityPoll.PollItems = Nothing
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lstAttachments
        '
        resources.ApplyResources(Me.lstAttachments, "lstAttachments")
        Me.lstAttachments.BackColor = System.Drawing.Color.Transparent
        Me.lstAttachments.ButtonText = "Dateianlagen"
        Me.lstAttachments.IsReadOnly = False
        Me.lstAttachments.Name = "lstAttachments"
        '
        'RibbonTab1
        '
        Me.RibbonTab1.ForegroundStyle.FontBold = True
        Me.RibbonTab1.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.RibbonGroup2})
        Me.RibbonTab1.Key = "insert"
        Me.RibbonTab1.Name = "RibbonTab1"
        resources.ApplyResources(Me.RibbonTab1, "RibbonTab1")
        '
        'RibbonGroup2
        '
        Me.RibbonGroup2.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdInsertAttachmentsAttachment})
        Me.RibbonGroup2.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroup2
        Me.RibbonGroup2.Key = "insertattachments"
        Me.RibbonGroup2.Name = "RibbonGroup2"
        resources.ApplyResources(Me.RibbonGroup2, "RibbonGroup2")
        '
        'rtgCmdInsertAttachmentsAttachment
        '
        resources.ApplyResources(Me.rtgCmdInsertAttachmentsAttachment, "rtgCmdInsertAttachmentsAttachment")
        Me.rtgCmdInsertAttachmentsAttachment.Key = "insertattachment"
        Me.rtgCmdInsertAttachmentsAttachment.Name = "rtgCmdInsertAttachmentsAttachment"
        Me.rtgCmdInsertAttachmentsAttachment.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Large
        '
        'rtgCmdStartInsertAttachment
        '
        resources.ApplyResources(Me.rtgCmdStartInsertAttachment, "rtgCmdStartInsertAttachment")
        Me.rtgCmdStartInsertAttachment.Key = "insertattachment"
        Me.rtgCmdStartInsertAttachment.Name = "rtgCmdStartInsertAttachment"
        '
        'PanelMain
        '
        Me.PanelMain.BackColor = System.Drawing.Color.Transparent
        Me.PanelMain.Controls.Add(Me.lstAttachments)
        Me.PanelMain.Controls.Add(Me.PanelPoll)
        Me.PanelMain.Controls.Add(Me.lstOwner)
        Me.PanelMain.Controls.Add(Me.line1)
        Me.PanelMain.Controls.Add(Me.txtLocation)
        Me.PanelMain.Controls.Add(Me.lblLocation)
        Me.PanelMain.Controls.Add(Me.cmbDateEnd)
        Me.PanelMain.Controls.Add(Me.lblDateEnd)
        Me.PanelMain.Controls.Add(Me.lstAttendeesOptional)
        Me.PanelMain.Controls.Add(Me.lstAttendees)
        Me.PanelMain.Controls.Add(Me.lstRegarding)
        Me.PanelMain.Controls.Add(Me.txtText)
        Me.PanelMain.Controls.Add(Me.cmbDate)
        Me.PanelMain.Controls.Add(Me.txtSubject)
        Me.PanelMain.Controls.Add(Me.lblDate)
        Me.PanelMain.Controls.Add(Me.lblSubject)
        resources.ApplyResources(Me.PanelMain, "PanelMain")
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Controls.SetChildIndex(Me.lblSubject, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.lblDate, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.txtSubject, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.cmbDate, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.txtText, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.lstRegarding, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.lstAttendees, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.lstAttendeesOptional, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.lblDateEnd, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.cmbDateEnd, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.lblLocation, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.txtLocation, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.line1, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.lstOwner, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.PanelPoll, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.lstAttachments, 0)
        '
        'WinActivityAppointment
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "WinActivityAppointment"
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
        Me.PanelTitleContainer.ResumeLayout(False)
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        Me.PanelInfoBar.ResumeLayout(False)
        Me.PanelPoll.ResumeLayout(False)
        Me.PanelPoll.PerformLayout()
        Me.ActivityPollContainer.ResumeLayout(False)
        Me.PanelMain.ResumeLayout(False)
        Me.PanelMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents lstAttendeesOptional As ActivityMemberSelector
    Public WithEvents lstAttendees As ActivityMemberSelector
    Public WithEvents cmbDateEnd As Janus.Windows.CalendarCombo.CalendarCombo
    Public WithEvents lblDateEnd As System.Windows.Forms.Label
    Friend WithEvents RibbonGroup1 As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents ButtonCommand1 As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents ButtonCommand2 As Janus.Windows.Ribbon.ButtonCommand
    Public WithEvents txtLocation As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents PanelInfoBar As System.Windows.Forms.Panel
    Public WithEvents lblInfobar As Quavitix.CERP.LibControls.CERPLabelGradient
    Friend WithEvents rtgStartView As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rtgCmdStartViewOptionalAttendees As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rtgStartCategories As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rtgCmdStartCategoriesSelect As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents line1 As Quavitix.CERP.LibControls.CERPLine
    Friend WithEvents rtgCmdStartViewCommon As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rtgCmdStartViewPoll As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rtgCmdStartViewSeparator As Janus.Windows.Ribbon.SeparatorCommand
    Friend WithEvents PanelPoll As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ActivityPollContainer As Quavitix.CERP.LibControls.CERPPanelEx
    Friend WithEvents ActivityPoll As ActivityPoll
    Friend WithEvents RibbonTab1 As Janus.Windows.Ribbon.RibbonTab
    Friend WithEvents RibbonGroup2 As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rtgCmdInsertAttachmentsAttachment As Janus.Windows.Ribbon.ButtonCommand
    Public WithEvents lstRegarding As ActivityMemberSelector
    Public WithEvents lstAttachments As ActivityAttachmentSelector
    Friend WithEvents rtgCmdStartInsertAttachment As Janus.Windows.Ribbon.DropDownCommand
    Public WithEvents PanelMain As System.Windows.Forms.Panel
End Class
