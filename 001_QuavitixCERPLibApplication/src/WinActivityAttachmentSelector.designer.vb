<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinActivityAttachmentSelector
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialogWhite_OK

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinActivityAttachmentSelector))
        Dim gridAttachments_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.gridAttachments = New Quavitix.CERP.LibControls.CERPGridEX()
        Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.attachmentopen = New Janus.Windows.UI.CommandBars.UICommand("attachmentopen")
        Me.attachmentdelete = New Janus.Windows.UI.CommandBars.UICommand("attachmentdelete")
        Me.ctxAttachments = New Janus.Windows.UI.CommandBars.UIContextMenu()
        Me.attachmentopen1 = New Janus.Windows.UI.CommandBars.UICommand("attachmentopen")
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.attachmentdelete1 = New Janus.Windows.UI.CommandBars.UICommand("attachmentdelete")
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.InnerPanelContent.SuspendLayout()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        CType(Me.gridAttachments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxAttachments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        resources.ApplyResources(Me.cmdOK, "cmdOK")
        '
        'InnerPanelContent
        '
        Me.InnerPanelContent.Controls.Add(Me.gridAttachments)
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
        Me.PanelManager.AddDockPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(577, 223), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(577, 48), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
        '
        'PanelTitleContainer
        '
        resources.ApplyResources(Me.PanelTitleContainer, "PanelTitleContainer")
        '
        'PanelTitle
        '
        Me.PanelTitle.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.PanelTitle.InnerContainerFormatStyle.BackColorGradient = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.PanelTitle.InnerContainerFormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.ForwardDiagonal
        resources.ApplyResources(Me.PanelTitle, "PanelTitle")
        '
        'PanelContent
        '
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        resources.ApplyResources(Me.PanelContent, "PanelContent")
        '
        'DialogCaption
        '
        resources.ApplyResources(Me.DialogCaption, "DialogCaption")
        '
        'DialogCaptionDescription
        '
        resources.ApplyResources(Me.DialogCaptionDescription, "DialogCaptionDescription")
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
        'gridAttachments
        '
        Me.gridAttachments.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gridAttachments.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        resources.ApplyResources(Me.gridAttachments, "gridAttachments")
        Me.gridAttachments.CanPrint = False
        Me.gridAttachments.CellToolTip = Janus.Windows.GridEX.CellToolTip.Show
        Me.gridAttachments.ColumnAutoResize = True
        Me.gridAttachments.ColumnLockIndicator = ""
        Me.gridAttachments.ColumnLockState = ""
        Me.gridAttachments.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gridAttachments.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.Standard
        resources.ApplyResources(gridAttachments_DesignTimeLayout, "gridAttachments_DesignTimeLayout")
        Me.gridAttachments.DesignTimeLayout = gridAttachments_DesignTimeLayout
        Me.gridAttachments.FilterEnterSelectsResult = True
        Me.gridAttachments.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridAttachments.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.gridAttachments.FirstCursorAsFilter = False
        Me.gridAttachments.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.Cell
        Me.gridAttachments.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridAttachments.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridAttachments.GridLines = Janus.Windows.GridEX.GridLines.Horizontal
        Me.gridAttachments.GroupByBoxVisible = False
        Me.gridAttachments.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
        Me.gridAttachments.GroupRowFormatStyle.FontName = "Tahoma"
        Me.gridAttachments.GroupRowFormatStyle.FontSize = 8.0!
        Me.gridAttachments.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.Outlook2003
        Me.gridAttachments.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridAttachments.IndexColumnKey = "id"
        Me.gridAttachments.Name = "gridAttachments"
        Me.gridAttachments.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Themed
        Me.gridAttachments.RaiseRowDoubleClickOnEnter = True
        Me.gridAttachments.RaiseRowEnterPressed = True
        Me.gridAttachments.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.Stretched
        Me.gridAttachments.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.False
        Me.gridAttachments.RowFormatStyle.FontName = "Tahoma"
        Me.gridAttachments.RowFormatStyle.FontSize = 8.0!
        Me.gridAttachments.SaveColumnSettings = True
        Me.gridAttachments.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.gridAttachments.SelectedFormatStyle.Alpha = 200
        Me.gridAttachments.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.Custom
        Me.gridAttachments.SelectionMode = Janus.Windows.GridEX.SelectionMode.SingleSelection
        Me.gridAttachments.SelectPreviousEnabled = False
        Me.gridAttachments.SuppressCellChangeEvents = False
        Me.gridAttachments.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.NextControl
        Me.gridAttachments.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'CommandManager
        '
        Me.CommandManager.BottomRebar = Me.BottomRebar1
        Me.CommandManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.attachmentopen, Me.attachmentdelete})
        Me.CommandManager.ContainerControl = Me
        Me.CommandManager.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.ctxAttachments})
        Me.CommandManager.EditContextMenu.Key = resources.GetString("CommandManager.EditContextMenu.Key")
        Me.CommandManager.Id = New System.Guid("78593558-029d-446a-a385-38dad003c517")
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
        'attachmentopen
        '
        resources.ApplyResources(Me.attachmentopen, "attachmentopen")
        Me.attachmentopen.Name = "attachmentopen"
        '
        'attachmentdelete
        '
        resources.ApplyResources(Me.attachmentdelete, "attachmentdelete")
        Me.attachmentdelete.Name = "attachmentdelete"
        '
        'ctxAttachments
        '
        Me.ctxAttachments.CommandManager = Me.CommandManager
        Me.ctxAttachments.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.attachmentopen1, Me.Separator1, Me.attachmentdelete1})
        resources.ApplyResources(Me.ctxAttachments, "ctxAttachments")
        '
        'attachmentopen1
        '
        resources.ApplyResources(Me.attachmentopen1, "attachmentopen1")
        Me.attachmentopen1.Name = "attachmentopen1"
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator1, "Separator1")
        Me.Separator1.Name = "Separator1"
        '
        'attachmentdelete1
        '
        resources.ApplyResources(Me.attachmentdelete1, "attachmentdelete1")
        Me.attachmentdelete1.Name = "attachmentdelete1"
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
        'WinActivityAttachmentSelector
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Caption = "Dateianlagen"
        Me.CaptionImage = CType(resources.GetObject("$this.CaptionImage"), System.Drawing.Image)
        Me.Controls.Add(Me.LeftRebar1)
        Me.Controls.Add(Me.RightRebar1)
        Me.Controls.Add(Me.TopRebar1)
        Me.Controls.Add(Me.BottomRebar1)
        Me.HelpButtonMode = Quavitix.CERP.LibSystem.CERPWindowOffice2016Base.HelpButtonModes.NotVisible
        Me.IsCaptionAreaIcon = True
        Me.Name = "WinActivityAttachmentSelector"
        Me.Controls.SetChildIndex(Me.BottomRebar1, 0)
        Me.Controls.SetChildIndex(Me.TopRebar1, 0)
        Me.Controls.SetChildIndex(Me.RightRebar1, 0)
        Me.Controls.SetChildIndex(Me.LeftRebar1, 0)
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
        CType(Me.gridAttachments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxAttachments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gridAttachments As Quavitix.CERP.LibControls.CERPGridEX
    Friend WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents attachmentopen As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents attachmentdelete As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents ctxAttachments As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents attachmentopen1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents attachmentdelete1 As Janus.Windows.UI.CommandBars.UICommand
End Class
