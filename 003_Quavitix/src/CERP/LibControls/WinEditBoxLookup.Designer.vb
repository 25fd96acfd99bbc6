Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinEditBoxLookup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinEditBoxLookup))
        Dim gridLookup_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbExternalDataSource = New Janus.Windows.EditControls.UIComboBox()
        Me.CerpLine1 = New Quavitix.CERP.LibControls.CERPLine()
        Me.gridLookup = New Quavitix.CERP.LibControls.CERPGridEX()
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        CType(Me.PictureLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridLookup, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.PanelTitle.InnerContainerFormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.ForwardDiagonal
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
        Me.PanelManager.AddDockPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(677, 347), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(677, 48), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.gridLookup)
        Me.PanelContentContainer.Controls.Add(Me.CerpLine1)
        Me.PanelContentContainer.Controls.Add(Me.cmbExternalDataSource)
        Me.PanelContentContainer.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdCancel, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdOk, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label1, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmbExternalDataSource, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.CerpLine1, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.gridLookup, 0)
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
        'cmbExternalDataSource
        '
        resources.ApplyResources(Me.cmbExternalDataSource, "cmbExternalDataSource")
        Me.cmbExternalDataSource.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbExternalDataSource.Name = "cmbExternalDataSource"
        Me.cmbExternalDataSource.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'CerpLine1
        '
        resources.ApplyResources(Me.CerpLine1, "CerpLine1")
        Me.CerpLine1.BackColor = System.Drawing.Color.Transparent
        Me.CerpLine1.LineColor = System.Drawing.Color.Gray
        Me.CerpLine1.LineOfficeColor = False
        Me.CerpLine1.LineWidth = 0
        Me.CerpLine1.Name = "CerpLine1"
        Me.CerpLine1.set3DStyle = True
        '
        'gridLookup
        '
        Me.gridLookup.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[True]
        resources.ApplyResources(Me.gridLookup, "gridLookup")
        Me.gridLookup.CanPrint = False
        Me.gridLookup.CellToolTip = Janus.Windows.GridEX.CellToolTip.CellError
        Me.gridLookup.ColumnAutoResize = True
        Me.gridLookup.ColumnLockIndicator = ""
        Me.gridLookup.ColumnLockState = ""
        Me.gridLookup.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Flat
        Me.gridLookup.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.CanDeleteCurrentRow
        resources.ApplyResources(gridLookup_DesignTimeLayout, "gridLookup_DesignTimeLayout")
        Me.gridLookup.DesignTimeLayout = gridLookup_DesignTimeLayout
        Me.gridLookup.FilterEnterSelectsResult = True
        Me.gridLookup.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridLookup.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.gridLookup.FirstCursorAsFilter = False
        Me.gridLookup.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.Row
        Me.gridLookup.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridLookup.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridLookup.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gridLookup.GroupByBoxVisible = False
        Me.gridLookup.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
        Me.gridLookup.GroupRowFormatStyle.FontName = "Tahoma"
        Me.gridLookup.GroupRowFormatStyle.FontSize = 8.0!
        Me.gridLookup.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.Office2007
        Me.gridLookup.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
        Me.gridLookup.IndexColumnKey = "id"
        Me.gridLookup.Name = "gridLookup"
        Me.gridLookup.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Rounded
        Me.gridLookup.RaiseRowEnterPressed = True
        Me.gridLookup.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.Stretch
        Me.gridLookup.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
        Me.gridLookup.RowFormatStyle.FontName = "Tahoma"
        Me.gridLookup.RowFormatStyle.FontSize = 8.0!
        Me.gridLookup.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.gridLookup.SelectedFormatStyle.Alpha = 200
        Me.gridLookup.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.UseAlphaLevel
        Me.gridLookup.SelectionMode = Janus.Windows.GridEX.SelectionMode.SingleSelection
        Me.gridLookup.SelectPreviousEnabled = False
        Me.gridLookup.SuppressCellChangeEvents = False
        Me.gridLookup.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.NextControl
        Me.gridLookup.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Timer
        '
        Me.Timer.Enabled = True
        '
        'WinEditBoxLookup
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Caption = "Nachschlagen von Inhalten"
        Me.HelpButtonMode = Quavitix.CERP.LibSystem.CERPDialog.HelpButtonModes.None
        Me.Name = "WinEditBoxLookup"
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
        CType(Me.gridLookup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmbExternalDataSource As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CerpLine1 As Quavitix.CERP.LibControls.CERPLine
    Friend WithEvents gridLookup As Quavitix.CERP.LibControls.CERPGridEX
    Friend WithEvents Timer As System.Windows.Forms.Timer
End Class
End Namespace
