<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinSelectCostCentersOrCarriers
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialogWhite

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinSelectCostCentersOrCarriers))
        Dim gridCostCenters_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.gridCostCenters = New Quavitix.CERP.LibControls.CERPGridEX()
        Me.cmdOK = New Janus.Windows.EditControls.UIButton()
        Me.cmdCancel = New Janus.Windows.EditControls.UIButton()
        Me.InnerPanelContent.SuspendLayout()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        CType(Me.gridCostCenters, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'InnerPanelContent
        '
        Me.InnerPanelContent.Controls.Add(Me.gridCostCenters)
        resources.ApplyResources(Me.InnerPanelContent, "InnerPanelContent")
        '
        'CerpBaseLine2
        '
        resources.ApplyResources(Me.CerpBaseLine2, "CerpBaseLine2")
        '
        'PanelManager
        '
        Me.PanelManager.PanelPadding.Bottom = CType(resources.GetObject("PanelManager.PanelPadding.Bottom"), Integer)
        Me.PanelManager.PanelPadding.Left = CType(resources.GetObject("PanelManager.PanelPadding.Left"), Integer)
        Me.PanelManager.PanelPadding.Right = CType(resources.GetObject("PanelManager.PanelPadding.Right"), Integer)
        Me.PanelManager.PanelPadding.Top = CType(resources.GetObject("PanelManager.PanelPadding.Top"), Integer)
        Me.PanelTitle.Id = New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e")
        Me.PanelManager.Panels.Add(Me.PanelTitle)
        Me.PanelContent.Id = New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(623, 48), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(623, 544), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.cmdOK)
        Me.PanelContentContainer.Controls.Add(Me.cmdCancel)
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
        Me.PanelContentContainer.Controls.SetChildIndex(Me.CerpBaseLine2, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.CerpBaseLine1, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.InnerPanelContent, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdCancel, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdOK, 0)
        '
        'PanelTitleContainer
        '
        resources.ApplyResources(Me.PanelTitleContainer, "PanelTitleContainer")
        '
        'PanelTitle
        '
        Me.PanelTitle.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.PanelTitle, "PanelTitle")
        '
        'PanelContent
        '
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        resources.ApplyResources(Me.PanelContent, "PanelContent")
        '
        'DialogCaption
        '
        resources.ApplyResources(Me.DialogCaption, "DialogCaption")
        '
        'GadgetClose
        '
        resources.ApplyResources(Me.GadgetClose, "GadgetClose")
        '
        'GadgetMaximize
        '
        resources.ApplyResources(Me.GadgetMaximize, "GadgetMaximize")
        '
        'GadgetMinimize
        '
        resources.ApplyResources(Me.GadgetMinimize, "GadgetMinimize")
        '
        'GadgetHelp
        '
        resources.ApplyResources(Me.GadgetHelp, "GadgetHelp")
        '
        'gridCostCenters
        '
        Me.gridCostCenters.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gridCostCenters.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        resources.ApplyResources(Me.gridCostCenters, "gridCostCenters")
        Me.gridCostCenters.CanPrint = False
        Me.gridCostCenters.CellToolTip = Janus.Windows.GridEX.CellToolTip.ExpandedText
        Me.gridCostCenters.ColumnAutoResize = True
        Me.gridCostCenters.ColumnLockIndicator = ""
        Me.gridCostCenters.ColumnLockState = ""
        Me.gridCostCenters.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gridCostCenters.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.offer_when_valid
        resources.ApplyResources(gridCostCenters_DesignTimeLayout, "gridCostCenters_DesignTimeLayout")
        Me.gridCostCenters.DesignTimeLayout = gridCostCenters_DesignTimeLayout
        Me.gridCostCenters.FilterEnterSelectsResult = True
        Me.gridCostCenters.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridCostCenters.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.gridCostCenters.FirstCursorAsFilter = False
        Me.gridCostCenters.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.UseControlFocusAppearance
        Me.gridCostCenters.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridCostCenters.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridCostCenters.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gridCostCenters.GroupByBoxVisible = False
        Me.gridCostCenters.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.gridCostCenters.GroupRowFormatStyle.FontName = "Tahoma"
        Me.gridCostCenters.GroupRowFormatStyle.FontSize = 8.0!
        Me.gridCostCenters.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.Office11
        Me.gridCostCenters.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
        Me.gridCostCenters.IndexColumnKey = "id"
        Me.gridCostCenters.Name = "gridCostCenters"
        Me.gridCostCenters.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.UseCurrentAndColorization
        Me.gridCostCenters.RaiseRowEnterPressed = True
        Me.gridCostCenters.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.UseDefault
        Me.gridCostCenters.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
        Me.gridCostCenters.RowFormatStyle.FontName = "Tahoma"
        Me.gridCostCenters.RowFormatStyle.FontSize = 8.0!
        Me.gridCostCenters.SaveColumnSettings = True
        Me.gridCostCenters.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.gridCostCenters.SelectedFormatStyle.Alpha = 200
        Me.gridCostCenters.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.UseAlpha
        Me.gridCostCenters.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleItems
        Me.gridCostCenters.SelectPreviousEnabled = False
        Me.gridCostCenters.SuppressCellChangeEvents = False
        Me.gridCostCenters.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.NextControl
        Me.gridCostCenters.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'cmdOK
        '
        resources.ApplyResources(Me.cmdOK, "cmdOK")
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Name = "cmdOK"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Name = "cmdCancel"
        '
        'WinSelectCostCentersOrCarriers
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "WinSelectCostCentersOrCarriers"
        Me.Controls.SetChildIndex(Me.PanelTitle, 0)
        Me.Controls.SetChildIndex(Me.PanelContent, 0)
        Me.Controls.SetChildIndex(Me.GadgetMaximize, 0)
        Me.Controls.SetChildIndex(Me.GadgetClose, 0)
        Me.Controls.SetChildIndex(Me.GadgetMinimize, 0)
        Me.Controls.SetChildIndex(Me.GadgetHelp, 0)
        Me.InnerPanelContent.ResumeLayout(False)
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContentContainer.ResumeLayout(False)
        Me.PanelTitleContainer.ResumeLayout(False)
        Me.PanelTitleContainer.PerformLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        CType(Me.gridCostCenters, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gridCostCenters As Quavitix.CERP.LibControls.CERPGridEX
    Friend WithEvents cmdOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdCancel As Janus.Windows.EditControls.UIButton
End Class
