Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class CerpSplashScreen
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CerpSplashScreen))
        Me.PanelContent = New System.Windows.Forms.Panel
        Me.PanelBackground = New System.Windows.Forms.Panel
        Me.lblStatus = New System.Windows.Forms.Label
        Me.progressBar = New Janus.Windows.EditControls.UIProgressBar
        Me.lblVersion = New System.Windows.Forms.Label
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.lblApplication = New System.Windows.Forms.Label
        Me.lblDescription = New System.Windows.Forms.Label
        Me.picUnderline = New System.Windows.Forms.PictureBox
        Me.picBottom = New System.Windows.Forms.PictureBox
        Me.picStatus = New System.Windows.Forms.PictureBox
        Me.PanelContent.SuspendLayout()
        Me.PanelBackground.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUnderline, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelContent
        '
        Me.PanelContent.BackColor = System.Drawing.Color.White
        Me.PanelContent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelContent.Controls.Add(Me.PanelBackground)
        Me.PanelContent.Controls.Add(Me.picBottom)
        Me.PanelContent.Controls.Add(Me.picStatus)
        resources.ApplyResources(Me.PanelContent, "PanelContent")
        Me.PanelContent.Name = "PanelContent"
        '
        'PanelBackground
        '
        Me.PanelBackground.BackgroundImage = My.Resources.Resources.splash_background_1
        resources.ApplyResources(Me.PanelBackground, "PanelBackground")
        Me.PanelBackground.Controls.Add(Me.lblStatus)
        Me.PanelBackground.Controls.Add(Me.progressBar)
        Me.PanelBackground.Controls.Add(Me.lblVersion)
        Me.PanelBackground.Controls.Add(Me.picLogo)
        Me.PanelBackground.Controls.Add(Me.lblApplication)
        Me.PanelBackground.Controls.Add(Me.lblDescription)
        Me.PanelBackground.Controls.Add(Me.picUnderline)
        Me.PanelBackground.Name = "PanelBackground"
        '
        'lblStatus
        '
        resources.ApplyResources(Me.lblStatus, "lblStatus")
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.Name = "lblStatus"
        '
        'progressBar
        '
        Me.progressBar.BackgroundFormatStyle.BackColor = System.Drawing.Color.Transparent
        Me.progressBar.BackgroundFormatStyle.BackColorGradient = System.Drawing.Color.Transparent
        Me.progressBar.BorderStyle = Janus.Windows.UI.BorderStyle.None
        Me.progressBar.FlatBorderColor = System.Drawing.Color.White
        resources.ApplyResources(Me.progressBar, "progressBar")
        Me.progressBar.Name = "progressBar"
        Me.progressBar.ProgressFormatStyle.ForeColor = System.Drawing.Color.Black
        Me.progressBar.UseThemes = False
        Me.progressBar.Value = 20
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblVersion, "lblVersion")
        Me.lblVersion.Name = "lblVersion"
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.picLogo, "picLogo")
        Me.picLogo.Name = "picLogo"
        Me.picLogo.TabStop = False
        '
        'lblApplication
        '
        resources.ApplyResources(Me.lblApplication, "lblApplication")
        Me.lblApplication.BackColor = System.Drawing.Color.Transparent
        Me.lblApplication.Name = "lblApplication"
        '
        'lblDescription
        '
        resources.ApplyResources(Me.lblDescription, "lblDescription")
        Me.lblDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription.Name = "lblDescription"
        '
        'picUnderline
        '
        resources.ApplyResources(Me.picUnderline, "picUnderline")
        Me.picUnderline.Name = "picUnderline"
        Me.picUnderline.TabStop = False
        '
        'picBottom
        '
        resources.ApplyResources(Me.picBottom, "picBottom")
        Me.picBottom.Name = "picBottom"
        Me.picBottom.TabStop = False
        '
        'picStatus
        '
        resources.ApplyResources(Me.picStatus, "picStatus")
        Me.picStatus.Name = "picStatus"
        Me.picStatus.TabStop = False
        '
        'CerpSplashScreen
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelContent)
        Me.Cursor = System.Windows.Forms.Cursors.AppStarting
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "CerpSplashScreen"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.PanelContent.ResumeLayout(False)
        Me.PanelBackground.ResumeLayout(False)
        Me.PanelBackground.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUnderline, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents picBottom As System.Windows.Forms.PictureBox
    Public WithEvents picUnderline As System.Windows.Forms.PictureBox
    Public WithEvents lblApplication As System.Windows.Forms.Label
    Public WithEvents lblDescription As System.Windows.Forms.Label
    Public WithEvents lblVersion As System.Windows.Forms.Label
    Public WithEvents picStatus As System.Windows.Forms.PictureBox
    Public WithEvents PanelBackground As System.Windows.Forms.Panel
    Friend WithEvents PanelContent As System.Windows.Forms.Panel
    Public WithEvents progressBar As Janus.Windows.EditControls.UIProgressBar
    Public WithEvents lblStatus As System.Windows.Forms.Label
    Public WithEvents picLogo As System.Windows.Forms.PictureBox
End Class
End Namespace
