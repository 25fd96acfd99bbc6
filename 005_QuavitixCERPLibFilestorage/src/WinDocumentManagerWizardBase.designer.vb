<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class WinDocumentManagerWizardBase
    Inherits Quavitix.CERP.LibSystem.CERPDialog

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            '// the pages OnLoad took out of the tab control and did not show again
            If disposing Then m_tabpages.Values.Where(Function(p) p.Parent Is Nothing).ToList.ForEach(Sub(p) p.Dispose())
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinDocumentManagerWizardBase))
        Me.lblDocTypeFrame = New Quavitix.CERP.LibControls.CERPLabelEx()
        Me.Tab = New Janus.Windows.UI.Tab.UITab()
        Me.TabPageCommon = New Janus.Windows.UI.Tab.UITabPage()
        Me.chkAppendCurrentDate = New Janus.Windows.EditControls.UICheckBox()
        Me.chkActionCheckin = New Janus.Windows.EditControls.UICheckBox()
        Me.chkActionOpen = New Janus.Windows.EditControls.UICheckBox()
        Me.fb = New Quavitix.CERP.LibFilestorage.FilestorageBreadcrumb()
        Me.cmdSelectTargetPath = New Janus.Windows.EditControls.UIButton()
        Me.linkUseRoutingTarget = New System.Windows.Forms.LinkLabel()
        Me.lblRoutingInfo = New Quavitix.CERP.LibControls.CERPInfoPanel()
        Me.CerpLabelLine3D1 = New Quavitix.CERP.LibControls.CERPLabelLine3D()
        Me.CerpLabelLine3D4 = New Quavitix.CERP.LibControls.CERPLabelLine3D()
        Me.CerpLabelLine3D6 = New Quavitix.CERP.LibControls.CERPLabelLine3D()
        Me.txtCommonFolder = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtUserPosition = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtUserLastname = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtUserFirstname = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtUserTitle = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCommonFilename = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPageLetter = New Janus.Windows.UI.Tab.UITabPage()
        Me.LetterAddressSelect = New Quavitix.CERP.LibControls.AddressSelect()
        Me.PanelLetterSalutation = New System.Windows.Forms.Panel()
        Me.CerpLabelLine3D3 = New Quavitix.CERP.LibControls.CERPLabelLine3D()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtLetterSubject = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtLetterSalutation = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.cmbLetterDate = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CerpLabelLine3D2 = New Quavitix.CERP.LibControls.CERPLabelLine3D()
        Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.address1 = New Janus.Windows.UI.CommandBars.UICommand("address1")
        Me.address2 = New Janus.Windows.UI.CommandBars.UICommand("address2")
        Me.address3 = New Janus.Windows.UI.CommandBars.UICommand("address3")
        Me.ctxStaffAddressSelector = New Janus.Windows.UI.CommandBars.UIContextMenu()
        Me.address12 = New Janus.Windows.UI.CommandBars.UICommand("address1")
        Me.address22 = New Janus.Windows.UI.CommandBars.UICommand("address2")
        Me.address32 = New Janus.Windows.UI.CommandBars.UICommand("address3")
        Me.ctxClientAddressSelector = New Janus.Windows.UI.CommandBars.UIContextMenu()
        Me.address13 = New Janus.Windows.UI.CommandBars.UICommand("address1")
        Me.address23 = New Janus.Windows.UI.CommandBars.UICommand("address2")
        Me.address33 = New Janus.Windows.UI.CommandBars.UICommand("address3")
        Me.ctxAddressSelector = New Janus.Windows.UI.CommandBars.UIContextMenu()
        Me.address11 = New Janus.Windows.UI.CommandBars.UICommand("address1")
        Me.address21 = New Janus.Windows.UI.CommandBars.UICommand("address2")
        Me.address31 = New Janus.Windows.UI.CommandBars.UICommand("address3")
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.cmdBack = New Janus.Windows.EditControls.UIButton()
        Me.cmdNext = New Janus.Windows.EditControls.UIButton()
        Me.cmdCancel = New Janus.Windows.EditControls.UIButton()
        Me.picDocType = New System.Windows.Forms.PictureBox()
        Me.lblDocName = New System.Windows.Forms.Label()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        CType(Me.PictureLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab.SuspendLayout()
        Me.TabPageCommon.SuspendLayout()
        Me.TabPageLetter.SuspendLayout()
        Me.PanelLetterSalutation.SuspendLayout()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxStaffAddressSelector, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxClientAddressSelector, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxAddressSelector, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDocType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelContent
        '
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 12.0!)
        resources.ApplyResources(Me.PanelContent, "PanelContent")
        '
        'PanelTitleContainer
        '
        resources.ApplyResources(Me.PanelTitleContainer, "PanelTitleContainer")
        '
        'PanelTitle
        '
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.PanelTitle.InnerContainerFormatStyle.BackColorGradient = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.PanelTitle.InnerContainerFormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.Vertical
        resources.ApplyResources(Me.PanelTitle, "PanelTitle")
        '
        'PanelManager
        '
        Me.PanelManager.PanelPadding.Bottom = CType(resources.GetObject("PanelManager.PanelPadding.Bottom"), Integer)
        Me.PanelManager.PanelPadding.Left = CType(resources.GetObject("PanelManager.PanelPadding.Left"), Integer)
        Me.PanelManager.PanelPadding.Right = CType(resources.GetObject("PanelManager.PanelPadding.Right"), Integer)
        Me.PanelManager.PanelPadding.Top = CType(resources.GetObject("PanelManager.PanelPadding.Top"), Integer)
        Me.PanelTitle.Id = New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec")
        Me.PanelManager.Panels.Add(Me.PanelTitle)
        Me.PanelContent.Id = New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(654, 481), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(654, 48), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.lblDocName)
        Me.PanelContentContainer.Controls.Add(Me.picDocType)
        Me.PanelContentContainer.Controls.Add(Me.cmdCancel)
        Me.PanelContentContainer.Controls.Add(Me.cmdNext)
        Me.PanelContentContainer.Controls.Add(Me.cmdBack)
        Me.PanelContentContainer.Controls.Add(Me.Tab)
        Me.PanelContentContainer.Controls.Add(Me.lblDocTypeFrame)
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
        '
        'lblDialogCaption
        '
        resources.ApplyResources(Me.lblDialogCaption, "lblDialogCaption")
        '
        'PictureLogo
        '
        resources.ApplyResources(Me.PictureLogo, "PictureLogo")
        '
        'm_updatetimer
        '
        Me.m_updatetimer.Enabled = True
        '
        'lblDocTypeFrame
        '
        Me.lblDocTypeFrame.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblDocTypeFrame, "lblDocTypeFrame")
        Me.lblDocTypeFrame.Name = "lblDocTypeFrame"
        '
        'Tab
        '
        resources.ApplyResources(Me.Tab, "Tab")
        Me.Tab.BackColor = System.Drawing.Color.Transparent
        Me.Tab.Name = "Tab"
        Me.Tab.OfficeColorScheme = Janus.Windows.UI.OfficeColorScheme.DarkGray
        Me.Tab.OfficeCustomColor = System.Drawing.Color.Honeydew
        Me.Tab.PageBorder = Janus.Windows.UI.Tab.PageBorder.Raised
        Me.Tab.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.TabPageCommon, Me.TabPageLetter})
        Me.Tab.TabsStateStyles.SelectedFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.Tab.VisualStyle = Janus.Windows.UI.Tab.TabVisualStyle.OfficeXP
        '
        'TabPageCommon
        '
        Me.TabPageCommon.Controls.Add(Me.chkAppendCurrentDate)
        Me.TabPageCommon.Controls.Add(Me.chkActionCheckin)
        Me.TabPageCommon.Controls.Add(Me.chkActionOpen)
        Me.TabPageCommon.Controls.Add(Me.fb)
        Me.TabPageCommon.Controls.Add(Me.cmdSelectTargetPath)
        Me.TabPageCommon.Controls.Add(Me.linkUseRoutingTarget)
        Me.TabPageCommon.Controls.Add(Me.lblRoutingInfo)
        Me.TabPageCommon.Controls.Add(Me.CerpLabelLine3D1)
        Me.TabPageCommon.Controls.Add(Me.CerpLabelLine3D4)
        Me.TabPageCommon.Controls.Add(Me.CerpLabelLine3D6)
        Me.TabPageCommon.Controls.Add(Me.txtCommonFolder)
        Me.TabPageCommon.Controls.Add(Me.txtUserPosition)
        Me.TabPageCommon.Controls.Add(Me.txtUserLastname)
        Me.TabPageCommon.Controls.Add(Me.Label10)
        Me.TabPageCommon.Controls.Add(Me.txtUserFirstname)
        Me.TabPageCommon.Controls.Add(Me.Label9)
        Me.TabPageCommon.Controls.Add(Me.txtUserTitle)
        Me.TabPageCommon.Controls.Add(Me.Label8)
        Me.TabPageCommon.Controls.Add(Me.txtCommonFilename)
        Me.TabPageCommon.Controls.Add(Me.Label6)
        Me.TabPageCommon.Controls.Add(Me.Label2)
        Me.TabPageCommon.Controls.Add(Me.Label1)
        Me.TabPageCommon.Key = "common"
        resources.ApplyResources(Me.TabPageCommon, "TabPageCommon")
        Me.TabPageCommon.Name = "TabPageCommon"
        Me.TabPageCommon.TabStop = True
        '
        'chkAppendCurrentDate
        '
        Me.chkAppendCurrentDate.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkAppendCurrentDate, "chkAppendCurrentDate")
        Me.chkAppendCurrentDate.Name = "chkAppendCurrentDate"
        '
        'chkActionCheckin
        '
        Me.chkActionCheckin.BackColor = System.Drawing.Color.Transparent
        Me.chkActionCheckin.Checked = True
        Me.chkActionCheckin.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkActionCheckin, "chkActionCheckin")
        Me.chkActionCheckin.Name = "chkActionCheckin"
        '
        'chkActionOpen
        '
        Me.chkActionOpen.BackColor = System.Drawing.Color.Transparent
        Me.chkActionOpen.Checked = True
        Me.chkActionOpen.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkActionOpen, "chkActionOpen")
        Me.chkActionOpen.Name = "chkActionOpen"
        '
        'fb
        '
        resources.ApplyResources(Me.fb, "fb")
        Me.fb.CanSelectItem = True
        Me.fb.FilestorageDataProvider = Nothing
        Me.fb.Name = "fb"
        '
        'cmdSelectTargetPath
        '
        resources.ApplyResources(Me.cmdSelectTargetPath, "cmdSelectTargetPath")
        Me.cmdSelectTargetPath.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.Button
        Me.cmdSelectTargetPath.Name = "cmdSelectTargetPath"
        Me.cmdSelectTargetPath.VisualStyle = Janus.Windows.UI.VisualStyle.OfficeXP
        '
        'linkUseRoutingTarget
        '
        resources.ApplyResources(Me.linkUseRoutingTarget, "linkUseRoutingTarget")
        Me.linkUseRoutingTarget.Name = "linkUseRoutingTarget"
        Me.linkUseRoutingTarget.TabStop = True
        '
        'lblRoutingInfo
        '
        Me.lblRoutingInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblRoutingInfo.Caption = "Ablagepfad"
        Me.lblRoutingInfo.Description = "Beschreibender Text"
        resources.ApplyResources(Me.lblRoutingInfo, "lblRoutingInfo")
        Me.lblRoutingInfo.FontCaption = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblRoutingInfo.FontSize = 8
        Me.lblRoutingInfo.Image = CType(resources.GetObject("lblRoutingInfo.Image"), System.Drawing.Image)
        Me.lblRoutingInfo.ImageEnabled = False
        Me.lblRoutingInfo.Name = "lblRoutingInfo"
        Me.lblRoutingInfo.TextCaption = "Ablagepfad"
        '
        'CerpLabelLine3D1
        '
        resources.ApplyResources(Me.CerpLabelLine3D1, "CerpLabelLine3D1")
        Me.CerpLabelLine3D1.BackColor = System.Drawing.Color.Transparent
        Me.CerpLabelLine3D1.Name = "CerpLabelLine3D1"
        '
        'CerpLabelLine3D4
        '
        resources.ApplyResources(Me.CerpLabelLine3D4, "CerpLabelLine3D4")
        Me.CerpLabelLine3D4.BackColor = System.Drawing.Color.Transparent
        Me.CerpLabelLine3D4.Name = "CerpLabelLine3D4"
        '
        'CerpLabelLine3D6
        '
        resources.ApplyResources(Me.CerpLabelLine3D6, "CerpLabelLine3D6")
        Me.CerpLabelLine3D6.BackColor = System.Drawing.Color.Transparent
        Me.CerpLabelLine3D6.Name = "CerpLabelLine3D6"
        '
        'txtCommonFolder
        '
        resources.ApplyResources(Me.txtCommonFolder, "txtCommonFolder")
        Me.txtCommonFolder.ButtonStyle = Janus.Windows.GridEX.EditControls.EditButtonStyle.Ellipsis
        Me.txtCommonFolder.Name = "txtCommonFolder"
        Me.txtCommonFolder.ReadOnly = True
        Me.txtCommonFolder.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'txtUserPosition
        '
        resources.ApplyResources(Me.txtUserPosition, "txtUserPosition")
        Me.txtUserPosition.Name = "txtUserPosition"
        Me.txtUserPosition.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'txtUserLastname
        '
        resources.ApplyResources(Me.txtUserLastname, "txtUserLastname")
        Me.txtUserLastname.Name = "txtUserLastname"
        Me.txtUserLastname.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Name = "Label10"
        '
        'txtUserFirstname
        '
        resources.ApplyResources(Me.txtUserFirstname, "txtUserFirstname")
        Me.txtUserFirstname.Name = "txtUserFirstname"
        Me.txtUserFirstname.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Name = "Label9"
        '
        'txtUserTitle
        '
        resources.ApplyResources(Me.txtUserTitle, "txtUserTitle")
        Me.txtUserTitle.Name = "txtUserTitle"
        Me.txtUserTitle.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Name = "Label8"
        '
        'txtCommonFilename
        '
        resources.ApplyResources(Me.txtCommonFilename, "txtCommonFilename")
        Me.txtCommonFilename.Name = "txtCommonFilename"
        Me.txtCommonFilename.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Name = "Label6"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'TabPageLetter
        '
        Me.TabPageLetter.Controls.Add(Me.LetterAddressSelect)
        Me.TabPageLetter.Controls.Add(Me.PanelLetterSalutation)
        Me.TabPageLetter.Controls.Add(Me.CerpLabelLine3D2)
        Me.TabPageLetter.Key = "letter"
        resources.ApplyResources(Me.TabPageLetter, "TabPageLetter")
        Me.TabPageLetter.Name = "TabPageLetter"
        Me.TabPageLetter.TabStop = True
        Me.TabPageLetter.Tag = ""
        '
        'LetterAddressSelect
        '
        Me.LetterAddressSelect.AddressDataObject = Nothing
        Me.LetterAddressSelect.BackColor = System.Drawing.Color.Transparent
        Me.LetterAddressSelect.EnableAddressSelection = False
        resources.ApplyResources(Me.LetterAddressSelect, "LetterAddressSelect")
        Me.LetterAddressSelect.Name = "LetterAddressSelect"
        '
        'PanelLetterSalutation
        '
        Me.PanelLetterSalutation.BackColor = System.Drawing.Color.Transparent
        Me.PanelLetterSalutation.Controls.Add(Me.CerpLabelLine3D3)
        Me.PanelLetterSalutation.Controls.Add(Me.Label11)
        Me.PanelLetterSalutation.Controls.Add(Me.Label4)
        Me.PanelLetterSalutation.Controls.Add(Me.txtLetterSubject)
        Me.PanelLetterSalutation.Controls.Add(Me.txtLetterSalutation)
        Me.PanelLetterSalutation.Controls.Add(Me.cmbLetterDate)
        Me.PanelLetterSalutation.Controls.Add(Me.Label7)
        resources.ApplyResources(Me.PanelLetterSalutation, "PanelLetterSalutation")
        Me.PanelLetterSalutation.Name = "PanelLetterSalutation"
        '
        'CerpLabelLine3D3
        '
        resources.ApplyResources(Me.CerpLabelLine3D3, "CerpLabelLine3D3")
        Me.CerpLabelLine3D3.BackColor = System.Drawing.Color.Transparent
        Me.CerpLabelLine3D3.Name = "CerpLabelLine3D3"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Name = "Label11"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'txtLetterSubject
        '
        resources.ApplyResources(Me.txtLetterSubject, "txtLetterSubject")
        Me.txtLetterSubject.Name = "txtLetterSubject"
        Me.txtLetterSubject.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'txtLetterSalutation
        '
        resources.ApplyResources(Me.txtLetterSalutation, "txtLetterSalutation")
        Me.txtLetterSalutation.Name = "txtLetterSalutation"
        Me.txtLetterSalutation.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'cmbLetterDate
        '
        Me.cmbLetterDate.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2003
        resources.ApplyResources(Me.cmbLetterDate, "cmbLetterDate")
        Me.cmbLetterDate.Name = "cmbLetterDate"
        Me.cmbLetterDate.Value = New Date(2014, 9, 20, 0, 0, 0, 0)
        Me.cmbLetterDate.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2003
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Name = "Label7"
        '
        'CerpLabelLine3D2
        '
        resources.ApplyResources(Me.CerpLabelLine3D2, "CerpLabelLine3D2")
        Me.CerpLabelLine3D2.BackColor = System.Drawing.Color.Transparent
        Me.CerpLabelLine3D2.Name = "CerpLabelLine3D2"
        '
        'CommandManager
        '
        Me.CommandManager.BottomRebar = Me.BottomRebar1
        Me.CommandManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.address1, Me.address2, Me.address3})
        Me.CommandManager.ContainerControl = Me
        Me.CommandManager.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.ctxStaffAddressSelector, Me.ctxClientAddressSelector, Me.ctxAddressSelector})
        Me.CommandManager.EditContextMenu.Key = resources.GetString("CommandManager.EditContextMenu.Key")
        Me.CommandManager.Id = New System.Guid("65662555-691b-4034-a6b1-b3c23bef877c")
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
        'address1
        '
        resources.ApplyResources(Me.address1, "address1")
        Me.address1.Name = "address1"
        '
        'address2
        '
        resources.ApplyResources(Me.address2, "address2")
        Me.address2.Name = "address2"
        '
        'address3
        '
        resources.ApplyResources(Me.address3, "address3")
        Me.address3.Name = "address3"
        '
        'ctxStaffAddressSelector
        '
        Me.ctxStaffAddressSelector.CommandManager = Me.CommandManager
        Me.ctxStaffAddressSelector.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.address12, Me.address22, Me.address32})
        resources.ApplyResources(Me.ctxStaffAddressSelector, "ctxStaffAddressSelector")
        Me.ctxStaffAddressSelector.UseThemes = Janus.Windows.UI.InheritableBoolean.[True]
        Me.ctxStaffAddressSelector.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'address12
        '
        resources.ApplyResources(Me.address12, "address12")
        Me.address12.Name = "address12"
        '
        'address22
        '
        resources.ApplyResources(Me.address22, "address22")
        Me.address22.Name = "address22"
        '
        'address32
        '
        resources.ApplyResources(Me.address32, "address32")
        Me.address32.Name = "address32"
        '
        'ctxClientAddressSelector
        '
        Me.ctxClientAddressSelector.CommandManager = Me.CommandManager
        Me.ctxClientAddressSelector.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.address13, Me.address23, Me.address33})
        resources.ApplyResources(Me.ctxClientAddressSelector, "ctxClientAddressSelector")
        Me.ctxClientAddressSelector.UseThemes = Janus.Windows.UI.InheritableBoolean.[True]
        Me.ctxClientAddressSelector.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'address13
        '
        resources.ApplyResources(Me.address13, "address13")
        Me.address13.Name = "address13"
        '
        'address23
        '
        resources.ApplyResources(Me.address23, "address23")
        Me.address23.Name = "address23"
        '
        'address33
        '
        resources.ApplyResources(Me.address33, "address33")
        Me.address33.Name = "address33"
        '
        'ctxAddressSelector
        '
        Me.ctxAddressSelector.CommandManager = Me.CommandManager
        Me.ctxAddressSelector.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.address11, Me.address21, Me.address31})
        resources.ApplyResources(Me.ctxAddressSelector, "ctxAddressSelector")
        Me.ctxAddressSelector.UseThemes = Janus.Windows.UI.InheritableBoolean.[True]
        Me.ctxAddressSelector.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'address11
        '
        resources.ApplyResources(Me.address11, "address11")
        Me.address11.Name = "address11"
        '
        'address21
        '
        resources.ApplyResources(Me.address21, "address21")
        Me.address21.Name = "address21"
        '
        'address31
        '
        resources.ApplyResources(Me.address31, "address31")
        Me.address31.Name = "address31"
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
        'cmdBack
        '
        resources.ApplyResources(Me.cmdBack, "cmdBack")
        Me.cmdBack.Name = "cmdBack"
        '
        'cmdNext
        '
        resources.ApplyResources(Me.cmdNext, "cmdNext")
        Me.cmdNext.Name = "cmdNext"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        '
        'picDocType
        '
        Me.picDocType.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.picDocType, "picDocType")
        Me.picDocType.Name = "picDocType"
        Me.picDocType.TabStop = False
        '
        'lblDocName
        '
        resources.ApplyResources(Me.lblDocName, "lblDocName")
        Me.lblDocName.BackColor = System.Drawing.Color.Transparent
        Me.lblDocName.Name = "lblDocName"
        '
        'WinDocumentManagerWizardBase
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Caption = "Dokument erstellen"
        Me.CaptionImage = CType(resources.GetObject("$this.CaptionImage"), System.Drawing.Image)
        Me.Controls.Add(Me.LeftRebar1)
        Me.Controls.Add(Me.RightRebar1)
        Me.Controls.Add(Me.TopRebar1)
        Me.Controls.Add(Me.BottomRebar1)
        Me.HelpButtonMode = Quavitix.CERP.LibSystem.CERPDialog.HelpButtonModes.Enabled
        Me.IsCaptionAreaIcon = True
        Me.Name = "WinDocumentManagerWizardBase"
        Me.Controls.SetChildIndex(Me.BottomRebar1, 0)
        Me.Controls.SetChildIndex(Me.TopRebar1, 0)
        Me.Controls.SetChildIndex(Me.RightRebar1, 0)
        Me.Controls.SetChildIndex(Me.LeftRebar1, 0)
        Me.Controls.SetChildIndex(Me.PanelTitle, 0)
        Me.Controls.SetChildIndex(Me.PanelContent, 0)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        Me.PanelTitleContainer.ResumeLayout(False)
        Me.PanelTitleContainer.PerformLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContentContainer.ResumeLayout(False)
        Me.PanelContentContainer.PerformLayout()
        CType(Me.PictureLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab.ResumeLayout(False)
        Me.TabPageCommon.ResumeLayout(False)
        Me.TabPageCommon.PerformLayout()
        Me.TabPageLetter.ResumeLayout(False)
        Me.PanelLetterSalutation.ResumeLayout(False)
        Me.PanelLetterSalutation.PerformLayout()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxStaffAddressSelector, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxClientAddressSelector, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxAddressSelector, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDocType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ctxAddressSelector As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents address1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents address2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents address3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents address11 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents address21 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents address31 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CerpLabelLine3D6 As Quavitix.CERP.LibControls.CERPLabelLine3D
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CerpLabelLine3D1 As Quavitix.CERP.LibControls.CERPLabelLine3D
    Friend WithEvents CerpLabelLine3D2 As Quavitix.CERP.LibControls.CERPLabelLine3D
    Friend WithEvents CerpLabelLine3D3 As Quavitix.CERP.LibControls.CERPLabelLine3D
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CerpLabelLine3D4 As Quavitix.CERP.LibControls.CERPLabelLine3D
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ctxStaffAddressSelector As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents address12 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents address22 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents address32 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ctxClientAddressSelector As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents address13 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents address23 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents address33 As Janus.Windows.UI.CommandBars.UICommand
    Protected WithEvents Tab As Janus.Windows.UI.Tab.UITab
    Protected WithEvents TabPageCommon As Janus.Windows.UI.Tab.UITabPage
    Public WithEvents txtLetterSalutation As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents TabPageLetter As Janus.Windows.UI.Tab.UITabPage
    Public WithEvents PanelLetterSalutation As System.Windows.Forms.Panel
    Public WithEvents LetterAddressSelect As Quavitix.CERP.LibControls.AddressSelect
    Public WithEvents picDocType As System.Windows.Forms.PictureBox
    Public WithEvents lblDocTypeFrame As Quavitix.CERP.LibControls.CERPLabelEx
    Public WithEvents cmdCancel As Janus.Windows.EditControls.UIButton
    Public WithEvents cmdNext As Janus.Windows.EditControls.UIButton
    Public WithEvents cmdBack As Janus.Windows.EditControls.UIButton
    Public WithEvents lblDocName As System.Windows.Forms.Label
    Public WithEvents txtCommonFilename As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents txtUserTitle As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents txtUserPosition As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents txtUserLastname As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents txtUserFirstname As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents fb As Quavitix.CERP.LibFilestorage.FilestorageBreadcrumb
    Public WithEvents chkActionOpen As Janus.Windows.EditControls.UICheckBox
    Public WithEvents chkActionCheckin As Janus.Windows.EditControls.UICheckBox
    Public WithEvents chkAppendCurrentDate As Janus.Windows.EditControls.UICheckBox
    Public WithEvents txtCommonFolder As Janus.Windows.GridEX.EditControls.EditBox
    Public WithEvents lblRoutingInfo As Quavitix.CERP.LibControls.CERPInfoPanel
    Public WithEvents linkUseRoutingTarget As System.Windows.Forms.LinkLabel
    Public WithEvents cmdSelectTargetPath As Janus.Windows.EditControls.UIButton
    Public WithEvents cmbLetterDate As Janus.Windows.CalendarCombo.CalendarCombo
    Public WithEvents txtLetterSubject As Janus.Windows.GridEX.EditControls.EditBox
End Class
