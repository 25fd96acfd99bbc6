Partial Class CERPDatabaseUserSettingsDropdown
    Inherits Janus.Windows.EditControls.UIComboBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(CERPDatabaseSettingsDropdown))
        Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.m_ctx = New Janus.Windows.UI.CommandBars.UIContextMenu()
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        CType(Me.CommandManager, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.m_ctx, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CommandManager
        '
        Me.CommandManager.BottomRebar = Me.BottomRebar1
        Me.CommandManager.ContainerControl = Nothing
        Me.CommandManager.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.m_ctx})
        CType(Me.CommandManager.EditContextMenu, Janus.Windows.UI.CommandBars.UIContextMenu).Key = resources.GetString("CommandManager.EditContextMenu.Key")
        Me.CommandManager.Id = New System.Guid("ce088745-2a6a-48d2-8071-c7f7ea636470")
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
        'm_ctx
        '
        Me.m_ctx.CommandManager = Me.CommandManager
        resources.ApplyResources(Me.m_ctx, "m_ctx")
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
        CType(Me.CommandManager, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.m_ctx, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents m_ctx As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
End Class
