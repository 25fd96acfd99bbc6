Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SocialThreadNewPost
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SocialThreadNewPost))
        Me.lblUser = New System.Windows.Forms.Label()
        Me.txtPost = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.lblDivider = New Quavitix.CERP.LibControls.LabelUnderlined()
        Me.SuspendLayout()
        '
        'lblUser
        '
        resources.ApplyResources(Me.lblUser, "lblUser")
        Me.lblUser.Name = "lblUser"
        '
        'txtPost
        '
        resources.ApplyResources(Me.txtPost, "txtPost")
        Me.txtPost.MaxLength = 500
        Me.txtPost.Multiline = True
        Me.txtPost.Name = "txtPost"
        '
        'lblDivider
        '
        resources.ApplyResources(Me.lblDivider, "lblDivider")
        Me.lblDivider.LineColor = System.Drawing.Color.Silver
        Me.lblDivider.LineStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.lblDivider.Name = "lblDivider"
        '
        'SocialThreadNewPost
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtPost)
        Me.Controls.Add(Me.lblUser)
        Me.Controls.Add(Me.lblDivider)
        Me.Name = "SocialThreadNewPost"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents txtPost As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblDivider As LabelUnderlined
End Class
End Namespace
