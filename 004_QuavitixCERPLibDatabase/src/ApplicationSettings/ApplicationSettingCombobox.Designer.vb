Namespace ApplicationSettings
Partial Class ApplicationSettingCombobox
    Inherits Janus.Windows.EditControls.UIComboBox

    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ApplicationSettingCombobox))
        Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TextboxResetdefault = New Janus.Windows.UI.CommandBars.UICommand("TextboxResetdefault")
        Me.TextboxInfo = New Janus.Windows.UI.CommandBars.UICommand("TextboxInfo")
        Me.TextboxInfoSource1 = New Janus.Windows.UI.CommandBars.UICommand("TextboxInfoSource")
        Me.TextboxInfoRights1 = New Janus.Windows.UI.CommandBars.UICommand("TextboxInfoRights")
        Me.TextboxInfoPath1 = New Janus.Windows.UI.CommandBars.UICommand("TextboxInfoPath")
        Me.TextboxInfoDefaultvalue1 = New Janus.Windows.UI.CommandBars.UICommand("TextboxInfoDefaultvalue")
        Me.TextboxInfoSource = New Janus.Windows.UI.CommandBars.UICommand("TextboxInfoSource")
        Me.TextboxInfoRights = New Janus.Windows.UI.CommandBars.UICommand("TextboxInfoRights")
        Me.TextboxCopy = New Janus.Windows.UI.CommandBars.UICommand("TextboxCopy")
        Me.TextboxInfoDefaultvalue = New Janus.Windows.UI.CommandBars.UICommand("TextboxInfoDefaultvalue")
        Me.TextboxInfoPath = New Janus.Windows.UI.CommandBars.UICommand("TextboxInfoPath")
        Me.TextboxPaste = New Janus.Windows.UI.CommandBars.UICommand("TextboxPaste")
        Me.TextboxSelectAll = New Janus.Windows.UI.CommandBars.UICommand("TextboxSelectAll")
        Me.TextboxCut = New Janus.Windows.UI.CommandBars.UICommand("TextboxCut")
        Me.TextboxDelete = New Janus.Windows.UI.CommandBars.UICommand("TextboxDelete")
        Me.TextboxUndo = New Janus.Windows.UI.CommandBars.UICommand("TextboxUndo")
        Me.ctxTextbox = New Janus.Windows.UI.CommandBars.UIContextMenu()
        Me.TextboxUndo1 = New Janus.Windows.UI.CommandBars.UICommand("TextboxUndo")
        Me.Separator4 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.TextboxCut1 = New Janus.Windows.UI.CommandBars.UICommand("TextboxCut")
        Me.TextboxCopy1 = New Janus.Windows.UI.CommandBars.UICommand("TextboxCopy")
        Me.TextboxPaste1 = New Janus.Windows.UI.CommandBars.UICommand("TextboxPaste")
        Me.TextboxDelete1 = New Janus.Windows.UI.CommandBars.UICommand("TextboxDelete")
        Me.Separator3 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.TextboxSelectAll1 = New Janus.Windows.UI.CommandBars.UICommand("TextboxSelectAll")
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.TextboxResetdefault1 = New Janus.Windows.UI.CommandBars.UICommand("TextboxResetdefault")
        Me.Separator2 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.TextboxInfo1 = New Janus.Windows.UI.CommandBars.UICommand("TextboxInfo")
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxTextbox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CommandManager
        '
        Me.CommandManager.BottomRebar = Me.BottomRebar1
        Me.CommandManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.TextboxResetdefault, Me.TextboxInfo, Me.TextboxInfoSource, Me.TextboxInfoRights, Me.TextboxCopy, Me.TextboxInfoDefaultvalue, Me.TextboxInfoPath, Me.TextboxPaste, Me.TextboxSelectAll, Me.TextboxCut, Me.TextboxDelete, Me.TextboxUndo})
        Me.CommandManager.ContainerControl = Me
        Me.CommandManager.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.ctxTextbox})
        Me.CommandManager.EditContextMenu.Key = resources.GetString("CommandManager.EditContextMenu.Key")
        Me.CommandManager.Id = New System.Guid("ca27f4b6-6825-4351-a3d3-4edaa8d6ceb8")
        Me.CommandManager.LeftRebar = Me.LeftRebar1
        Me.CommandManager.RightRebar = Me.RightRebar1
        Me.CommandManager.TopRebar = Me.TopRebar1
        Me.CommandManager.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'BottomRebar1
        '
        Me.BottomRebar1.CommandManager = Me.CommandManager
        resources.ApplyResources(Me.BottomRebar1, "BottomRebar1")
        Me.BottomRebar1.Name = "BottomRebar1"
        '
        'TextboxResetdefault
        '
        resources.ApplyResources(Me.TextboxResetdefault, "TextboxResetdefault")
        Me.TextboxResetdefault.Name = "TextboxResetdefault"
        '
        'TextboxInfo
        '
        Me.TextboxInfo.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.TextboxInfoSource1, Me.TextboxInfoRights1, Me.TextboxInfoPath1, Me.TextboxInfoDefaultvalue1})
        resources.ApplyResources(Me.TextboxInfo, "TextboxInfo")
        Me.TextboxInfo.Name = "TextboxInfo"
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
        'TextboxInfoSource
        '
        Me.TextboxInfoSource.CommandType = Janus.Windows.UI.CommandBars.CommandType.Label
        resources.ApplyResources(Me.TextboxInfoSource, "TextboxInfoSource")
        Me.TextboxInfoSource.Name = "TextboxInfoSource"
        '
        'TextboxInfoRights
        '
        Me.TextboxInfoRights.CommandType = Janus.Windows.UI.CommandBars.CommandType.Label
        resources.ApplyResources(Me.TextboxInfoRights, "TextboxInfoRights")
        Me.TextboxInfoRights.Name = "TextboxInfoRights"
        '
        'TextboxCopy
        '
        resources.ApplyResources(Me.TextboxCopy, "TextboxCopy")
        Me.TextboxCopy.Name = "TextboxCopy"
        '
        'TextboxInfoDefaultvalue
        '
        Me.TextboxInfoDefaultvalue.CommandType = Janus.Windows.UI.CommandBars.CommandType.Label
        resources.ApplyResources(Me.TextboxInfoDefaultvalue, "TextboxInfoDefaultvalue")
        Me.TextboxInfoDefaultvalue.Name = "TextboxInfoDefaultvalue"
        '
        'TextboxInfoPath
        '
        Me.TextboxInfoPath.CommandType = Janus.Windows.UI.CommandBars.CommandType.Label
        resources.ApplyResources(Me.TextboxInfoPath, "TextboxInfoPath")
        Me.TextboxInfoPath.Name = "TextboxInfoPath"
        '
        'TextboxPaste
        '
        resources.ApplyResources(Me.TextboxPaste, "TextboxPaste")
        Me.TextboxPaste.Name = "TextboxPaste"
        '
        'TextboxSelectAll
        '
        resources.ApplyResources(Me.TextboxSelectAll, "TextboxSelectAll")
        Me.TextboxSelectAll.Name = "TextboxSelectAll"
        '
        'TextboxCut
        '
        resources.ApplyResources(Me.TextboxCut, "TextboxCut")
        Me.TextboxCut.Name = "TextboxCut"
        '
        'TextboxDelete
        '
        resources.ApplyResources(Me.TextboxDelete, "TextboxDelete")
        Me.TextboxDelete.Name = "TextboxDelete"
        '
        'TextboxUndo
        '
        resources.ApplyResources(Me.TextboxUndo, "TextboxUndo")
        Me.TextboxUndo.Name = "TextboxUndo"
        '
        'ctxTextbox
        '
        Me.ctxTextbox.CommandManager = Me.CommandManager
        Me.ctxTextbox.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.TextboxUndo1, Me.Separator4, Me.TextboxCut1, Me.TextboxCopy1, Me.TextboxPaste1, Me.TextboxDelete1, Me.Separator3, Me.TextboxSelectAll1, Me.Separator1, Me.TextboxResetdefault1, Me.Separator2, Me.TextboxInfo1})
        resources.ApplyResources(Me.ctxTextbox, "ctxTextbox")
        '
        'TextboxUndo1
        '
        resources.ApplyResources(Me.TextboxUndo1, "TextboxUndo1")
        Me.TextboxUndo1.Name = "TextboxUndo1"
        '
        'Separator4
        '
        Me.Separator4.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator4, "Separator4")
        Me.Separator4.Name = "Separator4"
        '
        'TextboxCut1
        '
        resources.ApplyResources(Me.TextboxCut1, "TextboxCut1")
        Me.TextboxCut1.Name = "TextboxCut1"
        '
        'TextboxCopy1
        '
        resources.ApplyResources(Me.TextboxCopy1, "TextboxCopy1")
        Me.TextboxCopy1.Name = "TextboxCopy1"
        '
        'TextboxPaste1
        '
        resources.ApplyResources(Me.TextboxPaste1, "TextboxPaste1")
        Me.TextboxPaste1.Name = "TextboxPaste1"
        '
        'TextboxDelete1
        '
        resources.ApplyResources(Me.TextboxDelete1, "TextboxDelete1")
        Me.TextboxDelete1.Name = "TextboxDelete1"
        '
        'Separator3
        '
        Me.Separator3.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator3, "Separator3")
        Me.Separator3.Name = "Separator3"
        '
        'TextboxSelectAll1
        '
        resources.ApplyResources(Me.TextboxSelectAll1, "TextboxSelectAll1")
        Me.TextboxSelectAll1.Name = "TextboxSelectAll1"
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
        'ApplicationSettingCombobox
        '
        Me.Controls.Add(Me.TopRebar1)
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxTextbox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents TextboxResetdefault As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents TextboxInfo As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents TextboxInfoSource1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents TextboxInfoRights1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents TextboxInfoPath1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents TextboxInfoDefaultvalue1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents TextboxInfoSource As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents TextboxInfoRights As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents TextboxCopy As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents TextboxInfoDefaultvalue As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents TextboxInfoPath As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ctxTextbox As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents TextboxCopy1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents TextboxResetdefault1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents TextboxInfo1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents TextboxPaste As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents TextboxSelectAll As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents TextboxPaste1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents TextboxSelectAll1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents TextboxCut As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents TextboxDelete As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents TextboxCut1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents TextboxDelete1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents TextboxUndo As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents TextboxUndo1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator4 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager

End Class
End Namespace
