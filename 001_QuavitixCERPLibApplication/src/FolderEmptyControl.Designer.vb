<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FolderEmptyControl
    Inherits FolderControlBase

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FolderEmptyControl))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblFolderTitle = New System.Windows.Forms.Label()
        Me.lblFolderDescription = New System.Windows.Forms.Label()
        Me.CerpLine3D1 = New Quavitix.CERP.LibControls.CERPLine3D()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'lblFolderTitle
        '
        resources.ApplyResources(Me.lblFolderTitle, "lblFolderTitle")
        Me.lblFolderTitle.Name = "lblFolderTitle"
        '
        'lblFolderDescription
        '
        resources.ApplyResources(Me.lblFolderDescription, "lblFolderDescription")
        Me.lblFolderDescription.Name = "lblFolderDescription"
        '
        'CerpLine3D1
        '
        resources.ApplyResources(Me.CerpLine3D1, "CerpLine3D1")
        Me.CerpLine3D1.LineColor = System.Drawing.SystemColors.ControlDark
        Me.CerpLine3D1.LineWidth = 0
        Me.CerpLine3D1.Name = "CerpLine3D1"
        '
        'FolderEmptyControl
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.CerpLine3D1)
        Me.Controls.Add(Me.lblFolderDescription)
        Me.Controls.Add(Me.lblFolderTitle)
        Me.Controls.Add(Me.PictureBox1)
        Me.DoubleBuffered = True
        Me.Name = "FolderEmptyControl"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents CerpLine3D1 As LibControls.CERPLine3D
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents lblFolderTitle As System.Windows.Forms.Label
    Public WithEvents lblFolderDescription As System.Windows.Forms.Label

End Class
