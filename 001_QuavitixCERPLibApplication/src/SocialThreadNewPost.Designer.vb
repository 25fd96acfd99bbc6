<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SocialThreadNewPost
    Inherits System.Windows.Forms.UserControl

  'UserControl overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    Try
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
        Me.txtPost.Dispose()
        Me.Line1.Dispose()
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
    Me.txtPost = New Quavitix.CERP.LibControls.ShellControl.CueTextBox2()
    Me.Line1 = New Quavitix.CERP.LibControls.CERPLine()
    Me.SuspendLayout()
    '
    'txtPost
    '
    resources.ApplyResources(Me.txtPost, "txtPost")
    Me.txtPost.BackColor = System.Drawing.SystemColors.Window
    Me.txtPost.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.txtPost.CueText = "Teilen Sie eine Neuigkeit mit anderen..."
    Me.txtPost.Name = "txtPost"
    '
    'Line1
    '
    resources.ApplyResources(Me.Line1, "Line1")
    Me.Line1.BackColor = System.Drawing.Color.Transparent
    Me.Line1.LineColor = System.Drawing.SystemColors.Control
    Me.Line1.LineOfficeColor = False
    Me.Line1.LineWidth = 0
    Me.Line1.Name = "Line1"
    Me.Line1.set3DStyle = True
    '
    'SocialThreadNewPost
    '
    resources.ApplyResources(Me, "$this")
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.txtPost)
    Me.Controls.Add(Me.Line1)
    Me.Name = "SocialThreadNewPost"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents txtPost As LibControls.ShellControl.CueTextBox2
  Friend WithEvents Line1 As LibControls.CERPLine

End Class
