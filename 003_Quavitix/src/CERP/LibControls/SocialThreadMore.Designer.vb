Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SocialThreadMore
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SocialThreadMore))
        Me.linkMore = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'linkMore
        '
        resources.ApplyResources(Me.linkMore, "linkMore")
        Me.linkMore.LinkColor = System.Drawing.SystemColors.HotTrack
        Me.linkMore.Name = "linkMore"
        Me.linkMore.TabStop = True
        '
        'SocialThreadMore
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.linkMore)
        Me.Name = "SocialThreadMore"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents linkMore As System.Windows.Forms.LinkLabel

End Class
End Namespace
