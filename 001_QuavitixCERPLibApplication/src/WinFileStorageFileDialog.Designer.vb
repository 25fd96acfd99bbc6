<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class WinFileStorageFileDialog
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialog_OKCancel


    'Wichtig für den Windows Form-Designer.
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            Quavitix.CERP.LibSystem.Memory.DisposeObject(m_png_16_folder_closed)
            Quavitix.CERP.LibSystem.Memory.DisposeObject(m_png_16_folder_closed_system)
            Quavitix.CERP.LibSystem.Memory.DisposeObject(m_png_16_folders)
            Quavitix.CERP.LibSystem.Memory.DisposeObject(m_png_16_file_generic_small)
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinFileStorageFileDialog))
        Dim gridFolderView_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim gridFiles_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.SplitContainer = New System.Windows.Forms.SplitContainer()
        Me.gridFolderView = New Quavitix.CERP.LibControls.CERPGridEX()
        Me.gridFiles = New Quavitix.CERP.LibControls.CERPGridEX()
        Me.txtFilename = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbFilter = New Janus.Windows.EditControls.UIComboBox()
        Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.copy_fileguid = New Janus.Windows.UI.CommandBars.UICommand("copy_fileguid")
        Me.ctxFiles = New Janus.Windows.UI.CommandBars.UIContextMenu()
        Me.copy_fileguid1 = New Janus.Windows.UI.CommandBars.UICommand("copy_fileguid")
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer.Panel1.SuspendLayout()
        Me.SplitContainer.Panel2.SuspendLayout()
        Me.SplitContainer.SuspendLayout()
        CType(Me.gridFolderView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdOk
        '
        resources.ApplyResources(Me.cmdOk, "cmdOk")
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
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
        Me.PanelTitle.Id = New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e")
        Me.PanelManager.Panels.Add(Me.PanelTitle)
        '
        'PanelContent
        '
        Me.PanelContent.Id = New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), CType(Janus.Windows.UI.Dock.PanelDockStyle.Top, Janus.Windows.UI.Dock.PanelDockStyle), New System.Drawing.Size(782, 48), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), CType(Janus.Windows.UI.Dock.PanelDockStyle.Fill, Janus.Windows.UI.Dock.PanelDockStyle), New System.Drawing.Size(782, 441), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.cmbFilter)
        Me.PanelContentContainer.Controls.Add(Me.Label1)
        Me.PanelContentContainer.Controls.Add(Me.txtFilename)
        Me.PanelContentContainer.Controls.Add(Me.SplitContainer)
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdCancel, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdOk, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.SplitContainer, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.txtFilename, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label1, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmbFilter, 0)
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
        'SplitContainer
        '
        resources.ApplyResources(Me.SplitContainer, "SplitContainer")
        Me.SplitContainer.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer.Name = "SplitContainer"
        Me.SplitContainer.Panel1.Controls.Add(Me.gridFolderView)
        Me.SplitContainer.Panel2.Controls.Add(Me.gridFiles)
        '
        'gridFolderView
        '
        Me.gridFolderView.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[True]
        resources.ApplyResources(Me.gridFolderView, "gridFolderView")
        Me.gridFolderView.CanPrint = False
        Me.gridFolderView.CellToolTip = Janus.Windows.GridEX.CellToolTip.Column
        Me.gridFolderView.ColumnAutoResize = True
        Me.gridFolderView.ColumnLockIndicator = Quavitix.CERP.LibControls.CERPGridEXBase.colLockIndicators.Left
        Me.gridFolderView.ColumnLockState = Quavitix.CERP.LibControls.CERPGridEXBase.colLockStates.Unlocked
        Me.gridFolderView.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gridFolderView.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.ALLOW_DELETE_WITHOUT_CONFIRM
        resources.ApplyResources(gridFolderView_DesignTimeLayout, "gridFolderView_DesignTimeLayout")
        Me.gridFolderView.DesignTimeLayout = gridFolderView_DesignTimeLayout
        Me.gridFolderView.FilterEnterSelectsResult = True
        Me.gridFolderView.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridFolderView.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.gridFolderView.FirstCursorAsFilter = False
        Me.gridFolderView.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.UseFormatStyle
        Me.gridFolderView.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridFolderView.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridFolderView.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gridFolderView.GroupByBoxVisible = False
        Me.gridFolderView.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.gridFolderView.GroupRowFormatStyle.FontName = "Tahoma"
        Me.gridFolderView.GroupRowFormatStyle.FontSize = 8.0!
        Me.gridFolderView.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.Outlook2003
        Me.gridFolderView.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridFolderView.IndexColumnKey = "id"
        Me.gridFolderView.Name = "gridFolderView"
        Me.gridFolderView.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Metallic
        Me.gridFolderView.RaiseRowDoubleClickOnEnter = True
        Me.gridFolderView.RaiseRowEnterPressed = True
        Me.gridFolderView.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.CenterTileDraw
        Me.gridFolderView.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
        Me.gridFolderView.RowFormatStyle.FontName = "Tahoma"
        Me.gridFolderView.RowFormatStyle.FontSize = 8.0!
        Me.gridFolderView.SaveColumnSettings = True
        Me.gridFolderView.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.gridFolderView.SelectedFormatStyle.Alpha = 200
        Me.gridFolderView.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.Transparent
        Me.gridFolderView.SelectionMode = Janus.Windows.GridEX.SelectionMode.SingleSelection
        Me.gridFolderView.SelectPreviousEnabled = False
        Me.gridFolderView.SuppressCellChangeEvents = False
        Me.gridFolderView.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.ControlNavigation
        Me.gridFolderView.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'gridFiles
        '
        Me.gridFiles.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[True]
        resources.ApplyResources(Me.gridFiles, "gridFiles")
        Me.gridFiles.CanPrint = False
        Me.gridFiles.CellToolTip = Janus.Windows.GridEX.CellToolTip.Column
        Me.gridFiles.ColumnAutoResize = True
        Me.gridFiles.ColumnLockIndicator = Quavitix.CERP.LibControls.CERPGridEXBase.colLockIndicators.Left
        Me.gridFiles.ColumnLockState = Quavitix.CERP.LibControls.CERPGridEXBase.colLockStates.Unlocked
        Me.gridFiles.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gridFiles.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.ALLOW_DELETE_WITHOUT_CONFIRM
        resources.ApplyResources(gridFiles_DesignTimeLayout, "gridFiles_DesignTimeLayout")
        Me.gridFiles.DesignTimeLayout = gridFiles_DesignTimeLayout
        Me.gridFiles.FilterEnterSelectsResult = True
        Me.gridFiles.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridFiles.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.gridFiles.FirstCursorAsFilter = False
        Me.gridFiles.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.UseFormatStyle
        Me.gridFiles.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridFiles.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridFiles.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gridFiles.GroupByBoxVisible = False
        Me.gridFiles.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.gridFiles.GroupRowFormatStyle.FontName = "Tahoma"
        Me.gridFiles.GroupRowFormatStyle.FontSize = 8.0!
        Me.gridFiles.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.Outlook2003
        Me.gridFiles.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridFiles.IndexColumnKey = "id"
        Me.gridFiles.Name = "gridFiles"
        Me.gridFiles.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Metallic
        Me.gridFiles.RaiseRowDoubleClickOnEnter = True
        Me.gridFiles.RaiseRowEnterPressed = True
        Me.gridFiles.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.CenterTileDraw
        Me.gridFiles.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
        Me.gridFiles.RowFormatStyle.FontName = "Tahoma"
        Me.gridFiles.RowFormatStyle.FontSize = 8.0!
        Me.gridFiles.SaveColumnSettings = True
        Me.gridFiles.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.gridFiles.SelectedFormatStyle.Alpha = 200
        Me.gridFiles.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.Transparent
        Me.gridFiles.SelectionMode = Janus.Windows.GridEX.SelectionMode.SingleSelection
        Me.gridFiles.SelectPreviousEnabled = False
        Me.gridFiles.SuppressCellChangeEvents = False
        Me.gridFiles.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.ControlNavigation
        Me.gridFiles.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'txtFilename
        '
        resources.ApplyResources(Me.txtFilename, "txtFilename")
        Me.txtFilename.Name = "txtFilename"
        Me.txtFilename.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'cmbFilter
        '
        resources.ApplyResources(Me.cmbFilter, "cmbFilter")
        Me.cmbFilter.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbFilter.Name = "cmbFilter"
        Me.cmbFilter.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'CommandManager
        '
        Me.CommandManager.BottomRebar = Me.BottomRebar1
        Me.CommandManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.copy_fileguid})
        Me.CommandManager.ContainerControl = Me
        Me.CommandManager.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.ctxFiles})
        Me.CommandManager.EditContextMenu.Key = resources.GetString("CommandManager.EditContextMenu.Key")
        Me.CommandManager.Id = New System.Guid("97bbc58d-694a-40d8-bed7-771cca6462bb")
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
        'copy_fileguid
        '
        resources.ApplyResources(Me.copy_fileguid, "copy_fileguid")
        Me.copy_fileguid.Name = "copy_fileguid"
        '
        'ctxFiles
        '
        Me.ctxFiles.CommandManager = Me.CommandManager
        Me.ctxFiles.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.copy_fileguid1})
        resources.ApplyResources(Me.ctxFiles, "ctxFiles")
        '
        'copy_fileguid1
        '
        resources.ApplyResources(Me.copy_fileguid1, "copy_fileguid1")
        Me.copy_fileguid1.Name = "copy_fileguid1"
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
        'WinFileStorageFileDialog
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TopRebar1)
        Me.Name = "WinFileStorageFileDialog"
        Me.Controls.SetChildIndex(Me.TopRebar1, 0)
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
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        Me.SplitContainer.Panel1.ResumeLayout(False)
        Me.SplitContainer.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer.ResumeLayout(False)
        CType(Me.gridFolderView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridFiles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxFiles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents cmbFilter As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFilename As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents gridFolderView As Quavitix.CERP.LibControls.CERPGridEX
    Friend WithEvents gridFiles As Quavitix.CERP.LibControls.CERPGridEX
    Friend WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents copy_fileguid As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ctxFiles As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents copy_fileguid1 As Janus.Windows.UI.CommandBars.UICommand
End Class
