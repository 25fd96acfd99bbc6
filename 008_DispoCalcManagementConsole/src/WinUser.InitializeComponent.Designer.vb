Partial Class WinUser
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialog_OKCancel

    'Hinweis: Die folgende Prozedur wird vom Windows Form Designer benötigt.
    'Das Bearbeiten ist mit dem Windows Form Designer möglich. Andernfalls nicht
    'mit dem Code-Editor bearbeiten.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinUser))
        Dim gridCostCenters_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim gridRoles_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim UiComboBoxItem1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem4 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem5 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem6 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem7 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem8 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem9 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem10 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem11 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem12 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem13 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem14 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem15 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem16 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem17 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem18 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem19 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem20 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem21 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem22 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem23 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem24 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem25 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem26 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem27 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem28 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem29 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem30 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Me.UiTab1 = New Janus.Windows.UI.Tab.UITab()
        Me.TabPageCommon = New Janus.Windows.UI.Tab.UITabPage()
        Me.cmdColorPicker = New Janus.Windows.EditControls.UIColorButton()
        Me.chkIsInaktiv = New Janus.Windows.EditControls.UICheckBox()
        Me.CerpLine3D4 = New Quavitix.CERP.LibControls.CERPLine3D()
        Me.CerpLine3D3 = New Quavitix.CERP.LibControls.CERPLine3D()
        Me.CerpLine3D1 = New Quavitix.CERP.LibControls.CERPLine3D()
        Me.EditBox10txtUserMailDisplayName = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtUserMail = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtUserCellPhone = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtUserFax = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtUserPhone = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtUserPosition = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtUserTitle = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtUserNameShort = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtUserName = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtUserNameFirst = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblUserSystemName = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPageCostCenters = New Janus.Windows.UI.Tab.UITabPage()
        Me.cmdRemoveCostCenter = New Janus.Windows.EditControls.UIButton()
        Me.cmdAddCostCenter = New Janus.Windows.EditControls.UIButton()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.gridCostCenters = New Quavitix.CERP.LibControls.CERPGridEX()
        Me.TabPageRoles = New Janus.Windows.UI.Tab.UITabPage()
        Me.cmdRemoveRole = New Janus.Windows.EditControls.UIButton()
        Me.cmdAddrole = New Janus.Windows.EditControls.UIButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.gridRoles = New Quavitix.CERP.LibControls.CERPGridEX()
        Me.TabPageRights = New Janus.Windows.UI.Tab.UITabPage()
        Me.CerpLine3D5 = New Quavitix.CERP.LibControls.CERPLine3D()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmbRightsActivitiesSocialPosts = New Janus.Windows.EditControls.UIComboBox()
        Me.cmbRightsActivitiesCirculars = New Janus.Windows.EditControls.UIComboBox()
        Me.cmbRightsActivitiesAnnouncements = New Janus.Windows.EditControls.UIComboBox()
        Me.cmbRightsActivitiesSMS = New Janus.Windows.EditControls.UIComboBox()
        Me.cmbRightsActivitiesEMails = New Janus.Windows.EditControls.UIComboBox()
        Me.cmbRightsActivitiesPhoneCalls = New Janus.Windows.EditControls.UIComboBox()
        Me.cmbRightsActivitiesNotes = New Janus.Windows.EditControls.UIComboBox()
        Me.cmbRightsActivitiesTasks = New Janus.Windows.EditControls.UIComboBox()
        Me.cmbRightsActivitiesAppointmentsGarage = New Janus.Windows.EditControls.UIComboBox()
        Me.cmbRightsActivitiesAppointments = New Janus.Windows.EditControls.UIComboBox()
        Me.chkEditAccountingRange = New Janus.Windows.EditControls.UICheckBox()
        Me.linkRightsDeleteDetailed = New System.Windows.Forms.LinkLabel()
        Me.CerpLine3D2 = New Quavitix.CERP.LibControls.CERPLine3D()
        Me.chkRightsCanDiscardInvoicesOutgoing = New Janus.Windows.EditControls.UICheckBox()
        Me.chkSalesIsSalesPerson = New Janus.Windows.EditControls.UICheckBox()
        Me.chkRightsCanSeeStaffBirthdaysFull = New Janus.Windows.EditControls.UICheckBox()
        Me.chkRightsCanSeeStaffBirthdays = New Janus.Windows.EditControls.UICheckBox()
        Me.chkRightsCanBeClerk = New Janus.Windows.EditControls.UICheckBox()
        Me.chkRightsAdminMessages = New Janus.Windows.EditControls.UICheckBox()
        Me.chkRightsEditSchedule = New Janus.Windows.EditControls.UICheckBox()
        Me.chkRightsEditOwnCompanies = New Janus.Windows.EditControls.UICheckBox()
        Me.chkRightsEditForeignCompanies = New Janus.Windows.EditControls.UICheckBox()
        Me.chkRightsDelete = New Janus.Windows.EditControls.UICheckBox()
        Me.UiTabPage2 = New Janus.Windows.UI.Tab.UITabPage()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.CerpPanel1 = New Quavitix.CERP.LibControls.CERPPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkPolicyStaffDisableCreate = New Janus.Windows.EditControls.UICheckBox()
        Me.chkPolicyAccountingDisableStaff = New Janus.Windows.EditControls.UICheckBox()
        Me.chkPolicyStaffForeignextDisableCreate = New Janus.Windows.EditControls.UICheckBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.chkPolicyJobDontShowPrices = New Janus.Windows.EditControls.UICheckBox()
        Me.chkPolicyReportDisableUnvalidateWhenValidated = New Janus.Windows.EditControls.UICheckBox()
        Me.chkPolicyJobLimitEditToPersons = New Janus.Windows.EditControls.UICheckBox()
        Me.chkPolicyReportDisableEditWhenValidated = New Janus.Windows.EditControls.UICheckBox()
        Me.chkPolicyJobDisableContactChange = New Janus.Windows.EditControls.UICheckBox()
        Me.chkPolicyOpportunityDisableOpen = New Janus.Windows.EditControls.UICheckBox()
        Me.chkPolicyJobLimitEditRequirements = New Janus.Windows.EditControls.UICheckBox()
        Me.chkPolicyContactLimitedEditCode = New Janus.Windows.EditControls.UICheckBox()
        Me.chkPolicyContactDisableOpenPerson = New Janus.Windows.EditControls.UICheckBox()
        Me.chkPolicyContactDisableOpenCompany = New Janus.Windows.EditControls.UICheckBox()
        Me.UiTabPage1 = New Janus.Windows.UI.Tab.UITabPage()
        Me.chkRightsDeleteGDPRVendor = New Janus.Windows.EditControls.UICheckBox()
        Me.chkRightsDeleteGDPRStaff = New Janus.Windows.EditControls.UICheckBox()
        Me.chkRightsDeleteGDPRCRM = New Janus.Windows.EditControls.UICheckBox()
        Me.chkRightsDeleteGDPRApplicants = New Janus.Windows.EditControls.UICheckBox()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        CType(Me.UiTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTab1.SuspendLayout()
        Me.TabPageCommon.SuspendLayout()
        Me.TabPageCostCenters.SuspendLayout()
        CType(Me.gridCostCenters, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageRoles.SuspendLayout()
        CType(Me.gridRoles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageRights.SuspendLayout()
        Me.UiTabPage2.SuspendLayout()
        Me.CerpPanel1.Content.SuspendLayout()
        Me.CerpPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.UiTabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(492, 530)
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(589, 530)
        '
        'PanelManager
        '
        Me.PanelManager.PanelPadding.Bottom = 0
        Me.PanelManager.PanelPadding.Left = 0
        Me.PanelManager.PanelPadding.Right = 0
        Me.PanelManager.PanelPadding.Top = 0
        Me.PanelTitle.Id = New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e")
        Me.PanelManager.Panels.Add(Me.PanelTitle)
        Me.PanelContent.Id = New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(691, 48), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(691, 568), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.UiTab1)
        Me.PanelContentContainer.Size = New System.Drawing.Size(691, 568)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.UiTab1, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdCancel, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdOk, 0)
        '
        'PanelTitleContainer
        '
        Me.PanelTitleContainer.Size = New System.Drawing.Size(691, 48)
        '
        'PanelTitle
        '
        Me.PanelTitle.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.White
        Me.PanelTitle.Size = New System.Drawing.Size(691, 48)
        '
        'PanelContent
        '
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.PanelContent.Image = CType(resources.GetObject("PanelContent.Image"), System.Drawing.Image)
        Me.PanelContent.Size = New System.Drawing.Size(691, 568)
        Me.PanelContent.Text = "Benutzer"
        '
        'DialogCaption
        '
        Me.DialogCaption.Location = New System.Drawing.Point(54, 8)
        Me.DialogCaption.Size = New System.Drawing.Size(627, 32)
        Me.DialogCaption.Text = "Benutzer"
        '
        'DialogCaptionDescription
        '
        Me.DialogCaptionDescription.Location = New System.Drawing.Point(55, 25)
        Me.DialogCaptionDescription.Size = New System.Drawing.Size(631, 15)
        '
        'GadgetClose
        '
        Me.GadgetClose.Location = New System.Drawing.Point(583, -1)
        '
        'GadgetMaximize
        '
        Me.GadgetMaximize.Location = New System.Drawing.Point(541, -1)
        '
        'GadgetMinimize
        '
        Me.GadgetMinimize.Location = New System.Drawing.Point(499, -1)
        '
        'GadgetHelp
        '
        Me.GadgetHelp.Location = New System.Drawing.Point(456, -1)
        '
        'UiTab1
        '
        Me.UiTab1.BackColor = System.Drawing.Color.Transparent
        Me.UiTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiTab1.FirstTabOffset = 10
        Me.UiTab1.ItemSize = New System.Drawing.Size(0, 23)
        Me.UiTab1.Location = New System.Drawing.Point(0, 0)
        Me.UiTab1.Name = "UiTab1"
        Me.UiTab1.PageBorder = Janus.Windows.UI.Tab.PageBorder.Symmetric
        Me.UiTab1.Size = New System.Drawing.Size(691, 568)
        Me.UiTab1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.UiTab1.TabIndex = 0
        Me.UiTab1.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.TabPageCommon, Me.TabPageCostCenters, Me.TabPageRoles, Me.TabPageRights, Me.UiTabPage2, Me.UiTabPage1})
        Me.UiTab1.TabsStateStyles.FormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.UiTab1.TabStripOffset = 5
        Me.UiTab1.VisualStyle = Janus.Windows.UI.Tab.TabVisualStyle.Office2007
        '
        'TabPageCommon
        '
        Me.TabPageCommon.Controls.Add(Me.cmdColorPicker)
        Me.TabPageCommon.Controls.Add(Me.chkIsInaktiv)
        Me.TabPageCommon.Controls.Add(Me.CerpLine3D4)
        Me.TabPageCommon.Controls.Add(Me.CerpLine3D3)
        Me.TabPageCommon.Controls.Add(Me.CerpLine3D1)
        Me.TabPageCommon.Controls.Add(Me.EditBox10txtUserMailDisplayName)
        Me.TabPageCommon.Controls.Add(Me.Label27)
        Me.TabPageCommon.Controls.Add(Me.Label26)
        Me.TabPageCommon.Controls.Add(Me.Label10)
        Me.TabPageCommon.Controls.Add(Me.txtUserMail)
        Me.TabPageCommon.Controls.Add(Me.Label9)
        Me.TabPageCommon.Controls.Add(Me.txtUserCellPhone)
        Me.TabPageCommon.Controls.Add(Me.Label8)
        Me.TabPageCommon.Controls.Add(Me.txtUserFax)
        Me.TabPageCommon.Controls.Add(Me.Label7)
        Me.TabPageCommon.Controls.Add(Me.txtUserPhone)
        Me.TabPageCommon.Controls.Add(Me.Label6)
        Me.TabPageCommon.Controls.Add(Me.txtUserPosition)
        Me.TabPageCommon.Controls.Add(Me.Label5)
        Me.TabPageCommon.Controls.Add(Me.txtUserTitle)
        Me.TabPageCommon.Controls.Add(Me.Label4)
        Me.TabPageCommon.Controls.Add(Me.txtUserNameShort)
        Me.TabPageCommon.Controls.Add(Me.Label11)
        Me.TabPageCommon.Controls.Add(Me.txtUserName)
        Me.TabPageCommon.Controls.Add(Me.Label3)
        Me.TabPageCommon.Controls.Add(Me.txtUserNameFirst)
        Me.TabPageCommon.Controls.Add(Me.Label2)
        Me.TabPageCommon.Controls.Add(Me.lblUserSystemName)
        Me.TabPageCommon.Controls.Add(Me.Label1)
        Me.TabPageCommon.Location = New System.Drawing.Point(0, 29)
        Me.TabPageCommon.Name = "TabPageCommon"
        Me.TabPageCommon.Size = New System.Drawing.Size(691, 539)
        Me.TabPageCommon.TabStop = True
        Me.TabPageCommon.Text = "Allgemein"
        '
        'cmdColorPicker
        '
        Me.cmdColorPicker.ColorPicker.AutomaticButtonText = "Keine Farbe"
        Me.cmdColorPicker.ColorPicker.AutomaticColor = System.Drawing.Color.Transparent
        Me.cmdColorPicker.ColorPicker.BorderStyle = Janus.Windows.UI.BorderStyle.None
        Me.cmdColorPicker.ColorPicker.Location = New System.Drawing.Point(0, 0)
        Me.cmdColorPicker.ColorPicker.MoreColorsButtonText = "Weitere Farben..."
        Me.cmdColorPicker.ColorPicker.Name = ""
        Me.cmdColorPicker.ColorPicker.Size = New System.Drawing.Size(100, 100)
        Me.cmdColorPicker.ColorPicker.TabIndex = 0
        Me.cmdColorPicker.ColorPicker.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        Me.cmdColorPicker.EmptyColorText = "Keine Farbe"
        Me.cmdColorPicker.HighlightActiveButton = False
        Me.cmdColorPicker.Location = New System.Drawing.Point(129, 354)
        Me.cmdColorPicker.Name = "cmdColorPicker"
        Me.cmdColorPicker.SelectedColor = System.Drawing.Color.Transparent
        Me.cmdColorPicker.Size = New System.Drawing.Size(242, 26)
        Me.cmdColorPicker.TabIndex = 25
        Me.cmdColorPicker.Text = "Benutzerdefinierte Farbe"
        Me.cmdColorPicker.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkIsInaktiv
        '
        Me.chkIsInaktiv.BackColor = System.Drawing.Color.Transparent
        Me.chkIsInaktiv.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIsInaktiv.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsInaktiv.Location = New System.Drawing.Point(129, 414)
        Me.chkIsInaktiv.Name = "chkIsInaktiv"
        Me.chkIsInaktiv.Size = New System.Drawing.Size(225, 16)
        Me.chkIsInaktiv.TabIndex = 28
        Me.chkIsInaktiv.Text = "Benutzer ist aktiv"
        Me.chkIsInaktiv.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'CerpLine3D4
        '
        Me.CerpLine3D4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CerpLine3D4.BackColor = System.Drawing.Color.Transparent
        Me.CerpLine3D4.LineColor = System.Drawing.SystemColors.ControlDark
        Me.CerpLine3D4.LineWidth = 0
        Me.CerpLine3D4.Location = New System.Drawing.Point(15, 386)
        Me.CerpLine3D4.Name = "CerpLine3D4"
        Me.CerpLine3D4.Size = New System.Drawing.Size(664, 16)
        Me.CerpLine3D4.TabIndex = 26
        '
        'CerpLine3D3
        '
        Me.CerpLine3D3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CerpLine3D3.BackColor = System.Drawing.Color.Transparent
        Me.CerpLine3D3.LineColor = System.Drawing.SystemColors.ControlDark
        Me.CerpLine3D3.LineWidth = 0
        Me.CerpLine3D3.Location = New System.Drawing.Point(15, 332)
        Me.CerpLine3D3.Name = "CerpLine3D3"
        Me.CerpLine3D3.Size = New System.Drawing.Size(664, 16)
        Me.CerpLine3D3.TabIndex = 23
        '
        'CerpLine3D1
        '
        Me.CerpLine3D1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CerpLine3D1.BackColor = System.Drawing.Color.Transparent
        Me.CerpLine3D1.LineColor = System.Drawing.SystemColors.ControlDark
        Me.CerpLine3D1.LineWidth = 0
        Me.CerpLine3D1.Location = New System.Drawing.Point(15, 174)
        Me.CerpLine3D1.Name = "CerpLine3D1"
        Me.CerpLine3D1.Size = New System.Drawing.Size(664, 16)
        Me.CerpLine3D1.TabIndex = 12
        '
        'EditBox10txtUserMailDisplayName
        '
        Me.EditBox10txtUserMailDisplayName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EditBox10txtUserMailDisplayName.Location = New System.Drawing.Point(129, 304)
        Me.EditBox10txtUserMailDisplayName.Name = "EditBox10txtUserMailDisplayName"
        Me.EditBox10txtUserMailDisplayName.Size = New System.Drawing.Size(550, 22)
        Me.EditBox10txtUserMailDisplayName.TabIndex = 22
        Me.EditBox10txtUserMailDisplayName.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Location = New System.Drawing.Point(12, 416)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(57, 13)
        Me.Label27.TabIndex = 27
        Me.Label27.Text = "Optionen"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Location = New System.Drawing.Point(12, 362)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(36, 13)
        Me.Label26.TabIndex = 24
        Me.Label26.Text = "Farbe"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(12, 308)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(111, 13)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "E-Mail Anzeigename"
        '
        'txtUserMail
        '
        Me.txtUserMail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUserMail.Location = New System.Drawing.Point(129, 277)
        Me.txtUserMail.Name = "txtUserMail"
        Me.txtUserMail.Size = New System.Drawing.Size(550, 22)
        Me.txtUserMail.TabIndex = 20
        Me.txtUserMail.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(12, 281)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "E-Mail"
        '
        'txtUserCellPhone
        '
        Me.txtUserCellPhone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUserCellPhone.Location = New System.Drawing.Point(129, 250)
        Me.txtUserCellPhone.Name = "txtUserCellPhone"
        Me.txtUserCellPhone.Size = New System.Drawing.Size(550, 22)
        Me.txtUserCellPhone.TabIndex = 18
        Me.txtUserCellPhone.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(12, 254)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(74, 13)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Mobiltelefon"
        '
        'txtUserFax
        '
        Me.txtUserFax.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUserFax.Location = New System.Drawing.Point(129, 223)
        Me.txtUserFax.Name = "txtUserFax"
        Me.txtUserFax.Size = New System.Drawing.Size(550, 22)
        Me.txtUserFax.TabIndex = 16
        Me.txtUserFax.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(12, 227)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Telefax"
        '
        'txtUserPhone
        '
        Me.txtUserPhone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUserPhone.Location = New System.Drawing.Point(129, 196)
        Me.txtUserPhone.Name = "txtUserPhone"
        Me.txtUserPhone.Size = New System.Drawing.Size(550, 22)
        Me.txtUserPhone.TabIndex = 14
        Me.txtUserPhone.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(12, 200)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Telefon"
        '
        'txtUserPosition
        '
        Me.txtUserPosition.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUserPosition.Location = New System.Drawing.Point(129, 147)
        Me.txtUserPosition.Name = "txtUserPosition"
        Me.txtUserPosition.Size = New System.Drawing.Size(550, 22)
        Me.txtUserPosition.TabIndex = 11
        Me.txtUserPosition.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(12, 151)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Position"
        '
        'txtUserTitle
        '
        Me.txtUserTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUserTitle.Location = New System.Drawing.Point(129, 120)
        Me.txtUserTitle.Name = "txtUserTitle"
        Me.txtUserTitle.Size = New System.Drawing.Size(550, 22)
        Me.txtUserTitle.TabIndex = 9
        Me.txtUserTitle.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(12, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Titel"
        '
        'txtUserNameShort
        '
        Me.txtUserNameShort.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUserNameShort.Location = New System.Drawing.Point(129, 93)
        Me.txtUserNameShort.Name = "txtUserNameShort"
        Me.txtUserNameShort.Size = New System.Drawing.Size(550, 22)
        Me.txtUserNameShort.TabIndex = 7
        Me.txtUserNameShort.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(12, 97)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(57, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Kurzname"
        '
        'txtUserName
        '
        Me.txtUserName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUserName.Location = New System.Drawing.Point(129, 66)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(550, 22)
        Me.txtUserName.TabIndex = 5
        Me.txtUserName.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(12, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Nachname"
        '
        'txtUserNameFirst
        '
        Me.txtUserNameFirst.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUserNameFirst.Location = New System.Drawing.Point(129, 39)
        Me.txtUserNameFirst.Name = "txtUserNameFirst"
        Me.txtUserNameFirst.Size = New System.Drawing.Size(550, 22)
        Me.txtUserNameFirst.TabIndex = 3
        Me.txtUserNameFirst.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Vorname"
        '
        'lblUserSystemName
        '
        Me.lblUserSystemName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUserSystemName.BackColor = System.Drawing.Color.Transparent
        Me.lblUserSystemName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUserSystemName.Location = New System.Drawing.Point(129, 12)
        Me.lblUserSystemName.Name = "lblUserSystemName"
        Me.lblUserSystemName.Size = New System.Drawing.Size(550, 21)
        Me.lblUserSystemName.TabIndex = 0
        Me.lblUserSystemName.Text = "Anmeldename"
        Me.lblUserSystemName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Anmeldename"
        '
        'TabPageCostCenters
        '
        Me.TabPageCostCenters.Controls.Add(Me.cmdRemoveCostCenter)
        Me.TabPageCostCenters.Controls.Add(Me.cmdAddCostCenter)
        Me.TabPageCostCenters.Controls.Add(Me.Label15)
        Me.TabPageCostCenters.Controls.Add(Me.Label14)
        Me.TabPageCostCenters.Controls.Add(Me.gridCostCenters)
        Me.TabPageCostCenters.Location = New System.Drawing.Point(0, 29)
        Me.TabPageCostCenters.Name = "TabPageCostCenters"
        Me.TabPageCostCenters.Size = New System.Drawing.Size(691, 539)
        Me.TabPageCostCenters.TabStop = True
        Me.TabPageCostCenters.Text = "Kostenstellen"
        '
        'cmdRemoveCostCenter
        '
        Me.cmdRemoveCostCenter.Location = New System.Drawing.Point(108, 333)
        Me.cmdRemoveCostCenter.Name = "cmdRemoveCostCenter"
        Me.cmdRemoveCostCenter.Size = New System.Drawing.Size(90, 26)
        Me.cmdRemoveCostCenter.TabIndex = 6
        Me.cmdRemoveCostCenter.Text = "Entfernen"
        Me.cmdRemoveCostCenter.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdAddCostCenter
        '
        Me.cmdAddCostCenter.Location = New System.Drawing.Point(12, 333)
        Me.cmdAddCostCenter.Name = "cmdAddCostCenter"
        Me.cmdAddCostCenter.Size = New System.Drawing.Size(90, 26)
        Me.cmdAddCostCenter.TabIndex = 5
        Me.cmdAddCostCenter.Text = "Hinzufügen"
        Me.cmdAddCostCenter.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(204, 333)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(304, 26)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Eine Änderung der Kostenstellen wird unter Umständen erst bei der nächsten Anmeld" & _
    "ung des Benutzers wirksam."
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(12, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(314, 13)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "Dem Benutzer sind folgende Kostenstellen zugewiesen"
        '
        'gridCostCenters
        '
        Me.gridCostCenters.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gridCostCenters.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridCostCenters.BuiltInTextsData = resources.GetString("gridCostCenters.BuiltInTextsData")
        Me.gridCostCenters.CanPrint = False
        Me.gridCostCenters.CellToolTip = Janus.Windows.GridEX.CellToolTip.FilterRowValue
        Me.gridCostCenters.ColumnAutoResize = True
        Me.gridCostCenters.ColumnLockIndicator = ""
        Me.gridCostCenters.ColumnLockState = ""
        Me.gridCostCenters.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gridCostCenters.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.lsgffDeleteMulti
        gridCostCenters_DesignTimeLayout.LayoutString = resources.GetString("gridCostCenters_DesignTimeLayout.LayoutString")
        Me.gridCostCenters.DesignTimeLayout = gridCostCenters_DesignTimeLayout
        Me.gridCostCenters.FilterEnterSelectsResult = True
        Me.gridCostCenters.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridCostCenters.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.gridCostCenters.FirstCursorAsFilter = False
        Me.gridCostCenters.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.Dotted
        Me.gridCostCenters.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridCostCenters.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gridCostCenters.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridCostCenters.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gridCostCenters.GroupByBoxVisible = False
        Me.gridCostCenters.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.gridCostCenters.GroupRowFormatStyle.FontName = "Tahoma"
        Me.gridCostCenters.GroupRowFormatStyle.FontSize = 8.0!
        Me.gridCostCenters.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.Outlook
        Me.gridCostCenters.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
        Me.gridCostCenters.IndexColumnKey = "id"
        Me.gridCostCenters.Location = New System.Drawing.Point(12, 32)
        Me.gridCostCenters.Name = "gridCostCenters"
        Me.gridCostCenters.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Regular
        Me.gridCostCenters.RaiseRowDoubleClickOnEnter = True
        Me.gridCostCenters.RaiseRowEnterPressed = True
        Me.gridCostCenters.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.Composed
        Me.gridCostCenters.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
        Me.gridCostCenters.RowFormatStyle.FontName = "Tahoma"
        Me.gridCostCenters.RowFormatStyle.FontSize = 8.0!
        Me.gridCostCenters.SaveColumnSettings = True
        Me.gridCostCenters.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.gridCostCenters.SelectedFormatStyle.Alpha = 200
        Me.gridCostCenters.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.Custom
        Me.gridCostCenters.SelectionMode = Janus.Windows.GridEX.SelectionMode.SingleRow
        Me.gridCostCenters.SelectPreviousEnabled = False
        Me.gridCostCenters.Size = New System.Drawing.Size(667, 295)
        Me.gridCostCenters.SuppressCellChangeEvents = False
        Me.gridCostCenters.TabIndex = 2
        Me.gridCostCenters.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.ControlNavigation
        Me.gridCostCenters.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'TabPageRoles
        '
        Me.TabPageRoles.Controls.Add(Me.cmdRemoveRole)
        Me.TabPageRoles.Controls.Add(Me.cmdAddrole)
        Me.TabPageRoles.Controls.Add(Me.Label12)
        Me.TabPageRoles.Controls.Add(Me.Label13)
        Me.TabPageRoles.Controls.Add(Me.gridRoles)
        Me.TabPageRoles.Location = New System.Drawing.Point(0, 29)
        Me.TabPageRoles.Name = "TabPageRoles"
        Me.TabPageRoles.Size = New System.Drawing.Size(691, 539)
        Me.TabPageRoles.TabStop = True
        Me.TabPageRoles.Text = "Benutzerrollen"
        '
        'cmdRemoveRole
        '
        Me.cmdRemoveRole.Location = New System.Drawing.Point(108, 333)
        Me.cmdRemoveRole.Name = "cmdRemoveRole"
        Me.cmdRemoveRole.Size = New System.Drawing.Size(90, 26)
        Me.cmdRemoveRole.TabIndex = 2
        Me.cmdRemoveRole.Text = "Entfernen"
        Me.cmdRemoveRole.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdAddrole
        '
        Me.cmdAddrole.Enabled = False
        Me.cmdAddrole.Location = New System.Drawing.Point(12, 333)
        Me.cmdAddrole.Name = "cmdAddrole"
        Me.cmdAddrole.Size = New System.Drawing.Size(90, 26)
        Me.cmdAddrole.TabIndex = 2
        Me.cmdAddrole.Text = "Hinzufügen"
        Me.cmdAddrole.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(12, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(159, 13)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Der Benutzer ist Mitglied von"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(204, 333)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(304, 26)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Eine Änderung der Benutzerrollen wird erst bei der nächsten Anmeldung des Benutzer" & _
    "s wirksam."
        '
        'gridRoles
        '
        Me.gridRoles.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gridRoles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridRoles.BuiltInTextsData = resources.GetString("gridRoles.BuiltInTextsData")
        Me.gridRoles.CanPrint = False
        Me.gridRoles.CellToolTip = Janus.Windows.GridEX.CellToolTip.FilterRowValue
        Me.gridRoles.ColumnAutoResize = True
        Me.gridRoles.ColumnLockIndicator = ""
        Me.gridRoles.ColumnLockState = ""
        Me.gridRoles.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gridRoles.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.lsgffDeleteMulti
        gridRoles_DesignTimeLayout.LayoutString = resources.GetString("gridRoles_DesignTimeLayout.LayoutString")
        Me.gridRoles.DesignTimeLayout = gridRoles_DesignTimeLayout
        Me.gridRoles.FilterEnterSelectsResult = True
        Me.gridRoles.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridRoles.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.gridRoles.FirstCursorAsFilter = False
        Me.gridRoles.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.Dotted
        Me.gridRoles.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridRoles.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gridRoles.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridRoles.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gridRoles.GroupByBoxVisible = False
        Me.gridRoles.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.gridRoles.GroupRowFormatStyle.FontName = "Tahoma"
        Me.gridRoles.GroupRowFormatStyle.FontSize = 8.0!
        Me.gridRoles.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.Outlook
        Me.gridRoles.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
        Me.gridRoles.IndexColumnKey = "id"
        Me.gridRoles.Location = New System.Drawing.Point(12, 32)
        Me.gridRoles.Name = "gridRoles"
        Me.gridRoles.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Regular
        Me.gridRoles.RaiseRowDoubleClickOnEnter = True
        Me.gridRoles.RaiseRowEnterPressed = True
        Me.gridRoles.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.Composed
        Me.gridRoles.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
        Me.gridRoles.RowFormatStyle.FontName = "Tahoma"
        Me.gridRoles.RowFormatStyle.FontSize = 8.0!
        Me.gridRoles.SaveColumnSettings = True
        Me.gridRoles.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.gridRoles.SelectedFormatStyle.Alpha = 200
        Me.gridRoles.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.Custom
        Me.gridRoles.SelectionMode = Janus.Windows.GridEX.SelectionMode.SingleRow
        Me.gridRoles.SelectPreviousEnabled = False
        Me.gridRoles.Size = New System.Drawing.Size(667, 295)
        Me.gridRoles.SuppressCellChangeEvents = False
        Me.gridRoles.TabIndex = 0
        Me.gridRoles.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.ControlNavigation
        Me.gridRoles.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'TabPageRights
        '
        Me.TabPageRights.Controls.Add(Me.CerpLine3D5)
        Me.TabPageRights.Controls.Add(Me.Label25)
        Me.TabPageRights.Controls.Add(Me.Label24)
        Me.TabPageRights.Controls.Add(Me.Label23)
        Me.TabPageRights.Controls.Add(Me.Label22)
        Me.TabPageRights.Controls.Add(Me.Label21)
        Me.TabPageRights.Controls.Add(Me.Label20)
        Me.TabPageRights.Controls.Add(Me.Label19)
        Me.TabPageRights.Controls.Add(Me.Label18)
        Me.TabPageRights.Controls.Add(Me.Label17)
        Me.TabPageRights.Controls.Add(Me.Label16)
        Me.TabPageRights.Controls.Add(Me.cmbRightsActivitiesSocialPosts)
        Me.TabPageRights.Controls.Add(Me.cmbRightsActivitiesCirculars)
        Me.TabPageRights.Controls.Add(Me.cmbRightsActivitiesAnnouncements)
        Me.TabPageRights.Controls.Add(Me.cmbRightsActivitiesSMS)
        Me.TabPageRights.Controls.Add(Me.cmbRightsActivitiesEMails)
        Me.TabPageRights.Controls.Add(Me.cmbRightsActivitiesPhoneCalls)
        Me.TabPageRights.Controls.Add(Me.cmbRightsActivitiesNotes)
        Me.TabPageRights.Controls.Add(Me.cmbRightsActivitiesTasks)
        Me.TabPageRights.Controls.Add(Me.cmbRightsActivitiesAppointmentsGarage)
        Me.TabPageRights.Controls.Add(Me.cmbRightsActivitiesAppointments)
        Me.TabPageRights.Controls.Add(Me.chkEditAccountingRange)
        Me.TabPageRights.Controls.Add(Me.linkRightsDeleteDetailed)
        Me.TabPageRights.Controls.Add(Me.CerpLine3D2)
        Me.TabPageRights.Controls.Add(Me.chkRightsCanDiscardInvoicesOutgoing)
        Me.TabPageRights.Controls.Add(Me.chkSalesIsSalesPerson)
        Me.TabPageRights.Controls.Add(Me.chkRightsCanSeeStaffBirthdaysFull)
        Me.TabPageRights.Controls.Add(Me.chkRightsCanSeeStaffBirthdays)
        Me.TabPageRights.Controls.Add(Me.chkRightsCanBeClerk)
        Me.TabPageRights.Controls.Add(Me.chkRightsAdminMessages)
        Me.TabPageRights.Controls.Add(Me.chkRightsEditSchedule)
        Me.TabPageRights.Controls.Add(Me.chkRightsEditOwnCompanies)
        Me.TabPageRights.Controls.Add(Me.chkRightsEditForeignCompanies)
        Me.TabPageRights.Controls.Add(Me.chkRightsDelete)
        Me.TabPageRights.Location = New System.Drawing.Point(0, 29)
        Me.TabPageRights.Name = "TabPageRights"
        Me.TabPageRights.Size = New System.Drawing.Size(691, 539)
        Me.TabPageRights.TabStop = True
        Me.TabPageRights.Text = "Dedizierte Rechte"
        '
        'CerpLine3D5
        '
        Me.CerpLine3D5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CerpLine3D5.BackColor = System.Drawing.Color.Transparent
        Me.CerpLine3D5.LineColor = System.Drawing.SystemColors.ControlDark
        Me.CerpLine3D5.LineWidth = 0
        Me.CerpLine3D5.Location = New System.Drawing.Point(12, 99)
        Me.CerpLine3D5.Name = "CerpLine3D5"
        Me.CerpLine3D5.Size = New System.Drawing.Size(667, 16)
        Me.CerpLine3D5.TabIndex = 8
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(15, 465)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(168, 13)
        Me.Label25.TabIndex = 32
        Me.Label25.Text = "Löschen von sozialen Beiträgen"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Location = New System.Drawing.Point(15, 438)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(152, 13)
        Me.Label24.TabIndex = 30
        Me.Label24.Text = "Löschen von Rundschreiben"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(15, 411)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(159, 13)
        Me.Label23.TabIndex = 28
        Me.Label23.Text = "Löschen von Ankündigungen"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(15, 384)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(96, 13)
        Me.Label22.TabIndex = 26
        Me.Label22.Text = "Löschen von SMS"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(15, 357)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(111, 13)
        Me.Label21.TabIndex = 24
        Me.Label21.Text = "Löschen von E-Mails"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(15, 330)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(151, 13)
        Me.Label20.TabIndex = 22
        Me.Label20.Text = "Löschen von Telefonnotizen"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(15, 303)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(114, 13)
        Me.Label19.TabIndex = 20
        Me.Label19.Text = "Löschen von Notizen"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(15, 276)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(125, 13)
        Me.Label18.TabIndex = 18
        Me.Label18.Text = "Löschen von Aufgaben"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(15, 249)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(170, 13)
        Me.Label17.TabIndex = 16
        Me.Label17.Text = "Löschen von Werkstattterminen"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(15, 222)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(121, 13)
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "Löschen von Terminen"
        '
        'cmbRightsActivitiesSocialPosts
        '
        Me.cmbRightsActivitiesSocialPosts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbRightsActivitiesSocialPosts.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        UiComboBoxItem1.FormatStyle.Alpha = 0
        UiComboBoxItem1.IsSeparator = False
        UiComboBoxItem1.Text = "Löschen nicht erlauben"
        UiComboBoxItem1.Value = 0
        UiComboBoxItem2.FormatStyle.Alpha = 0
        UiComboBoxItem2.IsSeparator = False
        UiComboBoxItem2.Text = "Löschen eigener Elemente erlauben"
        UiComboBoxItem2.Value = 1
        UiComboBoxItem3.FormatStyle.Alpha = 0
        UiComboBoxItem3.IsSeparator = False
        UiComboBoxItem3.Text = "Löschen aller Elemente erlauben"
        UiComboBoxItem3.Value = CType(2, Short)
        Me.cmbRightsActivitiesSocialPosts.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem1, UiComboBoxItem2, UiComboBoxItem3})
        Me.cmbRightsActivitiesSocialPosts.Location = New System.Drawing.Point(189, 460)
        Me.cmbRightsActivitiesSocialPosts.Name = "cmbRightsActivitiesSocialPosts"
        Me.cmbRightsActivitiesSocialPosts.Size = New System.Drawing.Size(490, 22)
        Me.cmbRightsActivitiesSocialPosts.TabIndex = 33
        Me.cmbRightsActivitiesSocialPosts.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmbRightsActivitiesCirculars
        '
        Me.cmbRightsActivitiesCirculars.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbRightsActivitiesCirculars.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        UiComboBoxItem4.FormatStyle.Alpha = 0
        UiComboBoxItem4.IsSeparator = False
        UiComboBoxItem4.Text = "Löschen nicht erlauben"
        UiComboBoxItem4.Value = 0
        UiComboBoxItem5.FormatStyle.Alpha = 0
        UiComboBoxItem5.IsSeparator = False
        UiComboBoxItem5.Text = "Löschen eigener Elemente erlauben"
        UiComboBoxItem5.Value = 1
        UiComboBoxItem6.FormatStyle.Alpha = 0
        UiComboBoxItem6.IsSeparator = False
        UiComboBoxItem6.Text = "Löschen aller Elemente erlauben"
        UiComboBoxItem6.Value = CType(2, Short)
        Me.cmbRightsActivitiesCirculars.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem4, UiComboBoxItem5, UiComboBoxItem6})
        Me.cmbRightsActivitiesCirculars.Location = New System.Drawing.Point(189, 433)
        Me.cmbRightsActivitiesCirculars.Name = "cmbRightsActivitiesCirculars"
        Me.cmbRightsActivitiesCirculars.Size = New System.Drawing.Size(490, 22)
        Me.cmbRightsActivitiesCirculars.TabIndex = 31
        Me.cmbRightsActivitiesCirculars.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmbRightsActivitiesAnnouncements
        '
        Me.cmbRightsActivitiesAnnouncements.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbRightsActivitiesAnnouncements.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        UiComboBoxItem7.FormatStyle.Alpha = 0
        UiComboBoxItem7.IsSeparator = False
        UiComboBoxItem7.Text = "Löschen nicht erlauben"
        UiComboBoxItem7.Value = 0
        UiComboBoxItem8.FormatStyle.Alpha = 0
        UiComboBoxItem8.IsSeparator = False
        UiComboBoxItem8.Text = "Löschen eigener Elemente erlauben"
        UiComboBoxItem8.Value = 1
        UiComboBoxItem9.FormatStyle.Alpha = 0
        UiComboBoxItem9.IsSeparator = False
        UiComboBoxItem9.Text = "Löschen aller Elemente erlauben"
        UiComboBoxItem9.Value = CType(2, Short)
        Me.cmbRightsActivitiesAnnouncements.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem7, UiComboBoxItem8, UiComboBoxItem9})
        Me.cmbRightsActivitiesAnnouncements.Location = New System.Drawing.Point(189, 406)
        Me.cmbRightsActivitiesAnnouncements.Name = "cmbRightsActivitiesAnnouncements"
        Me.cmbRightsActivitiesAnnouncements.Size = New System.Drawing.Size(490, 22)
        Me.cmbRightsActivitiesAnnouncements.TabIndex = 29
        Me.cmbRightsActivitiesAnnouncements.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmbRightsActivitiesSMS
        '
        Me.cmbRightsActivitiesSMS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbRightsActivitiesSMS.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        UiComboBoxItem10.FormatStyle.Alpha = 0
        UiComboBoxItem10.IsSeparator = False
        UiComboBoxItem10.Text = "Löschen nicht erlauben"
        UiComboBoxItem10.Value = 0
        UiComboBoxItem11.FormatStyle.Alpha = 0
        UiComboBoxItem11.IsSeparator = False
        UiComboBoxItem11.Text = "Löschen eigener Elemente erlauben"
        UiComboBoxItem11.Value = 1
        UiComboBoxItem12.FormatStyle.Alpha = 0
        UiComboBoxItem12.IsSeparator = False
        UiComboBoxItem12.Text = "Löschen aller Elemente erlauben"
        UiComboBoxItem12.Value = CType(2, Short)
        Me.cmbRightsActivitiesSMS.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem10, UiComboBoxItem11, UiComboBoxItem12})
        Me.cmbRightsActivitiesSMS.Location = New System.Drawing.Point(189, 379)
        Me.cmbRightsActivitiesSMS.Name = "cmbRightsActivitiesSMS"
        Me.cmbRightsActivitiesSMS.Size = New System.Drawing.Size(490, 22)
        Me.cmbRightsActivitiesSMS.TabIndex = 27
        Me.cmbRightsActivitiesSMS.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmbRightsActivitiesEMails
        '
        Me.cmbRightsActivitiesEMails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbRightsActivitiesEMails.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        UiComboBoxItem13.FormatStyle.Alpha = 0
        UiComboBoxItem13.IsSeparator = False
        UiComboBoxItem13.Text = "Löschen nicht erlauben"
        UiComboBoxItem13.Value = 0
        UiComboBoxItem14.FormatStyle.Alpha = 0
        UiComboBoxItem14.IsSeparator = False
        UiComboBoxItem14.Text = "Löschen eigener Elemente erlauben"
        UiComboBoxItem14.Value = 1
        UiComboBoxItem15.FormatStyle.Alpha = 0
        UiComboBoxItem15.IsSeparator = False
        UiComboBoxItem15.Text = "Löschen aller Elemente erlauben"
        UiComboBoxItem15.Value = CType(2, Short)
        Me.cmbRightsActivitiesEMails.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem13, UiComboBoxItem14, UiComboBoxItem15})
        Me.cmbRightsActivitiesEMails.Location = New System.Drawing.Point(189, 352)
        Me.cmbRightsActivitiesEMails.Name = "cmbRightsActivitiesEMails"
        Me.cmbRightsActivitiesEMails.Size = New System.Drawing.Size(490, 22)
        Me.cmbRightsActivitiesEMails.TabIndex = 25
        Me.cmbRightsActivitiesEMails.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmbRightsActivitiesPhoneCalls
        '
        Me.cmbRightsActivitiesPhoneCalls.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbRightsActivitiesPhoneCalls.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        UiComboBoxItem16.FormatStyle.Alpha = 0
        UiComboBoxItem16.IsSeparator = False
        UiComboBoxItem16.Text = "Löschen nicht erlauben"
        UiComboBoxItem16.Value = 0
        UiComboBoxItem17.FormatStyle.Alpha = 0
        UiComboBoxItem17.IsSeparator = False
        UiComboBoxItem17.Text = "Löschen eigener Elemente erlauben"
        UiComboBoxItem17.Value = 1
        UiComboBoxItem18.FormatStyle.Alpha = 0
        UiComboBoxItem18.IsSeparator = False
        UiComboBoxItem18.Text = "Löschen aller Elemente erlauben"
        UiComboBoxItem18.Value = CType(2, Short)
        Me.cmbRightsActivitiesPhoneCalls.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem16, UiComboBoxItem17, UiComboBoxItem18})
        Me.cmbRightsActivitiesPhoneCalls.Location = New System.Drawing.Point(189, 325)
        Me.cmbRightsActivitiesPhoneCalls.Name = "cmbRightsActivitiesPhoneCalls"
        Me.cmbRightsActivitiesPhoneCalls.Size = New System.Drawing.Size(490, 22)
        Me.cmbRightsActivitiesPhoneCalls.TabIndex = 23
        Me.cmbRightsActivitiesPhoneCalls.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmbRightsActivitiesNotes
        '
        Me.cmbRightsActivitiesNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbRightsActivitiesNotes.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        UiComboBoxItem19.FormatStyle.Alpha = 0
        UiComboBoxItem19.IsSeparator = False
        UiComboBoxItem19.Text = "Löschen nicht erlauben"
        UiComboBoxItem19.Value = 0
        UiComboBoxItem20.FormatStyle.Alpha = 0
        UiComboBoxItem20.IsSeparator = False
        UiComboBoxItem20.Text = "Löschen eigener Elemente erlauben"
        UiComboBoxItem20.Value = 1
        UiComboBoxItem21.FormatStyle.Alpha = 0
        UiComboBoxItem21.IsSeparator = False
        UiComboBoxItem21.Text = "Löschen aller Elemente erlauben"
        UiComboBoxItem21.Value = CType(2, Short)
        Me.cmbRightsActivitiesNotes.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem19, UiComboBoxItem20, UiComboBoxItem21})
        Me.cmbRightsActivitiesNotes.Location = New System.Drawing.Point(189, 298)
        Me.cmbRightsActivitiesNotes.Name = "cmbRightsActivitiesNotes"
        Me.cmbRightsActivitiesNotes.Size = New System.Drawing.Size(490, 22)
        Me.cmbRightsActivitiesNotes.TabIndex = 21
        Me.cmbRightsActivitiesNotes.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmbRightsActivitiesTasks
        '
        Me.cmbRightsActivitiesTasks.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbRightsActivitiesTasks.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        UiComboBoxItem22.FormatStyle.Alpha = 0
        UiComboBoxItem22.IsSeparator = False
        UiComboBoxItem22.Text = "Löschen nicht erlauben"
        UiComboBoxItem22.Value = 0
        UiComboBoxItem23.FormatStyle.Alpha = 0
        UiComboBoxItem23.IsSeparator = False
        UiComboBoxItem23.Text = "Löschen eigener Elemente erlauben"
        UiComboBoxItem23.Value = 1
        UiComboBoxItem24.FormatStyle.Alpha = 0
        UiComboBoxItem24.IsSeparator = False
        UiComboBoxItem24.Text = "Löschen aller Elemente erlauben"
        UiComboBoxItem24.Value = CType(2, Short)
        Me.cmbRightsActivitiesTasks.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem22, UiComboBoxItem23, UiComboBoxItem24})
        Me.cmbRightsActivitiesTasks.Location = New System.Drawing.Point(189, 271)
        Me.cmbRightsActivitiesTasks.Name = "cmbRightsActivitiesTasks"
        Me.cmbRightsActivitiesTasks.Size = New System.Drawing.Size(490, 22)
        Me.cmbRightsActivitiesTasks.TabIndex = 19
        Me.cmbRightsActivitiesTasks.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmbRightsActivitiesAppointmentsGarage
        '
        Me.cmbRightsActivitiesAppointmentsGarage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbRightsActivitiesAppointmentsGarage.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        UiComboBoxItem25.FormatStyle.Alpha = 0
        UiComboBoxItem25.IsSeparator = False
        UiComboBoxItem25.Text = "Löschen nicht erlauben"
        UiComboBoxItem25.Value = 0
        UiComboBoxItem26.FormatStyle.Alpha = 0
        UiComboBoxItem26.IsSeparator = False
        UiComboBoxItem26.Text = "Löschen eigener Elemente erlauben"
        UiComboBoxItem26.Value = 1
        UiComboBoxItem27.FormatStyle.Alpha = 0
        UiComboBoxItem27.IsSeparator = False
        UiComboBoxItem27.Text = "Löschen aller Elemente erlauben"
        UiComboBoxItem27.Value = CType(2, Short)
        Me.cmbRightsActivitiesAppointmentsGarage.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem25, UiComboBoxItem26, UiComboBoxItem27})
        Me.cmbRightsActivitiesAppointmentsGarage.Location = New System.Drawing.Point(189, 244)
        Me.cmbRightsActivitiesAppointmentsGarage.Name = "cmbRightsActivitiesAppointmentsGarage"
        Me.cmbRightsActivitiesAppointmentsGarage.Size = New System.Drawing.Size(490, 22)
        Me.cmbRightsActivitiesAppointmentsGarage.TabIndex = 17
        Me.cmbRightsActivitiesAppointmentsGarage.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmbRightsActivitiesAppointments
        '
        Me.cmbRightsActivitiesAppointments.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbRightsActivitiesAppointments.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        UiComboBoxItem28.FormatStyle.Alpha = 0
        UiComboBoxItem28.IsSeparator = False
        UiComboBoxItem28.Text = "Löschen nicht erlauben"
        UiComboBoxItem28.Value = 0
        UiComboBoxItem29.FormatStyle.Alpha = 0
        UiComboBoxItem29.IsSeparator = False
        UiComboBoxItem29.Text = "Löschen eigener Elemente erlauben"
        UiComboBoxItem29.Value = 1
        UiComboBoxItem30.FormatStyle.Alpha = 0
        UiComboBoxItem30.IsSeparator = False
        UiComboBoxItem30.Text = "Löschen aller Elemente erlauben"
        UiComboBoxItem30.Value = CType(2, Short)
        Me.cmbRightsActivitiesAppointments.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem28, UiComboBoxItem29, UiComboBoxItem30})
        Me.cmbRightsActivitiesAppointments.Location = New System.Drawing.Point(189, 217)
        Me.cmbRightsActivitiesAppointments.Name = "cmbRightsActivitiesAppointments"
        Me.cmbRightsActivitiesAppointments.Size = New System.Drawing.Size(490, 22)
        Me.cmbRightsActivitiesAppointments.TabIndex = 15
        Me.cmbRightsActivitiesAppointments.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkEditAccountingRange
        '
        Me.chkEditAccountingRange.BackColor = System.Drawing.Color.Transparent
        Me.chkEditAccountingRange.Location = New System.Drawing.Point(12, 75)
        Me.chkEditAccountingRange.Name = "chkEditAccountingRange"
        Me.chkEditAccountingRange.Size = New System.Drawing.Size(322, 18)
        Me.chkEditAccountingRange.TabIndex = 3
        Me.chkEditAccountingRange.Text = "Bearbeiten von Buchungszeiträumen erlauben"
        Me.chkEditAccountingRange.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'linkRightsDeleteDetailed
        '
        Me.linkRightsDeleteDetailed.AutoSize = True
        Me.linkRightsDeleteDetailed.BackColor = System.Drawing.Color.Transparent
        Me.linkRightsDeleteDetailed.Location = New System.Drawing.Point(29, 33)
        Me.linkRightsDeleteDetailed.Name = "linkRightsDeleteDetailed"
        Me.linkRightsDeleteDetailed.Size = New System.Drawing.Size(162, 13)
        Me.linkRightsDeleteDetailed.TabIndex = 1
        Me.linkRightsDeleteDetailed.TabStop = True
        Me.linkRightsDeleteDetailed.Text = "Detailierte Löschberechtigung"
        '
        'CerpLine3D2
        '
        Me.CerpLine3D2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CerpLine3D2.BackColor = System.Drawing.Color.Transparent
        Me.CerpLine3D2.LineColor = System.Drawing.SystemColors.ControlDark
        Me.CerpLine3D2.LineWidth = 0
        Me.CerpLine3D2.Location = New System.Drawing.Point(12, 200)
        Me.CerpLine3D2.Name = "CerpLine3D2"
        Me.CerpLine3D2.Size = New System.Drawing.Size(667, 16)
        Me.CerpLine3D2.TabIndex = 13
        '
        'chkRightsCanDiscardInvoicesOutgoing
        '
        Me.chkRightsCanDiscardInvoicesOutgoing.BackColor = System.Drawing.Color.Transparent
        Me.chkRightsCanDiscardInvoicesOutgoing.Location = New System.Drawing.Point(12, 54)
        Me.chkRightsCanDiscardInvoicesOutgoing.Name = "chkRightsCanDiscardInvoicesOutgoing"
        Me.chkRightsCanDiscardInvoicesOutgoing.Size = New System.Drawing.Size(322, 18)
        Me.chkRightsCanDiscardInvoicesOutgoing.TabIndex = 2
        Me.chkRightsCanDiscardInvoicesOutgoing.Text = "Verwerfen von Ausgangsrechnungen erlauben"
        Me.chkRightsCanDiscardInvoicesOutgoing.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkSalesIsSalesPerson
        '
        Me.chkSalesIsSalesPerson.BackColor = System.Drawing.Color.Transparent
        Me.chkSalesIsSalesPerson.Location = New System.Drawing.Point(372, 33)
        Me.chkSalesIsSalesPerson.Name = "chkSalesIsSalesPerson"
        Me.chkSalesIsSalesPerson.Size = New System.Drawing.Size(201, 18)
        Me.chkSalesIsSalesPerson.TabIndex = 5
        Me.chkSalesIsSalesPerson.Text = "Als Vertriebsmitarbeiter zulassen"
        Me.chkSalesIsSalesPerson.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkRightsCanSeeStaffBirthdaysFull
        '
        Me.chkRightsCanSeeStaffBirthdaysFull.BackColor = System.Drawing.Color.Transparent
        Me.chkRightsCanSeeStaffBirthdaysFull.Location = New System.Drawing.Point(12, 179)
        Me.chkRightsCanSeeStaffBirthdaysFull.Name = "chkRightsCanSeeStaffBirthdaysFull"
        Me.chkRightsCanSeeStaffBirthdaysFull.Size = New System.Drawing.Size(390, 18)
        Me.chkRightsCanSeeStaffBirthdaysFull.TabIndex = 12
        Me.chkRightsCanSeeStaffBirthdaysFull.Text = "Mitarbeiter-Geburtstagslisten zulassen (mit Geburtsjahr)"
        Me.chkRightsCanSeeStaffBirthdaysFull.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkRightsCanSeeStaffBirthdays
        '
        Me.chkRightsCanSeeStaffBirthdays.BackColor = System.Drawing.Color.Transparent
        Me.chkRightsCanSeeStaffBirthdays.Location = New System.Drawing.Point(12, 158)
        Me.chkRightsCanSeeStaffBirthdays.Name = "chkRightsCanSeeStaffBirthdays"
        Me.chkRightsCanSeeStaffBirthdays.Size = New System.Drawing.Size(390, 18)
        Me.chkRightsCanSeeStaffBirthdays.TabIndex = 11
        Me.chkRightsCanSeeStaffBirthdays.Text = "Mitarbeiter-Geburtstagslisten zulassen (für aktuelles Jahr)"
        Me.chkRightsCanSeeStaffBirthdays.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkRightsCanBeClerk
        '
        Me.chkRightsCanBeClerk.BackColor = System.Drawing.Color.Transparent
        Me.chkRightsCanBeClerk.Location = New System.Drawing.Point(372, 12)
        Me.chkRightsCanBeClerk.Name = "chkRightsCanBeClerk"
        Me.chkRightsCanBeClerk.Size = New System.Drawing.Size(274, 18)
        Me.chkRightsCanBeClerk.TabIndex = 4
        Me.chkRightsCanBeClerk.Text = "Als Sachbearbeiter zulassen"
        Me.chkRightsCanBeClerk.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkRightsAdminMessages
        '
        Me.chkRightsAdminMessages.BackColor = System.Drawing.Color.Transparent
        Me.chkRightsAdminMessages.Location = New System.Drawing.Point(371, 75)
        Me.chkRightsAdminMessages.Name = "chkRightsAdminMessages"
        Me.chkRightsAdminMessages.Size = New System.Drawing.Size(308, 18)
        Me.chkRightsAdminMessages.TabIndex = 7
        Me.chkRightsAdminMessages.Text = "Versenden administrativer Bernachrichtigungen zulassen"
        Me.chkRightsAdminMessages.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkRightsEditSchedule
        '
        Me.chkRightsEditSchedule.BackColor = System.Drawing.Color.Transparent
        Me.chkRightsEditSchedule.Location = New System.Drawing.Point(372, 54)
        Me.chkRightsEditSchedule.Name = "chkRightsEditSchedule"
        Me.chkRightsEditSchedule.Size = New System.Drawing.Size(286, 18)
        Me.chkRightsEditSchedule.TabIndex = 6
        Me.chkRightsEditSchedule.Text = "Bearbeiten der Klötzchen-Einsatzplanung erlauben"
        Me.chkRightsEditSchedule.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkRightsEditOwnCompanies
        '
        Me.chkRightsEditOwnCompanies.BackColor = System.Drawing.Color.Transparent
        Me.chkRightsEditOwnCompanies.Location = New System.Drawing.Point(12, 137)
        Me.chkRightsEditOwnCompanies.Name = "chkRightsEditOwnCompanies"
        Me.chkRightsEditOwnCompanies.Size = New System.Drawing.Size(500, 18)
        Me.chkRightsEditOwnCompanies.TabIndex = 10
        Me.chkRightsEditOwnCompanies.Text = "Bearbeiten eigener Unternehmen erlauben (erfordert Personalverwaltungs-Rechte)"
        Me.chkRightsEditOwnCompanies.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkRightsEditForeignCompanies
        '
        Me.chkRightsEditForeignCompanies.BackColor = System.Drawing.Color.Transparent
        Me.chkRightsEditForeignCompanies.Location = New System.Drawing.Point(12, 116)
        Me.chkRightsEditForeignCompanies.Name = "chkRightsEditForeignCompanies"
        Me.chkRightsEditForeignCompanies.Size = New System.Drawing.Size(490, 18)
        Me.chkRightsEditForeignCompanies.TabIndex = 9
        Me.chkRightsEditForeignCompanies.Text = "Bearbeiten externer Fremdunternehmen erlauben (erfordert Personalverwaltungs-Rech" & _
    "te)"
        Me.chkRightsEditForeignCompanies.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkRightsDelete
        '
        Me.chkRightsDelete.BackColor = System.Drawing.Color.Transparent
        Me.chkRightsDelete.Location = New System.Drawing.Point(12, 12)
        Me.chkRightsDelete.Name = "chkRightsDelete"
        Me.chkRightsDelete.Size = New System.Drawing.Size(354, 18)
        Me.chkRightsDelete.TabIndex = 0
        Me.chkRightsDelete.Text = "Löschen von Elementen in den Papierkorb erlauben (global)"
        Me.chkRightsDelete.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'UiTabPage2
        '
        Me.UiTabPage2.Controls.Add(Me.Label34)
        Me.UiTabPage2.Controls.Add(Me.Label33)
        Me.UiTabPage2.Controls.Add(Me.Label28)
        Me.UiTabPage2.Controls.Add(Me.CerpPanel1)
        Me.UiTabPage2.Location = New System.Drawing.Point(0, 29)
        Me.UiTabPage2.Name = "UiTabPage2"
        Me.UiTabPage2.Size = New System.Drawing.Size(691, 539)
        Me.UiTabPage2.TabStop = True
        Me.UiTabPage2.Text = "Dedizierte Richtlinien"
        '
        'Label34
        '
        Me.Label34.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Location = New System.Drawing.Point(12, 430)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(473, 42)
        Me.Label34.TabIndex = 2
        Me.Label34.Text = "Damit hier eingestellte Richtlinien in DispoCalc für den Benutzer wirksam werden, " & _
    "müssen Sie das Enterprise-Zusatzmodul ""Richtliniendienste"" lizensiert haben."
        '
        'Label33
        '
        Me.Label33.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(12, 417)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(48, 13)
        Me.Label33.TabIndex = 1
        Me.Label33.Text = "Hinweis"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(12, 16)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(132, 13)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "Verfügbare Richtlinien"
        '
        'CerpPanel1
        '
        Me.CerpPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CerpPanel1.AutoScroll = True
        '
        'CerpPanel1.Content
        '
        Me.CerpPanel1.Content.AutoScroll = True
        Me.CerpPanel1.Content.BackColor = System.Drawing.SystemColors.Window
        Me.CerpPanel1.Content.Controls.Add(Me.Panel1)
        Me.CerpPanel1.Content.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CerpPanel1.Content.Location = New System.Drawing.Point(1, 1)
        Me.CerpPanel1.Content.Name = "Content"
        Me.CerpPanel1.Content.Size = New System.Drawing.Size(665, 372)
        Me.CerpPanel1.Content.TabIndex = 0
        Me.CerpPanel1.EnhancedBorderColor = System.Drawing.Color.Black
        Me.CerpPanel1.EnhancedBorderStyle = Quavitix.CERP.LibControls.CERPPanel.EnhancedBorderStyles.Line
        Me.CerpPanel1.EnhancedBorderWidth = 1
        Me.CerpPanel1.Location = New System.Drawing.Point(12, 32)
        Me.CerpPanel1.Name = "CerpPanel1"
        Me.CerpPanel1.Padding = New System.Windows.Forms.Padding(0)
        Me.CerpPanel1.PanelButtonVisible = False
        Me.CerpPanel1.PanelContent = Me.CerpPanel1.Content
        Me.CerpPanel1.Size = New System.Drawing.Size(667, 374)
        Me.CerpPanel1.TabIndex = 9
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkPolicyStaffDisableCreate)
        Me.Panel1.Controls.Add(Me.chkPolicyAccountingDisableStaff)
        Me.Panel1.Controls.Add(Me.chkPolicyStaffForeignextDisableCreate)
        Me.Panel1.Controls.Add(Me.Label36)
        Me.Panel1.Controls.Add(Me.Label35)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.chkPolicyJobDontShowPrices)
        Me.Panel1.Controls.Add(Me.chkPolicyReportDisableUnvalidateWhenValidated)
        Me.Panel1.Controls.Add(Me.chkPolicyJobLimitEditToPersons)
        Me.Panel1.Controls.Add(Me.chkPolicyReportDisableEditWhenValidated)
        Me.Panel1.Controls.Add(Me.chkPolicyJobDisableContactChange)
        Me.Panel1.Controls.Add(Me.chkPolicyOpportunityDisableOpen)
        Me.Panel1.Controls.Add(Me.chkPolicyJobLimitEditRequirements)
        Me.Panel1.Controls.Add(Me.chkPolicyContactLimitedEditCode)
        Me.Panel1.Controls.Add(Me.chkPolicyContactDisableOpenPerson)
        Me.Panel1.Controls.Add(Me.chkPolicyContactDisableOpenCompany)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(648, 468)
        Me.Panel1.TabIndex = 0
        '
        'chkPolicyStaffDisableCreate
        '
        Me.chkPolicyStaffDisableCreate.BackColor = System.Drawing.Color.Transparent
        Me.chkPolicyStaffDisableCreate.Location = New System.Drawing.Point(6, 373)
        Me.chkPolicyStaffDisableCreate.Name = "chkPolicyStaffDisableCreate"
        Me.chkPolicyStaffDisableCreate.Size = New System.Drawing.Size(628, 18)
        Me.chkPolicyStaffDisableCreate.TabIndex = 16
        Me.chkPolicyStaffDisableCreate.Text = "Das Erstellen von eigenen Mitarbeitern verhindern"
        Me.chkPolicyStaffDisableCreate.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkPolicyAccountingDisableStaff
        '
        Me.chkPolicyAccountingDisableStaff.BackColor = System.Drawing.Color.Transparent
        Me.chkPolicyAccountingDisableStaff.Location = New System.Drawing.Point(6, 449)
        Me.chkPolicyAccountingDisableStaff.Name = "chkPolicyAccountingDisableStaff"
        Me.chkPolicyAccountingDisableStaff.Size = New System.Drawing.Size(628, 18)
        Me.chkPolicyAccountingDisableStaff.TabIndex = 15
        Me.chkPolicyAccountingDisableStaff.Text = "Das Durchführen von Mitarbeiter-Abrechnungen verhindern"
        Me.chkPolicyAccountingDisableStaff.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkPolicyStaffForeignextDisableCreate
        '
        Me.chkPolicyStaffForeignextDisableCreate.BackColor = System.Drawing.Color.Transparent
        Me.chkPolicyStaffForeignextDisableCreate.Location = New System.Drawing.Point(6, 397)
        Me.chkPolicyStaffForeignextDisableCreate.Name = "chkPolicyStaffForeignextDisableCreate"
        Me.chkPolicyStaffForeignextDisableCreate.Size = New System.Drawing.Size(628, 18)
        Me.chkPolicyStaffForeignextDisableCreate.TabIndex = 15
        Me.chkPolicyStaffForeignextDisableCreate.Text = "Das Erstellen von externen Mitarbeitern verhindern"
        Me.chkPolicyStaffForeignextDisableCreate.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(5, 428)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(170, 13)
        Me.Label36.TabIndex = 14
        Me.Label36.Text = "Richtlinien für Abrechnungen"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(5, 354)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(152, 13)
        Me.Label35.TabIndex = 14
        Me.Label35.Text = "Richtlinien für Mitarbeiter"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(3, 108)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(185, 13)
        Me.Label31.TabIndex = 4
        Me.Label31.Text = "Richtlinien für Verkaufschancen"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(3, 10)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(140, 13)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "Richtlinien für Kontakte"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(5, 280)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(189, 13)
        Me.Label32.TabIndex = 11
        Me.Label32.Text = "Richtlinien für Leistungsberichte"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(3, 158)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(138, 13)
        Me.Label29.TabIndex = 6
        Me.Label29.Text = "Richtlinien für Aufträge"
        '
        'chkPolicyJobDontShowPrices
        '
        Me.chkPolicyJobDontShowPrices.BackColor = System.Drawing.Color.Transparent
        Me.chkPolicyJobDontShowPrices.Location = New System.Drawing.Point(6, 177)
        Me.chkPolicyJobDontShowPrices.Name = "chkPolicyJobDontShowPrices"
        Me.chkPolicyJobDontShowPrices.Size = New System.Drawing.Size(570, 18)
        Me.chkPolicyJobDontShowPrices.TabIndex = 7
        Me.chkPolicyJobDontShowPrices.Text = "Die Anzeige von Preisdaten in Angeboten/Aufträgen verhindern"
        Me.chkPolicyJobDontShowPrices.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkPolicyReportDisableUnvalidateWhenValidated
        '
        Me.chkPolicyReportDisableUnvalidateWhenValidated.BackColor = System.Drawing.Color.Transparent
        Me.chkPolicyReportDisableUnvalidateWhenValidated.Location = New System.Drawing.Point(6, 323)
        Me.chkPolicyReportDisableUnvalidateWhenValidated.Name = "chkPolicyReportDisableUnvalidateWhenValidated"
        Me.chkPolicyReportDisableUnvalidateWhenValidated.Size = New System.Drawing.Size(628, 18)
        Me.chkPolicyReportDisableUnvalidateWhenValidated.TabIndex = 13
        Me.chkPolicyReportDisableUnvalidateWhenValidated.Text = "Das Zurücksetzen validierter Schichten in Berichten verhindern"
        Me.chkPolicyReportDisableUnvalidateWhenValidated.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkPolicyJobLimitEditToPersons
        '
        Me.chkPolicyJobLimitEditToPersons.BackColor = System.Drawing.Color.Transparent
        Me.chkPolicyJobLimitEditToPersons.Location = New System.Drawing.Point(6, 201)
        Me.chkPolicyJobLimitEditToPersons.Name = "chkPolicyJobLimitEditToPersons"
        Me.chkPolicyJobLimitEditToPersons.Size = New System.Drawing.Size(628, 18)
        Me.chkPolicyJobLimitEditToPersons.TabIndex = 8
        Me.chkPolicyJobLimitEditToPersons.Text = "Das Bearbeiten von Positionen in Angeboten/Aufträgen auf Mitarbeiter-Positionen b" & _
    "eschränken"
        Me.chkPolicyJobLimitEditToPersons.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkPolicyReportDisableEditWhenValidated
        '
        Me.chkPolicyReportDisableEditWhenValidated.BackColor = System.Drawing.Color.Transparent
        Me.chkPolicyReportDisableEditWhenValidated.Location = New System.Drawing.Point(6, 299)
        Me.chkPolicyReportDisableEditWhenValidated.Name = "chkPolicyReportDisableEditWhenValidated"
        Me.chkPolicyReportDisableEditWhenValidated.Size = New System.Drawing.Size(628, 18)
        Me.chkPolicyReportDisableEditWhenValidated.TabIndex = 12
        Me.chkPolicyReportDisableEditWhenValidated.Text = "Das Bearbeiten von Berichtsdaten für validierte Schichten verhindern"
        Me.chkPolicyReportDisableEditWhenValidated.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkPolicyJobDisableContactChange
        '
        Me.chkPolicyJobDisableContactChange.BackColor = System.Drawing.Color.Transparent
        Me.chkPolicyJobDisableContactChange.Location = New System.Drawing.Point(6, 225)
        Me.chkPolicyJobDisableContactChange.Name = "chkPolicyJobDisableContactChange"
        Me.chkPolicyJobDisableContactChange.Size = New System.Drawing.Size(628, 18)
        Me.chkPolicyJobDisableContactChange.TabIndex = 9
        Me.chkPolicyJobDisableContactChange.Text = "Das Ändern von Kontakten in Angeboten/Aufträgen verhindern"
        Me.chkPolicyJobDisableContactChange.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkPolicyOpportunityDisableOpen
        '
        Me.chkPolicyOpportunityDisableOpen.BackColor = System.Drawing.Color.Transparent
        Me.chkPolicyOpportunityDisableOpen.Location = New System.Drawing.Point(6, 127)
        Me.chkPolicyOpportunityDisableOpen.Name = "chkPolicyOpportunityDisableOpen"
        Me.chkPolicyOpportunityDisableOpen.Size = New System.Drawing.Size(628, 18)
        Me.chkPolicyOpportunityDisableOpen.TabIndex = 5
        Me.chkPolicyOpportunityDisableOpen.Text = "Das Öffnen von Objekten des Typs ""Verkaufschance"" verhindern"
        Me.chkPolicyOpportunityDisableOpen.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkPolicyJobLimitEditRequirements
        '
        Me.chkPolicyJobLimitEditRequirements.BackColor = System.Drawing.Color.Transparent
        Me.chkPolicyJobLimitEditRequirements.Location = New System.Drawing.Point(6, 249)
        Me.chkPolicyJobLimitEditRequirements.Name = "chkPolicyJobLimitEditRequirements"
        Me.chkPolicyJobLimitEditRequirements.Size = New System.Drawing.Size(628, 18)
        Me.chkPolicyJobLimitEditRequirements.TabIndex = 10
        Me.chkPolicyJobLimitEditRequirements.Text = "Das Setzen/Anpassen von Auftragsoptionen in Angeboten/Aufträgen einschränken"
        Me.chkPolicyJobLimitEditRequirements.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkPolicyContactLimitedEditCode
        '
        Me.chkPolicyContactLimitedEditCode.BackColor = System.Drawing.Color.Transparent
        Me.chkPolicyContactLimitedEditCode.Location = New System.Drawing.Point(6, 77)
        Me.chkPolicyContactLimitedEditCode.Name = "chkPolicyContactLimitedEditCode"
        Me.chkPolicyContactLimitedEditCode.Size = New System.Drawing.Size(628, 18)
        Me.chkPolicyContactLimitedEditCode.TabIndex = 3
        Me.chkPolicyContactLimitedEditCode.Text = "Das Bearbeiten von Kundenkürzeln unterbinden"
        Me.chkPolicyContactLimitedEditCode.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkPolicyContactDisableOpenPerson
        '
        Me.chkPolicyContactDisableOpenPerson.BackColor = System.Drawing.Color.Transparent
        Me.chkPolicyContactDisableOpenPerson.Location = New System.Drawing.Point(6, 53)
        Me.chkPolicyContactDisableOpenPerson.Name = "chkPolicyContactDisableOpenPerson"
        Me.chkPolicyContactDisableOpenPerson.Size = New System.Drawing.Size(628, 18)
        Me.chkPolicyContactDisableOpenPerson.TabIndex = 2
        Me.chkPolicyContactDisableOpenPerson.Text = "Das Öffnen von CRM-Kontakten des Basistyps ""Ansprechpartner"" verhindern"
        Me.chkPolicyContactDisableOpenPerson.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkPolicyContactDisableOpenCompany
        '
        Me.chkPolicyContactDisableOpenCompany.BackColor = System.Drawing.Color.Transparent
        Me.chkPolicyContactDisableOpenCompany.Location = New System.Drawing.Point(6, 29)
        Me.chkPolicyContactDisableOpenCompany.Name = "chkPolicyContactDisableOpenCompany"
        Me.chkPolicyContactDisableOpenCompany.Size = New System.Drawing.Size(628, 18)
        Me.chkPolicyContactDisableOpenCompany.TabIndex = 1
        Me.chkPolicyContactDisableOpenCompany.Text = "Das Öffnen von CRM-Kontakten des Basistyps ""Unternehmen"" verhindern"
        Me.chkPolicyContactDisableOpenCompany.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'UiTabPage1
        '
        Me.UiTabPage1.Controls.Add(Me.chkRightsDeleteGDPRVendor)
        Me.UiTabPage1.Controls.Add(Me.chkRightsDeleteGDPRStaff)
        Me.UiTabPage1.Controls.Add(Me.chkRightsDeleteGDPRCRM)
        Me.UiTabPage1.Controls.Add(Me.chkRightsDeleteGDPRApplicants)
        Me.UiTabPage1.Location = New System.Drawing.Point(0, 29)
        Me.UiTabPage1.Name = "UiTabPage1"
        Me.UiTabPage1.Size = New System.Drawing.Size(691, 539)
        Me.UiTabPage1.TabStop = True
        Me.UiTabPage1.Text = "DSGVO-Funktionen"
        '
        'chkRightsDeleteGDPRVendor
        '
        Me.chkRightsDeleteGDPRVendor.BackColor = System.Drawing.Color.Transparent
        Me.chkRightsDeleteGDPRVendor.Location = New System.Drawing.Point(12, 88)
        Me.chkRightsDeleteGDPRVendor.Name = "chkRightsDeleteGDPRVendor"
        Me.chkRightsDeleteGDPRVendor.Size = New System.Drawing.Size(300, 18)
        Me.chkRightsDeleteGDPRVendor.TabIndex = 20
        Me.chkRightsDeleteGDPRVendor.Text = "Entgültiges Löschen von Lieferanten erlauben"
        Me.chkRightsDeleteGDPRVendor.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkRightsDeleteGDPRStaff
        '
        Me.chkRightsDeleteGDPRStaff.BackColor = System.Drawing.Color.Transparent
        Me.chkRightsDeleteGDPRStaff.Location = New System.Drawing.Point(12, 40)
        Me.chkRightsDeleteGDPRStaff.Name = "chkRightsDeleteGDPRStaff"
        Me.chkRightsDeleteGDPRStaff.Size = New System.Drawing.Size(300, 18)
        Me.chkRightsDeleteGDPRStaff.TabIndex = 18
        Me.chkRightsDeleteGDPRStaff.Text = "Entgültiges Löschen von Mitarbeitern erlauben"
        Me.chkRightsDeleteGDPRStaff.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkRightsDeleteGDPRCRM
        '
        Me.chkRightsDeleteGDPRCRM.BackColor = System.Drawing.Color.Transparent
        Me.chkRightsDeleteGDPRCRM.Location = New System.Drawing.Point(12, 64)
        Me.chkRightsDeleteGDPRCRM.Name = "chkRightsDeleteGDPRCRM"
        Me.chkRightsDeleteGDPRCRM.Size = New System.Drawing.Size(300, 18)
        Me.chkRightsDeleteGDPRCRM.TabIndex = 19
        Me.chkRightsDeleteGDPRCRM.Text = "Entgültiges Löschen von CRM erlauben"
        Me.chkRightsDeleteGDPRCRM.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkRightsDeleteGDPRApplicants
        '
        Me.chkRightsDeleteGDPRApplicants.BackColor = System.Drawing.Color.Transparent
        Me.chkRightsDeleteGDPRApplicants.Location = New System.Drawing.Point(12, 16)
        Me.chkRightsDeleteGDPRApplicants.Name = "chkRightsDeleteGDPRApplicants"
        Me.chkRightsDeleteGDPRApplicants.Size = New System.Drawing.Size(300, 18)
        Me.chkRightsDeleteGDPRApplicants.TabIndex = 17
        Me.chkRightsDeleteGDPRApplicants.Text = "Entgültiges Löschen von Bewerbern erlauben"
        Me.chkRightsDeleteGDPRApplicants.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'WinUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CaptionImage = CType(resources.GetObject("$this.CaptionImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(691, 616)
        Me.IsCaptionAreaIcon = True
        Me.Name = "WinUser"
        Me.Text = "Benutzer"
        Me.Controls.SetChildIndex(Me.PanelTitle, 0)
        Me.Controls.SetChildIndex(Me.PanelContent, 0)
        Me.Controls.SetChildIndex(Me.GadgetMaximize, 0)
        Me.Controls.SetChildIndex(Me.GadgetClose, 0)
        Me.Controls.SetChildIndex(Me.GadgetMinimize, 0)
        Me.Controls.SetChildIndex(Me.GadgetHelp, 0)
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContentContainer.ResumeLayout(False)
        Me.PanelTitleContainer.ResumeLayout(False)
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        CType(Me.UiTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTab1.ResumeLayout(False)
        Me.TabPageCommon.ResumeLayout(False)
        Me.TabPageCommon.PerformLayout()
        Me.TabPageCostCenters.ResumeLayout(False)
        Me.TabPageCostCenters.PerformLayout()
        CType(Me.gridCostCenters, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageRoles.ResumeLayout(False)
        Me.TabPageRoles.PerformLayout()
        CType(Me.gridRoles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageRights.ResumeLayout(False)
        Me.TabPageRights.PerformLayout()
        Me.UiTabPage2.ResumeLayout(False)
        Me.UiTabPage2.PerformLayout()
        Me.CerpPanel1.Content.ResumeLayout(False)
        Me.CerpPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.UiTabPage1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
