Partial Class CERPRegistrySettingsCheckBox
#Region " Component Designer generated code "

  'Required by the Component Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Component Designer
  'It can be modified using the Component Designer.
  'Do not modify it using the code editor.
  Friend WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
  Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
  Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
  Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
  Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
  Friend WithEvents m_ctx As Janus.Windows.UI.CommandBars.UIContextMenu
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
    Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
    Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
    Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
    Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
    Me.m_ctx = New Janus.Windows.UI.CommandBars.UIContextMenu
    CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.m_ctx, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'CommandManager
    '
    Me.CommandManager.BottomRebar = Me.BottomRebar1
    Me.CommandManager.ContainerControl = Nothing
    Me.CommandManager.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.m_ctx})
    CType(Me.CommandManager.EditContextMenu, Janus.Windows.UI.CommandBars.UIContextMenu).Key = ""
    Me.CommandManager.Id = New System.Guid("b036d738-5f54-4d69-82e6-7fc5c43219f2")
    Me.CommandManager.LeftRebar = Me.LeftRebar1
    Me.CommandManager.RightRebar = Me.RightRebar1
    Me.CommandManager.TopRebar = Me.TopRebar1
    '
    'TopRebar1
    '
    Me.TopRebar1.CommandManager = Me.CommandManager
    Me.TopRebar1.Dock = System.Windows.Forms.DockStyle.Top
    Me.TopRebar1.Location = New System.Drawing.Point(0, 0)
    Me.TopRebar1.Name = "TopRebar1"
    Me.TopRebar1.Size = New System.Drawing.Size(0, 0)
    '
    'BottomRebar1
    '
    Me.BottomRebar1.CommandManager = Me.CommandManager
    Me.BottomRebar1.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.BottomRebar1.Location = New System.Drawing.Point(0, 0)
    Me.BottomRebar1.Name = "BottomRebar1"
    Me.BottomRebar1.Size = New System.Drawing.Size(0, 0)
    '
    'LeftRebar1
    '
    Me.LeftRebar1.CommandManager = Me.CommandManager
    Me.LeftRebar1.Dock = System.Windows.Forms.DockStyle.Left
    Me.LeftRebar1.Location = New System.Drawing.Point(0, 0)
    Me.LeftRebar1.Name = "LeftRebar1"
    Me.LeftRebar1.Size = New System.Drawing.Size(0, 0)
    '
    'RightRebar1
    '
    Me.RightRebar1.CommandManager = Me.CommandManager
    Me.RightRebar1.Dock = System.Windows.Forms.DockStyle.Right
    Me.RightRebar1.Location = New System.Drawing.Point(0, 0)
    Me.RightRebar1.Name = "RightRebar1"
    Me.RightRebar1.Size = New System.Drawing.Size(0, 0)
    '
    'm_ctx
    '
    Me.m_ctx.CommandManager = Me.CommandManager
    Me.m_ctx.Key = "m_ctx"
    '
    'CERPRegistrySettingsCheckBox
    '
    CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.m_ctx, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

#End Region

End Class
