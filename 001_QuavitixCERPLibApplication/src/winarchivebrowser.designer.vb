<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinArchiveBrowser
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExRibbonPanel

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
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
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinArchiveBrowser))
        Dim gridArchives_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.rtgStartActions = New Janus.Windows.Ribbon.RibbonGroup()
        Me.rtgCmdStartActionsClose = New Janus.Windows.Ribbon.ButtonCommand()
        Me.gridArchives = New Quavitix.CERP.LibControls.CERPGridEX()
        Me.rtgStartEdit = New Janus.Windows.Ribbon.RibbonGroup()
        Me.rtgCmdStartEditSelectAll = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rtgCmdStartEditOpen = New Janus.Windows.Ribbon.ButtonCommand()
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
        CType(Me.gridArchives, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Ribbon
        '
        Me.Ribbon.HelpButton.Image = CType(resources.GetObject("Ribbon.HelpButton.Image"), System.Drawing.Image)
        CType(Me.Ribbon.HelpButton, Janus.Windows.Ribbon.CommandBase).Key = "HelpButton"
        resources.ApplyResources(Me.Ribbon, "Ribbon")
        Me.Ribbon.SuperTipComponent.AutoPopDelay = 2000
        Me.Ribbon.SuperTipComponent.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ribbon.SuperTipComponent.ImageList = Nothing
        '
        'rtStart
        '
        Me.rtStart.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.rtgStartActions, Me.rtgStartEdit})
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
        '
        'PanelTitle
        '
        CType(Me.PanelTitle, Janus.Windows.UI.Dock.UIPanelBase).Id = New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e")
        Me.PanelManager.Panels.Add(CType(Me.PanelTitle, Janus.Windows.UI.Dock.UIPanelBase))
        '
        'PanelRibbon
        '
        CType(Me.PanelRibbon, Janus.Windows.UI.Dock.UIPanelBase).Id = New System.Guid("c0e3d2e0-2cc7-403d-9fa9-5cedb100f24f")
        Me.PanelManager.Panels.Add(CType(Me.PanelRibbon, Janus.Windows.UI.Dock.UIPanelBase))
        '
        'PanelContent
        '
        CType(Me.PanelContent, Janus.Windows.UI.Dock.UIPanelBase).Id = New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93")
        Me.PanelManager.Panels.Add(CType(Me.PanelContent, Janus.Windows.UI.Dock.UIPanelBase))
        '
        'Panel Layouts
        '
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), CType(1, Janus.Windows.UI.Dock.PanelDockStyle), New System.Drawing.Size(777, 48), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("c0e3d2e0-2cc7-403d-9fa9-5cedb100f24f"), CType(1, Janus.Windows.UI.Dock.PanelDockStyle), New System.Drawing.Size(854, 92), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), CType(4, Janus.Windows.UI.Dock.PanelDockStyle), New System.Drawing.Size(854, 478), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("c0e3d2e0-2cc7-403d-9fa9-5cedb100f24f"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.gridArchives)
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
        '
        'PanelTitleContainer
        '
        resources.ApplyResources(Me.PanelTitleContainer, "PanelTitleContainer")
        '
        'PanelTitle
        '
        CType(Me.PanelTitle, Janus.Windows.UI.Dock.UIPanelBase).CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        CType(Me.PanelTitle, Janus.Windows.UI.Dock.UIPanelBase).CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.PanelTitle, "PanelTitle")
        '
        'PanelContent
        '
        CType(Me.PanelContent, Janus.Windows.UI.Dock.UIPanelBase).CaptionFormatStyle.Font = New System.Drawing.Font("Arial Narrow", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CType(Me.PanelContent, Janus.Windows.UI.Dock.UIPanelBase).CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        resources.ApplyResources(Me.PanelContent, "PanelContent")
        CType(Me.PanelContent, Janus.Windows.UI.Dock.UIPanelBase).CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.Normal
        CType(Me.PanelContent, Janus.Windows.UI.Dock.UIPanelBase).CaptionVisible = Janus.Windows.UI.InheritableBoolean.True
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
        'rtgStartActions
        '
        Me.rtgStartActions.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdStartActionsClose})
        Me.rtgStartActions.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartActions
        CType(Me.rtgStartActions, Janus.Windows.Ribbon.CommandBase).Key = "startactions"
        CType(Me.rtgStartActions, Janus.Windows.Ribbon.CommandBase).Name = "rtgStartActions"
        '
        'rtgCmdStartActionsClose
        '
        resources.ApplyResources(Me.rtgCmdStartActionsClose, "rtgCmdStartActionsClose")
        CType(Me.rtgCmdStartActionsClose, Janus.Windows.Ribbon.CommandBase).Key = "startactionsclose"
        CType(Me.rtgCmdStartActionsClose, Janus.Windows.Ribbon.CommandBase).Name = "rtgCmdStartActionsClose"
        '
        'gridArchives
        '
        Me.gridArchives.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.True
        Me.gridArchives.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        resources.ApplyResources(Me.gridArchives, "gridArchives")
        Me.gridArchives.CanPrint = False
        Me.gridArchives.CellToolTip = Janus.Windows.GridEX.CellToolTip.AlwaysOn
        Me.gridArchives.ColumnAutoResize = True
        Me.gridArchives.ColumnLockIndicator = ""
        Me.gridArchives.ColumnLockState = ""
        Me.gridArchives.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Flat
        Me.gridArchives.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.OnlyCurrent
        resources.ApplyResources(gridArchives_DesignTimeLayout, "gridArchives_DesignTimeLayout")
        Me.gridArchives.DesignTimeLayout = gridArchives_DesignTimeLayout
        Me.gridArchives.FilterEnterSelectsResult = True
        Me.gridArchives.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridArchives.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.gridArchives.FirstCursorAsFilter = False
        Me.gridArchives.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.UsingColors
        Me.gridArchives.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridArchives.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridArchives.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gridArchives.GroupByBoxVisible = False
        Me.gridArchives.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
        Me.gridArchives.GroupRowFormatStyle.FontName = "Tahoma"
        Me.gridArchives.GroupRowFormatStyle.FontSize = 8!
        Me.gridArchives.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.Outlook2003
        Me.gridArchives.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridArchives.IndexColumnKey = "id"
        Me.gridArchives.Name = "gridArchives"
        Me.gridArchives.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Wide
        Me.gridArchives.RaiseRowDoubleClickOnEnter = True
        Me.gridArchives.RaiseRowEnterPressed = True
        Me.gridArchives.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.Stretch
        Me.gridArchives.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.False
        Me.gridArchives.RowFormatStyle.FontName = "Tahoma"
        Me.gridArchives.RowFormatStyle.FontSize = 8!
        Me.gridArchives.SaveColumnSettings = True
        Me.gridArchives.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.gridArchives.SelectedFormatStyle.Alpha = 200
        Me.gridArchives.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.Integral
        Me.gridArchives.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.gridArchives.SelectPreviousEnabled = False
        Me.gridArchives.SuppressCellChangeEvents = False
        Me.gridArchives.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.NextControl
        Me.gridArchives.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'rtgStartEdit
        '
        Me.rtgStartEdit.CenterItems = True
        Me.rtgStartEdit.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdStartEditSelectAll, Me.rtgCmdStartEditOpen})
        Me.rtgStartEdit.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartEdit
        CType(Me.rtgStartEdit, Janus.Windows.Ribbon.CommandBase).Key = "startedit"
        CType(Me.rtgStartEdit, Janus.Windows.Ribbon.CommandBase).Name = "rtgStartEdit"
        resources.ApplyResources(Me.rtgStartEdit, "rtgStartEdit")
        '
        'rtgCmdStartEditSelectAll
        '
        resources.ApplyResources(Me.rtgCmdStartEditSelectAll, "rtgCmdStartEditSelectAll")
        CType(Me.rtgCmdStartEditSelectAll, Janus.Windows.Ribbon.CommandBase).Key = "starteditselectall"
        CType(Me.rtgCmdStartEditSelectAll, Janus.Windows.Ribbon.CommandBase).Name = "rtgCmdStartEditSelectAll"
        Me.rtgCmdStartEditSelectAll.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.SmallImageAndTextOrLargeImage
        '
        'rtgCmdStartEditOpen
        '
        resources.ApplyResources(Me.rtgCmdStartEditOpen, "rtgCmdStartEditOpen")
        CType(Me.rtgCmdStartEditOpen, Janus.Windows.Ribbon.CommandBase).Key = "starteditopen"
        CType(Me.rtgCmdStartEditOpen, Janus.Windows.Ribbon.CommandBase).Name = "rtgCmdStartEditOpen"
        Me.rtgCmdStartEditOpen.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.SmallImageAndTextOrLargeImage
        '
        'WinArchiveBrowser
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "WinArchiveBrowser"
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
        CType(Me.gridArchives, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rtgStartActions As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rtgCmdStartActionsClose As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents gridArchives As Quavitix.CERP.LibControls.CERPGridEX
    Friend WithEvents rtgStartEdit As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rtgCmdStartEditSelectAll As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rtgCmdStartEditOpen As Janus.Windows.Ribbon.ButtonCommand

End Class
