<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CERPExceptionDialog
    Inherits CERPWindowOffice2016ExDialog

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CERPExceptionDialog))
        Dim SuperTipSettings1 As Janus.Windows.Common.SuperTipSettings = New Janus.Windows.Common.SuperTipSettings()
        Dim SuperTipSettings2 As Janus.Windows.Common.SuperTipSettings = New Janus.Windows.Common.SuperTipSettings()
        Me.cmdOk = New Janus.Windows.EditControls.UIButton()
        Me.cmdDetails = New Janus.Windows.EditControls.UIButton()
        Me.txtError = New System.Windows.Forms.RichTextBox()
        Me.PanelContent2 = New System.Windows.Forms.Panel()
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.BottomLine = New CERPBaseLine()
        Me.CerpBaseLine1 = New CERPBaseLine()
        Me.linkSend = New System.Windows.Forms.LinkLabel()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        Me.PanelContent2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelManager
        '
        Me.PanelManager.PanelPadding.Bottom = CType(resources.GetObject("PanelManager.PanelPadding.Bottom"), Integer)
        Me.PanelManager.PanelPadding.Left = CType(resources.GetObject("PanelManager.PanelPadding.Left"), Integer)
        Me.PanelManager.PanelPadding.Right = CType(resources.GetObject("PanelManager.PanelPadding.Right"), Integer)
        Me.PanelManager.PanelPadding.Top = CType(resources.GetObject("PanelManager.PanelPadding.Top"), Integer)
        Me.PanelTitle.Id = New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec")
        Me.PanelManager.Panels.Add(Me.PanelTitle)
        Me.PanelContent.Id = New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(482, 159), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(482, 50), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("1d5adb91-2e6d-4c89-a12c-1eb762bc74e8"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("8650bc58-5500-4ff7-ad25-e9d3712943ec"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.linkSend)
        Me.PanelContentContainer.Controls.Add(Me.CerpBaseLine1)
        Me.PanelContentContainer.Controls.Add(Me.PanelContent2)
        Me.PanelContentContainer.Controls.Add(Me.cmdOk)
        Me.PanelContentContainer.Controls.Add(Me.cmdDetails)
        Me.PanelContentContainer.Controls.Add(Me.BottomLine)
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
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.PanelTitle.InnerContainerFormatStyle.BackColorGradient = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.PanelTitle.InnerContainerFormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.Vertical
        resources.ApplyResources(Me.PanelTitle, "PanelTitle")
        '
        'PanelContent
        '
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 12.0!)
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
        'cmdOk
        '
        resources.ApplyResources(Me.cmdOk, "cmdOk")
        Me.cmdOk.HighlightActiveButton = False
        Me.cmdOk.Name = "cmdOk"
        SuperTipSettings1.ImageListProvider = Nothing
        resources.ApplyResources(SuperTipSettings1, "SuperTipSettings1")
        Me.JanusSuperTip.SetSuperTip(Me.cmdOk, SuperTipSettings1)
        '
        'cmdDetails
        '
        resources.ApplyResources(Me.cmdDetails, "cmdDetails")
        Me.cmdDetails.Name = "cmdDetails"
        SuperTipSettings2.ImageListProvider = Nothing
        resources.ApplyResources(SuperTipSettings2, "SuperTipSettings2")
        Me.JanusSuperTip.SetSuperTip(Me.cmdDetails, SuperTipSettings2)
        '
        'txtError
        '
        Me.txtError.BackColor = System.Drawing.SystemColors.Window
        Me.txtError.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtError, "txtError")
        Me.txtError.Name = "txtError"
        Me.txtError.ReadOnly = True
        Me.txtError.ShowSelectionMargin = True
        '
        'PanelContent2
        '
        resources.ApplyResources(Me.PanelContent2, "PanelContent2")
        Me.PanelContent2.BackColor = System.Drawing.SystemColors.Window
        Me.PanelContent2.Controls.Add(Me.txtError)
        Me.PanelContent2.Name = "PanelContent2"
        '
        'Timer
        '
        Me.Timer.Interval = 20
        '
        'BottomLine
        '
        resources.ApplyResources(Me.BottomLine, "BottomLine")
        Me.BottomLine.BackColor = System.Drawing.Color.Transparent
        Me.BottomLine.Name = "BottomLine"
        '
        'CerpBaseLine1
        '
        Me.CerpBaseLine1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.CerpBaseLine1, "CerpBaseLine1")
        Me.CerpBaseLine1.Name = "CerpBaseLine1"
        '
        'linkSend
        '
        resources.ApplyResources(Me.linkSend, "linkSend")
        Me.linkSend.BackColor = System.Drawing.Color.Transparent
        Me.linkSend.Name = "linkSend"
        Me.linkSend.TabStop = True
        '
        'CERPExceptionDialog
        '
        Me.AcceptButton = Me.cmdOk
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Caption = "Ein Anwendungsfehler ist aufgetreten."
        Me.CaptionImage = CType(resources.GetObject("$this.CaptionImage"), System.Drawing.Image)
        Me.IsCaptionAreaIcon = True
        Me.Name = "CERPExceptionDialog"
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
        Me.PanelTitleContainer.PerformLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        Me.PanelContent2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdOk As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdDetails As Janus.Windows.EditControls.UIButton
    Friend WithEvents txtError As System.Windows.Forms.RichTextBox
    Friend WithEvents PanelContent2 As System.Windows.Forms.Panel
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents BottomLine As CERPBaseLine
    Friend WithEvents CerpBaseLine1 As CERPBaseLine
    Friend WithEvents linkSend As System.Windows.Forms.LinkLabel

End Class
