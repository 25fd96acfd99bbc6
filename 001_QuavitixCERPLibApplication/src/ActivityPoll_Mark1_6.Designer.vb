<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActivityPoll_Mark1_6
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.components = New System.ComponentModel.Container()
        Dim UiComboBoxItem1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem8 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem9 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem10 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem11 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem12 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem13 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem14 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Me.lblName = New System.Windows.Forms.Label()
        Me.cmbMark1_6 = New Janus.Windows.EditControls.UIComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.picLevel = New System.Windows.Forms.PictureBox()
        Me.lblNameToolTip = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.picLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(3, 4)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(311, 13)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Frage"
        '
        'cmbMark1_6
        '
        Me.cmbMark1_6.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        UiComboBoxItem1.FormatStyle.Alpha = 0
        UiComboBoxItem1.IsSeparator = False
        UiComboBoxItem1.Text = "nicht angegeben"
        UiComboBoxItem1.Value = CShort(-1)
        UiComboBoxItem8.FormatStyle.Alpha = 0
        UiComboBoxItem8.IsSeparator = True
        UiComboBoxItem8.Text = ""
        UiComboBoxItem9.FormatStyle.Alpha = 0
        UiComboBoxItem9.IsSeparator = False
        UiComboBoxItem9.Text = "1"
        UiComboBoxItem9.Value = CShort(1)
        UiComboBoxItem10.FormatStyle.Alpha = 0
        UiComboBoxItem10.IsSeparator = False
        UiComboBoxItem10.Text = "2"
        UiComboBoxItem10.Value = CShort(2)
        UiComboBoxItem11.FormatStyle.Alpha = 0
        UiComboBoxItem11.IsSeparator = False
        UiComboBoxItem11.Text = "3"
        UiComboBoxItem11.Value = CShort(3)
        UiComboBoxItem12.FormatStyle.Alpha = 0
        UiComboBoxItem12.IsSeparator = False
        UiComboBoxItem12.Text = "4"
        UiComboBoxItem12.Value = CShort(4)
        UiComboBoxItem13.FormatStyle.Alpha = 0
        UiComboBoxItem13.IsSeparator = False
        UiComboBoxItem13.Text = "5"
        UiComboBoxItem13.Value = CShort(5)
        UiComboBoxItem14.FormatStyle.Alpha = 0
        UiComboBoxItem14.IsSeparator = False
        UiComboBoxItem14.Text = "6"
        UiComboBoxItem14.Value = CShort(6)
        Me.cmbMark1_6.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem1, UiComboBoxItem8, UiComboBoxItem9, UiComboBoxItem10, UiComboBoxItem11, UiComboBoxItem12, UiComboBoxItem13, UiComboBoxItem14})
        Me.cmbMark1_6.Location = New System.Drawing.Point(381, 0)
        Me.cmbMark1_6.Name = "cmbMark1_6"
        Me.cmbMark1_6.Size = New System.Drawing.Size(104, 20)
        Me.cmbMark1_6.TabIndex = 3
        Me.cmbMark1_6.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(320, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Schulnote"
        '
        'picLevel
        '
        Me.picLevel.Location = New System.Drawing.Point(491, 4)
        Me.picLevel.Name = "picLevel"
        Me.picLevel.Size = New System.Drawing.Size(122, 12)
        Me.picLevel.TabIndex = 4
        Me.picLevel.TabStop = False
        '
        'ActivityPoll_Mark1_6
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.picLevel)
        Me.Controls.Add(Me.cmbMark1_6)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblName)
        Me.MaximumSize = New System.Drawing.Size(10000, 20)
        Me.MinimumSize = New System.Drawing.Size(10, 20)
        Me.Name = "ActivityPoll_Mark1_6"
        Me.Size = New System.Drawing.Size(618, 20)
        CType(Me.picLevel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents cmbMark1_6 As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents picLevel As System.Windows.Forms.PictureBox
    Friend WithEvents lblNameToolTip As System.Windows.Forms.ToolTip

End Class
