<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MailClientMessagesPanel_Ribbon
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MailClientMessagesPanel_Ribbon))
        Me.Ribbon = New Janus.Windows.Ribbon.Ribbon()
        Me.rtStart = New Janus.Windows.Ribbon.RibbonTab()
        Me.rtgStartActions = New Janus.Windows.Ribbon.RibbonGroup()
        Me.rtgCmdStartActionsSync = New Janus.Windows.Ribbon.DropDownCommand()
        Me.DropDownCommand8 = New Janus.Windows.Ribbon.DropDownCommand()
        Me.SeparatorCommand2 = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.DropDownCommand4 = New Janus.Windows.Ribbon.DropDownCommand()
        Me.DropDownCommand2 = New Janus.Windows.Ribbon.DropDownCommand()
        Me.SeparatorCommand1 = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.DropDownCommand1 = New Janus.Windows.Ribbon.DropDownCommand()
        Me.rtgStartView = New Janus.Windows.Ribbon.RibbonGroup()
        Me.DropDownCommand3 = New Janus.Windows.Ribbon.DropDownCommand()
        Me.rtgCmdStartViewMessagesDetails = New Janus.Windows.Ribbon.DropDownCommand()
        Me.rtgCmdStartViewMessagesCompact = New Janus.Windows.Ribbon.DropDownCommand()
        Me.DropDownCommand5 = New Janus.Windows.Ribbon.DropDownCommand()
        Me.rtgCmdStartViewReaderRight = New Janus.Windows.Ribbon.DropDownCommand()
        Me.rtgCmdStartViewReaderBottom = New Janus.Windows.Ribbon.DropDownCommand()
        Me.SeparatorCommand3 = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.rtgCmdStartViewReaderNone = New Janus.Windows.Ribbon.DropDownCommand()
        Me.rtgStartCategories = New Janus.Windows.Ribbon.RibbonGroup()
        Me.ButtonCommand1 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.ButtonCommand2 = New Janus.Windows.Ribbon.ButtonCommand()
        CType(Me.Ribbon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Ribbon
        '
        Me.Ribbon.BackstageMenuData = "<?xml version=""1.0"" encoding=""utf-8""?><BackstageMenu><ImageKey /><Key /><Text>" & _
            "File</Text></BackstageMenu>"
        Me.Ribbon.HelpButton.Image = CType(resources.GetObject("Ribbon.HelpButton.Image"), System.Drawing.Image)
        Me.Ribbon.HelpButton.Key = "HelpButton"
        Me.Ribbon.Location = New System.Drawing.Point(0, 0)
        Me.Ribbon.Name = "Ribbon"
        Me.Ribbon.Size = New System.Drawing.Size(745, 140)
        Me.Ribbon.SuperTipComponent.AutoPopDelay = 2000
        Me.Ribbon.SuperTipComponent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ribbon.SuperTipComponent.ImageList = Nothing
        Me.Ribbon.TabIndex = 0
        Me.Ribbon.Tabs.AddRange(New Janus.Windows.Ribbon.RibbonTab() {Me.rtStart})
        Me.Ribbon.Text = ""
        Me.Ribbon.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2010
        '
        'rtStart
        '
        Me.rtStart.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.rtgStartActions, Me.rtgStartView, Me.rtgStartCategories})
        Me.rtStart.Key = "start"
        Me.rtStart.Name = "rtStart"
        Me.rtStart.Text = "Start"
        '
        'rtgStartActions
        '
        Me.rtgStartActions.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdStartActionsSync, Me.ButtonCommand2})
        Me.rtgStartActions.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartActions
        Me.rtgStartActions.Key = "startactions"
        Me.rtgStartActions.MergeOrder = 3200
        Me.rtgStartActions.Name = "rtgStartActions"
        Me.rtgStartActions.Text = "Aktionen"
        '
        'rtgCmdStartActionsSync
        '
        Me.rtgCmdStartActionsSync.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.DropDownCommand8, Me.SeparatorCommand2, Me.DropDownCommand4, Me.DropDownCommand2, Me.SeparatorCommand1, Me.DropDownCommand1})
        Me.rtgCmdStartActionsSync.Icon = CType(resources.GetObject("rtgCmdStartActionsSync.Icon"), System.Drawing.Icon)
        Me.rtgCmdStartActionsSync.Key = "DropDownCommand3"
        Me.rtgCmdStartActionsSync.MergeOrder = 100
        Me.rtgCmdStartActionsSync.Name = "rtgCmdStartActionsSync"
        Me.rtgCmdStartActionsSync.Text = "E-Mails synchronisieren"
        '
        'DropDownCommand8
        '
        Me.DropDownCommand8.Key = "startaccountssync_folder"
        Me.DropDownCommand8.Name = "DropDownCommand8"
        Me.DropDownCommand8.Text = "Diesen Ordner synchronisieren"
        '
        'SeparatorCommand2
        '
        Me.SeparatorCommand2.Key = "SeparatorCommand2"
        Me.SeparatorCommand2.Name = "SeparatorCommand2"
        '
        'DropDownCommand4
        '
        Me.DropDownCommand4.Key = "startaccountssync_all"
        Me.DropDownCommand4.Name = "DropDownCommand4"
        Me.DropDownCommand4.Text = "Dieses Konto - alles synchronisieren"
        '
        'DropDownCommand2
        '
        Me.DropDownCommand2.Key = "startaccountssync_folders"
        Me.DropDownCommand2.Name = "DropDownCommand2"
        Me.DropDownCommand2.Text = "Dieses Konto - nur Ordner synchronisieren"
        '
        'SeparatorCommand1
        '
        Me.SeparatorCommand1.Key = "SeparatorCommand1"
        Me.SeparatorCommand1.Name = "SeparatorCommand1"
        '
        'DropDownCommand1
        '
        Me.DropDownCommand1.Key = "startaccountscancelsync"
        Me.DropDownCommand1.Name = "DropDownCommand1"
        Me.DropDownCommand1.Text = "Laufende Synchronisation abbrechen"
        '
        'rtgStartView
        '
        Me.rtgStartView.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.DropDownCommand3, Me.DropDownCommand5})
        Me.rtgStartView.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartView
        Me.rtgStartView.Key = "startview"
        Me.rtgStartView.MergeOrder = 3300
        Me.rtgStartView.Name = "rtgStartView"
        Me.rtgStartView.Text = "Ansicht"
        '
        'DropDownCommand3
        '
        Me.DropDownCommand3.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdStartViewMessagesDetails, Me.rtgCmdStartViewMessagesCompact})
        Me.DropDownCommand3.Icon = CType(resources.GetObject("DropDownCommand3.Icon"), System.Drawing.Icon)
        Me.DropDownCommand3.Key = "DropDownCommand3"
        Me.DropDownCommand3.Name = "DropDownCommand3"
        Me.DropDownCommand3.Text = "Ansicht ändern"
        '
        'rtgCmdStartViewMessagesDetails
        '
        Me.rtgCmdStartViewMessagesDetails.Key = "startviewmessages_details"
        Me.rtgCmdStartViewMessagesDetails.Name = "rtgCmdStartViewMessagesDetails"
        Me.rtgCmdStartViewMessagesDetails.Text = "Details"
        '
        'rtgCmdStartViewMessagesCompact
        '
        Me.rtgCmdStartViewMessagesCompact.Key = "startviewmessages_compact"
        Me.rtgCmdStartViewMessagesCompact.Name = "rtgCmdStartViewMessagesCompact"
        Me.rtgCmdStartViewMessagesCompact.Text = "Kompakt"
        '
        'DropDownCommand5
        '
        Me.DropDownCommand5.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdStartViewReaderRight, Me.rtgCmdStartViewReaderBottom, Me.SeparatorCommand3, Me.rtgCmdStartViewReaderNone})
        Me.DropDownCommand5.Icon = CType(resources.GetObject("DropDownCommand5.Icon"), System.Drawing.Icon)
        Me.DropDownCommand5.Key = "DropDownCommand5"
        Me.DropDownCommand5.Name = "DropDownCommand5"
        Me.DropDownCommand5.Text = "Lesebereich"
        '
        'rtgCmdStartViewReaderRight
        '
        Me.rtgCmdStartViewReaderRight.Key = "startviewreader_right"
        Me.rtgCmdStartViewReaderRight.Name = "rtgCmdStartViewReaderRight"
        Me.rtgCmdStartViewReaderRight.Text = "Rechts anzeigen"
        '
        'rtgCmdStartViewReaderBottom
        '
        Me.rtgCmdStartViewReaderBottom.Key = "startviewreader_bottom"
        Me.rtgCmdStartViewReaderBottom.Name = "rtgCmdStartViewReaderBottom"
        Me.rtgCmdStartViewReaderBottom.Text = "Unten anzeigen"
        '
        'SeparatorCommand3
        '
        Me.SeparatorCommand3.Key = "SeparatorCommand3"
        Me.SeparatorCommand3.Name = "SeparatorCommand3"
        '
        'rtgCmdStartViewReaderNone
        '
        Me.rtgCmdStartViewReaderNone.Key = "startviewreader_none"
        Me.rtgCmdStartViewReaderNone.Name = "rtgCmdStartViewReaderNone"
        Me.rtgCmdStartViewReaderNone.Text = "Nicht anzeigen"
        '
        'rtgStartCategories
        '
        Me.rtgStartCategories.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ButtonCommand1})
        Me.rtgStartCategories.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartCategories
        Me.rtgStartCategories.Key = "startcategories"
        Me.rtgStartCategories.MergeOrder = 3350
        Me.rtgStartCategories.Name = "rtgStartCategories"
        Me.rtgStartCategories.Text = "Kategorien"
        '
        'ButtonCommand1
        '
        Me.ButtonCommand1.Icon = CType(resources.GetObject("ButtonCommand1.Icon"), System.Drawing.Icon)
        Me.ButtonCommand1.Key = "startcategoriestoggleseen"
        Me.ButtonCommand1.Name = "ButtonCommand1"
        Me.ButtonCommand1.Text = "Ungelesen/ Gelesen"
        '
        'CommandManager
        '
        Me.CommandManager.BottomRebar = Me.BottomRebar1
        Me.CommandManager.ContainerControl = Me
        Me.CommandManager.EditContextMenu.Key = ""
        Me.CommandManager.Id = New System.Guid("62c062a3-9fdb-47f6-8f28-faff7fadbc39")
        Me.CommandManager.LeftRebar = Me.LeftRebar1
        Me.CommandManager.RightRebar = Me.RightRebar1
        Me.CommandManager.TopRebar = Me.TopRebar1
        '
        'BottomRebar1
        '
        Me.BottomRebar1.CommandManager = Me.CommandManager
        Me.BottomRebar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomRebar1.Location = New System.Drawing.Point(0, 259)
        Me.BottomRebar1.Name = "BottomRebar1"
        Me.BottomRebar1.Size = New System.Drawing.Size(745, 0)
        '
        'LeftRebar1
        '
        Me.LeftRebar1.CommandManager = Me.CommandManager
        Me.LeftRebar1.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftRebar1.Location = New System.Drawing.Point(0, 0)
        Me.LeftRebar1.Name = "LeftRebar1"
        Me.LeftRebar1.Size = New System.Drawing.Size(0, 259)
        '
        'RightRebar1
        '
        Me.RightRebar1.CommandManager = Me.CommandManager
        Me.RightRebar1.Dock = System.Windows.Forms.DockStyle.Right
        Me.RightRebar1.Location = New System.Drawing.Point(745, 0)
        Me.RightRebar1.Name = "RightRebar1"
        Me.RightRebar1.Size = New System.Drawing.Size(0, 259)
        '
        'TopRebar1
        '
        Me.TopRebar1.CommandManager = Me.CommandManager
        Me.TopRebar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopRebar1.Location = New System.Drawing.Point(0, 0)
        Me.TopRebar1.Name = "TopRebar1"
        Me.TopRebar1.Size = New System.Drawing.Size(745, 0)
        '
        'ButtonCommand2
        '
        Me.ButtonCommand2.Icon = CType(resources.GetObject("ButtonCommand2.Icon"), System.Drawing.Icon)
        Me.ButtonCommand2.Key = "startactionsmailpick"
        Me.ButtonCommand2.MergeOrder = 200
        Me.ButtonCommand2.MergeType = Janus.Windows.Ribbon.CommandMergeType.Add
        Me.ButtonCommand2.Name = "ButtonCommand2"
        Me.ButtonCommand2.Text = "E-Mail als Aktivitätsmail übernehmen"
        '
        'MailClientMessagesPanel_Ribbon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Ribbon)
        Me.Controls.Add(Me.TopRebar1)
        Me.Name = "MailClientMessagesPanel_Ribbon"
        Me.Size = New System.Drawing.Size(745, 259)
        CType(Me.Ribbon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Ribbon As Janus.Windows.Ribbon.Ribbon
    Friend WithEvents rtStart As Janus.Windows.Ribbon.RibbonTab
    Friend WithEvents SeparatorCommand1 As Janus.Windows.Ribbon.SeparatorCommand
    Public WithEvents rtgStartActions As Janus.Windows.Ribbon.RibbonGroup
    Public WithEvents rtgCmdStartActionsSync As Janus.Windows.Ribbon.DropDownCommand
    Public WithEvents DropDownCommand4 As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents DropDownCommand1 As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents DropDownCommand2 As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents rtgCmdStartViewMessagesDetails As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents rtgCmdStartViewMessagesCompact As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents rtgCmdStartViewReaderRight As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents rtgCmdStartViewReaderNone As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents DropDownCommand8 As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents SeparatorCommand2 As Janus.Windows.Ribbon.SeparatorCommand
    Friend WithEvents rtgCmdStartViewReaderBottom As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents SeparatorCommand3 As Janus.Windows.Ribbon.SeparatorCommand
    Friend WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Public WithEvents rtgStartCategories As Janus.Windows.Ribbon.RibbonGroup
    Public WithEvents ButtonCommand1 As Janus.Windows.Ribbon.ButtonCommand
    Public WithEvents rtgStartView As Janus.Windows.Ribbon.RibbonGroup
    Public WithEvents DropDownCommand3 As Janus.Windows.Ribbon.DropDownCommand
    Public WithEvents DropDownCommand5 As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ButtonCommand2 As Janus.Windows.Ribbon.ButtonCommand
End Class
