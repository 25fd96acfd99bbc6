Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IntelligentEditBox
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            If Not m_data Is Nothing Then
                m_data.Dispose()
            End If
            If Not m_database Is Nothing Then
                m_database.Dispose()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IntelligentEditBox))
        Me.cmbEditBox = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.SuspendLayout()
        '
        'cmbEditBox
        '
        resources.ApplyResources(Me.cmbEditBox, "cmbEditBox")
        Me.cmbEditBox.Name = "cmbEditBox"
        Me.cmbEditBox.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'IntelligentEditBox
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.cmbEditBox)
        Me.Name = "IntelligentEditBox"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents cmbEditBox As Janus.Windows.GridEX.EditControls.EditBox

End Class
End Namespace
