<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinLicenseServiceReminder
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialog

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinLicenseServiceReminder))
        Me.cmdClose = New Janus.Windows.EditControls.UIButton()
        Me.lblLicenseWarningHeader = New System.Windows.Forms.Label()
        Me.lblLicenseWarningText = New System.Windows.Forms.Label()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        Me.SuspendLayout()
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
        '
        'Design Time Panel Info:
        '
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(451, 234), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(451, 48), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
        Me.PanelContentContainer.Controls.Add(Me.lblLicenseWarningText)
        Me.PanelContentContainer.Controls.Add(Me.lblLicenseWarningHeader)
        Me.PanelContentContainer.Controls.Add(Me.cmdClose)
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
        Me.PanelTitle.InnerContainerFormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.Vertical
        '
        'PanelContent
        '
        resources.ApplyResources(Me.PanelContent, "PanelContent")
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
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
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdClose.HighlightActiveButton = False
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.VisualStyle = CType(6, Janus.Windows.UI.VisualStyle)
        '
        'lblLicenseWarningHeader
        '
        resources.ApplyResources(Me.lblLicenseWarningHeader, "lblLicenseWarningHeader")
        Me.lblLicenseWarningHeader.BackColor = System.Drawing.Color.Transparent
        Me.lblLicenseWarningHeader.Name = "lblLicenseWarningHeader"
        '
        'lblLicenseWarningText
        '
        resources.ApplyResources(Me.lblLicenseWarningText, "lblLicenseWarningText")
        Me.lblLicenseWarningText.BackColor = System.Drawing.Color.Transparent
        Me.lblLicenseWarningText.Name = "lblLicenseWarningText"
        '
        'WinLicenseServiceReminder
        '
        Me.AcceptButton = Me.cmdClose
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Caption = "Ein Lizenzproblem ist aufgetreten."
        Me.CaptionImage = CType(resources.GetObject("$this.CaptionImage"), System.Drawing.Image)
        Me.HelpButtonMode = Quavitix.CERP.LibSystem.CERPWindowOffice2016Base.HelpButtonModes.MinimizeHelpClose
        Me.IsCaptionAreaIcon = True
        Me.KeyPreview = True
        Me.Name = "WinLicenseServiceReminder"
        Me.Controls.SetChildIndex(Me.PanelTitle, 0)
        Me.Controls.SetChildIndex(Me.PanelContent, 0)
        Me.Controls.SetChildIndex(Me.GadgetMaximize, 0)
        Me.Controls.SetChildIndex(Me.GadgetClose, 0)
        Me.Controls.SetChildIndex(Me.GadgetMinimize, 0)
        Me.Controls.SetChildIndex(Me.GadgetHelp, 0)
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContentContainer.ResumeLayout(False)
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdClose As Janus.Windows.EditControls.UIButton
    Public WithEvents lblLicenseWarningText As System.Windows.Forms.Label
    Public WithEvents lblLicenseWarningHeader As System.Windows.Forms.Label
End Class
