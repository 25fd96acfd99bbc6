<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uiMenuListDatabaseContentUser
    Inherits System.Windows.Forms.UserControl

    'UserControl1 overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim UiCommandCategory1 As Janus.Windows.UI.CommandBars.UICommandCategory = New Janus.Windows.UI.CommandBars.UICommandCategory()
        Dim UiCommandCategory2 As Janus.Windows.UI.CommandBars.UICommandCategory = New Janus.Windows.UI.CommandBars.UICommandCategory()
        Dim UiCommandCategory3 As Janus.Windows.UI.CommandBars.UICommandCategory = New Janus.Windows.UI.CommandBars.UICommandCategory()
        Dim UiCommandCategory4 As Janus.Windows.UI.CommandBars.UICommandCategory = New Janus.Windows.UI.CommandBars.UICommandCategory()
        Dim UiCommandCategory5 As Janus.Windows.UI.CommandBars.UICommandCategory = New Janus.Windows.UI.CommandBars.UICommandCategory()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(uiMenuListDatabaseContentUser))
        Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.Separator4 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Separator8 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Separator11 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Separator6 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Separator9 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Separator14 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Separator13 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Separator10 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Separator17 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.ToolNew1 = New Janus.Windows.UI.CommandBars.UICommand("FileToolNew")
        Me.ViewPreview2 = New Janus.Windows.UI.CommandBars.UICommand("ViewPreview")
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Ribbon = New Janus.Windows.Ribbon.Ribbon()
        Me.rtStart = New Janus.Windows.Ribbon.RibbonTab()
        Me.rtgStartNew = New Janus.Windows.Ribbon.RibbonGroup()
        Me.rtgCmdStartNewUser = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rtView = New Janus.Windows.Ribbon.RibbonTab()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ribbon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CommandManager
        '
        Me.CommandManager.BottomRebar = Me.BottomRebar1
        resources.ApplyResources(UiCommandCategory1, "UiCommandCategory1")
        resources.ApplyResources(UiCommandCategory2, "UiCommandCategory2")
        resources.ApplyResources(UiCommandCategory3, "UiCommandCategory3")
        resources.ApplyResources(UiCommandCategory4, "UiCommandCategory4")
        resources.ApplyResources(UiCommandCategory5, "UiCommandCategory5")
        Me.CommandManager.Categories.AddRange(New Janus.Windows.UI.CommandBars.UICommandCategory() {UiCommandCategory1, UiCommandCategory2, UiCommandCategory3, UiCommandCategory4, UiCommandCategory5})
        Me.CommandManager.CommandBarsFormatStyle.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CommandManager.CommandsStateStyles.DisabledFormatStyle.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CommandManager.CommandsStateStyles.FormatStyle.Font = New System.Drawing.Font("Tahoma", 11.25!)
        Me.CommandManager.CommandsStateStyles.HotFormatStyle.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CommandManager.CommandsStateStyles.PressedFormatStyle.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CommandManager.CommandsStateStyles.SelectedFormatStyle.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CommandManager.ContainerControl = Me
        Me.CommandManager.EditContextMenu.Key = resources.GetString("CommandManager.EditContextMenu.Key")
        Me.CommandManager.Id = New System.Guid("7716d8ec-a4a5-4633-8b76-ff52bf0e6f3d")
        Me.CommandManager.LeftRebar = Me.LeftRebar1
        Me.CommandManager.PopupSettings.StateStyles.DisabledFormatStyle.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CommandManager.PopupSettings.StateStyles.FormatStyle.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CommandManager.PopupSettings.StateStyles.HotFormatStyle.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CommandManager.PopupSettings.StateStyles.PressedFormatStyle.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CommandManager.PopupSettings.StateStyles.SelectedFormatStyle.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CommandManager.RightRebar = Me.RightRebar1
        Me.CommandManager.TopRebar = Me.TopRebar1
        Me.CommandManager.VisualStyle = Janus.Windows.UI.VisualStyle.VS2010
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
        'Separator4
        '
        Me.Separator4.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator4, "Separator4")
        Me.Separator4.Name = "Separator4"
        '
        'Separator8
        '
        Me.Separator8.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator8, "Separator8")
        Me.Separator8.Name = "Separator8"
        '
        'Separator11
        '
        Me.Separator11.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator11, "Separator11")
        Me.Separator11.Name = "Separator11"
        '
        'Separator6
        '
        Me.Separator6.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator6, "Separator6")
        Me.Separator6.Name = "Separator6"
        '
        'Separator9
        '
        Me.Separator9.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator9, "Separator9")
        Me.Separator9.Name = "Separator9"
        '
        'Separator14
        '
        Me.Separator14.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator14, "Separator14")
        Me.Separator14.Name = "Separator14"
        Me.Separator14.Visible = Janus.Windows.UI.InheritableBoolean.[False]
        '
        'Separator13
        '
        Me.Separator13.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator13, "Separator13")
        Me.Separator13.Name = "Separator13"
        '
        'Separator10
        '
        Me.Separator10.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator10, "Separator10")
        Me.Separator10.Name = "Separator10"
        '
        'Separator17
        '
        Me.Separator17.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator17, "Separator17")
        Me.Separator17.Name = "Separator17"
        '
        'ToolNew1
        '
        resources.ApplyResources(Me.ToolNew1, "ToolNew1")
        Me.ToolNew1.Name = "ToolNew1"
        '
        'ViewPreview2
        '
        resources.ApplyResources(Me.ViewPreview2, "ViewPreview2")
        Me.ViewPreview2.Name = "ViewPreview2"
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator1, "Separator1")
        Me.Separator1.Name = "Separator1"
        '
        'Ribbon
        '
        resources.ApplyResources(Me.Ribbon, "Ribbon")
        Me.Ribbon.HelpButton.Image = CType(resources.GetObject("Ribbon.HelpButton.Image"), System.Drawing.Image)
        Me.Ribbon.HelpButton.Key = "HelpButton"
        Me.Ribbon.Name = "Ribbon"
        Me.Ribbon.SuperTipComponent.AutoPopDelay = 2000
        Me.Ribbon.SuperTipComponent.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ribbon.SuperTipComponent.ImageList = Nothing
        Me.Ribbon.Tabs.AddRange(New Janus.Windows.Ribbon.RibbonTab() {Me.rtStart, Me.rtView})
        Me.Ribbon.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2007
        '
        'rtStart
        '
        Me.rtStart.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.rtgStartNew})
        Me.rtStart.Key = "start"
        Me.rtStart.Name = "rtStart"
        resources.ApplyResources(Me.rtStart, "rtStart")
        '
        'rtgStartNew
        '
        Me.rtgStartNew.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdStartNewUser})
        Me.rtgStartNew.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartNew
        Me.rtgStartNew.Key = "startnew"
        Me.rtgStartNew.Name = "rtgStartNew"
        resources.ApplyResources(Me.rtgStartNew, "rtgStartNew")
        '
        'rtgCmdStartNewUser
        '
        resources.ApplyResources(Me.rtgCmdStartNewUser, "rtgCmdStartNewUser")
        Me.rtgCmdStartNewUser.Key = "startnewuser"
        Me.rtgCmdStartNewUser.Name = "rtgCmdStartNewUser"
        '
        'rtView
        '
        Me.rtView.Key = "view"
        Me.rtView.Name = "rtView"
        resources.ApplyResources(Me.rtView, "rtView")
        '
        'uiMenuListDatabaseContentUser
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Ribbon)
        Me.Controls.Add(Me.TopRebar1)
        Me.Name = "uiMenuListDatabaseContentUser"
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ribbon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents ToolNew1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ViewPreview2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator4 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator8 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator11 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator14 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator10 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator17 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator13 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents rtStart As Janus.Windows.Ribbon.RibbonTab
    Friend WithEvents rtView As Janus.Windows.Ribbon.RibbonTab
    Public WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
    Public WithEvents Ribbon As Janus.Windows.Ribbon.Ribbon
    Friend WithEvents Separator6 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator9 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents rtgStartNew As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rtgCmdStartNewUser As Janus.Windows.Ribbon.ButtonCommand
End Class
