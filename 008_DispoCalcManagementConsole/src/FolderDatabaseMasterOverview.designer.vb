<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FolderDatabaseMasterOverview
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FolderDatabaseMasterOverview))
        Me.lblOrganisationName = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblOrganisationType = New System.Windows.Forms.Label()
        Me.CerpLine3D1 = New Quavitix.CERP.LibControls.CERPLine3D()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblOrganisationName
        '
        Me.lblOrganisationName.AutoSize = True
        Me.lblOrganisationName.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrganisationName.Location = New System.Drawing.Point(98, 24)
        Me.lblOrganisationName.Name = "lblOrganisationName"
        Me.lblOrganisationName.Size = New System.Drawing.Size(174, 30)
        Me.lblOrganisationName.TabIndex = 0
        Me.lblOrganisationName.Text = "Datenbankname"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(22, 19)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'lblOrganisationType
        '
        Me.lblOrganisationType.AutoSize = True
        Me.lblOrganisationType.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrganisationType.Location = New System.Drawing.Point(100, 54)
        Me.lblOrganisationType.Name = "lblOrganisationType"
        Me.lblOrganisationType.Size = New System.Drawing.Size(139, 21)
        Me.lblOrganisationType.TabIndex = 0
        Me.lblOrganisationType.Text = "Master-Datenbank"
        '
        'CerpLine3D1
        '
        Me.CerpLine3D1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CerpLine3D1.LineColor = System.Drawing.SystemColors.ControlDark
        Me.CerpLine3D1.LineWidth = 0
        Me.CerpLine3D1.Location = New System.Drawing.Point(22, 89)
        Me.CerpLine3D1.Name = "CerpLine3D1"
        Me.CerpLine3D1.Size = New System.Drawing.Size(653, 15)
        Me.CerpLine3D1.TabIndex = 2
        '
        'FolderDatabaseMasterOverview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.Controls.Add(Me.CerpLine3D1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblOrganisationType)
        Me.Controls.Add(Me.lblOrganisationName)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "FolderDatabaseMasterOverview"
        Me.Size = New System.Drawing.Size(689, 467)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblOrganisationName As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents lblOrganisationType As Label
    Friend WithEvents CerpLine3D1 As Quavitix.CERP.LibControls.CERPLine3D
End Class
