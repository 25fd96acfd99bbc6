Partial Class WinActivityAppointmentGarage
    Inherits WinActivityAppointment

    Friend WithEvents txtRefNumber As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents txtJobNumber As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents txtCost As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents txtKm As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents lblCost As System.Windows.Forms.Label
    Friend WithEvents lblRefNumber As System.Windows.Forms.Label
    Friend WithEvents lblKm As System.Windows.Forms.Label
    Friend WithEvents lblJobNumber As System.Windows.Forms.Label
    Friend WithEvents PanelGarage As System.Windows.Forms.Panel

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinActivityAppointmentGarage))
        Me.PanelGarage = New System.Windows.Forms.Panel()
        Me.txtRefNumber = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtJobNumber = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtCost = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.txtKm = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.lblCost = New System.Windows.Forms.Label()
        Me.lblRefNumber = New System.Windows.Forms.Label()
        Me.lblKm = New System.Windows.Forms.Label()
        Me.lblJobNumber = New System.Windows.Forms.Label()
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
        Me.PanelGarage.SuspendLayout()
        Me.SuspendLayout()
        'lstAttendeesOptional
        resources.ApplyResources(Me.lstAttendeesOptional, "lstAttendeesOptional")
        'lstAttendees
        resources.ApplyResources(Me.lstAttendees, "lstAttendees")
        'cmbDateEnd.DropDownCalendar
        CType(Me.cmbDateEnd.DropDownCalendar, System.Windows.Forms.Control).Anchor = CType(resources.GetObject("cmbDateEnd.DropDownCalendar.Anchor"), System.Windows.Forms.AnchorStyles)
        CType(Me.cmbDateEnd.DropDownCalendar, System.Windows.Forms.Control).BackgroundImageLayout = CType(resources.GetObject("cmbDateEnd.DropDownCalendar.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.cmbDateEnd.DropDownCalendar.FirstDayOfWeek = CType(resources.GetObject("cmbDateEnd.DropDownCalendar.FirstDayOfWeek"), Janus.Windows.CalendarCombo.CalendarDayOfWeek)
        Me.cmbDateEnd.DropDownCalendar.HeaderFormat = resources.GetString("cmbDateEnd.DropDownCalendar.HeaderFormat")
        CType(Me.cmbDateEnd.DropDownCalendar, System.Windows.Forms.Control).ImeMode = CType(resources.GetObject("cmbDateEnd.DropDownCalendar.ImeMode"), System.Windows.Forms.ImeMode)
        CType(Me.cmbDateEnd.DropDownCalendar, System.Windows.Forms.Control).RightToLeft = CType(resources.GetObject("cmbDateEnd.DropDownCalendar.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.cmbDateEnd.DropDownCalendar.Visible = CType(resources.GetObject("cmbDateEnd.DropDownCalendar.Visible"), Boolean)
        Me.cmbDateEnd.DropDownCalendar.VisualStyle = CType(6, Janus.Windows.CalendarCombo.VisualStyle)
        resources.ApplyResources(Me.cmbDateEnd, "cmbDateEnd")
        'txtLocation
        resources.ApplyResources(Me.txtLocation, "txtLocation")
        'lblInfobar
        resources.ApplyResources(Me.lblInfobar, "lblInfobar")
        'lstRegarding
        resources.ApplyResources(Me.lstRegarding, "lstRegarding")
        'lstAttachments
        resources.ApplyResources(Me.lstAttachments, "lstAttachments")
        'txtSubject
        resources.ApplyResources(Me.txtSubject, "txtSubject")
        'cmbDate.DropDownCalendar
        CType(Me.cmbDate.DropDownCalendar, System.Windows.Forms.Control).Anchor = CType(resources.GetObject("cmbDate.DropDownCalendar.Anchor"), System.Windows.Forms.AnchorStyles)
        CType(Me.cmbDate.DropDownCalendar, System.Windows.Forms.Control).BackgroundImageLayout = CType(resources.GetObject("cmbDate.DropDownCalendar.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.cmbDate.DropDownCalendar.FirstDayOfWeek = CType(resources.GetObject("cmbDate.DropDownCalendar.FirstDayOfWeek"), Janus.Windows.CalendarCombo.CalendarDayOfWeek)
        Me.cmbDate.DropDownCalendar.HeaderFormat = resources.GetString("cmbDate.DropDownCalendar.HeaderFormat")
        CType(Me.cmbDate.DropDownCalendar, System.Windows.Forms.Control).ImeMode = CType(resources.GetObject("cmbDate.DropDownCalendar.ImeMode"), System.Windows.Forms.ImeMode)
        CType(Me.cmbDate.DropDownCalendar, System.Windows.Forms.Control).RightToLeft = CType(resources.GetObject("cmbDate.DropDownCalendar.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.cmbDate.DropDownCalendar.Visible = CType(resources.GetObject("cmbDate.DropDownCalendar.Visible"), Boolean)
        Me.cmbDate.DropDownCalendar.VisualStyle = CType(6, Janus.Windows.CalendarCombo.VisualStyle)
        resources.ApplyResources(Me.cmbDate, "cmbDate")
        'ImageList
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.Images.SetKeyName(0, "user")
        Me.ImageList.Images.SetKeyName(1, "applicant")
        Me.ImageList.Images.SetKeyName(2, "staff")
        Me.ImageList.Images.SetKeyName(3, "contact")
        'lstOwner
        resources.ApplyResources(Me.lstOwner, "lstOwner")
        'rtgStartActions.DialogButtonSuperTipSettings
        Me.rtgStartActions.DialogButtonSuperTipSettings.FooterText = resources.GetString("rtgStartActions.DialogButtonSuperTipSettings.FooterText")
        Me.rtgStartActions.DialogButtonSuperTipSettings.HeaderText = resources.GetString("rtgStartActions.DialogButtonSuperTipSettings.HeaderText")
        Me.rtgStartActions.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartActions
        Me.rtgStartActions.DialogButtonSuperTipSettings.Text = resources.GetString("rtgStartActions.DialogButtonSuperTipSettings.Text")
        'rtgStartInsert.DialogButtonSuperTipSettings
        Me.rtgStartInsert.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartInsert
        'rtgStartFlags.DialogButtonSuperTipSettings
        Me.rtgStartFlags.DialogButtonSuperTipSettings.FooterText = resources.GetString("rtgStartFlags.DialogButtonSuperTipSettings.FooterText")
        Me.rtgStartFlags.DialogButtonSuperTipSettings.HeaderText = resources.GetString("rtgStartFlags.DialogButtonSuperTipSettings.HeaderText")
        Me.rtgStartFlags.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartFlags
        Me.rtgStartFlags.DialogButtonSuperTipSettings.Text = resources.GetString("rtgStartFlags.DialogButtonSuperTipSettings.Text")
        'PanelTextfields
        Me.PanelTextfields.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        resources.ApplyResources(Me.PanelTextfields, "PanelTextfields")
        'txtText
        resources.ApplyResources(Me.txtText, "txtText")
        'CommandManager.EditContextMenu
        CType(Me.CommandManager.EditContextMenu, Janus.Windows.UI.CommandBars.UIContextMenu).Key = resources.GetString("CommandManager.EditContextMenu.Key")
        'Ribbon.HelpButton
        Me.Ribbon.HelpButton.Image = CType(resources.GetObject("Ribbon.HelpButton.Image"), System.Drawing.Image)
        Me.Ribbon.HelpButton.Key = "HelpButton"
        resources.ApplyResources(Me.Ribbon, "Ribbon")
        'Ribbon.SuperTipComponent
        Me.Ribbon.SuperTipComponent.AutoPopDelay = 2000
        Me.Ribbon.SuperTipComponent.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ribbon.SuperTipComponent.ImageList = Nothing
        'rtStart
        Me.rtStart.ForegroundStyle.FontBold = True
        'PanelRibbonContainer
        resources.ApplyResources(Me.PanelRibbonContainer, "PanelRibbonContainer")
        'PanelRibbon
        resources.ApplyResources(Me.PanelRibbon, "PanelRibbon")
        'PanelManager.DefaultPanelSettings
        Me.PanelManager.DefaultPanelSettings.AutoHideButtonVisible = CType(resources.GetObject("PanelManager.DefaultPanelSettings.AutoHideButtonVisible"), Boolean)
        Me.PanelManager.DefaultPanelSettings.BorderCaption = CType(resources.GetObject("PanelManager.DefaultPanelSettings.BorderCaption"), Boolean)
        Me.PanelManager.DefaultPanelSettings.CaptionHeight = CType(resources.GetObject("PanelManager.DefaultPanelSettings.CaptionHeight"), Integer)
        Me.PanelManager.DefaultPanelSettings.CaptionVisible = CType(resources.GetObject("PanelManager.DefaultPanelSettings.CaptionVisible"), Boolean)
        Me.PanelManager.DefaultPanelSettings.CloseButtonVisible = CType(resources.GetObject("PanelManager.DefaultPanelSettings.CloseButtonVisible"), Boolean)
        'PanelManager.PanelPadding
        Me.PanelManager.PanelPadding.Bottom = CType(resources.GetObject("PanelManager.PanelPadding.Bottom"), Integer)
        Me.PanelManager.PanelPadding.Left = CType(resources.GetObject("PanelManager.PanelPadding.Left"), Integer)
        Me.PanelManager.PanelPadding.Right = CType(resources.GetObject("PanelManager.PanelPadding.Right"), Integer)
        Me.PanelManager.PanelPadding.Top = CType(resources.GetObject("PanelManager.PanelPadding.Top"), Integer)
        'PanelManager.TabbedMdiSettings
        Me.PanelManager.TabbedMdiSettings.AllowDrag = CType(resources.GetObject("PanelManager.TabbedMdiSettings.AllowDrag"), Boolean)
        Me.PanelManager.TabbedMdiSettings.ShowCloseButton = CType(resources.GetObject("PanelManager.TabbedMdiSettings.ShowCloseButton"), Boolean)
        Me.PanelManager.TabbedMdiSettings.TabCaptionTrimming = CType(resources.GetObject("PanelManager.TabbedMdiSettings.TabCaptionTrimming"), System.Drawing.StringTrimming)
        Me.PanelTextfields.Id = New System.Guid("34c2a799-a2ca-4c66-8e88-094d73a3f505")
        Me.PanelManager.Panels.Add(Me.PanelTextfields)
        Me.PanelRibbon.Id = New System.Guid("c0e3d2e0-2cc7-403d-9fa9-5cedb100f24f")
        Me.PanelManager.Panels.Add(Me.PanelRibbon)
        Me.PanelTitle.Id = New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e")
        Me.PanelManager.Panels.Add(Me.PanelTitle)
        Me.PanelContent.Id = New System.Guid("9e7cd15a-092b-4b12-9ae4-85ad39c428d3")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9e7cd15a-092b-4b12-9ae4-85ad39c428d3"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(710, 560), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("34c2a799-a2ca-4c66-8e88-094d73a3f505"), Janus.Windows.UI.Dock.PanelDockStyle.Right, New System.Drawing.Size(286, 653), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("c0e3d2e0-2cc7-403d-9fa9-5cedb100f24f"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(710, 93), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(688, 48), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9e7cd15a-092b-4b12-9ae4-85ad39c428d3"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("34c2a799-a2ca-4c66-8e88-094d73a3f505"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("c0e3d2e0-2cc7-403d-9fa9-5cedb100f24f"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        Me.PanelContentContainer.Controls.Add(Me.PanelGarage)
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
        Me.PanelMain.Controls.SetChildIndex(Me.lstRegarding, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.lstAttachments, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.lblSubject, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.lblDate, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.txtSubject, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.cmbDate, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.txtText, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.lstAttendees, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.lstAttendeesOptional, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.lblDateEnd, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.cmbDateEnd, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.lblLocation, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.txtLocation, 0)
        Me.PanelMain.Controls.SetChildIndex(Me.lstOwner, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.PanelGarage, 0)
        'PanelTitleContainer
        resources.ApplyResources(Me.PanelTitleContainer, "PanelTitleContainer")
        'PanelTitle
        Me.PanelTitle.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.PanelTitle, "PanelTitle")
        'PanelContent
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        resources.ApplyResources(Me.PanelContent, "PanelContent")
        'DialogCaption
        resources.ApplyResources(Me.DialogCaption, "DialogCaption")
        'DialogCaptionDescription
        resources.ApplyResources(Me.DialogCaptionDescription, "DialogCaptionDescription")
        'GadgetClose
        resources.ApplyResources(Me.GadgetClose, "GadgetClose")
        'GadgetMaximize
        resources.ApplyResources(Me.GadgetMaximize, "GadgetMaximize")
        'GadgetMinimize
        resources.ApplyResources(Me.GadgetMinimize, "GadgetMinimize")
        'GadgetHelp
        resources.ApplyResources(Me.GadgetHelp, "GadgetHelp")
        'PanelGarage
        resources.ApplyResources(Me.PanelGarage, "PanelGarage")
        Me.PanelGarage.BackColor = System.Drawing.Color.Transparent
        Me.PanelGarage.Controls.Add(Me.txtRefNumber)
        Me.PanelGarage.Controls.Add(Me.txtJobNumber)
        Me.PanelGarage.Controls.Add(Me.txtCost)
        Me.PanelGarage.Controls.Add(Me.txtKm)
        Me.PanelGarage.Controls.Add(Me.lblCost)
        Me.PanelGarage.Controls.Add(Me.lblRefNumber)
        Me.PanelGarage.Controls.Add(Me.lblKm)
        Me.PanelGarage.Controls.Add(Me.lblJobNumber)
        Me.PanelGarage.Name = "PanelGarage"
        'txtRefNumber
        resources.ApplyResources(Me.txtRefNumber, "txtRefNumber")
        Me.txtRefNumber.Name = "txtRefNumber"
        'txtJobNumber
        resources.ApplyResources(Me.txtJobNumber, "txtJobNumber")
        Me.txtJobNumber.Name = "txtJobNumber"
        'txtCost
        resources.ApplyResources(Me.txtCost, "txtCost")
        Me.txtCost.FormatMask = CType(1, Janus.Windows.GridEX.NumericEditFormatMask)
        Me.txtCost.Name = "txtCost"
        Me.txtCost.Value = New Decimal(New Integer() {0, 0, 0, 0})
        'txtKm
        resources.ApplyResources(Me.txtKm, "txtKm")
        Me.txtKm.DecimalDigits = 0
        Me.txtKm.Name = "txtKm"
        Me.txtKm.Value = New Decimal(New Integer() {0, 0, 0, 0})
        'lblCost
        resources.ApplyResources(Me.lblCost, "lblCost")
        Me.lblCost.Name = "lblCost"
        'lblRefNumber
        resources.ApplyResources(Me.lblRefNumber, "lblRefNumber")
        Me.lblRefNumber.Name = "lblRefNumber"
        'lblKm
        resources.ApplyResources(Me.lblKm, "lblKm")
        Me.lblKm.Name = "lblKm"
        'lblJobNumber
        resources.ApplyResources(Me.lblJobNumber, "lblJobNumber")
        Me.lblJobNumber.Name = "lblJobNumber"
        'WinActivityAppointmentGarage
        resources.ApplyResources(Me, "$this")
        Me.Name = "WinActivityAppointmentGarage"
        Me.Controls.SetChildIndex(Me.PanelTextfields, 0)
        Me.Controls.SetChildIndex(Me.PanelRibbon, 0)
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
        Me.PanelGarage.ResumeLayout(False)
        Me.PanelGarage.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
