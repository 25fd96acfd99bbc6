Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinObjectSelectorBase
	Inherits Quavitix.CERP.LibSystem.CERPDialog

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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinObjectSelectorBase))
		Me.TabPicker = New Janus.Windows.UI.Tab.UITab()
		Me.cmdCancel = New Janus.Windows.EditControls.UIButton()
		Me.cmdOK = New Janus.Windows.EditControls.UIButton()
		Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
		Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
		Me.action_new = New Janus.Windows.UI.CommandBars.UICommand("action_new")
		Me.action_edit = New Janus.Windows.UI.CommandBars.UICommand("action_edit")
		Me.action_showall = New Janus.Windows.UI.CommandBars.UICommand("action_showall")
		Me.action_update = New Janus.Windows.UI.CommandBars.UICommand("action_update")
		Me.action_showinfolder = New Janus.Windows.UI.CommandBars.UICommand("action_showinfolder")
		Me.ctxActions = New Janus.Windows.UI.CommandBars.UIContextMenu()
		Me.action_createnew1 = New Janus.Windows.UI.CommandBars.UICommand("action_new")
		Me.action_openobject1 = New Janus.Windows.UI.CommandBars.UICommand("action_edit")
		Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
		Me.action_update1 = New Janus.Windows.UI.CommandBars.UICommand("action_update")
		Me.action_showall1 = New Janus.Windows.UI.CommandBars.UICommand("action_showall")
		Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
		Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
		Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
		Me.cmdActions = New Janus.Windows.EditControls.UIButton()
		CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PanelContent.SuspendLayout()
		Me.PanelTitleContainer.SuspendLayout()
		CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PanelTitle.SuspendLayout()
		CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PanelContentContainer.SuspendLayout()
		CType(Me.PictureLogo, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TabPicker, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ctxActions, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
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
		Me.PanelTitle.InnerContainerFormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.ForwardDiagonal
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
		Me.PanelContent.Id = New System.Guid("9e7cd15a-092b-4b12-9ae4-85ad39c428d3")
		Me.PanelManager.Panels.Add(Me.PanelContent)
		Me.PanelManager.BeginPanelInfo()
		Me.PanelManager.AddDockPanelInfo(New System.Guid("9e7cd15a-092b-4b12-9ae4-85ad39c428d3"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(576, 286), True)
		Me.PanelManager.AddDockPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(576, 48), True)
		Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9e7cd15a-092b-4b12-9ae4-85ad39c428d3"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
		Me.PanelManager.AddFloatingPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
		Me.PanelManager.EndPanelInfo()
		'
		'PanelContentContainer
		'
		Me.PanelContentContainer.Controls.Add(Me.cmdActions)
		Me.PanelContentContainer.Controls.Add(Me.cmdOK)
		Me.PanelContentContainer.Controls.Add(Me.cmdCancel)
		Me.PanelContentContainer.Controls.Add(Me.TabPicker)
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
		'TabPicker
		'
		Me.TabPicker.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.TabPicker, "TabPicker")
		Me.TabPicker.Name = "TabPicker"
		Me.TabPicker.PageBorder = Janus.Windows.UI.Tab.PageBorder.Bottom
		Me.TabPicker.VisualStyle = Janus.Windows.UI.Tab.TabVisualStyle.VS2005
		'
		'cmdCancel
		'
		resources.ApplyResources(Me.cmdCancel, "cmdCancel")
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.HighlightActiveButton = False
		Me.cmdCancel.Name = "cmdCancel"
		'
		'cmdOK
		'
		resources.ApplyResources(Me.cmdOK, "cmdOK")
		Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.cmdOK.HighlightActiveButton = False
		Me.cmdOK.Name = "cmdOK"
		'
		'CommandManager
		'
		Me.CommandManager.BottomRebar = Me.BottomRebar1
		Me.CommandManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.action_new, Me.action_edit, Me.action_showall, Me.action_update, Me.action_showinfolder})
		Me.CommandManager.ContainerControl = Me
		Me.CommandManager.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.ctxActions})
		Me.CommandManager.EditContextMenu.Key = resources.GetString("CommandManager.EditContextMenu.Key")
		Me.CommandManager.Id = New System.Guid("edd0c436-ff89-4b60-837c-450011eb87ee")
		Me.CommandManager.LeftRebar = Me.LeftRebar1
		Me.CommandManager.RightRebar = Me.RightRebar1
		Me.CommandManager.SettingsKey = "CommandManager"
		Me.CommandManager.TopRebar = Me.TopRebar1
		'
		'BottomRebar1
		'
		Me.BottomRebar1.CommandManager = Me.CommandManager
		resources.ApplyResources(Me.BottomRebar1, "BottomRebar1")
		Me.BottomRebar1.Name = "BottomRebar1"
		'
		'action_new
		'
		resources.ApplyResources(Me.action_new, "action_new")
		Me.action_new.Name = "action_new"
		'
		'action_edit
		'
		resources.ApplyResources(Me.action_edit, "action_edit")
		Me.action_edit.Name = "action_edit"
		'
		'action_showall
		'
		resources.ApplyResources(Me.action_showall, "action_showall")
		Me.action_showall.Name = "action_showall"
		'
		'action_update
		'
		resources.ApplyResources(Me.action_update, "action_update")
		Me.action_update.Name = "action_update"
		'
		'action_showinfolder
		'
		resources.ApplyResources(Me.action_showinfolder, "action_showinfolder")
		Me.action_showinfolder.Name = "action_showinfolder"
		'
		'ctxActions
		'
		Me.ctxActions.CommandManager = Me.CommandManager
		Me.ctxActions.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.action_createnew1, Me.action_openobject1, Me.Separator1, Me.action_update1, Me.action_showall1})
		resources.ApplyResources(Me.ctxActions, "ctxActions")
		Me.ctxActions.UseThemes = Janus.Windows.UI.InheritableBoolean.[True]
		Me.ctxActions.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
		'
		'action_createnew1
		'
		resources.ApplyResources(Me.action_createnew1, "action_createnew1")
		Me.action_createnew1.Name = "action_createnew1"
		'
		'action_openobject1
		'
		resources.ApplyResources(Me.action_openobject1, "action_openobject1")
		Me.action_openobject1.Name = "action_openobject1"
		'
		'Separator1
		'
		Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
		resources.ApplyResources(Me.Separator1, "Separator1")
		Me.Separator1.Name = "Separator1"
		'
		'action_update1
		'
		resources.ApplyResources(Me.action_update1, "action_update1")
		Me.action_update1.Name = "action_update1"
		'
		'action_showall1
		'
		resources.ApplyResources(Me.action_showall1, "action_showall1")
		Me.action_showall1.Name = "action_showall1"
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
		'cmdActions
		'
		resources.ApplyResources(Me.cmdActions, "cmdActions")
		Me.cmdActions.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.DropdownButton
		Me.cmdActions.DropDownContextMenu = Me.ctxActions
		Me.cmdActions.HighlightActiveButton = False
		Me.cmdActions.Name = "cmdActions"
		'
		'WinObjectSelectorBase
		'
		resources.ApplyResources(Me, "$this")
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Caption = "Objekte auswählen"
		Me.CaptionImage = CType(resources.GetObject("$this.CaptionImage"), System.Drawing.Image)
		Me.Controls.Add(Me.LeftRebar1)
		Me.Controls.Add(Me.RightRebar1)
		Me.Controls.Add(Me.TopRebar1)
		Me.Controls.Add(Me.BottomRebar1)
		Me.HelpButtonMode = Quavitix.CERP.LibSystem.CERPDialog.HelpButtonModes.Disabled
		Me.IsCaptionAreaIcon = True
		Me.Name = "WinObjectSelectorBase"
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
		CType(Me.PictureLogo, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TabPicker, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ctxActions, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Protected WithEvents TabPicker As Janus.Windows.UI.Tab.UITab
	Protected WithEvents cmdOK As Janus.Windows.EditControls.UIButton
	Protected WithEvents cmdCancel As Janus.Windows.EditControls.UIButton
	Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
	Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
	Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
	Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
	Friend WithEvents action_new As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents action_edit As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents action_showall As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents ctxActions As Janus.Windows.UI.CommandBars.UIContextMenu
	Friend WithEvents action_createnew1 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents action_openobject1 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents action_showall1 As Janus.Windows.UI.CommandBars.UICommand
	Protected WithEvents cmdActions As Janus.Windows.EditControls.UIButton
	Friend WithEvents action_update As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents action_update1 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents action_showinfolder As Janus.Windows.UI.CommandBars.UICommand
	Public WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
End Class
End Namespace
