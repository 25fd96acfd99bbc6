Namespace CERP.LibControls
Partial Class CERPPanel
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents PanelButton As Quavitix.CERP.LibControls.Button2
    Public WithEvents PanelContent As System.Windows.Forms.ContainerControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.PanelContent = New System.Windows.Forms.ContainerControl()
        Me.PanelButton = New Quavitix.CERP.LibControls.Button2()
        Me.SuspendLayout()
        '
        'PanelContent
        '
        Me.PanelContent.BackColor = System.Drawing.SystemColors.Window
        Me.PanelContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelContent.Location = New System.Drawing.Point(20, 20)
        Me.PanelContent.Name = "PanelContent"
        Me.PanelContent.Size = New System.Drawing.Size(483, 110)
        Me.PanelContent.TabIndex = 0
        '
        'PanelButton
        '
        Me.PanelButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
            Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelButton.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.Ellipsis
        Me.PanelButton.Location = New System.Drawing.Point(510, -1)
        Me.PanelButton.Name = "PanelButton"
        Me.PanelButton.Size = New System.Drawing.Size(14, 152)
        Me.PanelButton.TabIndex = 1
        Me.PanelButton.Text = "..."
        Me.PanelButton.TextVerticalAlignment = Janus.Windows.EditControls.TextAlignment.Center
        Me.PanelButton.Visible = False
        '
        'CERPPanel
        '
        Me.Controls.Add(Me.PanelButton)
        Me.Controls.Add(Me.PanelContent)
        Me.Name = "CERPPanel"
        Me.Padding = New System.Windows.Forms.Padding(20)
        Me.Size = New System.Drawing.Size(523, 150)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
