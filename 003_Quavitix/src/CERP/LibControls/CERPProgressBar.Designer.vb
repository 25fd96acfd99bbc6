Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CERPProgressBar
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.CerpPanel_nouistyle = New Quavitix.CERP.LibControls.CERPPanel()
        Me.prgProgress_nouistyle = New Janus.Windows.EditControls.UIProgressBar()
        Me.CerpPanel_nouistyle.Content.SuspendLayout()
        Me.CerpPanel_nouistyle.SuspendLayout()
        Me.SuspendLayout()
        '
        'CerpPanel_nouistyle.Content
        '
        Me.CerpPanel_nouistyle.Content.BackColor = System.Drawing.SystemColors.Window
        Me.CerpPanel_nouistyle.Content.Controls.Add(Me.prgProgress_nouistyle)
        Me.CerpPanel_nouistyle.Content.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CerpPanel_nouistyle.Content.Location = New System.Drawing.Point(1, 1)
        Me.CerpPanel_nouistyle.Content.Name = "Content"
        Me.CerpPanel_nouistyle.Content.Size = New System.Drawing.Size(657, 24)
        Me.CerpPanel_nouistyle.Content.TabIndex = 0
        Me.CerpPanel_nouistyle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CerpPanel_nouistyle.EnhancedBorderColor = System.Drawing.Color.LightSteelBlue
        Me.CerpPanel_nouistyle.EnhancedBorderStyle = Quavitix.CERP.LibControls.CERPPanel.EnhancedBorderStyles.Custom
        Me.CerpPanel_nouistyle.EnhancedBorderWidth = 1
        Me.CerpPanel_nouistyle.Location = New System.Drawing.Point(0, 0)
        Me.CerpPanel_nouistyle.Name = "CerpPanel_nouistyle"
        Me.CerpPanel_nouistyle.Padding = New System.Windows.Forms.Padding(0)
        Me.CerpPanel_nouistyle.PanelButtonVisible = False
        Me.CerpPanel_nouistyle.PanelContent = Me.CerpPanel_nouistyle.Content
        Me.CerpPanel_nouistyle.Size = New System.Drawing.Size(659, 26)
        Me.CerpPanel_nouistyle.TabIndex = 806
        '
        'prgProgress_nouistyle
        '
        Me.prgProgress_nouistyle.BackgroundFormatStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.prgProgress_nouistyle.BackgroundFormatStyle.BackColorGradient = System.Drawing.Color.White
        Me.prgProgress_nouistyle.BackgroundFormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.Vertical
        Me.prgProgress_nouistyle.BorderStyle = Janus.Windows.UI.BorderStyle.None
        Me.prgProgress_nouistyle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.prgProgress_nouistyle.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.prgProgress_nouistyle.Location = New System.Drawing.Point(0, 0)
        Me.prgProgress_nouistyle.Name = "prgProgress_nouistyle"
        Me.prgProgress_nouistyle.ProgressFormatStyle.BackColor = System.Drawing.Color.LightSteelBlue
        Me.prgProgress_nouistyle.ProgressFormatStyle.FontSize = 8.0!
        Me.prgProgress_nouistyle.ProgressFormatStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.prgProgress_nouistyle.ShowPercentage = True
        Me.prgProgress_nouistyle.Size = New System.Drawing.Size(657, 24)
        Me.prgProgress_nouistyle.TabIndex = 805
        Me.prgProgress_nouistyle.UseThemes = False
        Me.prgProgress_nouistyle.Value = 60
        '
        'CERPProgressBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CerpPanel_nouistyle)
        Me.Name = "CERPProgressBar"
        Me.Size = New System.Drawing.Size(659, 26)
        Me.CerpPanel_nouistyle.Content.ResumeLayout(False)
        Me.CerpPanel_nouistyle.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents prgProgress_nouistyle As Janus.Windows.EditControls.UIProgressBar
    Friend WithEvents CerpPanel_nouistyle As CERPPanel
End Class
End Namespace
