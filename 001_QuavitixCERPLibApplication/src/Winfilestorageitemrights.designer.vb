'ReSharper disable All
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinFileStorageItemRights
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialog_OKCancel

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            Quavitix.CERP.LibSystem.Memory.DisposeObject(m_png_16_module)
            Quavitix.CERP.LibSystem.Memory.DisposeObject(m_png_16_role)
            Quavitix.CERP.LibSystem.Memory.DisposeObject(m_png_16_other)
            Quavitix.CERP.LibSystem.Memory.DisposeObject(m_png_16_ok)
            Quavitix.CERP.LibSystem.Memory.DisposeObject(m_png_16_cancel)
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinFileStorageItemRights))
        Dim gridACL_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.gridACL = New Quavitix.CERP.LibControls.CERPGridEX()
        Me.cmdAddRole = New Janus.Windows.EditControls.UIButton()
        Me.cmdDeleteRole = New Janus.Windows.EditControls.UIButton()
        Me.Info = New Quavitix.CERP.LibControls.CERPInfoPanel2()
        Me.cmdAddModule = New Janus.Windows.EditControls.UIButton()
        Me.cmdShowEffectiveRights = New Janus.Windows.EditControls.UIButton()
        Me.CerpLine3D1 = New Quavitix.CERP.LibControls.CERPLine3D()
        Me.linkExtended = New System.Windows.Forms.LinkLabel()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        CType(Me.gridACL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdOk
        '
        resources.ApplyResources(Me.cmdOk, "cmdOk")
        Me.cmdOk.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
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
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(682, 48), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(682, 514), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
        Me.PanelContentContainer.Controls.Add(Me.linkExtended)
        Me.PanelContentContainer.Controls.Add(Me.CerpLine3D1)
        Me.PanelContentContainer.Controls.Add(Me.cmdShowEffectiveRights)
        Me.PanelContentContainer.Controls.Add(Me.Info)
        Me.PanelContentContainer.Controls.Add(Me.cmdDeleteRole)
        Me.PanelContentContainer.Controls.Add(Me.cmdAddModule)
        Me.PanelContentContainer.Controls.Add(Me.cmdAddRole)
        Me.PanelContentContainer.Controls.Add(Me.gridACL)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdCancel, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdOk, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.gridACL, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdAddRole, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdAddModule, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdDeleteRole, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Info, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdShowEffectiveRights, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.CerpLine3D1, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.linkExtended, 0)
        '
        'PanelTitleContainer
        '
        resources.ApplyResources(Me.PanelTitleContainer, "PanelTitleContainer")
        '
        'PanelTitle
        '
        resources.ApplyResources(Me.PanelTitle, "PanelTitle")
        Me.PanelTitle.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.White
        '
        'PanelContent
        '
        resources.ApplyResources(Me.PanelContent, "PanelContent")
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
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
        'gridACL
        '
        resources.ApplyResources(Me.gridACL, "gridACL")
        Me.gridACL.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.gridACL.CanPrint = False
        Me.gridACL.CellToolTip = Janus.Windows.GridEX.CellToolTip.MergedCells
        Me.gridACL.ColumnAutoResize = True
        Me.gridACL.ColumnLockIndicator = ""
        Me.gridACL.ColumnLockState = ""
        Me.gridACL.ControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.gridACL.DeleteMode = Quavitix.CERP.LibControls.CERPGridEXBase.RowDeleteModes.CheckProcedure
        resources.ApplyResources(gridACL_DesignTimeLayout, "gridACL_DesignTimeLayout")
        Me.gridACL.DesignTimeLayout = gridACL_DesignTimeLayout
        Me.gridACL.FilterEnterSelectsResult = True
        Me.gridACL.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridACL.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.gridACL.FirstCursorAsFilter = False
        Me.gridACL.FocusCellDisplayMode = Janus.Windows.GridEX.FocusCellDisplayMode.Always
        Me.gridACL.FocusCellFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridACL.GridLineColor = System.Drawing.SystemColors.ActiveBorder
        Me.gridACL.GridLines = Janus.Windows.GridEX.GridLines.Both
        Me.gridACL.GroupByBoxVisible = False
        Me.gridACL.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.gridACL.GroupRowFormatStyle.FontName = "Tahoma"
        Me.gridACL.GroupRowFormatStyle.FontSize = 8.0!
        Me.gridACL.GroupRowVisualStyle = Janus.Windows.GridEX.GroupRowVisualStyle.Outlook2003
        Me.gridACL.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridACL.IndexColumnKey = "id"
        Me.gridACL.Name = "gridACL"
        Me.gridACL.OfficeScrollBarStyle = Janus.Windows.GridEX.OfficeScrollBarStyle.Silver
        Me.gridACL.RaiseRowDoubleClickOnEnter = True
        Me.gridACL.RaiseRowEnterPressed = True
        Me.gridACL.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.Fit
        Me.gridACL.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
        Me.gridACL.RowFormatStyle.FontName = "Tahoma"
        Me.gridACL.RowFormatStyle.FontSize = 8.0!
        Me.gridACL.SaveColumnSettings = True
        Me.gridACL.ScrollBars = Janus.Windows.GridEX.ScrollBars.Automatic
        Me.gridACL.SelectedFormatStyle.Alpha = 200
        Me.gridACL.SelectedFormatStyle.BackColorAlphaMode = Janus.Windows.GridEX.AlphaMode.UseAlpha
        Me.gridACL.SelectionMode = Janus.Windows.GridEX.SelectionMode.One
        Me.gridACL.SelectPreviousEnabled = False
        Me.gridACL.SuppressCellChangeEvents = False
        Me.gridACL.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'cmdAddRole
        '
        resources.ApplyResources(Me.cmdAddRole, "cmdAddRole")
        Me.cmdAddRole.Name = "cmdAddRole"
        Me.cmdAddRole.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'cmdDeleteRole
        '
        resources.ApplyResources(Me.cmdDeleteRole, "cmdDeleteRole")
        Me.cmdDeleteRole.Name = "cmdDeleteRole"
        Me.cmdDeleteRole.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'Info
        '
        resources.ApplyResources(Me.Info, "Info")
        Me.Info.BackColor = System.Drawing.SystemColors.Window
        Me.Info.FontCaption = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Info.Image = Nothing
        Me.Info.ImageEnabled = False
        Me.Info.Name = "Info"
        Me.Info.TextCaption = "Hinweis"
        '
        'cmdAddModule
        '
        resources.ApplyResources(Me.cmdAddModule, "cmdAddModule")
        Me.cmdAddModule.Name = "cmdAddModule"
        Me.cmdAddModule.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'cmdShowEffectiveRights
        '
        resources.ApplyResources(Me.cmdShowEffectiveRights, "cmdShowEffectiveRights")
        Me.cmdShowEffectiveRights.Name = "cmdShowEffectiveRights"
        Me.cmdShowEffectiveRights.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'CerpLine3D1
        '
        resources.ApplyResources(Me.CerpLine3D1, "CerpLine3D1")
        Me.CerpLine3D1.BackColor = System.Drawing.Color.Transparent
        Me.CerpLine3D1.Line2Color = System.Drawing.SystemColors.Window
        Me.CerpLine3D1.LineColor = System.Drawing.SystemColors.ControlDark
        Me.CerpLine3D1.LineWidth = 0
        Me.CerpLine3D1.Name = "CerpLine3D1"
        '
        'linkExtended
        '
        resources.ApplyResources(Me.linkExtended, "linkExtended")
        Me.linkExtended.BackColor = System.Drawing.Color.Transparent
        Me.linkExtended.Name = "linkExtended"
        Me.linkExtended.TabStop = True
        '
        'WinFileStorageItemRights
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CaptionImage = CType(resources.GetObject("$this.CaptionImage"), System.Drawing.Image)
        Me.IsCaptionAreaIcon = True
        Me.Name = "WinFileStorageItemRights"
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
        CType(Me.gridACL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gridACL As Quavitix.CERP.LibControls.CERPGridEX
    Friend WithEvents cmdDeleteRole As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdAddRole As Janus.Windows.EditControls.UIButton
    Friend WithEvents Info As Quavitix.CERP.LibControls.CERPInfoPanel2
    Friend WithEvents cmdAddModule As Janus.Windows.EditControls.UIButton
    Friend WithEvents CerpLine3D1 As Quavitix.CERP.LibControls.CERPLine3D
    Friend WithEvents cmdShowEffectiveRights As Janus.Windows.EditControls.UIButton
    Friend WithEvents linkExtended As System.Windows.Forms.LinkLabel
End Class
'ReSharper restore All
