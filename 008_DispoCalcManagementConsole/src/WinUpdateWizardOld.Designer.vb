<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinUpdateWizardOld
    Inherits Quavitix.CERP.LibSystem.CERPWindowOffice2016ExDialog_OK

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
        Me.txtUpdateLog = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtUpdateFilePath = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblDatabaseVersion = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtBackupPath = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDatabaseName = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDatabaseServer = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnStartUpdate = New Janus.Windows.EditControls.UIButton()
        Me.txtPublishPath = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.label8 = New System.Windows.Forms.Label()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(812, 500)
        Me.cmdOk.Text = "Abbrechen"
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
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(914, 48), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(914, 538), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.txtPublishPath)
        Me.PanelContentContainer.Controls.Add(Me.label8)
        Me.PanelContentContainer.Controls.Add(Me.btnStartUpdate)
        Me.PanelContentContainer.Controls.Add(Me.txtUpdateLog)
        Me.PanelContentContainer.Controls.Add(Me.txtUpdateFilePath)
        Me.PanelContentContainer.Controls.Add(Me.Label7)
        Me.PanelContentContainer.Controls.Add(Me.lblDatabaseVersion)
        Me.PanelContentContainer.Controls.Add(Me.Label5)
        Me.PanelContentContainer.Controls.Add(Me.txtBackupPath)
        Me.PanelContentContainer.Controls.Add(Me.Label4)
        Me.PanelContentContainer.Controls.Add(Me.txtDatabaseName)
        Me.PanelContentContainer.Controls.Add(Me.Label3)
        Me.PanelContentContainer.Controls.Add(Me.txtDatabaseServer)
        Me.PanelContentContainer.Controls.Add(Me.Label2)
        Me.PanelContentContainer.Size = New System.Drawing.Size(914, 538)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label2, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.txtDatabaseServer, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label3, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.txtDatabaseName, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label4, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.txtBackupPath, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label5, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.lblDatabaseVersion, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.Label7, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.txtUpdateFilePath, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.txtUpdateLog, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.cmdOk, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.btnStartUpdate, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.label8, 0)
        Me.PanelContentContainer.Controls.SetChildIndex(Me.txtPublishPath, 0)
        Me.PanelTitleContainer.Size = New System.Drawing.Size(914, 48)
        '
        'PanelTitle
        '
        Me.PanelTitle.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.White
        Me.PanelTitle.Size = New System.Drawing.Size(914, 48)
        '
        'PanelContent
        '
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.PanelContent.Size = New System.Drawing.Size(914, 538)
        '
        'DialogCaption
        '
        Me.DialogCaption.Size = New System.Drawing.Size(824, 32)
        Me.DialogCaption.Text = "DispoCalc Update"
        '
        'GadgetClose
        '
        Me.GadgetClose.Location = New System.Drawing.Point(806, -1)
        '
        'GadgetMaximize
        '
        Me.GadgetMaximize.Location = New System.Drawing.Point(764, -1)
        '
        'GadgetMinimize
        '
        Me.GadgetMinimize.Location = New System.Drawing.Point(722, -1)
        '
        'GadgetHelp
        '
        Me.GadgetHelp.Location = New System.Drawing.Point(679, -1)
        '
        'txtUpdateLog
        '
        Me.txtUpdateLog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUpdateLog.Location = New System.Drawing.Point(33, 183)
        Me.txtUpdateLog.Multiline = True
        Me.txtUpdateLog.Name = "txtUpdateLog"
        Me.txtUpdateLog.Size = New System.Drawing.Size(869, 284)
        Me.txtUpdateLog.TabIndex = 825
        Me.txtUpdateLog.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'txtUpdateFilePath
        '
        Me.txtUpdateFilePath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUpdateFilePath.Location = New System.Drawing.Point(126, 129)
        Me.txtUpdateFilePath.Name = "txtUpdateFilePath"
        Me.txtUpdateFilePath.Size = New System.Drawing.Size(776, 21)
        Me.txtUpdateFilePath.TabIndex = 824
        Me.txtUpdateFilePath.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(30, 134)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 13)
        Me.Label7.TabIndex = 823
        Me.Label7.Text = "Updatedatei"
        '
        'lblDatabaseVersion
        '
        Me.lblDatabaseVersion.AutoSize = True
        Me.lblDatabaseVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblDatabaseVersion.Location = New System.Drawing.Point(186, 78)
        Me.lblDatabaseVersion.Name = "lblDatabaseVersion"
        Me.lblDatabaseVersion.Size = New System.Drawing.Size(104, 13)
        Me.lblDatabaseVersion.TabIndex = 822
        Me.lblDatabaseVersion.Text = "<DatabaseVersion>"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(30, 78)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(150, 13)
        Me.Label5.TabIndex = 821
        Me.Label5.Text = "DispoCalc - Datenbankversion"
        '
        'txtBackupPath
        '
        Me.txtBackupPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBackupPath.Location = New System.Drawing.Point(126, 102)
        Me.txtBackupPath.Name = "txtBackupPath"
        Me.txtBackupPath.Size = New System.Drawing.Size(776, 21)
        Me.txtBackupPath.TabIndex = 820
        Me.txtBackupPath.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(30, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 13)
        Me.Label4.TabIndex = 819
        Me.Label4.Text = "Backupdateipfad"
        '
        'txtDatabaseName
        '
        Me.txtDatabaseName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDatabaseName.Location = New System.Drawing.Point(126, 45)
        Me.txtDatabaseName.Name = "txtDatabaseName"
        Me.txtDatabaseName.Size = New System.Drawing.Size(776, 21)
        Me.txtDatabaseName.TabIndex = 818
        Me.txtDatabaseName.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(30, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 13)
        Me.Label3.TabIndex = 817
        Me.Label3.Text = "Datenbankname"
        '
        'txtDatabaseServer
        '
        Me.txtDatabaseServer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDatabaseServer.Location = New System.Drawing.Point(126, 18)
        Me.txtDatabaseServer.Name = "txtDatabaseServer"
        Me.txtDatabaseServer.Size = New System.Drawing.Size(776, 21)
        Me.txtDatabaseServer.TabIndex = 816
        Me.txtDatabaseServer.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(30, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.Label2.TabIndex = 815
        Me.Label2.Text = "Datenbankserver"
        '
        'btnStartUpdate
        '
        Me.btnStartUpdate.Location = New System.Drawing.Point(33, 500)
        Me.btnStartUpdate.Name = "btnStartUpdate"
        Me.btnStartUpdate.Size = New System.Drawing.Size(147, 26)
        Me.btnStartUpdate.TabIndex = 826
        Me.btnStartUpdate.Text = "DispoCalc Update starten"
        Me.btnStartUpdate.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'txtPublishPath
        '
        Me.txtPublishPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPublishPath.Location = New System.Drawing.Point(126, 156)
        Me.txtPublishPath.Name = "txtPublishPath"
        Me.txtPublishPath.Size = New System.Drawing.Size(776, 21)
        Me.txtPublishPath.TabIndex = 828
        Me.txtPublishPath.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'label8
        '
        Me.label8.AutoSize = True
        Me.label8.BackColor = System.Drawing.Color.Transparent
        Me.label8.Location = New System.Drawing.Point(30, 161)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(97, 13)
        Me.label8.TabIndex = 827
        Me.label8.Text = "Publish-Verzeichnis"
        '
        'WinUpdateWizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(914, 586)
        Me.Name = "WinUpdateWizard"
        Me.Text = "DispoCalc Update"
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
        Me.PanelTitleContainer.PerformLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents txtUpdateLog As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents txtUpdateFilePath As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label7 As Label
    Friend WithEvents lblDatabaseVersion As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents txtBackupPath As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtDatabaseName As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtDatabaseServer As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label2 As Label
    Friend WithEvents btnStartUpdate As Janus.Windows.EditControls.UIButton
    Friend WithEvents txtPublishPath As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents label8 As Label
End Class
