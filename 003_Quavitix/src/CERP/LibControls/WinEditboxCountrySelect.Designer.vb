Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinEditboxCountrySelect
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialogWhite_OKCancel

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinEditboxCountrySelect))
        Dim gridCountries_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.gridCountries = New Quavitix.CERP.LibControls.CERPGridEX()
        Me.InnerPanelContent.SuspendLayout()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        CType(Me.gridCountries, System.ComponentModel.ISupportInitialize).BeginInit()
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
        resources.ApplyResources(Me.InnerPanelContent, "InnerPanelContent")
        Me.InnerPanelContent.Controls.Add(Me.gridCountries)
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
        Me.PanelManager.DefaultPanelSettings.AutoHideButtonVisible = CType(resources.GetObject("PanelManager.DefaultPanelSettings.AutoHideButtonVisible"), Boolean)
        Me.PanelManager.DefaultPanelSettings.BorderCaption = CType(resources.GetObject("PanelManager.DefaultPanelSettings.BorderCaption"), Boolean)
        Me.PanelManager.DefaultPanelSettings.CaptionHeight = CType(resources.GetObject("PanelManager.DefaultPanelSettings.CaptionHeight"), Integer)
        Me.PanelManager.DefaultPanelSettings.CaptionVisible = CType(resources.GetObject("PanelManager.DefaultPanelSettings.CaptionVisible"), Boolean)
        Me.PanelManager.DefaultPanelSettings.CloseButtonVisible = CType(resources.GetObject("PanelManager.DefaultPanelSettings.CloseButtonVisible"), Boolean)
        resources.ApplyResources(Me.PanelManager, "PanelManager")
        Me.PanelManager.PanelPadding.Bottom = CType(resources.GetObject("PanelManager.PanelPadding.Bottom"), Integer)
        Me.PanelManager.PanelPadding.Left = CType(resources.GetObject("PanelManager.PanelPadding.Left"), Integer)
        Me.PanelManager.PanelPadding.Right = CType(resources.GetObject("PanelManager.PanelPadding.Right"), Integer)
        Me.PanelManager.PanelPadding.Top = CType(resources.GetObject("PanelManager.PanelPadding.Top"), Integer)
        Me.PanelManager.TabbedMdiSettings.AllowDrag = CType(resources.GetObject("PanelManager.TabbedMdiSettings.AllowDrag"), Boolean)
        Me.PanelManager.TabbedMdiSettings.MaxTabSize = CType(resources.GetObject("PanelManager.TabbedMdiSettings.MaxTabSize"), Integer)
        Me.PanelManager.TabbedMdiSettings.ShowCloseButton = CType(resources.GetObject("PanelManager.TabbedMdiSettings.ShowCloseButton"), Boolean)
        Me.PanelManager.TabbedMdiSettings.TabCaptionTrimming = CType(resources.GetObject("PanelManager.TabbedMdiSettings.TabCaptionTrimming"), System.Drawing.StringTrimming)
        Me.PanelManager.TabbedMdiSettings.UseFormIcons = CType(resources.GetObject("PanelManager.TabbedMdiSettings.UseFormIcons"), Boolean)
        Me.PanelTitle.Id = New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e")
        Me.PanelManager.Panels.Add(Me.PanelTitle)
        Me.PanelContent.Id = New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(586, 48), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(586, 301), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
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
        resources.ApplyResources(Me.PanelTitle, "PanelTitle")
        Me.PanelTitle.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.White
        '
        'PanelContent
        '
        resources.ApplyResources(Me.PanelContent, "PanelContent")
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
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
        'gridCountries
        '
        resources.ApplyResources(Me.gridCountries, "gridCountries")
        Me.gridCountries.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.True
        Me.gridCountries.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.gridCountries.CanPrint = False
        Me.gridCountries.CellToolTip = Janus.Windows.GridEX.CellToolTip.None
        Me.gridCountries.ColumnAutoResize = True
        Me.gridCountries.ColumnLockIndicator = ""
        Me.gridCountries.ColumnLockState = ""
        Me.gridCountries.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gridCountries.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.CanDeleteCurrentRow
        resources.ApplyResources(gridCountries_DesignTimeLayout, "gridCountries_DesignTimeLayout")
        Me.gridCountries.DesignTimeLayout = gridCountries_DesignTimeLayout
        Me.gridCountries.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.MoveToNewCellOrBeginEdit
        Me.gridCountries.FilterEnterSelectsResult = True
        Me.gridCountries.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridCountries.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.gridCountries.FirstCursorAsFilter = False
        Me.gridCountries.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.UseSelectedFormatStyle
        Me.gridCountries.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridCountries.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridCountries.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gridCountries.GroupByBoxVisible = False
        Me.gridCountries.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
        Me.gridCountries.GroupRowFormatStyle.FontName = "Tahoma"
        Me.gridCountries.GroupRowFormatStyle.FontSize = 8.0!
        Me.gridCountries.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.UseGroupRowFormatStyle
        Me.gridCountries.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightOnFocus
        Me.gridCountries.IndexColumnKey = "id"
        Me.gridCountries.Name = "gridCountries"
        Me.gridCountries.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Professional
        Me.gridCountries.RaiseRowDoubleClickOnEnter = True
        Me.gridCountries.RaiseRowEnterPressed = True
        Me.gridCountries.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.None
        Me.gridCountries.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.False
        Me.gridCountries.RowFormatStyle.FontName = "Tahoma"
        Me.gridCountries.RowFormatStyle.FontSize = 8.0!
        Me.gridCountries.SaveColumnSettings = True
        Me.gridCountries.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.gridCountries.SelectedFormatStyle.Alpha = 200
        Me.gridCountries.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.UseAlpha
        Me.gridCountries.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.gridCountries.SelectPreviousEnabled = False
        Me.gridCountries.SuppressCellChangeEvents = False
        Me.gridCountries.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.ControlNavigation
        Me.gridCountries.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'WinEditboxCountrySelect
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CaptionImage = CType(resources.GetObject("$this.CaptionImage"), System.Drawing.Image)
        Me.IsCaptionAreaIcon = True
        Me.Name = "WinEditboxCountrySelect"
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
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        CType(Me.gridCountries, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gridCountries As CERPGridEX
End Class
End Namespace
