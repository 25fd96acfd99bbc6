Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CERPExitPanel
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CERPExitPanel))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.LoadingCircle2 = New Quavitix.CERP.LibControls.VisualIndicators.LoadingCircle()
        Me.lblShutDown = New System.Windows.Forms.Label()
        Me.cmdForceExit = New Janus.Windows.EditControls.UIButton()
        Me.lblDetails = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lineDetails = New Quavitix.CERP.LibControls.CERPLine()
        Me.Panel1.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.UiGroupBox1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox1.Controls.Add(Me.LoadingCircle2)
        Me.UiGroupBox1.Controls.Add(Me.lblShutDown)
        Me.UiGroupBox1.Controls.Add(Me.cmdForceExit)
        Me.UiGroupBox1.Controls.Add(Me.lblDetails)
        Me.UiGroupBox1.Controls.Add(Me.Label1)
        Me.UiGroupBox1.Controls.Add(Me.lineDetails)
        resources.ApplyResources(Me.UiGroupBox1, "UiGroupBox1")
        Me.UiGroupBox1.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.UiGroupBox1.Name = "UiGroupBox1"
        '
        'LoadingCircle2
        '
        Me.LoadingCircle2.Active = False
        Me.LoadingCircle2.Color = System.Drawing.Color.DarkGray
        Me.LoadingCircle2.InnerCircleRadius = 10
        resources.ApplyResources(Me.LoadingCircle2, "LoadingCircle2")
        Me.LoadingCircle2.Name = "LoadingCircle2"
        Me.LoadingCircle2.NumberSpoke = 12
        Me.LoadingCircle2.OuterCircleRadius = 12
        Me.LoadingCircle2.RotationSpeed = 100
        Me.LoadingCircle2.SpokeThickness = 4
        Me.LoadingCircle2.StylePreset = Quavitix.CERP.LibControls.VisualIndicators.LoadingCircle.StylePresets.MacOSX
        '
        'lblShutDown
        '
        resources.ApplyResources(Me.lblShutDown, "lblShutDown")
        Me.lblShutDown.Name = "lblShutDown"
        '
        'cmdForceExit
        '
        resources.ApplyResources(Me.cmdForceExit, "cmdForceExit")
        Me.cmdForceExit.Name = "cmdForceExit"
        '
        'lblDetails
        '
        resources.ApplyResources(Me.lblDetails, "lblDetails")
        Me.lblDetails.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lblDetails.Name = "lblDetails"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lineDetails
        '
        Me.lineDetails.LineColor = System.Drawing.Color.Empty
        Me.lineDetails.LineOfficeColor = True
        Me.lineDetails.LineWidth = 0
        resources.ApplyResources(Me.lineDetails, "lineDetails")
        Me.lineDetails.Name = "lineDetails"
        Me.lineDetails.set3DStyle = False
        '
        'CERPExitPanel
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.Panel1)
        Me.Name = "CERPExitPanel"
        Me.Panel1.ResumeLayout(False)
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.UiGroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents cmdForceExit As Janus.Windows.EditControls.UIButton
    Friend WithEvents lblDetails As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblShutDown As System.Windows.Forms.Label
    Friend WithEvents LoadingCircle2 As VisualIndicators.LoadingCircle
    Friend WithEvents lineDetails As CERPLine

End Class
End Namespace
