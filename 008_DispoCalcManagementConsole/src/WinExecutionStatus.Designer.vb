<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinExecutionStatus
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialogWhite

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinExecutionStatus))
        Me.txtStatus = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.cmdClose = New Janus.Windows.EditControls.UIButton()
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
        'InnerPanelContent
        '
        Me.InnerPanelContent.Controls.Add(Me.txtStatus)
        Me.InnerPanelContent.Size = New System.Drawing.Size(679, 282)
        '
        'CerpBaseLine2
        '
        Me.CerpBaseLine2.Location = New System.Drawing.Point(-6, 278)
        Me.CerpBaseLine2.Size = New System.Drawing.Size(795, 13)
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
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(679, 48), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), Janus.Windows.UI.Dock.PanelDockStyle.Left, New System.Drawing.Size(679, 337), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.cmdClose)
        Me.PanelContentContainer.Size = New System.Drawing.Size(679, 337)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.CerpBaseLine2, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.CerpBaseLine1, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.InnerPanelContent, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdClose, 0)
        '
        'PanelTitleContainer
        '
        Me.PanelTitleContainer.Size = New System.Drawing.Size(679, 48)
        '
        'PanelTitle
        '
        Me.PanelTitle.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.White
        Me.PanelTitle.Size = New System.Drawing.Size(679, 48)
        '
        'PanelContent
        '
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.PanelContent.Image = CType(resources.GetObject("PanelContent.Image"), System.Drawing.Image)
        Me.PanelContent.Size = New System.Drawing.Size(679, 337)
        Me.PanelContent.Text = "Verarbeitungsstatus"
        '
        'DialogCaption
        '
        Me.DialogCaption.Location = New System.Drawing.Point(54, 8)
        Me.DialogCaption.Size = New System.Drawing.Size(545, 32)
        Me.DialogCaption.Text = "Verarbeitungsstatus"
        '
        'DialogCaptionDescription
        '
        Me.DialogCaptionDescription.Location = New System.Drawing.Point(55, 25)
        Me.DialogCaptionDescription.Size = New System.Drawing.Size(527, 15)
        '
        'GadgetClose
        '
        Me.GadgetClose.Location = New System.Drawing.Point(573, -1)
        '
        'GadgetMaximize
        '
        Me.GadgetMaximize.Location = New System.Drawing.Point(531, -1)
        '
        'GadgetMinimize
        '
        Me.GadgetMinimize.Location = New System.Drawing.Point(489, -1)
        '
        'GadgetHelp
        '
        Me.GadgetHelp.Location = New System.Drawing.Point(446, -1)
        '
        'txtStatus
        '
        Me.txtStatus.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.txtStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtStatus.Location = New System.Drawing.Point(0, 0)
        Me.txtStatus.Multiline = True
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtStatus.Size = New System.Drawing.Size(679, 282)
        Me.txtStatus.TabIndex = 1
        Me.txtStatus.WordWrap = False
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(577, 299)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(90, 26)
        Me.cmdClose.TabIndex = 5
        Me.cmdClose.Text = "Schließen"
        Me.cmdClose.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'WinExecutionStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CaptionImage = CType(resources.GetObject("$this.CaptionImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(679, 385)
        Me.ControlBox = False
        Me.IsCaptionAreaIcon = True
        Me.Name = "WinExecutionStatus"
        Me.Text = "Verarbeitungsstatus"
        Me.TopMost = True
        Me.Controls.SetChildIndex(Me.PanelTitle, 0)
        Me.Controls.SetChildIndex(Me.PanelContent, 0)
        Me.Controls.SetChildIndex(Me.GadgetMaximize, 0)
        Me.Controls.SetChildIndex(Me.GadgetClose, 0)
        Me.Controls.SetChildIndex(Me.GadgetMinimize, 0)
        Me.Controls.SetChildIndex(Me.GadgetHelp, 0)
        Me.InnerPanelContent.ResumeLayout(False)
        Me.InnerPanelContent.PerformLayout()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContentContainer.ResumeLayout(False)
        Me.PanelTitleContainer.ResumeLayout(False)
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtStatus As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents cmdClose As Janus.Windows.EditControls.UIButton
End Class
