<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinSelectEx
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialogWhite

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinSelectEx))
        Dim grid_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.grid = New Quavitix.CERP.LibControls.FolderGridEX()
        Me.cmdCancel = New Janus.Windows.EditControls.UIButton()
        Me.cmdOK = New Janus.Windows.EditControls.UIButton()
        Me.linkNewItem = New System.Windows.Forms.LinkLabel()
        Me.cmbView = New Janus.Windows.EditControls.UIComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.linkNewItem2 = New System.Windows.Forms.LinkLabel()
        Me.InnerPanelContent.SuspendLayout()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'InnerPanelContent
        '
        resources.ApplyResources(Me.InnerPanelContent, "InnerPanelContent")
        Me.InnerPanelContent.Controls.Add(Me.grid)
        '
        'CerpBaseLine1
        '
        resources.ApplyResources(Me.CerpBaseLine1, "CerpBaseLine1")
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
        '
        'PanelTitle
        '
        Me.PanelTitle.Id = New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec")
        Me.PanelManager.Panels.Add(Me.PanelTitle)
        '
        'PanelContent
        '
        Me.PanelContent.Id = New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(659, 385), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(659, 48), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.Label1)
        Me.PanelContentContainer.Controls.Add(Me.linkNewItem2)
        Me.PanelContentContainer.Controls.Add(Me.linkNewItem)
        Me.PanelContentContainer.Controls.Add(Me.cmbView)
        Me.PanelContentContainer.Controls.Add(Me.cmdOK)
        Me.PanelContentContainer.Controls.Add(Me.cmdCancel)
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
        Me.PanelContentContainer.Controls.SetChildIndex(Me.CerpBaseLine2, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.CerpBaseLine1, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.InnerPanelContent, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdCancel, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdOK, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmbView, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.linkNewItem, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.linkNewItem2, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label1, 0)
        '
        'PanelTitleContainer
        '
        resources.ApplyResources(Me.PanelTitleContainer, "PanelTitleContainer")
        '
        'PanelTitle
        '
        Me.PanelTitle.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.PanelTitle.InnerContainerFormatStyle.BackColorGradient = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.PanelTitle.InnerContainerFormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.ForwardDiagonal
        resources.ApplyResources(Me.PanelTitle, "PanelTitle")
        '
        'PanelContent
        '
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 12.0!)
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
        'grid
        '
        Me.grid.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.grid.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        resources.ApplyResources(Me.grid, "grid")
        Me.grid.CanPrint = False
        Me.grid.CellToolTip = Janus.Windows.GridEX.CellToolTip.ColumnValue
        Me.grid.ColumnAutoResize = True
        Me.grid.ColumnLockIndicator = ""
        Me.grid.ColumnLockState = ""
        Me.grid.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Office2007
        Me.grid.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.RowDeleteEnabled
        resources.ApplyResources(grid_DesignTimeLayout, "grid_DesignTimeLayout")
        Me.grid.DesignTimeLayout = grid_DesignTimeLayout
        Me.grid.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.NextCell
        Me.grid.FilterEnterSelectsResult = True
        Me.grid.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grid.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.grid.FirstCursorAsFilter = False
        Me.grid.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.Highlight
        Me.grid.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grid.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.grid.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.grid.GroupByBoxVisible = False
        Me.grid.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.grid.GroupRowFormatStyle.FontName = "Tahoma"
        Me.grid.GroupRowFormatStyle.FontSize = 8.0!
        Me.grid.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.Outlook
        Me.grid.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grid.IndexColumnKey = "id"
        Me.grid.Name = "grid"
        Me.grid.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.WhiteSystem
        Me.grid.RaiseRowEnterPressed = True
        Me.grid.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.Stretch
        Me.grid.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
        Me.grid.RowFormatStyle.FontName = "Tahoma"
        Me.grid.RowFormatStyle.FontSize = 8.0!
        Me.grid.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grid.SelectedFormatStyle.Alpha = 200
        Me.grid.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.ColumnSort
        Me.grid.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.grid.SelectPreviousEnabled = False
        Me.grid.SuppressCellChangeEvents = False
        Me.grid.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.NextControl
        Me.grid.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Name = "cmdCancel"
        '
        'cmdOK
        '
        resources.ApplyResources(Me.cmdOK, "cmdOK")
        Me.cmdOK.Name = "cmdOK"
        '
        'linkNewItem
        '
        resources.ApplyResources(Me.linkNewItem, "linkNewItem")
        Me.linkNewItem.BackColor = System.Drawing.Color.Transparent
        Me.linkNewItem.Name = "linkNewItem"
        Me.linkNewItem.TabStop = True
        '
        'cmbView
        '
        Me.cmbView.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        resources.ApplyResources(Me.cmbView, "cmbView")
        Me.cmbView.Name = "cmbView"
        Me.cmbView.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'linkNewItem2
        '
        resources.ApplyResources(Me.linkNewItem2, "linkNewItem2")
        Me.linkNewItem2.BackColor = System.Drawing.Color.Transparent
        Me.linkNewItem2.Name = "linkNewItem2"
        Me.linkNewItem2.TabStop = True
        '
        'WinSelectEx
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BottomOffset = 40
        Me.CancelButton = Me.cmdCancel
        Me.HelpButton = True
        Me.Name = "WinSelectEx"
        Me.Controls.SetChildIndex(Me.PanelTitle, 0)
        Me.Controls.SetChildIndex(Me.PanelContent, 0)
        Me.Controls.SetChildIndex(Me.GadgetMaximize, 0)
        Me.Controls.SetChildIndex(Me.GadgetClose, 0)
        Me.Controls.SetChildIndex(Me.GadgetMinimize, 0)
        Me.Controls.SetChildIndex(Me.GadgetHelp, 0)
        Me.InnerPanelContent.ResumeLayout(False)
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContentContainer.ResumeLayout(False)
        Me.PanelContentContainer.PerformLayout()
        Me.PanelTitleContainer.ResumeLayout(False)
        Me.PanelTitleContainer.PerformLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As Label
    Protected WithEvents grid As Quavitix.CERP.LibControls.FolderGridEX
    Protected WithEvents linkNewItem As System.Windows.Forms.LinkLabel
    Protected WithEvents cmbView As Janus.Windows.EditControls.UIComboBox
    Protected WithEvents linkNewItem2 As LinkLabel
    Public WithEvents cmdOK As Janus.Windows.EditControls.UIButton
    Public WithEvents cmdCancel As Janus.Windows.EditControls.UIButton

End Class
