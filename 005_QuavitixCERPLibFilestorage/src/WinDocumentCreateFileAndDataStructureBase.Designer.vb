<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinDocumentCreateFileAndDataStructureBase
    Inherits Quavitix.CERP.LibSystem.CERPDialog_OKCancel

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinDocumentCreateFileAndDataStructureBase))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbObjecttype = New Janus.Windows.EditControls.UIComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.folder_rename = New Janus.Windows.UI.CommandBars.UICommand("folder_rename")
        Me.folder_delete = New Janus.Windows.UI.CommandBars.UICommand("folder_delete")
        Me.folder_add = New Janus.Windows.UI.CommandBars.UICommand("folder_add")
        Me.file_add = New Janus.Windows.UI.CommandBars.UICommand("file_add")
        Me.file_open = New Janus.Windows.UI.CommandBars.UICommand("file_open")
        Me.file_delete = New Janus.Windows.UI.CommandBars.UICommand("file_delete")
        Me.file_rename = New Janus.Windows.UI.CommandBars.UICommand("file_rename")
        Me.ctxTreeView = New Janus.Windows.UI.CommandBars.UIContextMenu()
        Me.folder_add1 = New Janus.Windows.UI.CommandBars.UICommand("folder_add")
        Me.folder_rename1 = New Janus.Windows.UI.CommandBars.UICommand("folder_rename")
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.folder_delete1 = New Janus.Windows.UI.CommandBars.UICommand("folder_delete")
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TreeView = New Quavitix.CERP.LibControls.CERPTreeView()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        CType(Me.PictureLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxTreeView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        '
        'cmdOk
        '
        resources.ApplyResources(Me.cmdOk, "cmdOk")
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
        Me.PanelTitle.InnerContainerFormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.Horizontal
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
        Me.PanelContent.Id = New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(386, 384), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(386, 48), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.TreeView)
        Me.PanelContentContainer.Controls.Add(Me.Label2)
        Me.PanelContentContainer.Controls.Add(Me.cmbObjecttype)
        Me.PanelContentContainer.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label1, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmbObjecttype, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label2, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.TreeView, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdCancel, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdOk, 0)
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
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'cmbObjecttype
        '
        resources.ApplyResources(Me.cmbObjecttype, "cmbObjecttype")
        Me.cmbObjecttype.Name = "cmbObjecttype"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'CommandManager
        '
        Me.CommandManager.BottomRebar = Me.BottomRebar1
        Me.CommandManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.folder_rename, Me.folder_delete, Me.folder_add, Me.file_add, Me.file_open, Me.file_delete, Me.file_rename})
        Me.CommandManager.ContainerControl = Me
        Me.CommandManager.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.ctxTreeView})
        Me.CommandManager.EditContextMenu.Key = resources.GetString("CommandManager.EditContextMenu.Key")
        Me.CommandManager.Id = New System.Guid("e3631354-91e6-4bdd-b90b-e12d931f60c7")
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
        'folder_rename
        '
        resources.ApplyResources(Me.folder_rename, "folder_rename")
        Me.folder_rename.Name = "folder_rename"
        '
        'folder_delete
        '
        resources.ApplyResources(Me.folder_delete, "folder_delete")
        Me.folder_delete.Name = "folder_delete"
        '
        'folder_add
        '
        resources.ApplyResources(Me.folder_add, "folder_add")
        Me.folder_add.Name = "folder_add"
        '
        'file_add
        '
        resources.ApplyResources(Me.file_add, "file_add")
        Me.file_add.Name = "file_add"
        '
        'file_open
        '
        resources.ApplyResources(Me.file_open, "file_open")
        Me.file_open.Name = "file_open"
        '
        'file_delete
        '
        resources.ApplyResources(Me.file_delete, "file_delete")
        Me.file_delete.Name = "file_delete"
        '
        'file_rename
        '
        resources.ApplyResources(Me.file_rename, "file_rename")
        Me.file_rename.Name = "file_rename"
        '
        'ctxTreeView
        '
        Me.ctxTreeView.CommandManager = Me.CommandManager
        Me.ctxTreeView.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.folder_add1, Me.folder_rename1, Me.Separator1, Me.folder_delete1})
        resources.ApplyResources(Me.ctxTreeView, "ctxTreeView")
        '
        'folder_add1
        '
        resources.ApplyResources(Me.folder_add1, "folder_add1")
        Me.folder_add1.Name = "folder_add1"
        '
        'folder_rename1
        '
        resources.ApplyResources(Me.folder_rename1, "folder_rename1")
        Me.folder_rename1.Name = "folder_rename1"
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator1, "Separator1")
        Me.Separator1.Name = "Separator1"
        '
        'folder_delete1
        '
        resources.ApplyResources(Me.folder_delete1, "folder_delete1")
        Me.folder_delete1.Name = "folder_delete1"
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
        'TreeView
        '
        Me.TreeView.AllowDrop = True
        resources.ApplyResources(Me.TreeView, "TreeView")
        Me.CommandManager.SetContextMenu(Me.TreeView, Me.ctxTreeView)
        Me.TreeView.ContextMenuOnRightClick = True
        Me.TreeView.Name = "TreeView"
        Me.TreeView.SelectNodeOnRightClick = False
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "png_16_folder.png")
        Me.ImageList.Images.SetKeyName(1, "ico_16_notebook.png")
        Me.ImageList.Images.SetKeyName(2, "file1.ico")
        '
        'WinDocumentCreateFileAndDataStructureBase
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Caption = "Ordnerstruktur anpassen"
        Me.Controls.Add(Me.LeftRebar1)
        Me.Controls.Add(Me.RightRebar1)
        Me.Controls.Add(Me.TopRebar1)
        Me.Controls.Add(Me.BottomRebar1)
        Me.HelpButtonMode = Quavitix.CERP.LibSystem.CERPDialog.HelpButtonModes.Enabled
        Me.Name = "WinDocumentCreateFileAndDataStructureBase"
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
        Me.PanelContentContainer.PerformLayout()
        CType(Me.PictureLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxTreeView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbObjecttype As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents folder_rename As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents ctxTreeView As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents folder_rename1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents folder_delete As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents folder_add As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents folder_add1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents folder_delete1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents TreeView As Quavitix.CERP.LibControls.CERPTreeView
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents file_add As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents file_open As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents file_delete As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents file_rename As Janus.Windows.UI.CommandBars.UICommand
End Class
