<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinSelectEx_DatabaseRoles
    Inherits Quavitix.CERP.LibApplication.WinSelectEx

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinSelectEx_DatabaseRoles))
        Dim grid_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelFilter.SuspendLayout()
        Me.InnerPanelContent.SuspendLayout()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        Me.SuspendLayout()
        '
        'grid
        '
        resources.ApplyResources(Me.grid, "grid")
        Me.grid.ControlStyle.ButtonAppearance = CType(3, Janus.Windows.GridEX.ButtonAppearance)
        resources.ApplyResources(grid_DesignTimeLayout, "grid_DesignTimeLayout")
        Me.grid.DesignTimeLayout = grid_DesignTimeLayout
        Me.grid.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grid.GroupByBoxFormatStyle.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.grid.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
        Me.grid.GroupRowFormatStyle.FontName = "Tahoma"
        Me.grid.GroupRowFormatStyle.FontSize = 8.0!
        Me.grid.RowFormatStyle.BackgroundImageDrawMode = CType(1, Janus.Windows.GridEX.BackgroundImageDrawMode)
        Me.grid.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.False
        Me.grid.RowFormatStyle.FontName = "Tahoma"
        Me.grid.RowFormatStyle.FontSize = 8.0!
        Me.grid.SelectedFormatStyle.Alpha = 200
        Me.grid.SelectedFormatStyle.BackColorAlphaMode = CType(3, Janus.Windows.GridEX.AlphaMode)
        '
        'linkNewItem
        '
        resources.ApplyResources(Me.linkNewItem, "linkNewItem")
        '
        'cmbView
        '
        resources.ApplyResources(Me.cmbView, "cmbView")
        '
        'linkNewItem2
        '
        resources.ApplyResources(Me.linkNewItem2, "linkNewItem2")
        '
        'cmdOK
        '
        resources.ApplyResources(Me.cmdOK, "cmdOK")
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        '
        'cmdFilter
        '
        resources.ApplyResources(Me.cmdFilter, "cmdFilter")
        '
        'PanelFilter
        '
        resources.ApplyResources(Me.PanelFilter, "PanelFilter")
        '
        'CerpLine3D1
        '
        resources.ApplyResources(Me.CerpLine3D1, "CerpLine3D1")
        '
        'InnerPanelContent
        '
        resources.ApplyResources(Me.InnerPanelContent, "InnerPanelContent")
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
        Me.PanelTitle.Id = New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec")
        Me.PanelManager.Panels.Add(Me.PanelTitle)
        Me.PanelContent.Id = New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        '
        'Design Time Panel Info:
        '
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(674, 393), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(674, 48), True)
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
        resources.ApplyResources(Me.PanelTitle, "PanelTitle")
        Me.PanelTitle.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.PanelTitle.InnerContainerFormatStyle.BackColorGradient = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.PanelTitle.InnerContainerFormatStyle.BackgroundGradientMode = CType(2, Janus.Windows.UI.BackgroundGradientMode)
        '
        'PanelContent
        '
        resources.ApplyResources(Me.PanelContent, "PanelContent")
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 12.0!)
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
        'WinSelectEx_DatabaseRoles
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CaptionImage = CType(resources.GetObject("$this.CaptionImage"), System.Drawing.Image)
        Me.IsCaptionAreaIcon = True
        Me.Name = "WinSelectEx_DatabaseRoles"
        Me.Controls.SetChildIndex(Me.PanelTitle, 0)
        Me.Controls.SetChildIndex(Me.PanelContent, 0)
        Me.Controls.SetChildIndex(Me.GadgetMaximize, 0)
        Me.Controls.SetChildIndex(Me.GadgetClose, 0)
        Me.Controls.SetChildIndex(Me.GadgetMinimize, 0)
        Me.Controls.SetChildIndex(Me.GadgetHelp, 0)
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelFilter.ResumeLayout(False)
        Me.InnerPanelContent.ResumeLayout(False)
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContentContainer.ResumeLayout(False)
        Me.PanelContentContainer.PerformLayout()
        Me.PanelTitleContainer.ResumeLayout(False)
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
