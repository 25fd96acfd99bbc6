<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActivityAttachmentSelector
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ActivityAttachmentSelector))
        Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.insert = New Janus.Windows.UI.CommandBars.UICommand("insert")
        Me.manage = New Janus.Windows.UI.CommandBars.UICommand("manage")
        Me.encryption = New Janus.Windows.UI.CommandBars.UICommand("encryption")
        Me.ctxSelectFiles = New Janus.Windows.UI.CommandBars.UIContextMenu()
        Me.insert_file1 = New Janus.Windows.UI.CommandBars.UICommand("insert")
        Me.Separator4 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.manage1 = New Janus.Windows.UI.CommandBars.UICommand("manage")
        Me.encyrption1 = New Janus.Windows.UI.CommandBars.UICommand("encryption")
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.cmdSelect = New Janus.Windows.EditControls.UIButton()
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Separator2 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Separator3 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.lstAttachments = New Quavitix.CERP.LibControls.CERPListView()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxSelectFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CommandManager
        '
        Me.CommandManager.BottomRebar = Me.BottomRebar1
        Me.CommandManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.insert, Me.manage, Me.encryption})
        Me.CommandManager.ContainerControl = Me
        Me.CommandManager.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.ctxSelectFiles})
        Me.CommandManager.EditContextMenu.Key = resources.GetString("CommandManager.EditContextMenu.Key")
        Me.CommandManager.Id = New System.Guid("b7f2a966-4e17-4418-b4d2-c303e745579e")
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
        'insert
        '
        resources.ApplyResources(Me.insert, "insert")
        Me.insert.Name = "insert"
        '
        'manage
        '
        resources.ApplyResources(Me.manage, "manage")
        Me.manage.Name = "manage"
        '
        'encryption
        '
        resources.ApplyResources(Me.encryption, "encryption")
        Me.encryption.Name = "encryption"
        '
        'ctxSelectFiles
        '
        Me.ctxSelectFiles.CommandManager = Me.CommandManager
        Me.ctxSelectFiles.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.insert_file1, Me.Separator4, Me.manage1, Me.encyrption1})
        resources.ApplyResources(Me.ctxSelectFiles, "ctxSelectFiles")
        Me.ctxSelectFiles.UseThemes = Janus.Windows.UI.InheritableBoolean.[True]
        Me.ctxSelectFiles.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'insert_file1
        '
        resources.ApplyResources(Me.insert_file1, "insert_file1")
        Me.insert_file1.Name = "insert_file1"
        '
        'Separator4
        '
        Me.Separator4.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator4, "Separator4")
        Me.Separator4.Name = "Separator4"
        '
        'manage1
        '
        resources.ApplyResources(Me.manage1, "manage1")
        Me.manage1.Name = "manage1"
        '
        'encyrption1
        '
        resources.ApplyResources(Me.encyrption1, "encyrption1")
        Me.encyrption1.Name = "encyrption1"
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
        'cmdSelect
        '
        Me.cmdSelect.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.DropDown
        resources.ApplyResources(Me.cmdSelect, "cmdSelect")
        Me.cmdSelect.Name = "cmdSelect"
        Me.cmdSelect.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator1, "Separator1")
        Me.Separator1.Name = "Separator1"
        '
        'Separator2
        '
        Me.Separator2.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator2, "Separator2")
        Me.Separator2.Name = "Separator2"
        '
        'Separator3
        '
        Me.Separator3.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator3, "Separator3")
        Me.Separator3.Name = "Separator3"
        '
        'lstAttachments
        '
        resources.ApplyResources(Me.lstAttachments, "lstAttachments")
        Me.lstAttachments.HideSelection = False
        Me.lstAttachments.Items.AddRange(New System.Windows.Forms.ListViewItem() {CType(resources.GetObject("lstAttachments.Items"), System.Windows.Forms.ListViewItem), CType(resources.GetObject("lstAttachments.Items1"), System.Windows.Forms.ListViewItem), CType(resources.GetObject("lstAttachments.Items2"), System.Windows.Forms.ListViewItem)})
        Me.lstAttachments.MultiSelect = False
        Me.lstAttachments.Name = "lstAttachments"
        Me.lstAttachments.Scrollable = False
        Me.lstAttachments.ShowGroups = False
        Me.lstAttachments.SmallImageList = Me.ImageList
        Me.lstAttachments.TabStop = False
        Me.lstAttachments.UseCompatibleStateImageBehavior = False
        Me.lstAttachments.View = System.Windows.Forms.View.SmallIcon
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "plainfile")
        Me.ImageList.Images.SetKeyName(1, "plainfile_locked")
        Me.ImageList.Images.SetKeyName(2, "document")
        '
        'ActivityAttachmentSelector
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdSelect)
        Me.Controls.Add(Me.lstAttachments)
        Me.Controls.Add(Me.TopRebar1)
        Me.Name = "ActivityAttachmentSelector"
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxSelectFiles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents lstAttachments As LibControls.CERPListView
    Friend WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Public WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator3 As Janus.Windows.UI.CommandBars.UICommand
    Public WithEvents cmdSelect As Janus.Windows.EditControls.UIButton
    Friend WithEvents insert As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents manage As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents insert_file1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator4 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents manage1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents encryption As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents encyrption1 As Janus.Windows.UI.CommandBars.UICommand
    Public WithEvents ctxSelectFiles As Janus.Windows.UI.CommandBars.UIContextMenu

End Class
