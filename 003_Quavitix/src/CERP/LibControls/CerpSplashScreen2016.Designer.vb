Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CerpSplashScreen2016
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager =
            New System.ComponentModel.ComponentResourceManager(GetType(CerpSplashScreen2016))
        Me.picLoadingBar = New System.Windows.Forms.PictureBox()
        CType(Me.picLoadingBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picLoadingBar
        '
        Me.picLoadingBar.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.picLoadingBar, "picLoadingBar")
        Me.picLoadingBar.Name = "picLoadingBar"
        Me.picLoadingBar.TabStop = False
        '
        'CerpSplashScreen2016
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.picLoadingBar)
        Me.Cursor = System.Windows.Forms.Cursors.AppStarting
        Me.DoubleBuffered = True
        Me.Name = "CerpSplashScreen2016"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopMost = True
        CType(Me.picLoadingBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents picLoadingBar As System.Windows.Forms.PictureBox

End Class
End Namespace
