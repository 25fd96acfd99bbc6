<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class TabPage_WinFileStorageItemProperties_Common
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TabPage_WinFileStorageItemProperties_Common))
        Me.PanelItemInfoCreatedModified = New System.Windows.Forms.Panel()
        Me.CerpLine3D1 = New Quavitix.CERP.LibControls.CERPLine3D()
        Me.lblModifiedUser = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblModifiedDate = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblCreatedUser = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblCreatedDate = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PanelItemInfoBase = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtFileLocation = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.lblFileSize = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblFileType = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtName = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.picFileType = New System.Windows.Forms.PictureBox()
        Me.PanelDocId = New System.Windows.Forms.Panel()
        Me.CerpLine3D2 = New Quavitix.CERP.LibControls.CERPLine3D()
        Me.lblDocId = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PanelItemInfoCreatedModified.SuspendLayout()
        Me.PanelItemInfoBase.SuspendLayout()
        CType(Me.picFileType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelDocId.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelItemInfoCreatedModified
        '
        Me.PanelItemInfoCreatedModified.BackColor = System.Drawing.Color.Transparent
        Me.PanelItemInfoCreatedModified.Controls.Add(Me.CerpLine3D1)
        Me.PanelItemInfoCreatedModified.Controls.Add(Me.lblModifiedUser)
        Me.PanelItemInfoCreatedModified.Controls.Add(Me.Label11)
        Me.PanelItemInfoCreatedModified.Controls.Add(Me.lblModifiedDate)
        Me.PanelItemInfoCreatedModified.Controls.Add(Me.Label9)
        Me.PanelItemInfoCreatedModified.Controls.Add(Me.lblCreatedUser)
        Me.PanelItemInfoCreatedModified.Controls.Add(Me.Label7)
        Me.PanelItemInfoCreatedModified.Controls.Add(Me.lblCreatedDate)
        Me.PanelItemInfoCreatedModified.Controls.Add(Me.Label5)
        Me.PanelItemInfoCreatedModified.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelItemInfoCreatedModified.Location = New System.Drawing.Point(0, 116)
        Me.PanelItemInfoCreatedModified.Name = "PanelItemInfoCreatedModified"
        Me.PanelItemInfoCreatedModified.Size = New System.Drawing.Size(605, 124)
        Me.PanelItemInfoCreatedModified.TabIndex = 1
        '
        'CerpLine3D1
        '
        Me.CerpLine3D1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CerpLine3D1.LineColor = System.Drawing.SystemColors.ControlDark
        Me.CerpLine3D1.LineWidth = 0
        Me.CerpLine3D1.Location = New System.Drawing.Point(12, 2)
        Me.CerpLine3D1.Name = "CerpLine3D1"
        Me.CerpLine3D1.Size = New System.Drawing.Size(581, 16)
        Me.CerpLine3D1.TabIndex = 0
        '
        'lblModifiedUser
        '
        Me.lblModifiedUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblModifiedUser.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblModifiedUser.Location = New System.Drawing.Point(153, 102)
        Me.lblModifiedUser.Name = "lblModifiedUser"
        Me.lblModifiedUser.Size = New System.Drawing.Size(440, 21)
        Me.lblModifiedUser.TabIndex = 8
        Me.lblModifiedUser.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(62, 106)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 13)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Geändert von"
        '
        'lblModifiedDate
        '
        Me.lblModifiedDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblModifiedDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblModifiedDate.Location = New System.Drawing.Point(153, 75)
        Me.lblModifiedDate.Name = "lblModifiedDate"
        Me.lblModifiedDate.Size = New System.Drawing.Size(440, 21)
        Me.lblModifiedDate.TabIndex = 6
        Me.lblModifiedDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(62, 79)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(73, 13)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Geändert am"
        '
        'lblCreatedUser
        '
        Me.lblCreatedUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCreatedUser.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCreatedUser.Location = New System.Drawing.Point(153, 48)
        Me.lblCreatedUser.Name = "lblCreatedUser"
        Me.lblCreatedUser.Size = New System.Drawing.Size(440, 21)
        Me.lblCreatedUser.TabIndex = 4
        Me.lblCreatedUser.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(62, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Erstellt von"
        '
        'lblCreatedDate
        '
        Me.lblCreatedDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCreatedDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCreatedDate.Location = New System.Drawing.Point(153, 21)
        Me.lblCreatedDate.Name = "lblCreatedDate"
        Me.lblCreatedDate.Size = New System.Drawing.Size(440, 21)
        Me.lblCreatedDate.TabIndex = 2
        Me.lblCreatedDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(62, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Erstellt am"
        '
        'PanelItemInfoBase
        '
        Me.PanelItemInfoBase.BackColor = System.Drawing.Color.Transparent
        Me.PanelItemInfoBase.Controls.Add(Me.Label2)
        Me.PanelItemInfoBase.Controls.Add(Me.Label4)
        Me.PanelItemInfoBase.Controls.Add(Me.txtFileLocation)
        Me.PanelItemInfoBase.Controls.Add(Me.lblFileSize)
        Me.PanelItemInfoBase.Controls.Add(Me.Label3)
        Me.PanelItemInfoBase.Controls.Add(Me.lblFileType)
        Me.PanelItemInfoBase.Controls.Add(Me.Label1)
        Me.PanelItemInfoBase.Controls.Add(Me.txtName)
        Me.PanelItemInfoBase.Controls.Add(Me.picFileType)
        Me.PanelItemInfoBase.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelItemInfoBase.Location = New System.Drawing.Point(0, 0)
        Me.PanelItemInfoBase.Name = "PanelItemInfoBase"
        Me.PanelItemInfoBase.Size = New System.Drawing.Size(605, 116)
        Me.PanelItemInfoBase.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(62, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Name"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(62, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Speicherort"
        '
        'txtFileLocation
        '
        Me.txtFileLocation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFileLocation.Location = New System.Drawing.Point(153, 38)
        Me.txtFileLocation.Name = "txtFileLocation"
        Me.txtFileLocation.ReadOnly = True
        Me.txtFileLocation.Size = New System.Drawing.Size(440, 22)
        Me.txtFileLocation.TabIndex = 3
        '
        'lblFileSize
        '
        Me.lblFileSize.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFileSize.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFileSize.Location = New System.Drawing.Point(153, 94)
        Me.lblFileSize.Name = "lblFileSize"
        Me.lblFileSize.Size = New System.Drawing.Size(440, 21)
        Me.lblFileSize.TabIndex = 7
        Me.lblFileSize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(62, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Größe"
        '
        'lblFileType
        '
        Me.lblFileType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFileType.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFileType.Location = New System.Drawing.Point(153, 66)
        Me.lblFileType.Name = "lblFileType"
        Me.lblFileType.Size = New System.Drawing.Size(440, 21)
        Me.lblFileType.TabIndex = 5
        Me.lblFileType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(62, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Dateityp"
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.Location = New System.Drawing.Point(153, 11)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(440, 22)
        Me.txtName.TabIndex = 1
        '
        'picFileType
        '
        Me.picFileType.BackColor = System.Drawing.Color.Transparent
        Me.picFileType.Image = CType(resources.GetObject("picFileType.Image"), System.Drawing.Image)
        Me.picFileType.Location = New System.Drawing.Point(17, 12)
        Me.picFileType.Name = "picFileType"
        Me.picFileType.Size = New System.Drawing.Size(32, 32)
        Me.picFileType.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFileType.TabIndex = 804
        Me.picFileType.TabStop = False
        '
        'PanelDocId
        '
        Me.PanelDocId.Controls.Add(Me.CerpLine3D2)
        Me.PanelDocId.Controls.Add(Me.lblDocId)
        Me.PanelDocId.Controls.Add(Me.Label6)
        Me.PanelDocId.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelDocId.Location = New System.Drawing.Point(0, 240)
        Me.PanelDocId.Name = "PanelDocId"
        Me.PanelDocId.Size = New System.Drawing.Size(605, 118)
        Me.PanelDocId.TabIndex = 2
        '
        'CerpLine3D2
        '
        Me.CerpLine3D2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CerpLine3D2.LineColor = System.Drawing.SystemColors.ControlDark
        Me.CerpLine3D2.LineWidth = 0
        Me.CerpLine3D2.Location = New System.Drawing.Point(12, 1)
        Me.CerpLine3D2.Name = "CerpLine3D2"
        Me.CerpLine3D2.Size = New System.Drawing.Size(581, 16)
        Me.CerpLine3D2.TabIndex = 1
        '
        'lblDocId
        '
        Me.lblDocId.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDocId.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDocId.Location = New System.Drawing.Point(153, 20)
        Me.lblDocId.Name = "lblDocId"
        Me.lblDocId.Size = New System.Drawing.Size(440, 21)
        Me.lblDocId.TabIndex = 2
        Me.lblDocId.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(62, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Dokument-ID"
        '
        'TabPage_WinFileStorageItemProperties_Common
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.PanelDocId)
        Me.Controls.Add(Me.PanelItemInfoCreatedModified)
        Me.Controls.Add(Me.PanelItemInfoBase)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "TabPage_WinFileStorageItemProperties_Common"
        Me.Size = New System.Drawing.Size(605, 487)
        Me.PanelItemInfoCreatedModified.ResumeLayout(False)
        Me.PanelItemInfoCreatedModified.PerformLayout()
        Me.PanelItemInfoBase.ResumeLayout(False)
        Me.PanelItemInfoBase.PerformLayout()
        CType(Me.picFileType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelDocId.ResumeLayout(False)
        Me.PanelDocId.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelItemInfoCreatedModified As System.Windows.Forms.Panel
    Friend WithEvents CerpLine3D1 As Quavitix.CERP.LibControls.CERPLine3D
    Friend WithEvents lblModifiedUser As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblModifiedDate As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblCreatedUser As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblCreatedDate As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PanelItemInfoBase As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtFileLocation As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblFileSize As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblFileType As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtName As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents picFileType As System.Windows.Forms.PictureBox
    Friend WithEvents PanelDocId As System.Windows.Forms.Panel
    Friend WithEvents CerpLine3D2 As Quavitix.CERP.LibControls.CERPLine3D
    Friend WithEvents lblDocId As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
