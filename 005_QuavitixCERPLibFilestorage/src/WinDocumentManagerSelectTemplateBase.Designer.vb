<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinDocumentManagerSelectTemplateBase
    Inherits Quavitix.CERP.LibSystem.CERPDialogWhite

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinDocumentManagerSelectTemplateBase))
        Dim gridTemplates_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.gridTemplates = New Quavitix.CERP.LibControls.CERPGridEX()
        Me.cmdCancel = New Janus.Windows.EditControls.UIButton()
        Me.cmdOK = New Janus.Windows.EditControls.UIButton()
        Me.ctxBtnEdit = New Janus.Windows.UI.CommandBars.UIContextMenu()
        Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager()
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.create_template = New Janus.Windows.UI.CommandBars.UICommand("create_template")
        Me.edit_template = New Janus.Windows.UI.CommandBars.UICommand("edit_template")
        Me.template_config = New Janus.Windows.UI.CommandBars.UICommand("template_config")
        Me.create_document = New Janus.Windows.UI.CommandBars.UICommand("create_document")
        Me.delete_template = New Janus.Windows.UI.CommandBars.UICommand("delete_template")
        Me.import_templates = New Janus.Windows.UI.CommandBars.UICommand("import_templates")
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.create_document1 = New Janus.Windows.UI.CommandBars.UICommand("create_document")
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.create_template1 = New Janus.Windows.UI.CommandBars.UICommand("create_template")
        Me.edit_template1 = New Janus.Windows.UI.CommandBars.UICommand("edit_template")
        Me.template_config1 = New Janus.Windows.UI.CommandBars.UICommand("template_config")
        Me.Separator3 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.import_templates1 = New Janus.Windows.UI.CommandBars.UICommand("import_templates")
        Me.Separator2 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.delete_template1 = New Janus.Windows.UI.CommandBars.UICommand("delete_template")
        Me.Timer = New System.Windows.Forms.Timer()
        Me.GridEXPrintDocument1 = New Janus.Windows.GridEX.GridEXPrintDocument()
        Me.InnerPanelContent.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        CType(Me.PictureLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridTemplates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxBtnEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'InnerPanelContent
        '
        Me.InnerPanelContent.Controls.Add(Me.gridTemplates)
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
        Me.PanelManager.AddDockPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(671, 363), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(671, 48), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.cmdOK)
        Me.PanelContentContainer.Controls.Add(Me.cmdCancel)
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
        Me.PanelContentContainer.Controls.SetChildIndex(Me.CerpBaseLine1, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.InnerPanelContent, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdCancel, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdOK, 0)
        '
        'lblDialogCaption
        '
        resources.ApplyResources(Me.lblDialogCaption, "lblDialogCaption")
        '
        'PictureLogo
        '
        resources.ApplyResources(Me.PictureLogo, "PictureLogo")
        '
        'gridTemplates
        '
        Me.gridTemplates.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gridTemplates.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        resources.ApplyResources(Me.gridTemplates, "gridTemplates")
        Me.gridTemplates.CanPrint = False
        Me.gridTemplates.CellToolTip = Janus.Windows.GridEX.CellToolTip.Enable
        Me.gridTemplates.ColumnAutoResize = True
        Me.gridTemplates.ColumnLockIndicator = ""
        Me.gridTemplates.ColumnLockState = ""
        Me.CommandManager.SetContextMenu(Me.gridTemplates, Me.ctxBtnEdit)
        Me.gridTemplates.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Flat
        Me.gridTemplates.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.AllowShowWarning
        resources.ApplyResources(gridTemplates_DesignTimeLayout, "gridTemplates_DesignTimeLayout")
        Me.gridTemplates.DesignTimeLayout = gridTemplates_DesignTimeLayout
        Me.gridTemplates.FilterEnterSelectsResult = True
        Me.gridTemplates.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridTemplates.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.gridTemplates.FirstCursorAsFilter = False
        Me.gridTemplates.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.AllCells
        Me.gridTemplates.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridTemplates.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridTemplates.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gridTemplates.GroupByBoxVisible = False
        Me.gridTemplates.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
        Me.gridTemplates.GroupRowFormatStyle.FontName = "Tahoma"
        Me.gridTemplates.GroupRowFormatStyle.FontSize = 8.0!
        Me.gridTemplates.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.Office2007
        Me.gridTemplates.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridTemplates.IndexColumnKey = "id"
        Me.gridTemplates.Name = "gridTemplates"
        Me.gridTemplates.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.RoundedThin
        Me.gridTemplates.RaiseRowEnterPressed = True
        Me.gridTemplates.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.Stretch
        Me.gridTemplates.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.gridTemplates.RowFormatStyle.FontName = "Tahoma"
        Me.gridTemplates.RowFormatStyle.FontSize = 8.0!
        Me.gridTemplates.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.gridTemplates.SelectedFormatStyle.Alpha = 200
        Me.gridTemplates.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.Background
        Me.gridTemplates.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.gridTemplates.SelectPreviousEnabled = False
        Me.gridTemplates.SuppressCellChangeEvents = False
        Me.gridTemplates.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.ControlLoop
        Me.gridTemplates.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        '
        'cmdOK
        '
        resources.ApplyResources(Me.cmdOK, "cmdOK")
        Me.cmdOK.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.DropDown
        Me.cmdOK.DropDownContextMenu = Me.ctxBtnEdit
        Me.cmdOK.Name = "cmdOK"
        '
        'ctxBtnEdit
        '
        Me.ctxBtnEdit.CommandManager = Me.CommandManager
        Me.ctxBtnEdit.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.create_document1, Me.Separator1, Me.create_template1, Me.edit_template1, Me.template_config1, Me.Separator3, Me.import_templates1, Me.Separator2, Me.delete_template1})
        resources.ApplyResources(Me.ctxBtnEdit, "ctxBtnEdit")
        Me.ctxBtnEdit.UseThemes = Janus.Windows.UI.InheritableBoolean.[True]
        Me.ctxBtnEdit.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'CommandManager
        '
        Me.CommandManager.BottomRebar = Me.BottomRebar1
        Me.CommandManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.create_template, Me.edit_template, Me.template_config, Me.create_document, Me.delete_template, Me.import_templates})
        Me.CommandManager.ContainerControl = Me
        Me.CommandManager.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.ctxBtnEdit})
        Me.CommandManager.EditContextMenu.Key = resources.GetString("CommandManager.EditContextMenu.Key")
        Me.CommandManager.Id = New System.Guid("d04ba946-d213-4876-9451-3a04b9c8f557")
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
        'create_template
        '
        resources.ApplyResources(Me.create_template, "create_template")
        Me.create_template.Name = "create_template"
        '
        'edit_template
        '
        resources.ApplyResources(Me.edit_template, "edit_template")
        Me.edit_template.Name = "edit_template"
        '
        'template_config
        '
        resources.ApplyResources(Me.template_config, "template_config")
        Me.template_config.Name = "template_config"
        '
        'create_document
        '
        resources.ApplyResources(Me.create_document, "create_document")
        Me.create_document.Name = "create_document"
        '
        'delete_template
        '
        resources.ApplyResources(Me.delete_template, "delete_template")
        Me.delete_template.Name = "delete_template"
        '
        'import_templates
        '
        resources.ApplyResources(Me.import_templates, "import_templates")
        Me.import_templates.Name = "import_templates"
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
        'create_document1
        '
        resources.ApplyResources(Me.create_document1, "create_document1")
        Me.create_document1.Name = "create_document1"
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator1, "Separator1")
        Me.Separator1.Name = "Separator1"
        '
        'create_template1
        '
        resources.ApplyResources(Me.create_template1, "create_template1")
        Me.create_template1.Name = "create_template1"
        '
        'edit_template1
        '
        resources.ApplyResources(Me.edit_template1, "edit_template1")
        Me.edit_template1.Name = "edit_template1"
        '
        'template_config1
        '
        resources.ApplyResources(Me.template_config1, "template_config1")
        Me.template_config1.Name = "template_config1"
        '
        'Separator3
        '
        Me.Separator3.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator3, "Separator3")
        Me.Separator3.Name = "Separator3"
        '
        'import_templates1
        '
        resources.ApplyResources(Me.import_templates1, "import_templates1")
        Me.import_templates1.Name = "import_templates1"
        '
        'Separator2
        '
        Me.Separator2.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        resources.ApplyResources(Me.Separator2, "Separator2")
        Me.Separator2.Name = "Separator2"
        '
        'delete_template1
        '
        resources.ApplyResources(Me.delete_template1, "delete_template1")
        Me.delete_template1.Name = "delete_template1"
        '
        'Timer
        '
        Me.Timer.Enabled = True
        '
        'WinDocumentManagerSelectTemplateBase
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Caption = "Dokument erstellen"
        Me.CaptionDescription = "Wählen Sie das zu erstellende Dokument aus"
        Me.CaptionImage = CType(resources.GetObject("$this.CaptionImage"), System.Drawing.Image)
        Me.Controls.Add(Me.LeftRebar1)
        Me.Controls.Add(Me.RightRebar1)
        Me.Controls.Add(Me.TopRebar1)
        Me.Controls.Add(Me.BottomRebar1)
        Me.IsCaptionAreaIcon = True
        Me.IsCaptionDescription = True
        Me.Name = "WinDocumentManagerSelectTemplateBase"
        Me.Controls.SetChildIndex(Me.BottomRebar1, 0)
        Me.Controls.SetChildIndex(Me.TopRebar1, 0)
        Me.Controls.SetChildIndex(Me.RightRebar1, 0)
        Me.Controls.SetChildIndex(Me.LeftRebar1, 0)
        Me.Controls.SetChildIndex(Me.PanelTitle, 0)
        Me.Controls.SetChildIndex(Me.PanelContent, 0)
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
        CType(Me.gridTemplates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxBtnEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdCancel As Janus.Windows.EditControls.UIButton
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents ctxBtnEdit As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents create_template As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents edit_template As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents create_template1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents edit_template1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents template_config As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents template_config1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents create_document As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents create_document1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents delete_template As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents delete_template1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents GridEXPrintDocument1 As Janus.Windows.GridEX.GridEXPrintDocument
    Public WithEvents gridTemplates As Quavitix.CERP.LibControls.CERPGridEX
    Friend WithEvents import_templates As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents import_templates1 As Janus.Windows.UI.CommandBars.UICommand
End Class
