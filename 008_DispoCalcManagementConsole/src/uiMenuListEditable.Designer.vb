<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uiMenuListEditable
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim UiCommandCategory1 As Janus.Windows.UI.CommandBars.UICommandCategory = New Janus.Windows.UI.CommandBars.UICommandCategory()
        Dim UiCommandCategory2 As Janus.Windows.UI.CommandBars.UICommandCategory = New Janus.Windows.UI.CommandBars.UICommandCategory()
        Dim UiCommandCategory3 As Janus.Windows.UI.CommandBars.UICommandCategory = New Janus.Windows.UI.CommandBars.UICommandCategory()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(uiMenuListEditable))
        Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.File = New Janus.Windows.UI.CommandBars.UICommand("File")
        Me.FileNew1 = New Janus.Windows.UI.CommandBars.UICommand("FileNew")
        Me.Separator4 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.FileSave2 = New Janus.Windows.UI.CommandBars.UICommand("starteditsave")
        Me.View = New Janus.Windows.UI.CommandBars.UICommand("View")
        Me.ViewPreview1 = New Janus.Windows.UI.CommandBars.UICommand("ViewPreview")
        Me.ViewPreview = New Janus.Windows.UI.CommandBars.UICommand("ViewPreview")
        Me.FileNew = New Janus.Windows.UI.CommandBars.UICommand("FileNew")
        Me.Separator7 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Actions = New Janus.Windows.UI.CommandBars.UICommand("Actions")
        Me.Separator3 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.starteditsave = New Janus.Windows.UI.CommandBars.UICommand("starteditsave")
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.Calendar1 = New Janus.Windows.Schedule.Calendar()
        Me.Ribbon = New Janus.Windows.Ribbon.Ribbon()
        Me.rtStart = New Janus.Windows.Ribbon.RibbonTab()
        Me.RibbonGroup2 = New Janus.Windows.Ribbon.RibbonGroup()
        Me.rtgCmdStartEditSave = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rtgStartEdit = New Janus.Windows.Ribbon.RibbonGroup()
        Me.rtgCmdStartEditAdmin = New Janus.Windows.Ribbon.ButtonCommand()
        Me.ButtonCommand1 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.RibbonGroup1 = New Janus.Windows.Ribbon.RibbonGroup()
        Me.ButtonCommandStartViewColumnID = New Janus.Windows.Ribbon.ButtonCommand()
        Me.RibbonTab1 = New Janus.Windows.Ribbon.RibbonTab()
        Me.RibbonGroup3 = New Janus.Windows.Ribbon.RibbonGroup()
        Me.ButtonCommandViewColumnID = New Janus.Windows.Ribbon.ButtonCommand()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Calendar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ribbon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CommandManager
        '
        Me.CommandManager.BottomRebar = Me.BottomRebar1
        resources.ApplyResources(UiCommandCategory1, "UiCommandCategory1")
        resources.ApplyResources(UiCommandCategory2, "UiCommandCategory2")
        resources.ApplyResources(UiCommandCategory3, "UiCommandCategory3")
        Me.CommandManager.Categories.AddRange(New Janus.Windows.UI.CommandBars.UICommandCategory() {UiCommandCategory1, UiCommandCategory2, UiCommandCategory3})
        Me.CommandManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.File, Me.View, Me.ViewPreview, Me.FileNew, Me.Actions, Me.starteditsave})
        Me.CommandManager.ContainerControl = Me
        Me.CommandManager.EditContextMenu.Key = resources.GetString("CommandManager.EditContextMenu.Key")
        Me.CommandManager.Id = New System.Guid("ed2d4aa6-c06c-4408-b70e-c9ca85f53367")
        Me.CommandManager.LeftRebar = Me.LeftRebar1
        Me.CommandManager.RightRebar = Me.RightRebar1
        Me.CommandManager.TopRebar = Me.TopRebar1
        Me.CommandManager.VisualStyle = Janus.Windows.UI.VisualStyle.VS2015Light
        '
        'BottomRebar1
        '
        Me.BottomRebar1.CommandManager = Me.CommandManager
        resources.ApplyResources(Me.BottomRebar1, "BottomRebar1")
        Me.BottomRebar1.Name = "BottomRebar1"
        '
        'File
        '
        resources.ApplyResources(Me.File, "File")
        Me.File.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.FileNew1, Me.Separator4, Me.FileSave2})
        Me.File.MergeType = Janus.Windows.UI.CommandBars.CommandMergeType.MergeInsert
        Me.File.Name = "File"
        '
        'FileNew1
        '
        resources.ApplyResources(Me.FileNew1, "FileNew1")
        Me.FileNew1.MergeType = Janus.Windows.UI.CommandBars.CommandMergeType.MergeInsert
        Me.FileNew1.Name = "FileNew1"
        '
        'Separator4
        '
        Me.Separator4.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator4, "Separator4")
        Me.Separator4.Name = "Separator4"
        '
        'FileSave2
        '
        resources.ApplyResources(Me.FileSave2, "FileSave2")
        Me.FileSave2.Name = "FileSave2"
        '
        'View
        '
        resources.ApplyResources(Me.View, "View")
        Me.View.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.ViewPreview1})
        Me.View.Name = "View"
        '
        'ViewPreview1
        '
        resources.ApplyResources(Me.ViewPreview1, "ViewPreview1")
        Me.ViewPreview1.Name = "ViewPreview1"
        '
        'ViewPreview
        '
        resources.ApplyResources(Me.ViewPreview, "ViewPreview")
        Me.ViewPreview.MergeType = Janus.Windows.UI.CommandBars.CommandMergeType.MergeReplace
        Me.ViewPreview.Name = "ViewPreview"
        '
        'FileNew
        '
        resources.ApplyResources(Me.FileNew, "FileNew")
        Me.FileNew.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Separator7})
        Me.FileNew.MergeType = Janus.Windows.UI.CommandBars.CommandMergeType.MergeReplace
        Me.FileNew.Name = "FileNew"
        '
        'Separator7
        '
        Me.Separator7.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator7, "Separator7")
        Me.Separator7.Name = "Separator7"
        '
        'Actions
        '
        resources.ApplyResources(Me.Actions, "Actions")
        Me.Actions.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Separator3})
        Me.Actions.MergeType = Janus.Windows.UI.CommandBars.CommandMergeType.MergeInsert
        Me.Actions.Name = "Actions"
        '
        'Separator3
        '
        Me.Separator3.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator3, "Separator3")
        Me.Separator3.MergeType = Janus.Windows.UI.CommandBars.CommandMergeType.MergeInsert
        Me.Separator3.Name = "Separator3"
        '
        'starteditsave
        '
        resources.ApplyResources(Me.starteditsave, "starteditsave")
        Me.starteditsave.Name = "starteditsave"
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
        'Calendar1
        '
        Me.Calendar1.BorderStyle = Janus.Windows.Schedule.BorderStyle.None
        Me.Calendar1.FirstMonth = New Date(2006, 3, 1, 0, 0, 0, 0)
        resources.ApplyResources(Me.Calendar1, "Calendar1")
        Me.Calendar1.Name = "Calendar1"
        '
        'Ribbon
        '
        resources.ApplyResources(Me.Ribbon, "Ribbon")
        Me.Ribbon.HelpButton.Image = CType(resources.GetObject("Ribbon.HelpButton.Image"), System.Drawing.Image)
        Me.Ribbon.HelpButton.Key = "HelpButton"
        Me.Ribbon.Name = "Ribbon"
        Me.Ribbon.SuperTipComponent.AutoPopDelay = 2000
        Me.Ribbon.SuperTipComponent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ribbon.SuperTipComponent.ImageList = Nothing
        Me.Ribbon.Tabs.AddRange(New Janus.Windows.Ribbon.RibbonTab() {Me.rtStart, Me.RibbonTab1})
        Me.Ribbon.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2010
        '
        'rtStart
        '
        Me.rtStart.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.RibbonGroup2, Me.rtgStartEdit, Me.RibbonGroup1})
        Me.rtStart.Key = "start"
        Me.rtStart.Name = "rtStart"
        resources.ApplyResources(Me.rtStart, "rtStart")
        '
        'RibbonGroup2
        '
        Me.RibbonGroup2.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdStartEditSave})
        Me.RibbonGroup2.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroup2
        Me.RibbonGroup2.Key = "RibbonGroup2"
        resources.ApplyResources(Me.RibbonGroup2, "RibbonGroup2")
        Me.RibbonGroup2.Name = "RibbonGroup2"
        '
        'rtgCmdStartEditSave
        '
        Me.rtgCmdStartEditSave.Enabled = False
        resources.ApplyResources(Me.rtgCmdStartEditSave, "rtgCmdStartEditSave")
        Me.rtgCmdStartEditSave.Key = "starteditsave"
        Me.rtgCmdStartEditSave.MergeType = Janus.Windows.Ribbon.CommandMergeType.MergeReplace
        Me.rtgCmdStartEditSave.Name = "rtgCmdStartEditSave"
        '
        'rtgStartEdit
        '
        Me.rtgStartEdit.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdStartEditAdmin, Me.ButtonCommand1})
        Me.rtgStartEdit.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartEdit
        Me.rtgStartEdit.Key = "startedit"
        resources.ApplyResources(Me.rtgStartEdit, "rtgStartEdit")
        Me.rtgStartEdit.Name = "rtgStartEdit"
        '
        'rtgCmdStartEditAdmin
        '
        resources.ApplyResources(Me.rtgCmdStartEditAdmin, "rtgCmdStartEditAdmin")
        Me.rtgCmdStartEditAdmin.Key = "starteditadmin"
        Me.rtgCmdStartEditAdmin.MergeType = Janus.Windows.Ribbon.CommandMergeType.MergeReplace
        Me.rtgCmdStartEditAdmin.Name = "rtgCmdStartEditAdmin"
        '
        'ButtonCommand1
        '
        resources.ApplyResources(Me.ButtonCommand1, "ButtonCommand1")
        Me.ButtonCommand1.Key = "starteditcopynew"
        Me.ButtonCommand1.MergeType = Janus.Windows.Ribbon.CommandMergeType.MergeReplace
        Me.ButtonCommand1.Name = "ButtonCommand1"
        '
        'RibbonGroup1
        '
        Me.RibbonGroup1.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ButtonCommandStartViewColumnID})
        Me.RibbonGroup1.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroup1
        Me.RibbonGroup1.Key = "startview"
        resources.ApplyResources(Me.RibbonGroup1, "RibbonGroup1")
        Me.RibbonGroup1.Name = "RibbonGroup1"
        '
        'ButtonCommandStartViewColumnID
        '
        resources.ApplyResources(Me.ButtonCommandStartViewColumnID, "ButtonCommandStartViewColumnID")
        Me.ButtonCommandStartViewColumnID.Key = "startviewcolumnid"
        Me.ButtonCommandStartViewColumnID.Name = "ButtonCommandStartViewColumnID"
        '
        'RibbonTab1
        '
        Me.RibbonTab1.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.RibbonGroup3})
        Me.RibbonTab1.Key = "view"
        Me.RibbonTab1.Name = "RibbonTab1"
        resources.ApplyResources(Me.RibbonTab1, "RibbonTab1")
        '
        'RibbonGroup3
        '
        Me.RibbonGroup3.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ButtonCommandViewColumnID})
        Me.RibbonGroup3.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroup3
        Me.RibbonGroup3.Key = "viewlist"
        Me.RibbonGroup3.Name = "RibbonGroup3"
        resources.ApplyResources(Me.RibbonGroup3, "RibbonGroup3")
        '
        'ButtonCommandViewColumnID
        '
        resources.ApplyResources(Me.ButtonCommandViewColumnID, "ButtonCommandViewColumnID")
        Me.ButtonCommandViewColumnID.Key = "viewcolumnid"
        Me.ButtonCommandViewColumnID.MergeType = Janus.Windows.Ribbon.CommandMergeType.MergeReplace
        Me.ButtonCommandViewColumnID.Name = "ButtonCommandViewColumnID"
        '
        'uiMenuListEditable
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Ribbon)
        Me.Controls.Add(Me.TopRebar1)
        Me.Name = "uiMenuListEditable"
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Calendar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ribbon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents Calendar1 As Janus.Windows.Schedule.Calendar
    Friend WithEvents View As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ViewPreview As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ViewPreview1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents File As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents FileNew1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents FileNew As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator7 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Actions As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents starteditsave As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator4 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents FileSave2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Ribbon As Janus.Windows.Ribbon.Ribbon
    Friend WithEvents rtStart As Janus.Windows.Ribbon.RibbonTab
    Public WithEvents rtgStartEdit As Janus.Windows.Ribbon.RibbonGroup
    Public WithEvents rtgCmdStartEditSave As Janus.Windows.Ribbon.ButtonCommand
    Public WithEvents rtgCmdStartEditAdmin As Janus.Windows.Ribbon.ButtonCommand
    Public WithEvents ButtonCommand1 As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents RibbonGroup1 As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents ButtonCommandStartViewColumnID As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents RibbonGroup2 As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents RibbonTab1 As Janus.Windows.Ribbon.RibbonTab
    Friend WithEvents RibbonGroup3 As Janus.Windows.Ribbon.RibbonGroup
    Public WithEvents ButtonCommandViewColumnID As Janus.Windows.Ribbon.ButtonCommand
End Class
