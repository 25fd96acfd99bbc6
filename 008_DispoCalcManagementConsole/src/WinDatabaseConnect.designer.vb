<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinDatabaseConnect
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialog_OKCancel

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinDatabaseConnect))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbServer = New Janus.Windows.EditControls.UIComboBox()
        Me.cmbDatabase = New Janus.Windows.EditControls.UIComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblDatabaseDescription = New System.Windows.Forms.Label()
        Me.picDatabaseDescription = New System.Windows.Forms.PictureBox()
        Me.lblDatabaseTitle = New System.Windows.Forms.Label()
        Me.lblDatabaseVersion = New System.Windows.Forms.Label()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        CType(Me.picDatabaseDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(365, 209)
        Me.cmdOk.TabIndex = 6
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(462, 209)
        Me.cmdCancel.TabIndex = 7
        '
        'PanelManager
        '
        Me.PanelManager.PanelPadding.Bottom = 0
        Me.PanelManager.PanelPadding.Left = 0
        Me.PanelManager.PanelPadding.Right = 0
        Me.PanelManager.PanelPadding.Top = 0
        Me.PanelTitle.Id = New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e")
        Me.PanelManager.Panels.Add(Me.PanelTitle)
        Me.PanelContent.Id = New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(564, 48), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(564, 247), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.picDatabaseDescription)
        Me.PanelContentContainer.Controls.Add(Me.cmbDatabase)
        Me.PanelContentContainer.Controls.Add(Me.cmbServer)
        Me.PanelContentContainer.Controls.Add(Me.Label3)
        Me.PanelContentContainer.Controls.Add(Me.Label2)
        Me.PanelContentContainer.Controls.Add(Me.lblDatabaseTitle)
        Me.PanelContentContainer.Controls.Add(Me.lblDatabaseVersion)
        Me.PanelContentContainer.Controls.Add(Me.lblDatabaseDescription)
        Me.PanelContentContainer.Controls.Add(Me.Label1)
        Me.PanelContentContainer.Size = New System.Drawing.Size(564, 247)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdCancel, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdOk, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label1, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.lblDatabaseDescription, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.lblDatabaseVersion, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.lblDatabaseTitle, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label2, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label3, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmbServer, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmbDatabase, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.picDatabaseDescription, 0)
        '
        'PanelTitleContainer
        '
        Me.PanelTitleContainer.Size = New System.Drawing.Size(564, 48)
        '
        'PanelTitle
        '
        Me.PanelTitle.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.White
        Me.PanelTitle.Size = New System.Drawing.Size(564, 48)
        '
        'PanelContent
        '
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.PanelContent.Image = CType(resources.GetObject("PanelContent.Image"), System.Drawing.Image)
        Me.PanelContent.Size = New System.Drawing.Size(564, 247)
        Me.PanelContent.Text = "Verbindung mit Datenbank herstellen"
        '
        'DialogCaption
        '
        Me.DialogCaption.Location = New System.Drawing.Point(54, 8)
        Me.DialogCaption.Size = New System.Drawing.Size(500, 32)
        Me.DialogCaption.Text = "Verbindung mit Datenbank herstellen"
        '
        'DialogCaptionDescription
        '
        Me.DialogCaptionDescription.Location = New System.Drawing.Point(55, 25)
        '
        'GadgetClose
        '
        Me.GadgetClose.Location = New System.Drawing.Point(456, -1)
        '
        'GadgetMaximize
        '
        Me.GadgetMaximize.Location = New System.Drawing.Point(414, -1)
        '
        'GadgetMinimize
        '
        Me.GadgetMinimize.Location = New System.Drawing.Point(372, -1)
        '
        'GadgetHelp
        '
        Me.GadgetHelp.Location = New System.Drawing.Point(329, -1)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(408, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Wählen Sie die DispoCalc Datenbank aus, mit der Sie sich verbinden möchten."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(12, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Servername"
        '
        'cmbServer
        '
        Me.cmbServer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbServer.AutoComplete = False
        Me.cmbServer.Location = New System.Drawing.Point(105, 45)
        Me.cmbServer.Name = "cmbServer"
        Me.cmbServer.Size = New System.Drawing.Size(447, 22)
        Me.cmbServer.TabIndex = 2
        Me.cmbServer.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'cmbDatabase
        '
        Me.cmbDatabase.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDatabase.Location = New System.Drawing.Point(105, 72)
        Me.cmbDatabase.Name = "cmbDatabase"
        Me.cmbDatabase.Size = New System.Drawing.Size(447, 22)
        Me.cmbDatabase.TabIndex = 4
        Me.cmbDatabase.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(12, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Datenbank"
        '
        'lblDatabaseDescription
        '
        Me.lblDatabaseDescription.AutoSize = True
        Me.lblDatabaseDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblDatabaseDescription.Location = New System.Drawing.Point(143, 138)
        Me.lblDatabaseDescription.Name = "lblDatabaseDescription"
        Me.lblDatabaseDescription.Size = New System.Drawing.Size(161, 13)
        Me.lblDatabaseDescription.TabIndex = 5
        Me.lblDatabaseDescription.Text = "Keine Datenbank ausgewählt."
        Me.lblDatabaseDescription.Visible = False
        '
        'picDatabaseDescription
        '
        Me.picDatabaseDescription.BackColor = System.Drawing.Color.Transparent
        Me.picDatabaseDescription.Image = CType(resources.GetObject("picDatabaseDescription.Image"), System.Drawing.Image)
        Me.picDatabaseDescription.Location = New System.Drawing.Point(105, 108)
        Me.picDatabaseDescription.Name = "picDatabaseDescription"
        Me.picDatabaseDescription.Size = New System.Drawing.Size(32, 32)
        Me.picDatabaseDescription.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDatabaseDescription.TabIndex = 8
        Me.picDatabaseDescription.TabStop = False
        Me.picDatabaseDescription.Visible = False
        '
        'lblDatabaseTitle
        '
        Me.lblDatabaseTitle.AutoSize = True
        Me.lblDatabaseTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblDatabaseTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatabaseTitle.Location = New System.Drawing.Point(143, 108)
        Me.lblDatabaseTitle.Name = "lblDatabaseTitle"
        Me.lblDatabaseTitle.Size = New System.Drawing.Size(174, 13)
        Me.lblDatabaseTitle.TabIndex = 5
        Me.lblDatabaseTitle.Text = "Keine Datenbank ausgewählt."
        Me.lblDatabaseTitle.Visible = False
        '
        'lblDatabaseVersion
        '
        Me.lblDatabaseVersion.AutoSize = True
        Me.lblDatabaseVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblDatabaseVersion.Location = New System.Drawing.Point(143, 123)
        Me.lblDatabaseVersion.Name = "lblDatabaseVersion"
        Me.lblDatabaseVersion.Size = New System.Drawing.Size(161, 13)
        Me.lblDatabaseVersion.TabIndex = 5
        Me.lblDatabaseVersion.Text = "Keine Datenbank ausgewählt."
        Me.lblDatabaseVersion.Visible = False
        '
        'WinDatabaseConnect
        '
        Me.AcceptButton = Nothing
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CaptionImage = CType(resources.GetObject("$this.CaptionImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(564, 295)
        Me.IsCaptionAreaIcon = True
        Me.Name = "WinDatabaseConnect"
        Me.Text = "Datenbankverbindung"
        Me.Controls.SetChildIndex(Me.PanelTitle, 0)
        Me.Controls.SetChildIndex(Me.PanelContent, 0)
        Me.Controls.SetChildIndex(Me.GadgetMaximize, 0)
        Me.Controls.SetChildIndex(Me.GadgetClose, 0)
        Me.Controls.SetChildIndex(Me.GadgetMinimize, 0)
        Me.Controls.SetChildIndex(Me.GadgetHelp, 0)
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContentContainer.ResumeLayout(False)
        Me.PanelContentContainer.PerformLayout()
        Me.PanelTitleContainer.ResumeLayout(False)
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        CType(Me.picDatabaseDescription, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbDatabase As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbServer As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblDatabaseDescription As System.Windows.Forms.Label
    Friend WithEvents picDatabaseDescription As System.Windows.Forms.PictureBox
    Friend WithEvents lblDatabaseTitle As System.Windows.Forms.Label
    Friend WithEvents lblDatabaseVersion As System.Windows.Forms.Label

End Class
