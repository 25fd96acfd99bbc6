<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinMessageResult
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinMessageResult))
        Dim gridResult_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.gridResult = New Quavitix.CERP.LibControls.CERPGridEX()
        Me.InnerPanelContent.SuspendLayout()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        CType(Me.gridResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Btn_OK
        '
        Me.cmdOK.Location = New System.Drawing.Point(541, 296)
        '
        'InnerPanelContent
        '
        Me.InnerPanelContent.Controls.Add(Me.gridResult)
        Me.InnerPanelContent.Size = New System.Drawing.Size(643, 279)
        '
        'cerpBaseLine2
        '
        Me.CerpBaseLine2.Location = New System.Drawing.Point(-6, 275)
        Me.CerpBaseLine2.Size = New System.Drawing.Size(759, 13)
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
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(643, 48), true)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(643, 334), true)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), false)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), false)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Size = New System.Drawing.Size(643, 334)
        '
        'PanelTitleContainer
        '
        Me.PanelTitleContainer.Size = New System.Drawing.Size(643, 48)
        '
        'PanelTitle
        '
        Me.PanelTitle.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.White
        Me.PanelTitle.Size = New System.Drawing.Size(643, 48)
        '
        'PanelContent
        '
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.PanelContent.Image = CType(resources.GetObject("PanelContent.Image"), System.Drawing.Image)
        Me.PanelContent.Size = New System.Drawing.Size(643, 334)
        Me.PanelContent.Text = "Wichtige Hinweise"
        '
        'cerpCaption
        '
        Me.DialogCaption.Location = New System.Drawing.Point(54, 8)
        Me.DialogCaption.Size = New System.Drawing.Size(579, 32)
        Me.DialogCaption.Text = "Wichtige Hinweise"
        '
        'cerpSubCaption
        '
        Me.DialogCaptionDescription.Location = New System.Drawing.Point(55, 25)
        '
        'cpanel_Win_Close
        '
        Me.GadgetClose.Location = New System.Drawing.Point(535, -1)
        '
        'cpanel_Win_Maximize
        '
        Me.GadgetMaximize.Location = New System.Drawing.Point(493, -1)
        '
        'cpanel_Win_Minimize
        '
        Me.GadgetMinimize.Location = New System.Drawing.Point(451, -1)
        '
        'cpanel_Win_Help
        '
        Me.GadgetHelp.Location = New System.Drawing.Point(408, -1)
        '
        'gridResult
        '
        Me.gridResult.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gridResult.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.gridResult.BuiltInTextsData = resources.GetString("gridResult.BuiltInTextsData")
        Me.gridResult.CanPrint = false
        Me.gridResult.CellToolTip = Janus.Windows.GridEX.CellToolTip.Default
        Me.gridResult.ColumnAutoResize = true
        Me.gridResult.ColumnLockIndicator = ""
        Me.gridResult.ColumnLockState = ""
        Me.gridResult.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gridResult.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.ClosePage
        gridResult_DesignTimeLayout.LayoutString = resources.GetString("gridResult_DesignTimeLayout.LayoutString")
        Me.gridResult.DesignTimeLayout = gridResult_DesignTimeLayout
        Me.gridResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridResult.FilterEnterSelectsResult = true
        Me.gridResult.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridResult.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.gridResult.FirstCursorAsFilter = false
        Me.gridResult.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.UseFormatStyle
        Me.gridResult.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridResult.Font = New System.Drawing.Font("Tahoma", 8!)
        Me.gridResult.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridResult.GridLines = Janus.Windows.GridEX.GridLines.Horizontal
        Me.gridResult.GroupByBoxVisible = false
        Me.gridResult.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.gridResult.GroupRowFormatStyle.FontName = "Tahoma"
        Me.gridResult.GroupRowFormatStyle.FontSize = 8!
        Me.gridResult.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.Outlook2003
        Me.gridResult.HideSelection = Janus.Windows.GridEX.HideSelection.WhenFocusLost
        Me.gridResult.IndexColumnKey = "id"
        Me.gridResult.Location = New System.Drawing.Point(0, 0)
        Me.gridResult.Name = "gridResult"
        Me.gridResult.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Office12
        Me.gridResult.RaiseRowDoubleClickOnEnter = true
        Me.gridResult.RaiseRowEnterPressed = true
        Me.gridResult.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.StretchPixel
        Me.gridResult.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
        Me.gridResult.RowFormatStyle.FontName = "Tahoma"
        Me.gridResult.RowFormatStyle.FontSize = 8!
        Me.gridResult.SaveColumnSettings = true
        Me.gridResult.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.gridResult.SelectedFormatStyle.Alpha = 200
        Me.gridResult.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.NoWhiteColor
        Me.gridResult.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.gridResult.SelectPreviousEnabled = false
        Me.gridResult.Size = New System.Drawing.Size(643, 279)
        Me.gridResult.SuppressCellChangeEvents = false
        Me.gridResult.TabIndex = 0
        Me.gridResult.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'WinMessageResult
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CaptionImage = CType(resources.GetObject("$this.CaptionImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(643, 382)
        Me.IsCaptionAreaIcon = true
        Me.Name = "WinMessageResult"
        Me.Text = "Wichtige Hinweise"
        Me.Controls.SetChildIndex(Me.PanelTitle, 0)
        Me.Controls.SetChildIndex(Me.PanelContent, 0)
        Me.Controls.SetChildIndex(Me.GadgetMaximize, 0)
        Me.Controls.SetChildIndex(Me.GadgetClose, 0)
        Me.Controls.SetChildIndex(Me.GadgetMinimize, 0)
        Me.Controls.SetChildIndex(Me.GadgetHelp, 0)
        Me.InnerPanelContent.ResumeLayout(false)
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContentContainer.ResumeLayout(false)
        Me.PanelTitleContainer.ResumeLayout(false)
        Me.PanelTitleContainer.PerformLayout
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(false)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(false)
        CType(Me.gridResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents gridResult As LibControls.CERPGridEX
End Class
