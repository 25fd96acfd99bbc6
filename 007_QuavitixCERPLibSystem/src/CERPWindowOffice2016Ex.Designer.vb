<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CERPWindowOffice2016Ex
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016Base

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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CERPWindowOffice2016Ex))
        Me.PanelManager = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.PanelTitle = New Janus.Windows.UI.Dock.UIPanel
        Me.PanelTitleContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.DialogCaption = New System.Windows.Forms.Label
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.DialogCaptionDescription = New System.Windows.Forms.Label
        Me.picDialogIcon = New System.Windows.Forms.PictureBox
        Me.PanelContent = New Janus.Windows.UI.Dock.UIPanel
        Me.PanelContentContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.JanusSuperTip = New Janus.Windows.Common.JanusSuperTip(Me.components)
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDialogIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        Me.SuspendLayout()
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
        'PanelManager
        '
        Me.PanelManager.ContainerControl = Me
        Me.PanelManager.PanelPadding.Bottom = CType(resources.GetObject("PanelManager.PanelPadding.Bottom"), Integer)
        Me.PanelManager.PanelPadding.Left = CType(resources.GetObject("PanelManager.PanelPadding.Left"), Integer)
        Me.PanelManager.PanelPadding.Right = CType(resources.GetObject("PanelManager.PanelPadding.Right"), Integer)
        Me.PanelManager.PanelPadding.Top = CType(resources.GetObject("PanelManager.PanelPadding.Top"), Integer)
        Me.PanelManager.SplitterSize = 0
        Me.PanelManager.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2016
        Me.PanelTitle.Id = New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e")
        Me.PanelManager.Panels.Add(Me.PanelTitle)
        Me.PanelContent.Id = New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(809, 48), true)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(809, 340), true)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), false)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), false)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelTitle
        '
        Me.PanelTitle.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.Always
        Me.PanelTitle.AllowPanelDrag = Janus.Windows.UI.InheritableBoolean.[False]
        Me.PanelTitle.AllowPanelDrop = Janus.Windows.UI.InheritableBoolean.[False]
        Me.PanelTitle.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.PanelTitle.BorderCaption = Janus.Windows.UI.InheritableBoolean.[False]
        Me.PanelTitle.BorderPanel = Janus.Windows.UI.InheritableBoolean.[False]
        Me.PanelTitle.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[False]
        resources.ApplyResources(Me.PanelTitle, "PanelTitle")
        Me.PanelTitle.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.PanelTitle.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.PanelTitle.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.PanelTitle.InnerContainer = Me.PanelTitleContainer
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.White
        Me.PanelTitle.Name = "PanelTitle"
        '
        'PanelTitleContainer
        '
        Me.PanelTitleContainer.Controls.Add(Me.DialogCaption)
        Me.PanelTitleContainer.Controls.Add(Me.picLogo)
        Me.PanelTitleContainer.Controls.Add(Me.DialogCaptionDescription)
        Me.PanelTitleContainer.Controls.Add(Me.picDialogIcon)
        resources.ApplyResources(Me.PanelTitleContainer, "PanelTitleContainer")
        Me.PanelTitleContainer.Name = "PanelTitleContainer"
        '
        'DialogCaption
        '
        Me.DialogCaption.AutoEllipsis = true
        Me.DialogCaption.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.DialogCaption, "DialogCaption")
        Me.DialogCaption.Name = "DialogCaption"
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.picLogo, "picLogo")
        Me.picLogo.Name = "picLogo"
        Me.picLogo.TabStop = false
        '
        'DialogCaptionDescription
        '
        resources.ApplyResources(Me.DialogCaptionDescription, "DialogCaptionDescription")
        Me.DialogCaptionDescription.AutoEllipsis = true
        Me.DialogCaptionDescription.BackColor = System.Drawing.Color.Transparent
        Me.DialogCaptionDescription.Name = "DialogCaptionDescription"
        '
        'picDialogIcon
        '
        Me.picDialogIcon.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.picDialogIcon, "picDialogIcon")
        Me.picDialogIcon.Name = "picDialogIcon"
        Me.picDialogIcon.TabStop = false
        '
        'PanelContent
        '
        Me.PanelContent.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.Always
        Me.PanelContent.AllowPanelDrag = Janus.Windows.UI.InheritableBoolean.[False]
        Me.PanelContent.AllowPanelDrop = Janus.Windows.UI.InheritableBoolean.[False]
        Me.PanelContent.BorderCaption = Janus.Windows.UI.InheritableBoolean.[False]
        Me.PanelContent.BorderPanel = Janus.Windows.UI.InheritableBoolean.[False]
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[False]
        resources.ApplyResources(Me.PanelContent, "PanelContent")
        Me.PanelContent.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.PanelContent.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.PanelContent.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.ControlContainer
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
        Me.JanusSuperTip.AutoPopDelay = 10000
        Me.JanusSuperTip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JanusSuperTip.HeaderFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JanusSuperTip.ImageList = Nothing
        '
        'CERPWindowOffice2016Ex
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelContent)
        Me.Controls.Add(Me.PanelTitle)
        Me.Name = "CERPWindowOffice2016Ex"
        Me.Controls.SetChildIndex(Me.PanelTitle, 0)
        Me.Controls.SetChildIndex(Me.PanelContent, 0)
        Me.Controls.SetChildIndex(Me.GadgetMaximize, 0)
        Me.Controls.SetChildIndex(Me.GadgetClose, 0)
        Me.Controls.SetChildIndex(Me.GadgetMinimize, 0)
        Me.Controls.SetChildIndex(Me.GadgetHelp, 0)
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(false)
        Me.PanelTitleContainer.ResumeLayout(false)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDialogIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub

    Public WithEvents PanelManager As Janus.Windows.UI.Dock.UIPanelManager
    Public WithEvents PanelContentContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Public WithEvents PanelTitleContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Public WithEvents PanelTitle As Janus.Windows.UI.Dock.UIPanel
    Public WithEvents PanelContent As Janus.Windows.UI.Dock.UIPanel
    Private WithEvents picLogo As System.Windows.Forms.PictureBox
    Private WithEvents picDialogIcon As System.Windows.Forms.PictureBox
    Public WithEvents JanusSuperTip As Janus.Windows.Common.JanusSuperTip
    Public WithEvents DialogCaption As System.Windows.Forms.Label
    Public WithEvents DialogCaptionDescription As System.Windows.Forms.Label
End Class
