<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TabPage_WinFileStorageItemProperties_Extended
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
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TabPage_WinFileStorageItemProperties_Extended))
        Me.PanelItemMetadata = New System.Windows.Forms.Panel()
        Me.txtReturn4File = New Quavitix.CERP.LibControls.EditBoxSelector()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbOptions = New Janus.Windows.GridEX.EditControls.CheckedComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbReturnstate = New Janus.Windows.EditControls.UIComboBox()
        Me.cmbValidUntil = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.cmbFollowup = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblJobPosition = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.PanelJobPosition = New System.Windows.Forms.Panel()
        Me.PanelOwnUser = New System.Windows.Forms.Panel()
        Me.txtOwnUser1 = New Quavitix.CERP.LibControls.EditBoxSelector()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.PanelItemMetadata.SuspendLayout()
        Me.PanelJobPosition.SuspendLayout()
        Me.PanelOwnUser.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelItemMetadata
        '
        Me.PanelItemMetadata.BackColor = System.Drawing.Color.Transparent
        Me.PanelItemMetadata.Controls.Add(Me.txtReturn4File)
        Me.PanelItemMetadata.Controls.Add(Me.Label13)
        Me.PanelItemMetadata.Controls.Add(Me.cmbOptions)
        Me.PanelItemMetadata.Controls.Add(Me.Label12)
        Me.PanelItemMetadata.Controls.Add(Me.cmbReturnstate)
        Me.PanelItemMetadata.Controls.Add(Me.cmbValidUntil)
        Me.PanelItemMetadata.Controls.Add(Me.cmbFollowup)
        Me.PanelItemMetadata.Controls.Add(Me.Label10)
        Me.PanelItemMetadata.Controls.Add(Me.Label8)
        Me.PanelItemMetadata.Controls.Add(Me.Label6)
        Me.PanelItemMetadata.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelItemMetadata.Location = New System.Drawing.Point(0, 0)
        Me.PanelItemMetadata.Name = "PanelItemMetadata"
        Me.PanelItemMetadata.Size = New System.Drawing.Size(605, 140)
        Me.PanelItemMetadata.TabIndex = 2
        '
        'txtReturn4File
        '
        Me.txtReturn4File.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtReturn4File.ButtonStyle = Janus.Windows.GridEX.EditControls.EditButtonStyle.Ellipsis
        Me.txtReturn4File.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txtReturn4File.IsDeleteable = True
        Me.txtReturn4File.IsEditable = True
        Me.txtReturn4File.IsSelectable = True
        Me.txtReturn4File.IsTokenSearch = False
        Me.txtReturn4File.Location = New System.Drawing.Point(111, 113)
        Me.txtReturn4File.MessageIfDisplaymemberEmpty = "kein Name"
        Me.txtReturn4File.MessageIfNotFound = "Unbekannt"
        Me.txtReturn4File.Name = "txtReturn4File"
        Me.txtReturn4File.ObjectID = CType(0, Long)
        Me.txtReturn4File.OpenOnDoubleClick = True
        Me.txtReturn4File.ReadOnly = True
        Me.txtReturn4File.SelectCommandText = "Auswählen"
        Me.txtReturn4File.SelectOnClick = True
        Me.txtReturn4File.Size = New System.Drawing.Size(482, 20)
        Me.txtReturn4File.TabIndex = 10
        Me.txtReturn4File.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(12, 116)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 13)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "Rücklauf für"
        '
        'cmbOptions
        '
        Me.cmbOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbOptions.ButtonCancelText = "Abbrechen"
        Me.cmbOptions.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        GridEXLayout1.LayoutString = resources.GetString("cmbOptions_DesignTimeLayout.LayoutString")
        Me.cmbOptions.DesignTimeLayout = GridEXLayout1
        Me.cmbOptions.DropDownDisplayMember = "attachmenttype_description"
        Me.cmbOptions.DropDownValueMember = "attachmenttype"
        Me.cmbOptions.Location = New System.Drawing.Point(111, 87)
        Me.cmbOptions.Name = "cmbOptions"
        Me.cmbOptions.SaveSettings = False
        Me.cmbOptions.Size = New System.Drawing.Size(482, 20)
        Me.cmbOptions.TabIndex = 8
        Me.cmbOptions.ValueItemDataMember = "(None)"
        Me.cmbOptions.ValuesDataMember = Nothing
        Me.cmbOptions.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(12, 91)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 13)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "Inhaltstyp"
        '
        'cmbReturnstate
        '
        Me.cmbReturnstate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbReturnstate.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbReturnstate.Location = New System.Drawing.Point(111, 60)
        Me.cmbReturnstate.Name = "cmbReturnstate"
        Me.cmbReturnstate.Size = New System.Drawing.Size(482, 20)
        Me.cmbReturnstate.TabIndex = 6
        Me.cmbReturnstate.VisualStyle = Janus.Windows.UI.VisualStyle.OfficeXP
        '
        'cmbValidUntil
        '
        Me.cmbValidUntil.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbValidUntil.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbValidUntil.CustomFormat = "dd.MM.yyyy    HH:mm"
        Me.cmbValidUntil.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.cmbValidUntil.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        Me.cmbValidUntil.Location = New System.Drawing.Point(111, 33)
        Me.cmbValidUntil.Name = "cmbValidUntil"
        Me.cmbValidUntil.Nullable = True
        Me.cmbValidUntil.NullButtonText = "Kein"
        Me.cmbValidUntil.ShowNullButton = True
        Me.cmbValidUntil.Size = New System.Drawing.Size(482, 20)
        Me.cmbValidUntil.TabIndex = 4
        Me.cmbValidUntil.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        '
        'cmbFollowup
        '
        Me.cmbFollowup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbFollowup.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbFollowup.CustomFormat = "dd.MM.yyyy    HH:mm"
        Me.cmbFollowup.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.cmbFollowup.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        Me.cmbFollowup.Location = New System.Drawing.Point(111, 7)
        Me.cmbFollowup.Name = "cmbFollowup"
        Me.cmbFollowup.Nullable = True
        Me.cmbFollowup.NullButtonText = "Kein"
        Me.cmbFollowup.ShowNullButton = True
        Me.cmbFollowup.Size = New System.Drawing.Size(482, 20)
        Me.cmbFollowup.TabIndex = 2
        Me.cmbFollowup.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 64)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(78, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Rücklaufstatus"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 37)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Gültig bis"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Wiedervorlage"
        '
        'lblJobPosition
        '
        Me.lblJobPosition.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblJobPosition.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblJobPosition.Location = New System.Drawing.Point(111, 0)
        Me.lblJobPosition.Name = "lblJobPosition"
        Me.lblJobPosition.Size = New System.Drawing.Size(482, 21)
        Me.lblJobPosition.TabIndex = 1
        Me.lblJobPosition.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label15.Location = New System.Drawing.Point(12, 4)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(82, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Auftragsposition"
        '
        'PanelJobPosition
        '
        Me.PanelJobPosition.Controls.Add(Me.lblJobPosition)
        Me.PanelJobPosition.Controls.Add(Me.Label15)
        Me.PanelJobPosition.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelJobPosition.Location = New System.Drawing.Point(0, 167)
        Me.PanelJobPosition.Name = "PanelJobPosition"
        Me.PanelJobPosition.Size = New System.Drawing.Size(605, 29)
        Me.PanelJobPosition.TabIndex = 4
        '
        'PanelOwnUser
        '
        Me.PanelOwnUser.Controls.Add(Me.txtOwnUser1)
        Me.PanelOwnUser.Controls.Add(Me.Label16)
        Me.PanelOwnUser.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelOwnUser.Location = New System.Drawing.Point(0, 140)
        Me.PanelOwnUser.Name = "PanelOwnUser"
        Me.PanelOwnUser.Size = New System.Drawing.Size(605, 27)
        Me.PanelOwnUser.TabIndex = 3
        '
        'txtOwnUser1
        '
        Me.txtOwnUser1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOwnUser1.ButtonStyle = Janus.Windows.GridEX.EditControls.EditButtonStyle.DropDown
        Me.txtOwnUser1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txtOwnUser1.IsDeleteable = True
        Me.txtOwnUser1.IsEditable = True
        Me.txtOwnUser1.IsSelectable = True
        Me.txtOwnUser1.IsTokenSearch = False
        Me.txtOwnUser1.Location = New System.Drawing.Point(111, 0)
        Me.txtOwnUser1.MessageIfDisplaymemberEmpty = "kein Name"
        Me.txtOwnUser1.MessageIfNotFound = "Unbekannt"
        Me.txtOwnUser1.Name = "txtOwnUser1"
        Me.txtOwnUser1.ObjectID = CType(0, Long)
        Me.txtOwnUser1.OpenOnDoubleClick = True
        Me.txtOwnUser1.ReadOnly = True
        Me.txtOwnUser1.SelectCommandText = "Auswählen"
        Me.txtOwnUser1.SelectOnClick = True
        Me.txtOwnUser1.Size = New System.Drawing.Size(482, 20)
        Me.txtOwnUser1.TabIndex = 1
        Me.txtOwnUser1.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label16.Location = New System.Drawing.Point(12, 4)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(79, 13)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Sachbearbeiter"
        '
        'TabPage_WinFileStorageItemProperties_Extended
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.PanelJobPosition)
        Me.Controls.Add(Me.PanelOwnUser)
        Me.Controls.Add(Me.PanelItemMetadata)
        Me.DoubleBuffered = True
        Me.Name = "TabPage_WinFileStorageItemProperties_Extended"
        Me.Size = New System.Drawing.Size(605, 487)
        Me.PanelItemMetadata.ResumeLayout(False)
        Me.PanelItemMetadata.PerformLayout()
        Me.PanelJobPosition.ResumeLayout(False)
        Me.PanelJobPosition.PerformLayout()
        Me.PanelOwnUser.ResumeLayout(False)
        Me.PanelOwnUser.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelItemMetadata As System.Windows.Forms.Panel
    Friend WithEvents cmbOptions As Janus.Windows.GridEX.EditControls.CheckedComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbReturnstate As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbValidUntil As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents cmbFollowup As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtReturn4File As LibControls.EditBoxSelector
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblJobPosition As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents PanelJobPosition As System.Windows.Forms.Panel
    Friend WithEvents PanelOwnUser As System.Windows.Forms.Panel
    Friend WithEvents txtOwnUser1 As LibControls.EditBoxSelector
    Friend WithEvents Label16 As System.Windows.Forms.Label

End Class
