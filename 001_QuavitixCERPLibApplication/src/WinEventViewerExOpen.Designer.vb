<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinEventViewerExOpen
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialog_OKCancel

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinEventViewerExOpen))
        Dim gridSessions_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.txtLogPath = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbAPpId = New Janus.Windows.EditControls.UIComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.gridSessions = New Quavitix.CERP.LibControls.CERPGridEX()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        CType(Me.gridSessions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(337, 284)
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(434, 284)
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
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(536, 48), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(536, 322), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.gridSessions)
        Me.PanelContentContainer.Controls.Add(Me.cmbAPpId)
        Me.PanelContentContainer.Controls.Add(Me.Label3)
        Me.PanelContentContainer.Controls.Add(Me.Label2)
        Me.PanelContentContainer.Controls.Add(Me.Label1)
        Me.PanelContentContainer.Controls.Add(Me.txtLogPath)
        Me.PanelContentContainer.Size = New System.Drawing.Size(536, 322)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdCancel, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdOk, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.txtLogPath, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label1, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label2, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label3, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmbAPpId, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.gridSessions, 0)
        '
        'PanelTitleContainer
        '
        Me.PanelTitleContainer.Size = New System.Drawing.Size(536, 48)
        '
        'PanelTitle
        '
        Me.PanelTitle.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.White
        Me.PanelTitle.Size = New System.Drawing.Size(536, 48)
        '
        'PanelContent
        '
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.PanelContent.Size = New System.Drawing.Size(536, 322)
        '
        'DialogCaption
        '
        Me.DialogCaption.Size = New System.Drawing.Size(448, 32)
        Me.DialogCaption.Text = "Bestehendes Protokoll öffnen"
        '
        'GadgetClose
        '
        Me.GadgetClose.Location = New System.Drawing.Point(428, -1)
        '
        'GadgetMaximize
        '
        Me.GadgetMaximize.Location = New System.Drawing.Point(386, -1)
        '
        'GadgetMinimize
        '
        Me.GadgetMinimize.Location = New System.Drawing.Point(344, -1)
        '
        'GadgetHelp
        '
        Me.GadgetHelp.Location = New System.Drawing.Point(301, -1)
        '
        'txtLogPath
        '
        Me.txtLogPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLogPath.ButtonStyle = Janus.Windows.GridEX.EditControls.EditButtonStyle.Ellipsis
        Me.txtLogPath.Location = New System.Drawing.Point(107, 9)
        Me.txtLogPath.Name = "txtLogPath"
        Me.txtLogPath.ReadOnly = True
        Me.txtLogPath.Size = New System.Drawing.Size(417, 21)
        Me.txtLogPath.TabIndex = 1
        Me.txtLogPath.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(12, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Protokoll-Ordner"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Anwendung"
        '
        'cmbAPpId
        '
        Me.cmbAPpId.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbAPpId.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbAPpId.Location = New System.Drawing.Point(107, 36)
        Me.cmbAPpId.Name = "cmbAPpId"
        Me.cmbAPpId.Size = New System.Drawing.Size(417, 21)
        Me.cmbAPpId.TabIndex = 3
        Me.cmbAPpId.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(12, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Sitzung"
        '
        'gridSessions
        '
        Me.gridSessions.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.gridSessions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridSessions.BuiltInTextsData = resources.GetString("gridSessions.BuiltInTextsData")
        Me.gridSessions.CanPrint = False
        Me.gridSessions.CellToolTip = Janus.Windows.GridEX.CellToolTip.Disabled
        Me.gridSessions.ColumnAutoResize = True
        Me.gridSessions.ColumnLockIndicator = ""
        Me.gridSessions.ColumnLockState = ""
        Me.gridSessions.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gridSessions.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.All
        gridSessions_DesignTimeLayout.LayoutString = resources.GetString("gridSessions_DesignTimeLayout.LayoutString")
        Me.gridSessions.DesignTimeLayout = gridSessions_DesignTimeLayout
        Me.gridSessions.FilterEnterSelectsResult = True
        Me.gridSessions.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridSessions.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.gridSessions.FirstCursorAsFilter = False
        Me.gridSessions.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.Always
        Me.gridSessions.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridSessions.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.gridSessions.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridSessions.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gridSessions.GroupByBoxVisible = False
        Me.gridSessions.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.gridSessions.GroupRowFormatStyle.FontName = "Tahoma"
        Me.gridSessions.GroupRowFormatStyle.FontSize = 8.0!
        Me.gridSessions.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.Outlook2003NoBorders
        Me.gridSessions.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
        Me.gridSessions.IndexColumnKey = "id"
        Me.gridSessions.Location = New System.Drawing.Point(107, 63)
        Me.gridSessions.Name = "gridSessions"
        Me.gridSessions.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Larger
        Me.gridSessions.RaiseRowDoubleClickOnEnter = True
        Me.gridSessions.RaiseRowEnterPressed = True
        Me.gridSessions.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.Stretch
        Me.gridSessions.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
        Me.gridSessions.RowFormatStyle.FontName = "Tahoma"
        Me.gridSessions.RowFormatStyle.FontSize = 8.0!
        Me.gridSessions.SaveColumnSettings = True
        Me.gridSessions.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.gridSessions.SelectedFormatStyle.Alpha = 200
        Me.gridSessions.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.UseAlpha
        Me.gridSessions.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.gridSessions.SelectPreviousEnabled = False
        Me.gridSessions.Size = New System.Drawing.Size(417, 190)
        Me.gridSessions.SuppressCellChangeEvents = False
        Me.gridSessions.TabIndex = 5
        Me.gridSessions.VisualStyle = CType(4, Janus.Windows.GridEX.VisualStyle)
        '
        'WinEventViewerExOpen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(536, 370)
        Me.Name = "WinEventViewerExOpen"
        Me.Text = "Bestehendes Protokoll öffnen"
        Me.Controls.SetChildIndex(Me.PanelTitle, 0)
        Me.Controls.SetChildIndex(Me.PanelContent, 0)
        Me.Controls.SetChildIndex(Me.GadgetMaximize, 0)
        Me.Controls.SetChildIndex(Me.GadgetClose, 0)
        Me.Controls.SetChildIndex(Me.GadgetMinimize, 0)
        Me.Controls.SetChildIndex(Me.GadgetHelp, 0)
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContentContainer.ResumeLayout(False)
        Me.PanelContentContainer.PerformLayout()
        Me.PanelTitleContainer.ResumeLayout(False)
        Me.PanelTitleContainer.PerformLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        CType(Me.gridSessions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtLogPath As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents cmbAPpId As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents gridSessions As Quavitix.CERP.LibControls.CERPGridEX
End Class
