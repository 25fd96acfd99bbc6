<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinActivitySendJournal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinActivitySendJournal))
        Dim gridProtocol_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.gridProtocol = New Quavitix.CERP.LibControls.CERPGridEX()
        Me.InnerPanelContent.SuspendLayout()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        CType(Me.gridProtocol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.HighlightActiveButton = False
        resources.ApplyResources(Me.cmdOK, "cmdOK")
        Me.cmdOK.VisualStyle = CType(7, Janus.Windows.UI.VisualStyle)
        '
        'InnerPanelContent
        '
        Me.InnerPanelContent.Controls.Add(Me.gridProtocol)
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
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(679, 48), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), Janus.Windows.UI.Dock.PanelDockStyle.Left, New System.Drawing.Size(679, 336), True)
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
        'gridProtocol
        '
        Me.gridProtocol.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gridProtocol.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        resources.ApplyResources(Me.gridProtocol, "gridProtocol")
        Me.gridProtocol.CanPrint = False
        Me.gridProtocol.CellToolTip = Janus.Windows.GridEX.CellToolTip.DisplayCellContent
        Me.gridProtocol.ColumnAutoResize = True
        Me.gridProtocol.ColumnLockIndicator = ""
        Me.gridProtocol.ColumnLockState = ""
        Me.gridProtocol.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gridProtocol.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.DeleteWithNoDialog
        resources.ApplyResources(gridProtocol_DesignTimeLayout, "gridProtocol_DesignTimeLayout")
        Me.gridProtocol.DesignTimeLayout = gridProtocol_DesignTimeLayout
        Me.gridProtocol.FilterEnterSelectsResult = True
        Me.gridProtocol.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridProtocol.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.gridProtocol.FirstCursorAsFilter = False
        Me.gridProtocol.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.AllCellsFullRow
        Me.gridProtocol.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridProtocol.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridProtocol.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gridProtocol.GroupByBoxFormatStyle.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.gridProtocol.GroupByBoxVisible = False
        Me.gridProtocol.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.gridProtocol.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.NativeEx45
        Me.gridProtocol.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridProtocol.IndexColumnKey = "id"
        Me.gridProtocol.Name = "gridProtocol"
        Me.gridProtocol.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Flat
        Me.gridProtocol.RaiseRowDoubleClickOnEnter = True
        Me.gridProtocol.RaiseRowEnterPressed = True
        Me.gridProtocol.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.Center
        Me.gridProtocol.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
        Me.gridProtocol.SaveColumnSettings = True
        Me.gridProtocol.SelectedFormatStyle.Alpha = 200
        Me.gridProtocol.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.Global
        Me.gridProtocol.SelectionMode = Janus.Windows.GridEX.SelectionMode.SingleSelection
        Me.gridProtocol.SelectPreviousEnabled = False
        Me.gridProtocol.SuppressCellChangeEvents = False
        Me.gridProtocol.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'WinActivitySendJournal
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CaptionImage = CType(resources.GetObject("$this.CaptionImage"), System.Drawing.Image)
        Me.IsCaptionAreaIcon = True
        Me.Name = "WinActivitySendJournal"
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
        CType(Me.gridProtocol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gridProtocol As LibControls.CERPGridEX
End Class
