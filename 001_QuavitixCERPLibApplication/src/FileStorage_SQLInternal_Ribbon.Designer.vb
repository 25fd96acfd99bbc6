<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FileStorage_SQLInternal_Ribbon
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FileStorage_SQLInternal_Ribbon))
        Me.Ribbon = New Janus.Windows.Ribbon.Ribbon()
        Me.RibbonTabDocuments = New Janus.Windows.Ribbon.RibbonTab()
        Me.rtgDocumentsCheckout = New Janus.Windows.Ribbon.RibbonGroup()
        Me.ButtonCommand1 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.ButtonCommand2 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.ButtonCommand3 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.SeparatorCommand1 = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.rtgCmdCheckedoutFiles = New Janus.Windows.Ribbon.ButtonCommand()
        CType(Me.Ribbon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Ribbon
        '
        Me.Ribbon.BackstageMenuData = "<?xml version=""1.0"" encoding=""utf-8""?><BackstageMenu><ImageKey /><Key /><Text>" &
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
        Me.Ribbon.Tabs.AddRange(New Janus.Windows.Ribbon.RibbonTab() {Me.RibbonTabDocuments})
        Me.Ribbon.Text = ""
        Me.Ribbon.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2010
        '
        'RibbonTabDocuments
        '
        Me.RibbonTabDocuments.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.rtgDocumentsCheckout})
        Me.RibbonTabDocuments.Key = "ribbontabdocuments"
        Me.RibbonTabDocuments.Name = "RibbonTabDocuments"
        Me.RibbonTabDocuments.Text = "Tab 1"
        '
        'rtgDocumentsCheckout
        '
        Me.rtgDocumentsCheckout.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ButtonCommand1, Me.ButtonCommand2, Me.ButtonCommand3, Me.SeparatorCommand1, Me.rtgCmdCheckedoutFiles})
        Me.rtgDocumentsCheckout.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgDocumentsCheckout
        Me.rtgDocumentsCheckout.Key = "documents_checkout"
        Me.rtgDocumentsCheckout.MergeOrder = 3200
        Me.rtgDocumentsCheckout.Name = "rtgDocumentsCheckout"
        Me.rtgDocumentsCheckout.Text = "Dateien verwalten"
        '
        'ButtonCommand1
        '
        Me.ButtonCommand1.Icon = CType(resources.GetObject("ButtonCommand1.Icon"), System.Drawing.Icon)
        Me.ButtonCommand1.Key = "filecache_checkout"
        Me.ButtonCommand1.Name = "ButtonCommand1"
        Me.ButtonCommand1.SupertipSettingsData = resources.GetString("ButtonCommand1.SupertipSettingsData")
        Me.ButtonCommand1.Text = "Auschecken"
        '
        'ButtonCommand2
        '
        Me.ButtonCommand2.Icon = CType(resources.GetObject("ButtonCommand2.Icon"), System.Drawing.Icon)
        Me.ButtonCommand2.Key = "filecache_checkin"
        Me.ButtonCommand2.Name = "ButtonCommand2"
        Me.ButtonCommand2.SupertipSettingsData = resources.GetString("ButtonCommand2.SupertipSettingsData")
        Me.ButtonCommand2.Text = "Einchecken"
        '
        'ButtonCommand3
        '
        Me.ButtonCommand3.Icon = CType(resources.GetObject("ButtonCommand3.Icon"), System.Drawing.Icon)
        Me.ButtonCommand3.Key = "filecache_cancelcheckout"
        Me.ButtonCommand3.Name = "ButtonCommand3"
        Me.ButtonCommand3.SupertipSettingsData = resources.GetString("ButtonCommand3.SupertipSettingsData")
        Me.ButtonCommand3.Text = "Auschecken verwerfen"
        '
        'SeparatorCommand1
        '
        Me.SeparatorCommand1.Key = "SeparatorCommand1"
        Me.SeparatorCommand1.Name = "SeparatorCommand1"
        '
        'rtgCmdCheckedoutFiles
        '
        Me.rtgCmdCheckedoutFiles.Icon = CType(resources.GetObject("rtgCmdCheckedoutFiles.Icon"), System.Drawing.Icon)
        Me.rtgCmdCheckedoutFiles.Key = "files_checkedout"
        Me.rtgCmdCheckedoutFiles.Name = "rtgCmdCheckedoutFiles"
        Me.rtgCmdCheckedoutFiles.SupertipSettingsData = resources.GetString("rtgCmdCheckedoutFiles.SupertipSettingsData")
        Me.rtgCmdCheckedoutFiles.Text = "Keine Dateien ausgecheckt"
        '
        'FileStorage_SQLInternal_Ribbon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Ribbon)
        Me.Name = "FileStorage_SQLInternal_Ribbon"
        Me.Size = New System.Drawing.Size(745, 259)
        CType(Me.Ribbon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Ribbon As Janus.Windows.Ribbon.Ribbon
    Friend WithEvents RibbonTabDocuments As Janus.Windows.Ribbon.RibbonTab

    Friend WithEvents rtgDocumentsCheckout As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rtgCmdCheckedoutFiles As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents ButtonCommand1 As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents ButtonCommand2 As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents ButtonCommand3 As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents SeparatorCommand1 As Janus.Windows.Ribbon.SeparatorCommand
End Class
