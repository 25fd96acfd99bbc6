Namespace CERP.LibControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinRichTextSearchReplace
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    Friend WithEvents cmdCancel As Janus.Windows.EditControls.UIButton
	Friend WithEvents txtSearch As Janus.Windows.GridEX.EditControls.EditBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents cmdSearch As Janus.Windows.EditControls.UIButton
	Friend WithEvents chkWholeWord As Janus.Windows.EditControls.UICheckBox
	Friend WithEvents chkMatchCase As Janus.Windows.EditControls.UICheckBox
	Friend WithEvents cmbDirection As Janus.Windows.EditControls.UIComboBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents cmdReplace As Janus.Windows.EditControls.UIButton
	Friend WithEvents cmdReplaceAll As Janus.Windows.EditControls.UIButton
	Friend WithEvents txtReplace As Janus.Windows.GridEX.EditControls.EditBox
	Friend WithEvents lblReplace As System.Windows.Forms.Label
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtSearch = New Janus.Windows.GridEX.EditControls.EditBox
        Me.cmdCancel = New Janus.Windows.EditControls.UIButton
        Me.cmdSearch = New Janus.Windows.EditControls.UIButton
        Me.cmbDirection = New Janus.Windows.EditControls.UIComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkMatchCase = New Janus.Windows.EditControls.UICheckBox
        Me.chkWholeWord = New Janus.Windows.EditControls.UICheckBox
        Me.txtReplace = New Janus.Windows.GridEX.EditControls.EditBox
        Me.lblReplace = New System.Windows.Forms.Label
        Me.cmdReplaceAll = New Janus.Windows.EditControls.UIButton
        Me.cmdReplace = New Janus.Windows.EditControls.UIButton
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContentContainer.SuspendLayout()
        Me.PanelTitleContainer.SuspendLayout()
        CType(Me.PanelTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        CType(Me.PanelContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelManager
        '
        Me.PanelManager.PanelPadding.Bottom = 0
        Me.PanelManager.PanelPadding.Left = 0
        Me.PanelManager.PanelPadding.Right = 0
        Me.PanelManager.PanelPadding.Top = 0
        '
        'PanelTitle
        '
        Me.PanelTitle.Id = New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e")
        Me.PanelManager.Panels.Add(Me.PanelTitle)
        '
        'PanelContent
        '
        Me.PanelContent.Id = New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93")
        Me.PanelManager.Panels.Add(Me.PanelContent)
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(593, 48), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(593, 218), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("9acda9b9-0989-447f-b05c-22e46448a88e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("84ed0d48-1a51-43d5-af72-0f2aea14fd93"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'PanelContentContainer
        '
        Me.PanelContentContainer.Controls.Add(Me.cmdReplace)
        Me.PanelContentContainer.Controls.Add(Me.cmdReplaceAll)
        Me.PanelContentContainer.Controls.Add(Me.chkWholeWord)
        Me.PanelContentContainer.Controls.Add(Me.chkMatchCase)
        Me.PanelContentContainer.Controls.Add(Me.cmbDirection)
        Me.PanelContentContainer.Controls.Add(Me.cmdSearch)
        Me.PanelContentContainer.Controls.Add(Me.cmdCancel)
        Me.PanelContentContainer.Controls.Add(Me.txtReplace)
        Me.PanelContentContainer.Controls.Add(Me.txtSearch)
        Me.PanelContentContainer.Controls.Add(Me.Label2)
        Me.PanelContentContainer.Controls.Add(Me.lblReplace)
        Me.PanelContentContainer.Controls.Add(Me.Label1)
        Me.PanelContentContainer.Size = New System.Drawing.Size(593, 218)
        '
        'PanelTitleContainer
        '
        Me.PanelTitleContainer.Size = New System.Drawing.Size(593, 48)
        '
        'PanelTitle
        '
        Me.PanelTitle.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelTitle.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.PanelTitle.InnerContainerFormatStyle.BackColor = System.Drawing.Color.White
        Me.PanelTitle.Size = New System.Drawing.Size(593, 48)
        '
        'PanelContent
        '
        Me.PanelContent.CaptionFormatStyle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PanelContent.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.PanelContent.Size = New System.Drawing.Size(593, 218)
        '
        'DialogCaption
        '
        Me.DialogCaption.Size = New System.Drawing.Size(503, 32)
        Me.DialogCaption.Text = "Suchen"
        '
        'GadgetClose
        '
        Me.GadgetClose.Location = New System.Drawing.Point(485, -1)
        '
        'GadgetMaximize
        '
        Me.GadgetMaximize.Location = New System.Drawing.Point(443, -1)
        '
        'GadgetMinimize
        '
        Me.GadgetMinimize.Location = New System.Drawing.Point(401, -1)
        '
        'GadgetHelp
        '
        Me.GadgetHelp.Location = New System.Drawing.Point(358, -1)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(12, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Suchen nach"
        '
        'txtSearch
        '
        Me.txtSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearch.Location = New System.Drawing.Point(117, 6)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(464, 21)
        Me.txtSearch.TabIndex = 1
        Me.txtSearch.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(485, 180)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(96, 26)
        Me.cmdCancel.TabIndex = 11
        Me.cmdCancel.Text = "Abbrechen"
        Me.cmdCancel.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'cmdSearch
        '
        Me.cmdSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSearch.HighlightActiveButton = False
        Me.cmdSearch.Location = New System.Drawing.Point(383, 180)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(96, 26)
        Me.cmdSearch.TabIndex = 10
        Me.cmdSearch.Text = "Weitersuchen"
        Me.cmdSearch.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'cmbDirection
        '
        Me.cmbDirection.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbDirection.Location = New System.Drawing.Point(117, 33)
        Me.cmbDirection.Name = "cmbDirection"
        Me.cmbDirection.Size = New System.Drawing.Size(242, 21)
        Me.cmbDirection.TabIndex = 3
        Me.cmbDirection.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(12, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Suchrichtung"
        '
        'chkMatchCase
        '
        Me.chkMatchCase.BackColor = System.Drawing.Color.Transparent
        Me.chkMatchCase.Location = New System.Drawing.Point(117, 60)
        Me.chkMatchCase.Name = "chkMatchCase"
        Me.chkMatchCase.Size = New System.Drawing.Size(242, 15)
        Me.chkMatchCase.TabIndex = 4
        Me.chkMatchCase.Text = "Groß-/Kleinschreibung beachten"
        Me.chkMatchCase.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'chkWholeWord
        '
        Me.chkWholeWord.BackColor = System.Drawing.Color.Transparent
        Me.chkWholeWord.Location = New System.Drawing.Point(117, 81)
        Me.chkWholeWord.Name = "chkWholeWord"
        Me.chkWholeWord.Size = New System.Drawing.Size(242, 15)
        Me.chkWholeWord.TabIndex = 5
        Me.chkWholeWord.Text = "Ganzes Wort suchen"
        Me.chkWholeWord.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'txtReplace
        '
        Me.txtReplace.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtReplace.Location = New System.Drawing.Point(117, 114)
        Me.txtReplace.Name = "txtReplace"
        Me.txtReplace.Size = New System.Drawing.Size(464, 21)
        Me.txtReplace.TabIndex = 7
        Me.txtReplace.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'lblReplace
        '
        Me.lblReplace.AutoSize = True
        Me.lblReplace.BackColor = System.Drawing.Color.Transparent
        Me.lblReplace.Location = New System.Drawing.Point(11, 119)
        Me.lblReplace.Name = "lblReplace"
        Me.lblReplace.Size = New System.Drawing.Size(66, 13)
        Me.lblReplace.TabIndex = 6
        Me.lblReplace.Text = "Ersetzen mit"
        '
        'cmdReplaceAll
        '
        Me.cmdReplaceAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdReplaceAll.Location = New System.Drawing.Point(281, 180)
        Me.cmdReplaceAll.Name = "cmdReplaceAll"
        Me.cmdReplaceAll.Size = New System.Drawing.Size(96, 26)
        Me.cmdReplaceAll.TabIndex = 9
        Me.cmdReplaceAll.Text = "Alle ersetzen"
        Me.cmdReplaceAll.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'cmdReplace
        '
        Me.cmdReplace.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdReplace.Location = New System.Drawing.Point(179, 180)
        Me.cmdReplace.Name = "cmdReplace"
        Me.cmdReplace.Size = New System.Drawing.Size(96, 26)
        Me.cmdReplace.TabIndex = 8
        Me.cmdReplace.Text = "Ersetzen"
        Me.cmdReplace.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'WinAuditStepEditorSearch
        '
        Me.AcceptButton = Me.cmdSearch
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(593, 266)
        Me.Name = "WinAuditStepEditorSearch"
        Me.Text = "Suchen"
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
#End Region
End Class
End Namespace
