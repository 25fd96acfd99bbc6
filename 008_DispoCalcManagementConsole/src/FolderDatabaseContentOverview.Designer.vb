<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FolderDatabaseContentOverview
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FolderDatabaseContentOverview))
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.lblOrganisationName = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblOrganisationType = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblServerInstance = New System.Windows.Forms.Label()
        Me.lblServerEdition = New System.Windows.Forms.Label()
        Me.lblDatabaseName = New System.Windows.Forms.Label()
        Me.lblDatabaseVersion = New System.Windows.Forms.Label()
        Me.lblDatabaseUserSysAdmin = New System.Windows.Forms.Label()
        Me.CerpLine3D1 = New Quavitix.CERP.LibControls.CERPLine3D()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmdFreeProcCache = New Janus.Windows.EditControls.UIButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.cmdRebuildIndices = New Janus.Windows.EditControls.UIButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PanelTools = New System.Windows.Forms.Panel()
        Me.CerpLine3D2 = New Quavitix.CERP.LibControls.CERPLine3D()
        Me.CerpLinkLabel1 = New Quavitix.CERP.LibControls.CERPLinkLabel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.gridUser = New Quavitix.CERP.LibControls.CERPGridEX()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.PanelTools.SuspendLayout()
        CType(Me.gridUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblOrganisationName
        '
        Me.lblOrganisationName.AutoSize = True
        Me.lblOrganisationName.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrganisationName.Location = New System.Drawing.Point(95, 22)
        Me.lblOrganisationName.Name = "lblOrganisationName"
        Me.lblOrganisationName.Size = New System.Drawing.Size(174, 30)
        Me.lblOrganisationName.TabIndex = 0
        Me.lblOrganisationName.Text = "Datenbankname"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.png_64_database
        Me.PictureBox1.Location = New System.Drawing.Point(19, 17)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'lblOrganisationType
        '
        Me.lblOrganisationType.AutoSize = True
        Me.lblOrganisationType.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrganisationType.Location = New System.Drawing.Point(97, 52)
        Me.lblOrganisationType.Name = "lblOrganisationType"
        Me.lblOrganisationType.Size = New System.Drawing.Size(129, 21)
        Me.lblOrganisationType.TabIndex = 0
        Me.lblOrganisationType.Text = "Inhaltsdatenbank"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 135)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(137, 17)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Server-Instanzname"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 169)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(137, 17)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Datenbankname"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 152)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(137, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Server-Edition"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 186)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(137, 17)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Datenbankversion"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 203)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(137, 17)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "SysAdmin-Status"
        '
        'lblServerInstance
        '
        Me.lblServerInstance.AutoEllipsis = True
        Me.lblServerInstance.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblServerInstance.Location = New System.Drawing.Point(159, 135)
        Me.lblServerInstance.Name = "lblServerInstance"
        Me.lblServerInstance.Size = New System.Drawing.Size(247, 17)
        Me.lblServerInstance.TabIndex = 5
        Me.lblServerInstance.Text = "wird ermittelt..."
        '
        'lblServerEdition
        '
        Me.lblServerEdition.AutoEllipsis = True
        Me.lblServerEdition.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblServerEdition.Location = New System.Drawing.Point(159, 152)
        Me.lblServerEdition.Name = "lblServerEdition"
        Me.lblServerEdition.Size = New System.Drawing.Size(247, 17)
        Me.lblServerEdition.TabIndex = 5
        Me.lblServerEdition.Text = "wird ermittelt..."
        '
        'lblDatabaseName
        '
        Me.lblDatabaseName.AutoEllipsis = True
        Me.lblDatabaseName.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblDatabaseName.Location = New System.Drawing.Point(159, 169)
        Me.lblDatabaseName.Name = "lblDatabaseName"
        Me.lblDatabaseName.Size = New System.Drawing.Size(247, 17)
        Me.lblDatabaseName.TabIndex = 5
        Me.lblDatabaseName.Text = "wird ermittelt..."
        '
        'lblDatabaseVersion
        '
        Me.lblDatabaseVersion.AutoEllipsis = True
        Me.lblDatabaseVersion.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblDatabaseVersion.Location = New System.Drawing.Point(159, 186)
        Me.lblDatabaseVersion.Name = "lblDatabaseVersion"
        Me.lblDatabaseVersion.Size = New System.Drawing.Size(247, 17)
        Me.lblDatabaseVersion.TabIndex = 5
        Me.lblDatabaseVersion.Text = "wird ermittelt..."
        '
        'lblDatabaseUserSysAdmin
        '
        Me.lblDatabaseUserSysAdmin.AutoEllipsis = True
        Me.lblDatabaseUserSysAdmin.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblDatabaseUserSysAdmin.Location = New System.Drawing.Point(159, 203)
        Me.lblDatabaseUserSysAdmin.Name = "lblDatabaseUserSysAdmin"
        Me.lblDatabaseUserSysAdmin.Size = New System.Drawing.Size(247, 17)
        Me.lblDatabaseUserSysAdmin.TabIndex = 5
        Me.lblDatabaseUserSysAdmin.Text = "wird ermittelt..."
        '
        'CerpLine3D1
        '
        Me.CerpLine3D1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CerpLine3D1.LineColor = System.Drawing.SystemColors.ControlDark
        Me.CerpLine3D1.LineWidth = 0
        Me.CerpLine3D1.Location = New System.Drawing.Point(19, 86)
        Me.CerpLine3D1.Name = "CerpLine3D1"
        Me.CerpLine3D1.Size = New System.Drawing.Size(953, 16)
        Me.CerpLine3D1.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(16, 105)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(168, 17)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Datenbank-Informationen"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(-3, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(220, 17)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Datenbank-Verwaltungswerkzeuge"
        '
        'cmdFreeProcCache
        '
        Me.cmdFreeProcCache.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.cmdFreeProcCache.HighlightActiveButton = False
        Me.cmdFreeProcCache.Image = CType(resources.GetObject("cmdFreeProcCache.Image"), System.Drawing.Image)
        Me.cmdFreeProcCache.ImageSize = New System.Drawing.Size(32, 32)
        Me.cmdFreeProcCache.Location = New System.Drawing.Point(0, 49)
        Me.cmdFreeProcCache.Name = "cmdFreeProcCache"
        Me.cmdFreeProcCache.OfficeColorScheme = Janus.Windows.UI.OfficeColorScheme.Gray
        Me.cmdFreeProcCache.Size = New System.Drawing.Size(180, 44)
        Me.cmdFreeProcCache.TabIndex = 36
        Me.cmdFreeProcCache.Text = "Bereinigung des Prozedur-Cache"
        Me.cmdFreeProcCache.TextHorizontalAlignment = Janus.Windows.EditControls.TextAlignment.Far
        Me.cmdFreeProcCache.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Label14
        '
        Me.Label14.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(186, 63)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(264, 40)
        Me.Label14.TabIndex = 38
        Me.Label14.Text = "Führt eine Bereinigung des Cache für Ausführungspläne von Stored Procedures durch"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label54.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label54.Location = New System.Drawing.Point(186, 49)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(176, 13)
        Me.Label54.TabIndex = 37
        Me.Label54.Text = "Bereinigung des Prozedur-Cache"
        '
        'cmdRebuildIndices
        '
        Me.cmdRebuildIndices.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.cmdRebuildIndices.HighlightActiveButton = False
        Me.cmdRebuildIndices.Image = CType(resources.GetObject("cmdRebuildIndices.Image"), System.Drawing.Image)
        Me.cmdRebuildIndices.ImageSize = New System.Drawing.Size(32, 32)
        Me.cmdRebuildIndices.Location = New System.Drawing.Point(0, 100)
        Me.cmdRebuildIndices.Name = "cmdRebuildIndices"
        Me.cmdRebuildIndices.OfficeColorScheme = Janus.Windows.UI.OfficeColorScheme.Gray
        Me.cmdRebuildIndices.Size = New System.Drawing.Size(180, 44)
        Me.cmdRebuildIndices.TabIndex = 36
        Me.cmdRebuildIndices.Text = "Tabellenindizes neu erstellen"
        Me.cmdRebuildIndices.TextHorizontalAlignment = Janus.Windows.EditControls.TextAlignment.Far
        Me.cmdRebuildIndices.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(186, 101)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(160, 13)
        Me.Label8.TabIndex = 37
        Me.Label8.Text = "Tabellen-Indizes neu erstellen"
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(186, 115)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(264, 40)
        Me.Label9.TabIndex = 38
        Me.Label9.Text = "Führt eine Bereinigung/Neuerstellung von Tabellenindizes durch"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(486, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(196, 17)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Inhalts-Verwaltungswerkzeuge"
        Me.Label10.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.gridUser)
        Me.Panel1.Controls.Add(Me.PanelTools)
        Me.Panel1.Controls.Add(Me.CerpLinkLabel1)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.lblOrganisationName)
        Me.Panel1.Controls.Add(Me.lblOrganisationType)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.CerpLine3D1)
        Me.Panel1.Controls.Add(Me.lblServerInstance)
        Me.Panel1.Controls.Add(Me.lblServerEdition)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lblDatabaseName)
        Me.Panel1.Controls.Add(Me.lblDatabaseUserSysAdmin)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.lblDatabaseVersion)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.MinimumSize = New System.Drawing.Size(933, 534)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(988, 614)
        Me.Panel1.TabIndex = 39
        '
        'PanelTools
        '
        Me.PanelTools.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelTools.Controls.Add(Me.CerpLine3D2)
        Me.PanelTools.Controls.Add(Me.Label9)
        Me.PanelTools.Controls.Add(Me.Label14)
        Me.PanelTools.Controls.Add(Me.Label8)
        Me.PanelTools.Controls.Add(Me.Label54)
        Me.PanelTools.Controls.Add(Me.cmdRebuildIndices)
        Me.PanelTools.Controls.Add(Me.Label7)
        Me.PanelTools.Controls.Add(Me.cmdFreeProcCache)
        Me.PanelTools.Controls.Add(Me.Label10)
        Me.PanelTools.Location = New System.Drawing.Point(19, 235)
        Me.PanelTools.Name = "PanelTools"
        Me.PanelTools.Size = New System.Drawing.Size(953, 363)
        Me.PanelTools.TabIndex = 40
        Me.PanelTools.Visible = False
        '
        'CerpLine3D2
        '
        Me.CerpLine3D2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CerpLine3D2.LineColor = System.Drawing.SystemColors.ControlDark
        Me.CerpLine3D2.LineWidth = 0
        Me.CerpLine3D2.Location = New System.Drawing.Point(0, 0)
        Me.CerpLine3D2.Name = "CerpLine3D2"
        Me.CerpLine3D2.Size = New System.Drawing.Size(953, 16)
        Me.CerpLine3D2.TabIndex = 39
        '
        'CerpLinkLabel1
        '
        Me.CerpLinkLabel1.AutoSize = True
        Me.CerpLinkLabel1.Location = New System.Drawing.Point(16, 235)
        Me.CerpLinkLabel1.Name = "CerpLinkLabel1"
        Me.CerpLinkLabel1.Size = New System.Drawing.Size(177, 13)
        Me.CerpLinkLabel1.TabIndex = 39
        Me.CerpLinkLabel1.TabStop = True
        Me.CerpLinkLabel1.Text = "Verwaltungswerkzeuge anzeigen"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(505, 105)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(194, 17)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Aktuell angemeldete Benutzer"
        '
        'gridUser
        '
        Me.gridUser.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.gridUser.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.gridUser.BuiltInTextsData = resources.GetString("gridUser.BuiltInTextsData")
        Me.gridUser.CanPrint = False
        Me.gridUser.CellToolTip = Janus.Windows.GridEX.CellToolTip.ShowAlways
        Me.gridUser.ColumnAutoResize = True
        Me.gridUser.ColumnLockIndicator = ""
        Me.gridUser.ColumnLockState = ""
        Me.gridUser.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gridUser.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.RemoveImmediately
        GridEXLayout1.LayoutString = resources.GetString("gridUser_DesignTimeLayout.LayoutString")
        Me.gridUser.DesignTimeLayout = GridEXLayout1
        Me.gridUser.FilterEnterSelectsResult = True
        Me.gridUser.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridUser.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.gridUser.FirstCursorAsFilter = False
        Me.gridUser.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.CurrentColumn
        Me.gridUser.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridUser.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridUser.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gridUser.GroupByBoxFormatStyle.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.gridUser.GroupByBoxVisible = False
        Me.gridUser.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.gridUser.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.Outlook
        Me.gridUser.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridUser.IndexColumnKey = "id"
        Me.gridUser.Location = New System.Drawing.Point(504, 125)
        Me.gridUser.Name = "gridUser"
        Me.gridUser.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Resizable
        Me.gridUser.RaiseRowDoubleClickOnEnter = True
        Me.gridUser.RaiseRowEnterPressed = True
        Me.gridUser.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.Automatic
        Me.gridUser.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
        Me.gridUser.SaveColumnSettings = True
        Me.gridUser.SelectedFormatStyle.Alpha = 200
        Me.gridUser.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.UseAlpha
        Me.gridUser.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.gridUser.SelectPreviousEnabled = False
        Me.gridUser.Size = New System.Drawing.Size(391, 104)
        Me.gridUser.SuppressCellChangeEvents = False
        Me.gridUser.TabIndex = 41
        Me.gridUser.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'FolderDatabaseContentOverview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoScrollMinSize = New System.Drawing.Size(933, 534)
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "FolderDatabaseContentOverview"
        Me.Size = New System.Drawing.Size(988, 614)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PanelTools.ResumeLayout(False)
        Me.PanelTools.PerformLayout()
        CType(Me.gridUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblOrganisationName As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblOrganisationType As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblServerInstance As System.Windows.Forms.Label
    Friend WithEvents lblServerEdition As System.Windows.Forms.Label
    Friend WithEvents lblDatabaseName As System.Windows.Forms.Label
    Friend WithEvents lblDatabaseVersion As System.Windows.Forms.Label
    Friend WithEvents lblDatabaseUserSysAdmin As System.Windows.Forms.Label
    Friend WithEvents CerpLine3D1 As Quavitix.CERP.LibControls.CERPLine3D
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdFreeProcCache As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents cmdRebuildIndices As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PanelTools As System.Windows.Forms.Panel
    Friend WithEvents CerpLine3D2 As Quavitix.CERP.LibControls.CERPLine3D
    Friend WithEvents CerpLinkLabel1 As Quavitix.CERP.LibControls.CERPLinkLabel
    Friend WithEvents Label11 As Label
    Friend WithEvents gridUser As Quavitix.CERP.LibControls.CERPGridEX
End Class
