Imports Quavitix.CERP.LibSystem

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinActivityAttachmentEncryption
    Inherits CERPWindowOffice2016ExDialog_OK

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinActivityAttachmentEncryption))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPassword = New Janus.Windows.GridEX.EditControls.EditBox()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOk
        '
        resources.ApplyResources(Me.cmdOk, "cmdOk")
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
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(455, 48), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(455, 183), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.txtPassword)
        Me.PanelContentContainer.Controls.Add(Me.Label2)
        Me.PanelContentContainer.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.PanelContentContainer, "PanelContentContainer")
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdOk, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label1, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label2, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.txtPassword, 0)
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
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtPassword
        '
        resources.ApplyResources(Me.txtPassword, "txtPassword")
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.ReadOnly = True
        Me.txtPassword.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
        Me.txtPassword.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'WinActivityAttachmentEncryption
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CaptionImage = CType(resources.GetObject("$this.CaptionImage"), System.Drawing.Image)
        Me.IsCaptionAreaIcon = True
        Me.Name = "WinActivityAttachmentEncryption"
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
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
