<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinUpdateWizard
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialogWizard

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinUpdateWizard))
        Dim Layout_gridUpdater As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.UiTabPage1 = New Janus.Windows.UI.Tab.UITabPage()
        Me.btnApplicationFiles = New Janus.Windows.EditControls.UIButton()
        Me.lblApplicationPath = New System.Windows.Forms.Label()
        Me.lblVersionDC = New System.Windows.Forms.Label()
        Me.lblDBVersion = New System.Windows.Forms.Label()
        Me.lblFreeDiskSpace = New System.Windows.Forms.Label()
        Me.lblDatabaseSize = New System.Windows.Forms.Label()
        Me.btnDatabaseBackup = New Janus.Windows.EditControls.UIButton()
        Me.lblPathUpdateFiles = New System.Windows.Forms.Label()
        Me.btnUpdateFiles = New Janus.Windows.EditControls.UIButton()
        Me.lblPathBackup = New System.Windows.Forms.Label()
        Me.btnBackupPath = New Janus.Windows.EditControls.UIButton()
        Me.UiTabPage2 = New Janus.Windows.UI.Tab.UITabPage()
        Me.lblSelectUpdate = New System.Windows.Forms.Label()
        Me.gridUpdater = New Quavitix.CERP.LibControls.CERPGridEX()
        Me.UiTabPage3 = New Janus.Windows.UI.Tab.UITabPage()
        Me.lblInstallUpdate = New System.Windows.Forms.Label()
        Me.lblError = New System.Windows.Forms.Label()
        Me.lblError2 = New System.Windows.Forms.Label()
        CType(Me.Tab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab.SuspendLayout()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        Me.UiTabPage1.SuspendLayout()
        Me.UiTabPage2.SuspendLayout()
        CType(Me.gridUpdater, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tab
        '
        Me.Tab.MaximumSize = New System.Drawing.Size(640, 376)
        Me.Tab.ShowTabs = False
        Me.Tab.Size = New System.Drawing.Size(640, 376)
        Me.Tab.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.UiTabPage1, Me.UiTabPage2, Me.UiTabPage3})
        Me.Tab.Controls.SetChildIndex(Me.UiTabPage3, 0)
        Me.Tab.Controls.SetChildIndex(Me.UiTabPage2, 0)
        Me.Tab.Controls.SetChildIndex(Me.UiTabPage1, 0)
        Me.Tab.Controls.SetChildIndex(Me.Page1, 0)
        '
        'Page1
        '
        Me.Page1.PanelFormatStyle.BackgroundImage = CType(resources.GetObject("Page1.PanelFormatStyle.BackgroundImage"), System.Drawing.Image)
        Me.Page1.Size = New System.Drawing.Size(640, 375)
        '
        'PanelManager
        '
        Me.PanelManager.PanelPadding.Bottom = 0
        Me.PanelManager.PanelPadding.Left = 0
        Me.PanelManager.PanelPadding.Right = 0
        Me.PanelManager.PanelPadding.Top = 0
        Me.PanelTitle.Id = New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e")
        Me.PanelManager.Panels.Add(Me.PanelTitle)
        Me.PanelContent.Id = New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(640, 48), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(640, 418), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Size = New System.Drawing.Size(640, 418)
        '
        'PanelTitleContainer
        '
        Me.PanelTitleContainer.Size = New System.Drawing.Size(640, 48)
        '
        'PanelTitle
        '
        Me.PanelTitle.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.White
        Me.PanelTitle.Size = New System.Drawing.Size(640, 48)
        '
        'PanelContent
        '
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.PanelContent.Size = New System.Drawing.Size(640, 418)
        '
        'DialogCaption
        '
        Me.DialogCaption.Size = New System.Drawing.Size(550, 32)
        Me.DialogCaption.Text = "Willkommen zum DispoCalc Update Wizard"
        '
        'GadgetClose
        '
        Me.GadgetClose.Location = New System.Drawing.Point(532, -1)
        '
        'GadgetMaximize
        '
        Me.GadgetMaximize.Location = New System.Drawing.Point(490, -1)
        '
        'GadgetMinimize
        '
        Me.GadgetMinimize.Location = New System.Drawing.Point(448, -1)
        '
        'GadgetHelp
        '
        Me.GadgetHelp.Location = New System.Drawing.Point(405, -1)
        '
        'UiTabPage1
        '
        Me.UiTabPage1.Controls.Add(Me.lblError)
        Me.UiTabPage1.Controls.Add(Me.btnApplicationFiles)
        Me.UiTabPage1.Controls.Add(Me.lblApplicationPath)
        Me.UiTabPage1.Controls.Add(Me.lblVersionDC)
        Me.UiTabPage1.Controls.Add(Me.lblDBVersion)
        Me.UiTabPage1.Controls.Add(Me.lblFreeDiskSpace)
        Me.UiTabPage1.Controls.Add(Me.lblDatabaseSize)
        Me.UiTabPage1.Controls.Add(Me.btnDatabaseBackup)
        Me.UiTabPage1.Controls.Add(Me.lblPathUpdateFiles)
        Me.UiTabPage1.Controls.Add(Me.btnUpdateFiles)
        Me.UiTabPage1.Controls.Add(Me.lblPathBackup)
        Me.UiTabPage1.Controls.Add(Me.btnBackupPath)
        Me.UiTabPage1.Location = New System.Drawing.Point(0, 0)
        Me.UiTabPage1.Name = "UiTabPage1"
        Me.UiTabPage1.Size = New System.Drawing.Size(640, 355)
        Me.UiTabPage1.TabStop = True
        Me.UiTabPage1.Text = "Dateipfade wählen"
        '
        'btnApplicationFiles
        '
        Me.btnApplicationFiles.Location = New System.Drawing.Point(3, 250)
        Me.btnApplicationFiles.Name = "btnApplicationFiles"
        Me.btnApplicationFiles.Size = New System.Drawing.Size(194, 26)
        Me.btnApplicationFiles.TabIndex = 15
        Me.btnApplicationFiles.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'lblApplicationPath
        '
        Me.lblApplicationPath.AutoEllipsis = True
        Me.lblApplicationPath.BackColor = System.Drawing.Color.Transparent
        Me.lblApplicationPath.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblApplicationPath.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApplicationPath.Location = New System.Drawing.Point(203, 250)
        Me.lblApplicationPath.Name = "lblApplicationPath"
        Me.lblApplicationPath.Size = New System.Drawing.Size(425, 26)
        Me.lblApplicationPath.TabIndex = 14
        Me.lblApplicationPath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVersionDC
        '
        Me.lblVersionDC.AutoEllipsis = True
        Me.lblVersionDC.BackColor = System.Drawing.Color.Transparent
        Me.lblVersionDC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVersionDC.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersionDC.Location = New System.Drawing.Point(203, 213)
        Me.lblVersionDC.Name = "lblVersionDC"
        Me.lblVersionDC.Size = New System.Drawing.Size(425, 26)
        Me.lblVersionDC.TabIndex = 13
        Me.lblVersionDC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDBVersion
        '
        Me.lblDBVersion.AutoEllipsis = True
        Me.lblDBVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblDBVersion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDBVersion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDBVersion.Location = New System.Drawing.Point(203, 54)
        Me.lblDBVersion.Name = "lblDBVersion"
        Me.lblDBVersion.Size = New System.Drawing.Size(425, 26)
        Me.lblDBVersion.TabIndex = 12
        Me.lblDBVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFreeDiskSpace
        '
        Me.lblFreeDiskSpace.AutoEllipsis = True
        Me.lblFreeDiskSpace.BackColor = System.Drawing.Color.Transparent
        Me.lblFreeDiskSpace.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFreeDiskSpace.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFreeDiskSpace.Location = New System.Drawing.Point(203, 134)
        Me.lblFreeDiskSpace.Name = "lblFreeDiskSpace"
        Me.lblFreeDiskSpace.Size = New System.Drawing.Size(425, 26)
        Me.lblFreeDiskSpace.TabIndex = 11
        Me.lblFreeDiskSpace.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDatabaseSize
        '
        Me.lblDatabaseSize.AutoEllipsis = True
        Me.lblDatabaseSize.BackColor = System.Drawing.Color.Transparent
        Me.lblDatabaseSize.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDatabaseSize.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatabaseSize.Location = New System.Drawing.Point(203, 95)
        Me.lblDatabaseSize.Name = "lblDatabaseSize"
        Me.lblDatabaseSize.Size = New System.Drawing.Size(425, 26)
        Me.lblDatabaseSize.TabIndex = 10
        Me.lblDatabaseSize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnDatabaseBackup
        '
        Me.btnDatabaseBackup.Location = New System.Drawing.Point(3, 54)
        Me.btnDatabaseBackup.Name = "btnDatabaseBackup"
        Me.btnDatabaseBackup.Size = New System.Drawing.Size(194, 26)
        Me.btnDatabaseBackup.TabIndex = 9
        Me.btnDatabaseBackup.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'lblPathUpdateFiles
        '
        Me.lblPathUpdateFiles.AutoEllipsis = True
        Me.lblPathUpdateFiles.BackColor = System.Drawing.Color.Transparent
        Me.lblPathUpdateFiles.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPathUpdateFiles.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPathUpdateFiles.Location = New System.Drawing.Point(203, 173)
        Me.lblPathUpdateFiles.Name = "lblPathUpdateFiles"
        Me.lblPathUpdateFiles.Size = New System.Drawing.Size(425, 26)
        Me.lblPathUpdateFiles.TabIndex = 8
        Me.lblPathUpdateFiles.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnUpdateFiles
        '
        Me.btnUpdateFiles.Location = New System.Drawing.Point(3, 173)
        Me.btnUpdateFiles.Name = "btnUpdateFiles"
        Me.btnUpdateFiles.Size = New System.Drawing.Size(194, 26)
        Me.btnUpdateFiles.TabIndex = 7
        Me.btnUpdateFiles.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'lblPathBackup
        '
        Me.lblPathBackup.AutoEllipsis = True
        Me.lblPathBackup.BackColor = System.Drawing.Color.Transparent
        Me.lblPathBackup.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPathBackup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPathBackup.Location = New System.Drawing.Point(203, 16)
        Me.lblPathBackup.Name = "lblPathBackup"
        Me.lblPathBackup.Size = New System.Drawing.Size(425, 26)
        Me.lblPathBackup.TabIndex = 2
        Me.lblPathBackup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnBackupPath
        '
        Me.btnBackupPath.Location = New System.Drawing.Point(3, 16)
        Me.btnBackupPath.Name = "btnBackupPath"
        Me.btnBackupPath.Size = New System.Drawing.Size(194, 26)
        Me.btnBackupPath.TabIndex = 1
        Me.btnBackupPath.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'UiTabPage2
        '
        Me.UiTabPage2.Controls.Add(Me.lblError2)
        Me.UiTabPage2.Controls.Add(Me.lblSelectUpdate)
        Me.UiTabPage2.Controls.Add(Me.gridUpdater)
        Me.UiTabPage2.Location = New System.Drawing.Point(0, 0)
        Me.UiTabPage2.Name = "UiTabPage2"
        Me.UiTabPage2.Size = New System.Drawing.Size(640, 355)
        Me.UiTabPage2.TabStop = True
        Me.UiTabPage2.Text = "Skripte und Update-Files"
        '
        'lblSelectUpdate
        '
        Me.lblSelectUpdate.AutoEllipsis = True
        Me.lblSelectUpdate.BackColor = System.Drawing.Color.Transparent
        Me.lblSelectUpdate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSelectUpdate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectUpdate.Location = New System.Drawing.Point(14, 26)
        Me.lblSelectUpdate.Name = "lblSelectUpdate"
        Me.lblSelectUpdate.Size = New System.Drawing.Size(614, 26)
        Me.lblSelectUpdate.TabIndex = 975
        Me.lblSelectUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gridUpdater
        '
        Me.gridUpdater.AccessibleRole = System.Windows.Forms.AccessibleRole.ScrollBar
        Me.gridUpdater.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gridUpdater.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridUpdater.BuiltInTextsData = resources.GetString("gridUpdater.BuiltInTextsData")
        Me.gridUpdater.CanPrint = False
        Me.gridUpdater.CellToolTip = Janus.Windows.GridEX.CellToolTip.ColumnType
        Me.gridUpdater.ColumnAutoResize = True
        Me.gridUpdater.ColumnLockIndicator = ""
        Me.gridUpdater.ColumnLockState = ""
        Me.gridUpdater.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.Cells
        Layout_gridUpdater.LayoutString = resources.GetString("gridUpdater_DesignTimeLayout.LayoutString")
        Me.gridUpdater.DesignTimeLayout = Layout_gridUpdater
        Me.gridUpdater.FilterEnterSelectsResult = True
        Me.gridUpdater.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridUpdater.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.gridUpdater.FirstCursorAsFilter = False
        Me.gridUpdater.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.Default
        Me.gridUpdater.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.gridUpdater.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridUpdater.GridLines = Janus.Windows.GridEX.GridLines.Vertical
        Me.gridUpdater.GroupByBoxVisible = False
        Me.gridUpdater.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.UseFormatStyles
        Me.gridUpdater.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridUpdater.IndexColumnKey = "id"
        Me.gridUpdater.Location = New System.Drawing.Point(14, 63)
        Me.gridUpdater.Name = "gridUpdater"
        Me.gridUpdater.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Flat
        Me.gridUpdater.RaiseRowDoubleClickOnEnter = True
        Me.gridUpdater.RaiseRowEnterPressed = True
        Me.gridUpdater.SaveColumnSettings = True
        Me.gridUpdater.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.gridUpdater.SelectionMode = Janus.Windows.GridEX.SelectionMode.SingleSelection
        Me.gridUpdater.SelectPreviousEnabled = False
        Me.gridUpdater.Size = New System.Drawing.Size(614, 201)
        Me.gridUpdater.SuppressCellChangeEvents = False
        Me.gridUpdater.TabIndex = 974
        Me.gridUpdater.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.NextControl
        Me.gridUpdater.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'UiTabPage3
        '
        Me.UiTabPage3.Controls.Add(Me.lblInstallUpdate)
        Me.UiTabPage3.Location = New System.Drawing.Point(0, 0)
        Me.UiTabPage3.Name = "UiTabPage3"
        Me.UiTabPage3.Size = New System.Drawing.Size(640, 317)
        Me.UiTabPage3.TabStop = True
        Me.UiTabPage3.Text = "New Tab"
        '
        'lblInstallUpdate
        '
        Me.lblInstallUpdate.AutoEllipsis = True
        Me.lblInstallUpdate.BackColor = System.Drawing.Color.Transparent
        Me.lblInstallUpdate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblInstallUpdate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstallUpdate.Location = New System.Drawing.Point(14, 15)
        Me.lblInstallUpdate.Name = "lblInstallUpdate"
        Me.lblInstallUpdate.Size = New System.Drawing.Size(614, 172)
        Me.lblInstallUpdate.TabIndex = 976
        Me.lblInstallUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblError
        '
        Me.lblError.AutoEllipsis = True
        Me.lblError.BackColor = System.Drawing.Color.Transparent
        Me.lblError.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblError.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblError.Location = New System.Drawing.Point(203, 288)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(425, 58)
        Me.lblError.TabIndex = 16
        Me.lblError.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblError2
        '
        Me.lblError2.AutoEllipsis = True
        Me.lblError2.BackColor = System.Drawing.Color.Transparent
        Me.lblError2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblError2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblError2.Location = New System.Drawing.Point(14, 279)
        Me.lblError2.Name = "lblError2"
        Me.lblError2.Size = New System.Drawing.Size(614, 58)
        Me.lblError2.TabIndex = 976
        Me.lblError2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'WinUpdateWizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 466)
        Me.Name = "WinUpdateWizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "WinUpdateWizard"
        Me.Controls.SetChildIndex(Me.PanelTitle, 0)
        Me.Controls.SetChildIndex(Me.PanelContent, 0)
        Me.Controls.SetChildIndex(Me.GadgetMaximize, 0)
        Me.Controls.SetChildIndex(Me.GadgetClose, 0)
        Me.Controls.SetChildIndex(Me.GadgetMinimize, 0)
        Me.Controls.SetChildIndex(Me.GadgetHelp, 0)
        CType(Me.Tab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab.ResumeLayout(False)
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContentContainer.ResumeLayout(False)
        Me.PanelContentContainer.PerformLayout()
        Me.PanelTitleContainer.ResumeLayout(False)
        Me.PanelTitleContainer.PerformLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        Me.UiTabPage1.ResumeLayout(False)
        Me.UiTabPage2.ResumeLayout(False)
        CType(Me.gridUpdater, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UiTabPage1 As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents UiTabPage2 As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents btnBackupPath As Janus.Windows.EditControls.UIButton
    Friend WithEvents lblPathBackup As Label
    Friend WithEvents btnUpdateFiles As Janus.Windows.EditControls.UIButton
    Friend WithEvents lblPathUpdateFiles As Label
    Friend WithEvents btnDatabaseBackup As Janus.Windows.EditControls.UIButton
    Friend WithEvents gridUpdater As Quavitix.CERP.LibControls.CERPGridEX
    Friend WithEvents lblSelectUpdate As Label
    Friend WithEvents UiTabPage3 As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents lblInstallUpdate As Label
    Friend WithEvents lblFreeDiskSpace As Label
    Friend WithEvents lblDatabaseSize As Label
    Friend WithEvents lblVersionDC As Label
    Friend WithEvents lblDBVersion As Label
    Friend WithEvents btnApplicationFiles As Janus.Windows.EditControls.UIButton
    Friend WithEvents lblApplicationPath As Label
    Friend WithEvents lblError As Label
    Friend WithEvents lblError2 As Label
End Class
