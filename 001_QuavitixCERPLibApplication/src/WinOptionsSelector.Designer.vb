<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinOptionsSelector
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinOptionsSelector))
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.gridOptions = New Quavitix.CERP.LibControls.CERPGridEX()
        Me.PanelInfo = New System.Windows.Forms.Panel()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.InnerPanelContent.SuspendLayout()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        CType(Me.gridOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(423, 239)
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(326, 239)
        '
        'InnerPanelContent
        '
        Me.InnerPanelContent.Controls.Add(Me.gridOptions)
        Me.InnerPanelContent.Controls.Add(Me.PanelInfo)
        Me.InnerPanelContent.Padding = New System.Windows.Forms.Padding(12, 0, 12, 12)
        Me.InnerPanelContent.Size = New System.Drawing.Size(525, 222)
        '
        'CerpBaseLine2
        '
        Me.CerpBaseLine2.Location = New System.Drawing.Point(-6, 218)
        Me.CerpBaseLine2.Size = New System.Drawing.Size(641, 13)
        '
        'PanelManager
        '
        Me.PanelManager.PanelPadding.Bottom = 0
        Me.PanelManager.PanelPadding.Left = 0
        Me.PanelManager.PanelPadding.Right = 0
        Me.PanelManager.PanelPadding.Top = 0
        Me.PanelTitle.Id = New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e")
        Me.PanelManager.Panels.Add(Me.PanelTitle)
        Me.PanelContent.Id = New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        '
        'Design Time Panel Info:
        '
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(525, 48), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(525, 277), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Size = New System.Drawing.Size(525, 277)
        '
        'PanelTitleContainer
        '
        Me.PanelTitleContainer.Size = New System.Drawing.Size(525, 48)
        '
        'PanelTitle
        '
        Me.PanelTitle.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.White
        Me.PanelTitle.Size = New System.Drawing.Size(525, 48)
        '
        'PanelContent
        '
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.PanelContent.Size = New System.Drawing.Size(525, 277)
        '
        'DialogCaption
        '
        Me.DialogCaption.Size = New System.Drawing.Size(435, 32)
        Me.DialogCaption.Text = "Optionsauswahl"
        '
        'GadgetClose
        '
        Me.GadgetClose.Location = New System.Drawing.Point(417, -1)
        '
        'GadgetMaximize
        '
        Me.GadgetMaximize.Location = New System.Drawing.Point(375, -1)
        '
        'GadgetMinimize
        '
        Me.GadgetMinimize.Location = New System.Drawing.Point(333, -1)
        '
        'GadgetHelp
        '
        Me.GadgetHelp.Location = New System.Drawing.Point(290, -1)
        '
        'gridOptions
        '
        Me.gridOptions.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.False
        Me.gridOptions.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.gridOptions.BuiltInTextsData = resources.GetString("gridOptions.BuiltInTextsData")
        Me.gridOptions.CanPrint = False
        Me.gridOptions.CellToolTip = Janus.Windows.GridEX.CellToolTip.InheritBehavior
        Me.gridOptions.ColumnAutoResize = True
        Me.gridOptions.ColumnLockIndicator = ""
        Me.gridOptions.ColumnLockState = ""
        Me.gridOptions.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gridOptions.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.AllowEdit
        GridEXLayout1.LayoutString = resources.GetString("gridOptions_DesignTimeLayout.LayoutString")
        Me.gridOptions.DesignTimeLayout = GridEXLayout1
        Me.gridOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridOptions.FilterEnterSelectsResult = True
        Me.gridOptions.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridOptions.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.gridOptions.FirstCursorAsFilter = False
        Me.gridOptions.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.Always
        Me.gridOptions.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridOptions.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.gridOptions.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridOptions.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gridOptions.GroupByBoxVisible = False
        Me.gridOptions.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
        Me.gridOptions.GroupRowFormatStyle.FontName = "Tahoma"
        Me.gridOptions.GroupRowFormatStyle.FontSize = 8.0!
        Me.gridOptions.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.UseFormatStyle
        Me.gridOptions.HideSelection = Janus.Windows.GridEX.HideSelection.HideSelection
        Me.gridOptions.IndexColumnKey = "id"
        Me.gridOptions.Location = New System.Drawing.Point(12, 25)
        Me.gridOptions.Name = "gridOptions"
        Me.gridOptions.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.VB6
        Me.gridOptions.RaiseRowEnterPressed = True
        Me.gridOptions.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.Tile
        Me.gridOptions.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.False
        Me.gridOptions.RowFormatStyle.FontName = "Tahoma"
        Me.gridOptions.RowFormatStyle.FontSize = 8.0!
        Me.gridOptions.SaveColumnSettings = False
        Me.gridOptions.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.gridOptions.SelectedFormatStyle.Alpha = 200
        Me.gridOptions.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.NonTransparent
        Me.gridOptions.SelectionMode = Janus.Windows.GridEX.SelectionMode.SingleSelection
        Me.gridOptions.SelectPreviousEnabled = False
        Me.gridOptions.Size = New System.Drawing.Size(501, 185)
        Me.gridOptions.SuppressCellChangeEvents = False
        Me.gridOptions.TabIndex = 0
        Me.gridOptions.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.NextControl
        Me.gridOptions.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'PanelInfo
        '
        Me.PanelInfo.Controls.Add(Me.lblInfo)
        Me.PanelInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelInfo.Location = New System.Drawing.Point(12, 0)
        Me.PanelInfo.Name = "PanelInfo"
        Me.PanelInfo.Size = New System.Drawing.Size(501, 25)
        Me.PanelInfo.TabIndex = 1
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(-1, 7)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(132, 13)
        Me.lblInfo.TabIndex = 0
        Me.lblInfo.Text = "Was möchten Sie tun?"
        '
        'WinOptionsSelector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(525, 325)
        Me.Name = "WinOptionsSelector"
        Me.Text = "Optionsauswahl"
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
        CType(Me.gridOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelInfo.ResumeLayout(False)
        Me.PanelInfo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gridOptions As LibControls.CERPGridEX
    Friend WithEvents PanelInfo As System.Windows.Forms.Panel
    Friend WithEvents lblInfo As System.Windows.Forms.Label
End Class
