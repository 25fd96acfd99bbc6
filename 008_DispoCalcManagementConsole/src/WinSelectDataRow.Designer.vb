<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class WinSelectDataRow
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialogWhite_OKCancel

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinSelectDataRow))
        Dim gridData_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.gridData = New Quavitix.CERP.LibControls.CERPGridEX()
        Me.InnerPanelContent.SuspendLayout()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        CType(Me.gridData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(407, 338)
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(310, 338)
        '
        'InnerPanelContent
        '
        Me.InnerPanelContent.Controls.Add(Me.gridData)
        Me.InnerPanelContent.Size = New System.Drawing.Size(509, 321)
        '
        'CerpBaseLine2
        '
        Me.CerpBaseLine2.Location = New System.Drawing.Point(-6, 317)
        Me.CerpBaseLine2.Size = New System.Drawing.Size(625, 13)
        '
        'PanelManager
        '
        '
        'PanelManager.PanelPadding
        '
        Me.PanelManager.PanelPadding.Bottom = 0
        Me.PanelManager.PanelPadding.Left = 0
        Me.PanelManager.PanelPadding.Right = 0
        Me.PanelManager.PanelPadding.Top = 0
        Me.PanelTitle.Id = New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e")
        Me.PanelManager.Panels.Add(Me.PanelTitle)
        Me.PanelContent.Id = New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(509, 48), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(509, 376), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Size = New System.Drawing.Size(509, 376)
        '
        'PanelTitleContainer
        '
        Me.PanelTitleContainer.Size = New System.Drawing.Size(509, 48)
        '
        'PanelTitle
        '
        Me.PanelTitle.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.White
        Me.PanelTitle.Size = New System.Drawing.Size(509, 48)
        '
        'PanelContent
        '
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.PanelContent.Size = New System.Drawing.Size(509, 376)
        '
        'DialogCaption
        '
        Me.DialogCaption.Size = New System.Drawing.Size(418, 32)
        Me.DialogCaption.Text = "Datenwert auswählen"
        '
        'GadgetClose
        '
        Me.GadgetClose.Location = New System.Drawing.Point(401, -1)
        '
        'GadgetMaximize
        '
        Me.GadgetMaximize.Location = New System.Drawing.Point(359, -1)
        '
        'GadgetMinimize
        '
        Me.GadgetMinimize.Location = New System.Drawing.Point(317, -1)
        '
        'GadgetHelp
        '
        Me.GadgetHelp.Location = New System.Drawing.Point(274, -1)
        '
        'gridData
        '
        Me.gridData.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gridData.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.gridData.BuiltInTextsData = resources.GetString("gridData.BuiltInTextsData")
        Me.gridData.CanPrint = False
        Me.gridData.CellToolTip = Janus.Windows.GridEX.CellToolTip.Office2010
        Me.gridData.ColumnAutoResize = True
        Me.gridData.ColumnLockIndicator = ""
        Me.gridData.ColumnLockState = ""
        Me.gridData.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Standard
        Me.gridData.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.Confirm
        gridData_DesignTimeLayout.LayoutString = resources.GetString("gridData_DesignTimeLayout.LayoutString")
        Me.gridData.DesignTimeLayout = gridData_DesignTimeLayout
        Me.gridData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridData.FilterEnterSelectsResult = True
        Me.gridData.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridData.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.gridData.FirstCursorAsFilter = False
        Me.gridData.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.UseFormatStyle
        Me.gridData.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridData.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.gridData.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridData.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gridData.GroupByBoxVisible = False
        Me.gridData.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
        Me.gridData.GroupRowFormatStyle.FontName = "Tahoma"
        Me.gridData.GroupRowFormatStyle.FontSize = 8.0!
        Me.gridData.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.UseControlStyle
        Me.gridData.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
        Me.gridData.IndexColumnKey = "id"
        Me.gridData.Location = New System.Drawing.Point(0, 0)
        Me.gridData.Name = "gridData"
        Me.gridData.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.WideArrowsColoredThumb
        Me.gridData.RaiseRowEnterPressed = True
        Me.gridData.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.Center
        Me.gridData.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.False
        Me.gridData.RowFormatStyle.FontName = "Tahoma"
        Me.gridData.RowFormatStyle.FontSize = 8.0!
        Me.gridData.SaveColumnSettings = False
        Me.gridData.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.gridData.SelectedFormatStyle.Alpha = 200
        Me.gridData.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.AlphaBlend
        Me.gridData.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.gridData.SelectPreviousEnabled = False
        Me.gridData.Size = New System.Drawing.Size(509, 321)
        Me.gridData.SuppressCellChangeEvents = False
        Me.gridData.TabIndex = 0
        Me.gridData.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.ControlLoop
        Me.gridData.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'WinSelectDataRow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(509, 424)
        Me.Name = "WinSelectDataRow"
        Me.Text = "Datenwert auswählen"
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
        CType(Me.gridData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gridData As Quavitix.CERP.LibControls.CERPGridEX
End Class
