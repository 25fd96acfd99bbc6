Namespace CERP.LibControls
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class CERPLabelLine3D
        Inherits System.Windows.Forms.UserControl

        'UserControl overrides dispose to clean up the component list.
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
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CERPLabelLine3D))
            Me.TextLabel = New System.Windows.Forms.Label()
            Me.SuspendLayout()
            '
            'TextLabel
            '
            resources.ApplyResources(Me.TextLabel, "TextLabel")
            Me.TextLabel.BackColor = System.Drawing.Color.Transparent
            Me.TextLabel.ForeColor = System.Drawing.SystemColors.ControlText
            Me.TextLabel.Name = "TextLabel"
            '
            'CERPLabelLine3D
            '
            resources.ApplyResources(Me, "$this")
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackColor = System.Drawing.Color.Transparent
            Me.Controls.Add(Me.TextLabel)
            Me.DoubleBuffered = True
            Me.Name = "CERPLabelLine3D"
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Public WithEvents TextLabel As System.Windows.Forms.Label

    End Class
End Namespace
