Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SocialThreadLoading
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
	Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(SocialThreadLoading))
	Me.Label1 = New System.Windows.Forms.Label()
	Me.SuspendLayout()
	'
	'Label1
	'
	resources.ApplyResources(Me.Label1, "Label1")
	Me.Label1.Name = "Label1"
	'
	'SocialThreadLoading
	'
	Me.Controls.Add(Me.Label1)
	Me.Name = "SocialThreadLoading"
	resources.ApplyResources(Me, "$this")
	Me.ResumeLayout(False)
	Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
End Class
End Namespace
