Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinObjectPickerBase
    Inherits Quavitix.CERP.LibSystem.CERPDialog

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinObjectPickerBase))
        Me.StatusBar = New Janus.Windows.UI.StatusBar.UIStatusBar()
        Me.cmdActions = New Janus.Windows.EditControls.UIButton()
        Me.ctxActions = New Janus.Windows.UI.CommandBars.UIContextMenu()
        Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.use = New Janus.Windows.UI.CommandBars.UICommand("use")
        Me.useandclose = New Janus.Windows.UI.CommandBars.UICommand("useandclose")
        Me.new2 = New Janus.Windows.UI.CommandBars.UICommand("new")
        Me.updateview = New Janus.Windows.UI.CommandBars.UICommand("updateview")
        Me.open = New Janus.Windows.UI.CommandBars.UICommand("open")
        Me.ctxUseObjects = New Janus.Windows.UI.CommandBars.UIContextMenu()
        Me.use1 = New Janus.Windows.UI.CommandBars.UICommand("use")
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.useandclose1 = New Janus.Windows.UI.CommandBars.UICommand("useandclose")
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.use2 = New Janus.Windows.UI.CommandBars.UICommand("use")
        Me.useandclose2 = New Janus.Windows.UI.CommandBars.UICommand("useandclose")
        Me.Separator2 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.new1 = New Janus.Windows.UI.CommandBars.UICommand("new")
        Me.open1 = New Janus.Windows.UI.CommandBars.UICommand("open")
        Me.Separator3 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.updateview1 = New Janus.Windows.UI.CommandBars.UICommand("updateview")
        Me.cmdUseObject = New Janus.Windows.EditControls.UIButton()
        Me.TabPicker = New Janus.Windows.UI.Tab.UITab()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        CType(Me.PictureLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxActions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxUseObjects, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabPicker, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.PanelContent.Id = New System.Guid("9e7cd15a-092b-4b12-9ae4-85ad39c428d3")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9e7cd15a-092b-4b12-9ae4-85ad39c428d3"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(405, 283), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(405, 48), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9e7cd15a-092b-4b12-9ae4-85ad39c428d3"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.cmdUseObject)
        Me.PanelContentContainer.Controls.Add(Me.cmdActions)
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
        'StatusBar
        '
        resources.ApplyResources(Me.StatusBar, "StatusBar")
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdActions
        '
        resources.ApplyResources(Me.cmdActions, "cmdActions")
        Me.cmdActions.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.Borderless
        Me.cmdActions.DropDownContextMenu = Me.ctxActions
        Me.cmdActions.HighlightActiveButton = False
        Me.cmdActions.Name = "cmdActions"
        '
        'ctxActions
        '
        Me.ctxActions.CommandManager = Me.CommandManager
        Me.ctxActions.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.use2, Me.useandclose2, Me.Separator2, Me.new1, Me.open1, Me.Separator3, Me.updateview1})
        resources.ApplyResources(Me.ctxActions, "ctxActions")
        Me.ctxActions.UseThemes = Janus.Windows.UI.InheritableBoolean.[True]
        Me.ctxActions.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'CommandManager
        '
        Me.CommandManager.BottomRebar = Me.BottomRebar1
        Me.CommandManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.use, Me.useandclose, Me.new2, Me.updateview, Me.open})
        Me.CommandManager.ContainerControl = Me
        Me.CommandManager.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.ctxUseObjects, Me.ctxActions})
        Me.CommandManager.EditContextMenu.Key = resources.GetString("CommandManager.EditContextMenu.Key")
        Me.CommandManager.Id = New System.Guid("038ee8a0-5205-4134-9e24-b2145dba8623")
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
        'use
        '
        resources.ApplyResources(Me.use, "use")
        Me.use.Name = "use"
        '
        'useandclose
        '
        resources.ApplyResources(Me.useandclose, "useandclose")
        Me.useandclose.Name = "useandclose"
        '
        'new2
        '
        resources.ApplyResources(Me.new2, "new2")
        Me.new2.Name = "new2"
        '
        'updateview
        '
        resources.ApplyResources(Me.updateview, "updateview")
        Me.updateview.Name = "updateview"
        '
        'open
        '
        resources.ApplyResources(Me.open, "open")
        Me.open.Name = "open"
        '
        'ctxUseObjects
        '
        Me.ctxUseObjects.CommandManager = Me.CommandManager
        Me.ctxUseObjects.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.use1, Me.Separator1, Me.useandclose1})
        resources.ApplyResources(Me.ctxUseObjects, "ctxUseObjects")
        Me.ctxUseObjects.UseThemes = Janus.Windows.UI.InheritableBoolean.[True]
        Me.ctxUseObjects.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'use1
        '
        resources.ApplyResources(Me.use1, "use1")
        Me.use1.Name = "use1"
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator1, "Separator1")
        Me.Separator1.Name = "Separator1"
        '
        'useandclose1
        '
        resources.ApplyResources(Me.useandclose1, "useandclose1")
        Me.useandclose1.Name = "useandclose1"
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
        'use2
        '
        resources.ApplyResources(Me.use2, "use2")
        Me.use2.Name = "use2"
        '
        'useandclose2
        '
        resources.ApplyResources(Me.useandclose2, "useandclose2")
        Me.useandclose2.Name = "useandclose2"
        '
        'Separator2
        '
        Me.Separator2.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator2, "Separator2")
        Me.Separator2.Name = "Separator2"
        '
        'new1
        '
        resources.ApplyResources(Me.new1, "new1")
        Me.new1.Name = "new1"
        '
        'open1
        '
        resources.ApplyResources(Me.open1, "open1")
        Me.open1.Name = "open1"
        '
        'Separator3
        '
        Me.Separator3.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator3, "Separator3")
        Me.Separator3.Name = "Separator3"
        '
        'updateview1
        '
        resources.ApplyResources(Me.updateview1, "updateview1")
        Me.updateview1.Name = "updateview1"
        '
        'cmdUseObject
        '
        resources.ApplyResources(Me.cmdUseObject, "cmdUseObject")
        Me.cmdUseObject.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.Borderless
        Me.cmdUseObject.DropDownContextMenu = Me.ctxUseObjects
        Me.cmdUseObject.HighlightActiveButton = False
        Me.cmdUseObject.Name = "cmdUseObject"
        '
        'TabPicker
        '
        Me.TabPicker.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.TabPicker, "TabPicker")
        Me.TabPicker.Name = "TabPicker"
        Me.TabPicker.PageBorder = Janus.Windows.UI.Tab.PageBorder.Thick
        Me.TabPicker.VisualStyle = Janus.Windows.UI.Tab.TabVisualStyle.Office2007
        '
        'WinObjectPickerBase
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Caption = "Objekte auswählen"
        Me.CaptionImage = CType(resources.GetObject("$this.CaptionImage"), System.Drawing.Image)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.TopRebar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.HelpButtonMode = Quavitix.CERP.LibSystem.CERPDialog.HelpButtonModes.NoHelp
        Me.IsCaptionAreaIcon = True
        Me.Name = "WinObjectPickerBase"
        Me.Controls.SetChildIndex(Me.TopRebar1, 0)
        Me.Controls.SetChildIndex(Me.StatusBar, 0)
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
        CType(Me.ctxActions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxUseObjects, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabPicker, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents StatusBar As Janus.Windows.UI.StatusBar.UIStatusBar
    Protected WithEvents cmdUseObject As Janus.Windows.EditControls.UIButton
    Protected WithEvents cmdActions As Janus.Windows.EditControls.UIButton
    Protected WithEvents TabPicker As Janus.Windows.UI.Tab.UITab
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents use As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents useandclose As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents use1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents useandclose1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents new2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents updateview As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents use2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents useandclose2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents new1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents updateview1 As Janus.Windows.UI.CommandBars.UICommand
    Protected WithEvents ctxUseObjects As Janus.Windows.UI.CommandBars.UIContextMenu
    Protected WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
    Protected WithEvents ctxActions As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents open As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents open1 As Janus.Windows.UI.CommandBars.UICommand
End Class
End Namespace
