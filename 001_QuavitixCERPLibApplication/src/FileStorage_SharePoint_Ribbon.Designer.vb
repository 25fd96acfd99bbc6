<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FileStorage_SharePoint_Ribbon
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FileStorage_SharePoint_Ribbon))
        Me.Ribbon = New Janus.Windows.Ribbon.Ribbon()
        Me.RibbonTabDocuments = New Janus.Windows.Ribbon.RibbonTab()
        Me.rtgDocumentsSharePoint = New Janus.Windows.Ribbon.RibbonGroup()
        Me.rtgCmdDocumentsSharePointOpenLibrary = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rtgCmdDocumentsSharePointOpenExplorer = New Janus.Windows.Ribbon.ButtonCommand()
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
        Me.Ribbon.SuperTipComponent.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ribbon.SuperTipComponent.ImageList = Nothing
        Me.Ribbon.TabIndex = 0
        Me.Ribbon.Tabs.AddRange(New Janus.Windows.Ribbon.RibbonTab() {Me.RibbonTabDocuments})
        Me.Ribbon.Text = ""
        Me.Ribbon.VisualStyle = Janus.Windows.Ribbon.VisualStyle.Office2010
        '
        'RibbonTabDocuments
        '
        Me.RibbonTabDocuments.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.rtgDocumentsSharePoint})
        Me.RibbonTabDocuments.Key = "ribbontabdocuments"
        Me.RibbonTabDocuments.Name = "RibbonTabDocuments"
        Me.RibbonTabDocuments.Text = "Tab 1"
        '
        'rtgDocumentsSharePoint
        '
        Me.rtgDocumentsSharePoint.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rtgCmdDocumentsSharePointOpenLibrary, Me.rtgCmdDocumentsSharePointOpenExplorer})
        Me.rtgDocumentsSharePoint.DialogButtonSuperTipSettings.ImageListProvider = Me.rtgDocumentsSharePoint
        Me.rtgDocumentsSharePoint.Key = "rtgDocumentsSharePoint"
        Me.rtgDocumentsSharePoint.MergeOrder = 3200
        Me.rtgDocumentsSharePoint.Name = "rtgDocumentsSharePoint"
        Me.rtgDocumentsSharePoint.Text = "SharePoint"
        '
        'rtgCmdDocumentsSharePointOpenLibrary
        '
        Me.rtgCmdDocumentsSharePointOpenLibrary.Icon = CType(resources.GetObject("rtgCmdDocumentsSharePointOpenLibrary.Icon"), System.Drawing.Icon)
        Me.rtgCmdDocumentsSharePointOpenLibrary.Key = "filestoragesharepointopenlibrary"
        Me.rtgCmdDocumentsSharePointOpenLibrary.Name = "rtgCmdDocumentsSharePointOpenLibrary"
        Me.rtgCmdDocumentsSharePointOpenLibrary.Text = "Ordner in SharePoint anzeigen"
        '
        'rtgCmdDocumentsSharePointOpenExplorer
        '
        Me.rtgCmdDocumentsSharePointOpenExplorer.Icon = CType(resources.GetObject("rtgCmdDocumentsSharePointOpenExplorer.Icon"), System.Drawing.Icon)
        Me.rtgCmdDocumentsSharePointOpenExplorer.Key = "filestoragesharepointopenexplorer"
        Me.rtgCmdDocumentsSharePointOpenExplorer.Name = "rtgCmdDocumentsSharePointOpenExplorer"
        Me.rtgCmdDocumentsSharePointOpenExplorer.Text = "Ordner im Explorer anzeigen"
        '
        'FileStorage_SharePoint_Ribbon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Ribbon)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "FileStorage_SharePoint_Ribbon"
        Me.Size = New System.Drawing.Size(745, 259)
        CType(Me.Ribbon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Ribbon As Janus.Windows.Ribbon.Ribbon
    Friend WithEvents RibbonTabDocuments As Janus.Windows.Ribbon.RibbonTab

    Friend WithEvents rtgDocumentsSharePoint As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rtgCmdDocumentsSharePointOpenLibrary As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rtgCmdDocumentsSharePointOpenExplorer As Janus.Windows.Ribbon.ButtonCommand

End Class
