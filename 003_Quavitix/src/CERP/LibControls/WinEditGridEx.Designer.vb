Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinEditGridEx
    Inherits Quavitix.CERP.LibSystem.CERPDialogWhiteOKCancel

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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinEditGridEx))
        Dim grid_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.grid = New CERP.LibControls.CERPGridEX
        Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        Me.deleteitem = New Janus.Windows.UI.CommandBars.UICommand("deleteitem")
        Me.ctxGrid = New Janus.Windows.UI.CommandBars.UIContextMenu
        Me.delete_item1 = New Janus.Windows.UI.CommandBars.UICommand("deleteitem")
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        Me.InnerPanelContent.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        CType(Me.PictureLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        '
        'cmdOK
        '
        resources.ApplyResources(Me.cmdOK, "cmdOK")
        '
        'InnerPanelContent
        '
        Me.InnerPanelContent.Controls.Add(Me.grid)
        resources.ApplyResources(Me.InnerPanelContent, "InnerPanelContent")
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
        Me.PanelTitle.InnerContainerFormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.Diagonal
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
        Me.PanelManager.AddDockPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(490, 232), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(490, 48), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
        '
        'lblDialogCaption
        '
        resources.ApplyResources(Me.lblDialogCaption, "lblDialogCaption")
        '
        'PictureLogo
        '
        resources.ApplyResources(Me.PictureLogo, "PictureLogo")
        '
        'grid
        '
        Me.grid.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.grid.AutoEdit = True
        Me.grid.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        resources.ApplyResources(Me.grid, "grid")
        Me.grid.CanPrint = False
        Me.grid.CellToolTip = Janus.Windows.GridEX.CellToolTip.Visible
        Me.grid.ColumnAutoResize = True
        Me.grid.ColumnLockIndicator = ""
        Me.grid.ColumnLockState = ""
        Me.grid.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Flat
        Me.grid.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.CanDeleteCurrentRow
        resources.ApplyResources(grid_DesignTimeLayout, "grid_DesignTimeLayout")
        Me.grid.DesignTimeLayout = grid_DesignTimeLayout
        Me.grid.FilterEnterSelectsResult = True
        Me.grid.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grid.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.grid.FirstCursorAsFilter = False
        Me.grid.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.UseExplorerBarColors
        Me.grid.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grid.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.grid.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.grid.GroupByBoxVisible = False
        Me.grid.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.grid.GroupRowFormatStyle.FontName = "Tahoma"
        Me.grid.GroupRowFormatStyle.FontSize = 8.0!
        Me.grid.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.OutlookGroupBar
        Me.grid.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grid.IndexColumnKey = "id"
        Me.grid.Name = "grid"
        Me.grid.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Etched
        Me.grid.RaiseRowEnterPressed = True
        Me.grid.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.Tile
        Me.grid.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
        Me.grid.RowFormatStyle.FontName = "Tahoma"
        Me.grid.RowFormatStyle.FontSize = 8.0!
        Me.grid.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grid.SelectedFormatStyle.Alpha = 200
        Me.grid.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.PerCell
        Me.grid.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.grid.SelectPreviousEnabled = False
        Me.grid.SuppressCellChangeEvents = False
        Me.grid.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.NextCell
        Me.grid.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'CommandManager
        '
        Me.CommandManager.BottomRebar = Me.BottomRebar1
        Me.CommandManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.deleteitem})
        Me.CommandManager.ContainerControl = Me
        Me.CommandManager.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.ctxGrid})
        Me.CommandManager.EditContextMenu.Key = resources.GetString("CommandManager.EditContextMenu.Key")
        Me.CommandManager.Id = New System.Guid("559a7a2f-0e13-45a4-89e7-57dc5b1cbe1c")
        Me.CommandManager.LeftRebar = Me.LeftRebar1
        Me.CommandManager.RightRebar = Me.RightRebar1
        Me.CommandManager.TopRebar = Me.TopRebar1
        '
        'BottomRebar1
        '
        Me.BottomRebar1.CommandManager = Me.CommandManager
        resources.ApplyResources(Me.BottomRebar1, "BottomRebar1")
        Me.BottomRebar1.Name = "BottomRebar1"
        '
        'deleteitem
        '
        resources.ApplyResources(Me.deleteitem, "deleteitem")
        Me.deleteitem.Name = "deleteitem"
        '
        'ctxGrid
        '
        Me.ctxGrid.CommandManager = Me.CommandManager
        Me.ctxGrid.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.delete_item1})
        resources.ApplyResources(Me.ctxGrid, "ctxGrid")
        '
        'delete_item1
        '
        resources.ApplyResources(Me.delete_item1, "delete_item1")
        Me.delete_item1.Name = "delete_item1"
        '
        'LeftRebar1
        '
        Me.LeftRebar1.CommandManager = Me.CommandManager
        resources.ApplyResources(Me.LeftRebar1, "LeftRebar1")
        Me.LeftRebar1.Name = "LeftRebar1"
        '
        'RightRebar1
        '
        Me.RightRebar1.CommandManager = Me.CommandManager
        resources.ApplyResources(Me.RightRebar1, "RightRebar1")
        Me.RightRebar1.Name = "RightRebar1"
        '
        'TopRebar1
        '
        Me.TopRebar1.CommandManager = Me.CommandManager
        resources.ApplyResources(Me.TopRebar1, "TopRebar1")
        Me.TopRebar1.Name = "TopRebar1"
        '
        'WinEditGridEx
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LeftRebar1)
        Me.Controls.Add(Me.RightRebar1)
        Me.Controls.Add(Me.TopRebar1)
        Me.Controls.Add(Me.BottomRebar1)
        Me.Name = "WinEditGridEx"
        Me.Controls.SetChildIndex(Me.BottomRebar1, 0)
        Me.Controls.SetChildIndex(Me.TopRebar1, 0)
        Me.Controls.SetChildIndex(Me.RightRebar1, 0)
        Me.Controls.SetChildIndex(Me.LeftRebar1, 0)
        Me.Controls.SetChildIndex(Me.PanelTitle, 0)
        Me.Controls.SetChildIndex(Me.PanelContent, 0)
        Me.Controls.SetChildIndex(Me.cmdOK, 0)
        Me.Controls.SetChildIndex(Me.cmdCancel, 0)
        Me.InnerPanelContent.ResumeLayout(False)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        Me.PanelTitleContainer.ResumeLayout(False)
        Me.PanelTitleContainer.PerformLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContentContainer.ResumeLayout(False)
        CType(Me.PictureLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents deleteitem As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ctxGrid As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents delete_item1 As Janus.Windows.UI.CommandBars.UICommand
    Public WithEvents grid As CERPGridEX
End Class
End Namespace
