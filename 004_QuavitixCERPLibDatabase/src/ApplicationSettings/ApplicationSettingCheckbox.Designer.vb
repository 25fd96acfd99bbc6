Namespace ApplicationSettings
Partial Class ApplicationSettingCheckbox
    Inherits Janus.Windows.EditControls.UICheckBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ApplicationSettingCheckbox))
		Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
		Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
		Me.CheckboxResetdefault = New Janus.Windows.UI.CommandBars.UICommand("CheckboxResetdefault")
		Me.CheckboxInfo = New Janus.Windows.UI.CommandBars.UICommand("CheckboxInfo")
		Me.TextboxInfoSource1 = New Janus.Windows.UI.CommandBars.UICommand("CheckboxInfoSource")
		Me.TextboxInfoRights1 = New Janus.Windows.UI.CommandBars.UICommand("CheckboxInfoRights")
		Me.TextboxInfoPath1 = New Janus.Windows.UI.CommandBars.UICommand("CheckboxInfoPath")
		Me.TextboxInfoDefaultvalue1 = New Janus.Windows.UI.CommandBars.UICommand("CheckboxInfoDefaultvalue")
		Me.CheckboxInfoSource = New Janus.Windows.UI.CommandBars.UICommand("CheckboxInfoSource")
		Me.CheckboxInfoRights = New Janus.Windows.UI.CommandBars.UICommand("CheckboxInfoRights")
		Me.CheckboxInfoDefaultvalue = New Janus.Windows.UI.CommandBars.UICommand("CheckboxInfoDefaultvalue")
		Me.CheckboxInfoPath = New Janus.Windows.UI.CommandBars.UICommand("CheckboxInfoPath")
		Me.ctxCheckbox = New Janus.Windows.UI.CommandBars.UIContextMenu()
		Me.Separator4 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
		Me.Separator3 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
		Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
		Me.TextboxResetdefault1 = New Janus.Windows.UI.CommandBars.UICommand("CheckboxResetdefault")
		Me.Separator2 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
		Me.TextboxInfo1 = New Janus.Windows.UI.CommandBars.UICommand("CheckboxInfo")
		Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
		Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
		Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
		CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ctxCheckbox, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'CommandManager
		'
		Me.CommandManager.BottomRebar = Me.BottomRebar1
		Me.CommandManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.CheckboxResetdefault, Me.CheckboxInfo, Me.CheckboxInfoSource, Me.CheckboxInfoRights, Me.CheckboxInfoDefaultvalue, Me.CheckboxInfoPath})
		Me.CommandManager.ContainerControl = Me
		Me.CommandManager.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.ctxCheckbox})
		CType(Me.CommandManager.EditContextMenu, Janus.Windows.UI.CommandBars.UIContextMenu).Key = resources.GetString("CommandManager.EditContextMenu.Key")
		Me.CommandManager.Id = New System.Guid("ca27f4b6-6825-4351-a3d3-4edaa8d6ceb8")
		Me.CommandManager.LeftRebar = Me.LeftRebar1
		Me.CommandManager.RightRebar = Me.RightRebar1
		Me.CommandManager.TopRebar = Me.TopRebar1
		Me.CommandManager.VisualStyle = CType(6, Janus.Windows.UI.VisualStyle)
		'
		'BottomRebar1
		'
		Me.BottomRebar1.CommandManager = Me.CommandManager
		resources.ApplyResources(Me.BottomRebar1, "BottomRebar1")
		Me.BottomRebar1.Name = "BottomRebar1"
		'
		'CheckboxResetdefault
		'
		resources.ApplyResources(Me.CheckboxResetdefault, "CheckboxResetdefault")
		Me.CheckboxResetdefault.Name = "CheckboxResetdefault"
		'
		'CheckboxInfo
		'
		Me.CheckboxInfo.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.TextboxInfoSource1, Me.TextboxInfoRights1, Me.TextboxInfoPath1, Me.TextboxInfoDefaultvalue1})
		resources.ApplyResources(Me.CheckboxInfo, "CheckboxInfo")
		Me.CheckboxInfo.Name = "CheckboxInfo"
		'
		'TextboxInfoSource1
		'
		resources.ApplyResources(Me.TextboxInfoSource1, "TextboxInfoSource1")
		Me.TextboxInfoSource1.Name = "TextboxInfoSource1"
		'
		'TextboxInfoRights1
		'
		resources.ApplyResources(Me.TextboxInfoRights1, "TextboxInfoRights1")
		Me.TextboxInfoRights1.Name = "TextboxInfoRights1"
		'
		'TextboxInfoPath1
		'
		resources.ApplyResources(Me.TextboxInfoPath1, "TextboxInfoPath1")
		Me.TextboxInfoPath1.Name = "TextboxInfoPath1"
		'
		'TextboxInfoDefaultvalue1
		'
		resources.ApplyResources(Me.TextboxInfoDefaultvalue1, "TextboxInfoDefaultvalue1")
		Me.TextboxInfoDefaultvalue1.Name = "TextboxInfoDefaultvalue1"
		'
		'CheckboxInfoSource
		'
		Me.CheckboxInfoSource.CommandType = Janus.Windows.UI.CommandBars.CommandType.Command
		resources.ApplyResources(Me.CheckboxInfoSource, "CheckboxInfoSource")
		Me.CheckboxInfoSource.Name = "CheckboxInfoSource"
		'
		'CheckboxInfoRights
		'
		Me.CheckboxInfoRights.CommandType = Janus.Windows.UI.CommandBars.CommandType.Command
		resources.ApplyResources(Me.CheckboxInfoRights, "CheckboxInfoRights")
		Me.CheckboxInfoRights.Name = "CheckboxInfoRights"
		'
		'CheckboxInfoDefaultvalue
		'
		Me.CheckboxInfoDefaultvalue.CommandType = Janus.Windows.UI.CommandBars.CommandType.Command
		resources.ApplyResources(Me.CheckboxInfoDefaultvalue, "CheckboxInfoDefaultvalue")
		Me.CheckboxInfoDefaultvalue.Name = "CheckboxInfoDefaultvalue"
		'
		'CheckboxInfoPath
		'
		Me.CheckboxInfoPath.CommandType = Janus.Windows.UI.CommandBars.CommandType.Command
		resources.ApplyResources(Me.CheckboxInfoPath, "CheckboxInfoPath")
		Me.CheckboxInfoPath.Name = "CheckboxInfoPath"
		'
		'ctxCheckbox
		'
		Me.ctxCheckbox.CommandManager = Me.CommandManager
		Me.ctxCheckbox.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Separator4, Me.Separator3, Me.Separator1, Me.TextboxResetdefault1, Me.Separator2, Me.TextboxInfo1})
		resources.ApplyResources(Me.ctxCheckbox, "ctxCheckbox")
		'
		'Separator4
		'
		Me.Separator4.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
		resources.ApplyResources(Me.Separator4, "Separator4")
		Me.Separator4.Name = "Separator4"
		'
		'Separator3
		'
		Me.Separator3.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
		resources.ApplyResources(Me.Separator3, "Separator3")
		Me.Separator3.Name = "Separator3"
		'
		'Separator1
		'
		Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
		resources.ApplyResources(Me.Separator1, "Separator1")
		Me.Separator1.Name = "Separator1"
		'
		'TextboxResetdefault1
		'
		resources.ApplyResources(Me.TextboxResetdefault1, "TextboxResetdefault1")
		Me.TextboxResetdefault1.Name = "TextboxResetdefault1"
		'
		'Separator2
		'
		Me.Separator2.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
		resources.ApplyResources(Me.Separator2, "Separator2")
		Me.Separator2.Name = "Separator2"
		'
		'TextboxInfo1
		'
		resources.ApplyResources(Me.TextboxInfo1, "TextboxInfo1")
		Me.TextboxInfo1.Name = "TextboxInfo1"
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
		'ApplicationSettingCheckbox
		'
		Me.Controls.Add(Me.TopRebar1)
		CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ctxCheckbox, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents CheckboxResetdefault As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents CheckboxInfo As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents TextboxInfoSource1 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents TextboxInfoRights1 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents TextboxInfoPath1 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents TextboxInfoDefaultvalue1 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents CheckboxInfoSource As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents CheckboxInfoRights As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents CheckboxInfoDefaultvalue As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents CheckboxInfoPath As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents ctxCheckbox As Janus.Windows.UI.CommandBars.UIContextMenu
	Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents TextboxResetdefault1 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents Separator2 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents TextboxInfo1 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents Separator3 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents Separator4 As Janus.Windows.UI.CommandBars.UICommand
	Friend WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
End Class
End Namespace
