<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinDocumentManagerDataFieldOverview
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinDocumentManagerDataFieldOverview))
        Dim gridDataFields_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.gridDataFields = New Quavitix.CERP.LibControls.CERPGridEX()
        Me.btnPrint = New Janus.Windows.EditControls.UIButton()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        CType(Me.PictureLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridDataFields, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.PanelTitle.InnerContainerFormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.Vertical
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
        Me.PanelManager.AddDockPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(710, 360), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(710, 48), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.btnPrint)
        Me.PanelContentContainer.Controls.Add(Me.gridDataFields)
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
        Me.PanelContentContainer.Controls.SetChildIndex(Me.gridDataFields, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.btnPrint, 0)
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
        'gridDataFields
        '
        Me.gridDataFields.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.True
        resources.ApplyResources(Me.gridDataFields, "gridDataFields")
        Me.gridDataFields.CanPrint = False
        Me.gridDataFields.CellToolTip = Janus.Windows.GridEX.CellToolTip.AllCells
        Me.gridDataFields.ColumnAutoResize = True
        Me.gridDataFields.ColumnLockIndicator = ""
        Me.gridDataFields.ColumnLockState = ""
        Me.gridDataFields.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.WhiteVista
        Me.gridDataFields.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.ShowConfirmationDialog
        resources.ApplyResources(gridDataFields_DesignTimeLayout, "gridDataFields_DesignTimeLayout")
        Me.gridDataFields.DesignTimeLayout = gridDataFields_DesignTimeLayout
        Me.gridDataFields.FilterEnterSelectsResult = True
        Me.gridDataFields.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridDataFields.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.gridDataFields.FirstCursorAsFilter = False
        Me.gridDataFields.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.UseSelectedFormatStyle
        Me.gridDataFields.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridDataFields.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridDataFields.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gridDataFields.GroupByBoxVisible = False
        Me.gridDataFields.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
        Me.gridDataFields.GroupRowFormatStyle.FontName = "Tahoma"
        Me.gridDataFields.GroupRowFormatStyle.FontSize = 8.0!
        Me.gridDataFields.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.Outlook2003
        Me.gridDataFields.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridDataFields.IndexColumnKey = "id"
        Me.gridDataFields.Name = "gridDataFields"
        Me.gridDataFields.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.VisibleHover
        Me.gridDataFields.RaiseRowEnterPressed = True
        Me.gridDataFields.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.CenterImage
        Me.gridDataFields.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.False
        Me.gridDataFields.RowFormatStyle.FontName = "Tahoma"
        Me.gridDataFields.RowFormatStyle.FontSize = 8.0!
        Me.gridDataFields.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.gridDataFields.SelectedFormatStyle.Alpha = 200
        Me.gridDataFields.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.Value
        Me.gridDataFields.SelectionMode = Janus.Windows.GridEX.SelectionMode.SingleSelection
        Me.gridDataFields.SelectPreviousEnabled = False
        Me.gridDataFields.SuppressCellChangeEvents = False
        Me.gridDataFields.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.NextControl
        Me.gridDataFields.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'btnPrint
        '
        resources.ApplyResources(Me.btnPrint, "btnPrint")
        Me.btnPrint.Name = "btnPrint"
        '
        'WinDocumentManagerDataFieldOverview
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.HelpButtonMode = Quavitix.CERP.LibSystem.CERPDialog.HelpButtonModes.Disabled
        Me.Name = "WinDocumentManagerDataFieldOverview"
        Me.ShowInTaskbar = True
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
        CType(Me.PictureLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridDataFields, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents gridDataFields As Quavitix.CERP.LibControls.CERPGridEX
    Friend WithEvents btnPrint As Janus.Windows.EditControls.UIButton

End Class
