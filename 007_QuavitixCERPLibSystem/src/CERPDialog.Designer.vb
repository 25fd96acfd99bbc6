<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CERPDialog
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        If disposing Then
            DisposeDataResources()
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Windows Form Designer generated code"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CERPDialog))
        Me.PanelManager = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.PanelTitle = New Janus.Windows.UI.Dock.UIPanel
        Me.PanelTitleContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.PictureLogo = New System.Windows.Forms.PictureBox
        Me.lblDialogCaptionDescription = New System.Windows.Forms.Label
        Me.lblDialogCaption = New System.Windows.Forms.Label
        Me.picDialogIcon = New System.Windows.Forms.PictureBox
        Me.PanelContent = New Janus.Windows.UI.Dock.UIPanel
        Me.PanelContentContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.JanusSuperTip = New Janus.Windows.Common.JanusSuperTip(Me.components)
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PictureLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDialogIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelManager
        '
        Me.PanelManager.AllowPanelDrag = False
        Me.PanelManager.AllowPanelDrop = False
        Me.PanelManager.ContainerControl = Me
        Me.PanelManager.PanelPadding.Bottom = CType(resources.GetObject("PanelManager.PanelPadding.Bottom"), Integer)
        Me.PanelManager.PanelPadding.Left = CType(resources.GetObject("PanelManager.PanelPadding.Left"), Integer)
        Me.PanelManager.PanelPadding.Right = CType(resources.GetObject("PanelManager.PanelPadding.Right"), Integer)
        Me.PanelManager.PanelPadding.Top = CType(resources.GetObject("PanelManager.PanelPadding.Top"), Integer)
        Me.PanelManager.SplitterSize = 0
        Me.PanelManager.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        Me.PanelTitle.Id = New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec")
        Me.PanelManager.Panels.Add(Me.PanelTitle)
        Me.PanelContent.Id = New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(694, 298), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(694, 48), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelTitle
        '
        Me.PanelTitle.BorderPanel = Janus.Windows.UI.InheritableBoolean.False
        Me.PanelTitle.CaptionVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.PanelTitle.InnerContainer = Me.PanelTitleContainer
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.PanelTitle.InnerContainerFormatStyle.BackColorGradient = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.PanelTitle.InnerContainerFormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.ForwardDiagonal
        resources.ApplyResources(Me.PanelTitle, "PanelTitle")
        Me.PanelTitle.Name = "PanelTitle"
        '
        'PanelTitleContainer
        '
        Me.PanelTitleContainer.Controls.Add(Me.PictureLogo)
        Me.PanelTitleContainer.Controls.Add(Me.lblDialogCaptionDescription)
        Me.PanelTitleContainer.Controls.Add(Me.lblDialogCaption)
        Me.PanelTitleContainer.Controls.Add(Me.picDialogIcon)
        resources.ApplyResources(Me.PanelTitleContainer, "PanelTitleContainer")
        Me.PanelTitleContainer.Name = "PanelTitleContainer"
        '
        'PictureLogo
        '
        resources.ApplyResources(Me.PictureLogo, "PictureLogo")
        Me.PictureLogo.BackColor = System.Drawing.Color.Transparent
        Me.PictureLogo.Name = "PictureLogo"
        Me.PictureLogo.TabStop = False
        '
        'lblDialogCaptionDescription
        '
        resources.ApplyResources(Me.lblDialogCaptionDescription, "lblDialogCaptionDescription")
        Me.lblDialogCaptionDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblDialogCaptionDescription.Name = "lblDialogCaptionDescription"
        '
        'lblDialogCaption
        '
        resources.ApplyResources(Me.lblDialogCaption, "lblDialogCaption")
        Me.lblDialogCaption.AutoEllipsis = True
        Me.lblDialogCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblDialogCaption.Name = "lblDialogCaption"
        '
        'picDialogIcon
        '
        Me.picDialogIcon.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.picDialogIcon, "picDialogIcon")
        Me.picDialogIcon.Name = "picDialogIcon"
        Me.picDialogIcon.TabStop = False
        '
        'PanelContent
        '
        Me.PanelContent.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.ActiveAndSelectedTab
        Me.PanelContent.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.PanelContent.BorderPanel = Janus.Windows.UI.InheritableBoolean.False
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 12.0!)
        resources.ApplyResources(Me.PanelContent, "PanelContent")
        Me.PanelContent.CaptionVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.PanelContent.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.PanelContent.ImageAlignment = Janus.Windows.UI.Dock.PanelImageAlignment.Far
        Me.PanelContent.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.ControlContainerWithImage
        Me.PanelContent.InnerContainer = Me.PanelContentContainer
        Me.PanelContent.Name = "PanelContent"
        '
        'PanelContentContainer
        '
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
        Me.PanelContentContainer.Name = "PanelContentContainer"
        '
        'JanusSuperTip
        '
        Me.JanusSuperTip.AutoPopDelay = 8000
        Me.JanusSuperTip.ImageList = Nothing
        '
        'CERPDialog
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelContent)
        Me.Controls.Add(Me.PanelTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CERPDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        Me.PanelTitleContainer.ResumeLayout(False)
        Me.PanelTitleContainer.PerformLayout()
        CType(Me.PictureLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDialogIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region


    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Protected WithEvents PanelContent As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents picDialogIcon As System.Windows.Forms.PictureBox
    Protected WithEvents PanelTitleContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Protected WithEvents PanelTitle As Janus.Windows.UI.Dock.UIPanel
    Public WithEvents PanelManager As Janus.Windows.UI.Dock.UIPanelManager
    Public WithEvents PanelContentContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Public WithEvents JanusSuperTip As Janus.Windows.Common.JanusSuperTip
    Public WithEvents lblDialogCaption As System.Windows.Forms.Label
    Public WithEvents PictureLogo As System.Windows.Forms.PictureBox
    Public WithEvents lblDialogCaptionDescription As System.Windows.Forms.Label

End Class
