<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinFileStorageCacheManager
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExRibbonPanel

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinFileStorageCacheManager))
        Dim gridFiles_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.RibbonGroupClose = New Janus.Windows.Ribbon.RibbonGroup()
        Me.rtgCmdClose = New Janus.Windows.Ribbon.ButtonCommand()
        Me.RibbonGroupActions = New Janus.Windows.Ribbon.RibbonGroup()
        Me.ButtonCommand2 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.ButtonCommand1 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.SeparatorCommand1 = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.ButtonCommand4 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.ButtonCommand3 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.UiStatusBar1 = New Janus.Windows.UI.StatusBar.UIStatusBar()
        Me.gridFiles = New Quavitix.CERP.LibControls.CERPGridEX()
        Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.fileopen = New Janus.Windows.UI.CommandBars.UICommand("fileopen")
        Me.filecheckin = New Janus.Windows.UI.CommandBars.UICommand("filecheckin")
        Me.ctxFIles = New Janus.Windows.UI.CommandBars.UIContextMenu()
        Me.fileopen1 = New Janus.Windows.UI.CommandBars.UICommand("fileopen")
        Me.filecheckin1 = New Janus.Windows.UI.CommandBars.UICommand("filecheckin")
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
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
        CType(Me.gridFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxFIles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Ribbon
        '
        Me.Ribbon.HelpButton.Image = CType(resources.GetObject("Ribbon.HelpButton.Image"), System.Drawing.Image)
        Me.Ribbon.HelpButton.Key = "HelpButton"
        resources.ApplyResources(Me.Ribbon, "Ribbon")
        Me.Ribbon.SuperTipComponent.AutoPopDelay = 2000
        Me.Ribbon.SuperTipComponent.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ribbon.SuperTipComponent.ImageList = Nothing
        '
        'rtStart
        '
        Me.rtStart.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.RibbonGroupClose, Me.RibbonGroupActions})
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
        Me.PanelRibbon.Id = New System.Guid("c0e3d2e0-2cc7-403d-9fa9-5cedb100f24f")
        Me.PanelManager.Panels.Add(Me.PanelRibbon)
        Me.PanelContent.Id = New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(590, 48), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("c0e3d2e0-2cc7-403d-9fa9-5cedb100f24f"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(590, 92), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(590, 443), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("c0e3d2e0-2cc7-403d-9fa9-5cedb100f24f"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.gridFiles)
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
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        resources.ApplyResources(Me.PanelContent, "PanelContent")
        Me.PanelContent.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.Default
        Me.PanelContent.CaptionVisible = Janus.Windows.UI.InheritableBoolean.False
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
        'RibbonGroupClose
        '
        Me.RibbonGroupClose.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdClose})
        Me.RibbonGroupClose.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroupClose
        Me.RibbonGroupClose.Key = "close"
        Me.RibbonGroupClose.Name = "RibbonGroupClose"
        '
        'rtgCmdClose
        '
        resources.ApplyResources(Me.rtgCmdClose, "rtgCmdClose")
        Me.rtgCmdClose.Key = "close"
        Me.rtgCmdClose.Name = "rtgCmdClose"
        '
        'RibbonGroupActions
        '
        Me.RibbonGroupActions.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ButtonCommand2, Me.ButtonCommand1, Me.SeparatorCommand1, Me.ButtonCommand4, Me.ButtonCommand3})
        Me.RibbonGroupActions.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroupActions
        Me.RibbonGroupActions.Key = "actions"
        Me.RibbonGroupActions.Name = "RibbonGroupActions"
        resources.ApplyResources(Me.RibbonGroupActions, "RibbonGroupActions")
        '
        'ButtonCommand2
        '
        resources.ApplyResources(Me.ButtonCommand2, "ButtonCommand2")
        Me.ButtonCommand2.Key = "fileopen"
        Me.ButtonCommand2.Name = "ButtonCommand2"
        '
        'ButtonCommand1
        '
        resources.ApplyResources(Me.ButtonCommand1, "ButtonCommand1")
        Me.ButtonCommand1.Key = "filecheckin"
        Me.ButtonCommand1.Name = "ButtonCommand1"
        '
        'SeparatorCommand1
        '
        Me.SeparatorCommand1.Key = "SeparatorCommand1"
        Me.SeparatorCommand1.Name = "SeparatorCommand1"
        '
        'ButtonCommand4
        '
        resources.ApplyResources(Me.ButtonCommand4, "ButtonCommand4")
        Me.ButtonCommand4.Key = "filecancel"
        Me.ButtonCommand4.Name = "ButtonCommand4"
        Me.ButtonCommand4.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        '
        'ButtonCommand3
        '
        resources.ApplyResources(Me.ButtonCommand3, "ButtonCommand3")
        Me.ButtonCommand3.Key = "viewrefresh"
        Me.ButtonCommand3.Name = "ButtonCommand3"
        Me.ButtonCommand3.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        '
        'UiStatusBar1
        '
        resources.ApplyResources(Me.UiStatusBar1, "UiStatusBar1")
        Me.UiStatusBar1.Name = "UiStatusBar1"
        Me.UiStatusBar1.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'gridFiles
        '
        Me.gridFiles.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.True
        Me.gridFiles.BorderStyle = Janus.Windows.GridEX.BorderStyle.NoBorder
        resources.ApplyResources(Me.gridFiles, "gridFiles")
        Me.gridFiles.CanPrint = False
        Me.gridFiles.CellToolTip = Janus.Windows.GridEX.CellToolTip.Show
        Me.gridFiles.ColumnAutoResize = True
        Me.gridFiles.ColumnLockIndicator = ""
        Me.gridFiles.ColumnLockState = ""
        Me.gridFiles.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gridFiles.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.DeleteWithConfirm
        resources.ApplyResources(gridFiles_DesignTimeLayout, "gridFiles_DesignTimeLayout")
        Me.gridFiles.DesignTimeLayout = gridFiles_DesignTimeLayout
        Me.gridFiles.FilterEnterSelectsResult = True
        Me.gridFiles.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridFiles.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.gridFiles.FirstCursorAsFilter = False
        Me.gridFiles.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.UseFormatStyle
        Me.gridFiles.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridFiles.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridFiles.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gridFiles.GroupByBoxVisible = False
        Me.gridFiles.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
        Me.gridFiles.GroupRowFormatStyle.FontName = "Tahoma"
        Me.gridFiles.GroupRowFormatStyle.FontSize = 8.0!
        Me.gridFiles.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.Outlook2003
        Me.gridFiles.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridFiles.IndexColumnKey = "id"
        Me.gridFiles.Name = "gridFiles"
        Me.gridFiles.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Asynchronous
        Me.gridFiles.RaiseRowDoubleClickOnEnter = True
        Me.gridFiles.RaiseRowEnterPressed = True
        Me.gridFiles.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.Stretched
        Me.gridFiles.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.False
        Me.gridFiles.RowFormatStyle.FontName = "Tahoma"
        Me.gridFiles.RowFormatStyle.FontSize = 8.0!
        Me.gridFiles.SaveColumnSettings = True
        Me.gridFiles.ScrollBars = Janus.Windows.GridEX.ScrollBars.Automatic
        Me.gridFiles.SelectedFormatStyle.Alpha = 200
        Me.gridFiles.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.UseAlpha
        Me.gridFiles.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.gridFiles.SelectPreviousEnabled = False
        Me.gridFiles.SuppressCellChangeEvents = False
        Me.gridFiles.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.ControlNavigation
        Me.gridFiles.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'CommandManager
        '
        Me.CommandManager.BottomRebar = Me.BottomRebar1
        Me.CommandManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.fileopen, Me.filecheckin})
        Me.CommandManager.ContainerControl = Me
        Me.CommandManager.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.ctxFIles})
        Me.CommandManager.EditContextMenu.Key = resources.GetString("CommandManager.EditContextMenu.Key")
        Me.CommandManager.Id = New System.Guid("6bb0fffe-b09d-459e-b54f-c83c0d141c5f")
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
        'fileopen
        '
        resources.ApplyResources(Me.fileopen, "fileopen")
        Me.fileopen.Name = "fileopen"
        '
        'filecheckin
        '
        resources.ApplyResources(Me.filecheckin, "filecheckin")
        Me.filecheckin.Name = "filecheckin"
        '
        'ctxFIles
        '
        Me.ctxFIles.CommandManager = Me.CommandManager
        Me.ctxFIles.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.fileopen1, Me.filecheckin1})
        resources.ApplyResources(Me.ctxFIles, "ctxFIles")
        '
        'fileopen1
        '
        resources.ApplyResources(Me.fileopen1, "fileopen1")
        Me.fileopen1.Name = "fileopen1"
        '
        'filecheckin1
        '
        resources.ApplyResources(Me.filecheckin1, "filecheckin1")
        Me.filecheckin1.Name = "filecheckin1"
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
        'WinFileStorageCacheManager
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.UiStatusBar1)
        Me.Controls.Add(Me.TopRebar1)
        Me.Name = "WinFileStorageCacheManager"
        Me.ShowIcon = False
        Me.Controls.SetChildIndex(Me.TopRebar1, 0)
        Me.Controls.SetChildIndex(Me.UiStatusBar1, 0)
        Me.Controls.SetChildIndex(Me.PanelTitle, 0)
        Me.Controls.SetChildIndex(Me.PanelRibbon, 0)
        Me.Controls.SetChildIndex(Me.PanelContent, 0)
        Me.Controls.SetChildIndex(Me.GadgetMaximize, 0)
        Me.Controls.SetChildIndex(Me.GadgetClose, 0)
        Me.Controls.SetChildIndex(Me.GadgetMinimize, 0)
        Me.Controls.SetChildIndex(Me.GadgetHelp, 0)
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
        CType(Me.gridFiles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxFIles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonGroupClose As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rtgCmdClose As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents RibbonGroupActions As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents ButtonCommand2 As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents ButtonCommand1 As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents UiStatusBar1 As Janus.Windows.UI.StatusBar.UIStatusBar
    Friend WithEvents gridFiles As Quavitix.CERP.LibControls.CERPGridEX
    Friend WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents fileopen As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents filecheckin As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ctxFIles As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents fileopen1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents filecheckin1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ButtonCommand3 As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents SeparatorCommand1 As Janus.Windows.Ribbon.SeparatorCommand
    Friend WithEvents ButtonCommand4 As Janus.Windows.Ribbon.ButtonCommand
End Class
