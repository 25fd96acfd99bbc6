<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MailClientPanel_Ribbon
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MailClientPanel_Ribbon))
        Me.Ribbon = New Janus.Windows.Ribbon.Ribbon
        Me.rtStart = New Janus.Windows.Ribbon.RibbonTab
        Me.rtgStartActions = New Janus.Windows.Ribbon.RibbonGroup
        Me.rtgCmdStartAccountsSendReceive = New Janus.Windows.Ribbon.DropDownCommand
        Me.DropDownCommand4 = New Janus.Windows.Ribbon.DropDownCommand
        Me.DropDownCommand2 = New Janus.Windows.Ribbon.DropDownCommand
        Me.SeparatorCommand1 = New Janus.Windows.Ribbon.SeparatorCommand
        Me.DropDownCommand1 = New Janus.Windows.Ribbon.DropDownCommand
        Me.rtgStartView = New Janus.Windows.Ribbon.RibbonGroup
        Me.DropDownCommand3 = New Janus.Windows.Ribbon.DropDownCommand
        Me.rtgCmdStartViewMessagesDetails = New Janus.Windows.Ribbon.DropDownCommand
        Me.rtgCmdStartViewMessagesCompact = New Janus.Windows.Ribbon.DropDownCommand
        Me.DropDownCommand5 = New Janus.Windows.Ribbon.DropDownCommand
        Me.rtgCmdStartViewReaderRight = New Janus.Windows.Ribbon.DropDownCommand
        Me.rtgCmdStartViewReaderBottom = New Janus.Windows.Ribbon.DropDownCommand
        Me.SeparatorCommand2 = New Janus.Windows.Ribbon.SeparatorCommand
        Me.rtgCmdStartViewReaderNone = New Janus.Windows.Ribbon.DropDownCommand
        CType(Me.Ribbon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Ribbon
        '
        Me.Ribbon.BackstageMenuData = "<?xml version=""1.0"" encoding=""utf-8""?><BackstageMenu><ImageKey /><Key />" & _
            "<Text>File</Text></BackstageMenu>"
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
        Me.rtStart.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.rtgStartActions, Me.rtgStartView})
        Me.rtStart.Key = "start"
        Me.rtStart.Name = "rtStart"
        Me.rtStart.Text = "Start"
        '
        'rtgStartActions
        '
        Me.rtgStartActions.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdStartAccountsSendReceive})
        Me.rtgStartActions.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgStartActions
        Me.rtgStartActions.Key = "actions"
        Me.rtgStartActions.MergeOrder = 3200
        Me.rtgStartActions.Name = "rtgStartActions"
        Me.rtgStartActions.Text = "Aktionen"
        '
        'rtgCmdStartAccountsSendReceive
        '
        Me.rtgCmdStartAccountsSendReceive.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.DropDownCommand4, Me.DropDownCommand2, Me.SeparatorCommand1, Me.DropDownCommand1})
        Me.rtgCmdStartAccountsSendReceive.Icon = CType(resources.GetObject("rtgCmdStartAccountsSendReceive.Icon"), System.Drawing.Icon)
        Me.rtgCmdStartAccountsSendReceive.Key = "DropDownCommand3"
        Me.rtgCmdStartAccountsSendReceive.Name = "rtgCmdStartAccountsSendReceive"
        Me.rtgCmdStartAccountsSendReceive.Text = "E-Mails synchronisieren"
        '
        'DropDownCommand4
        '
        Me.DropDownCommand4.Key = "startaccountssync_all"
        Me.DropDownCommand4.Name = "DropDownCommand4"
        Me.DropDownCommand4.Text = "Alle Konten - alles synchronisieren"
        '
        'DropDownCommand2
        '
        Me.DropDownCommand2.Key = "startaccountssyncfolders_all"
        Me.DropDownCommand2.Name = "DropDownCommand2"
        Me.DropDownCommand2.Text = "Alle Konten - nur Ordner synchronisieren"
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
        Me.rtgStartView.Key = "view"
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
        Me.DropDownCommand5.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdStartViewReaderRight, Me.rtgCmdStartViewReaderBottom, Me.SeparatorCommand2, Me.rtgCmdStartViewReaderNone})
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
        'SeparatorCommand2
        '
        Me.SeparatorCommand2.Key = "SeparatorCommand2"
        Me.SeparatorCommand2.Name = "SeparatorCommand2"
        '
        'rtgCmdStartViewReaderNone
        '
        Me.rtgCmdStartViewReaderNone.Key = "startviewreader_none"
        Me.rtgCmdStartViewReaderNone.Name = "rtgCmdStartViewReaderNone"
        Me.rtgCmdStartViewReaderNone.Text = "Nicht anzeigen"
        '
        'MailClientPanel_Ribbon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Ribbon)
        Me.Name = "MailClientPanel_Ribbon"
        Me.Size = New System.Drawing.Size(745, 259)
        CType(Me.Ribbon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Ribbon As Janus.Windows.Ribbon.Ribbon
    Friend WithEvents rtStart As Janus.Windows.Ribbon.RibbonTab
    Friend WithEvents SeparatorCommand1 As Janus.Windows.Ribbon.SeparatorCommand
    Public WithEvents rtgStartActions As Janus.Windows.Ribbon.RibbonGroup
    Public WithEvents rtgCmdStartAccountsSendReceive As Janus.Windows.Ribbon.DropDownCommand
    Public WithEvents DropDownCommand4 As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents DropDownCommand1 As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents DropDownCommand2 As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents rtgStartView As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents DropDownCommand3 As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents rtgCmdStartViewMessagesDetails As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents rtgCmdStartViewMessagesCompact As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents DropDownCommand5 As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents rtgCmdStartViewReaderRight As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents rtgCmdStartViewReaderNone As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents rtgCmdStartViewReaderBottom As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents SeparatorCommand2 As Janus.Windows.Ribbon.SeparatorCommand

End Class
