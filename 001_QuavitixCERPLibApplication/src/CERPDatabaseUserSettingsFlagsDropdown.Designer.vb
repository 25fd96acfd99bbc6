<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CERPDatabaseUserSettingsFlagsDropdown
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
        Dim cmbFlags_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CERPDatabaseUserSettingsFlagsDropdown))
        Me.cmbFlags = New Janus.Windows.GridEX.EditControls.CheckedComboBox()
        Me.SuspendLayout()
        '
        'cmbFlags
        '
        Me.cmbFlags.ButtonCancelText = "Abbrechen"
        Me.cmbFlags.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        cmbFlags_DesignTimeLayout.LayoutString = resources.GetString("cmbFlags_DesignTimeLayout.LayoutString")
        Me.cmbFlags.DesignTimeLayout = cmbFlags_DesignTimeLayout
        Me.cmbFlags.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbFlags.DropDownDisplayMember = "text"
        Me.cmbFlags.DropDownValueMember = "value"
        Me.cmbFlags.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.cmbFlags.Location = New System.Drawing.Point(0, 0)
        Me.cmbFlags.Name = "cmbFlags"
        Me.cmbFlags.SaveSettings = False
        Me.cmbFlags.Size = New System.Drawing.Size(919, 22)
        Me.cmbFlags.TabIndex = 6
        Me.cmbFlags.ValueItemDataMember = "(None)"
        Me.cmbFlags.ValuesDataMember = Nothing
        Me.cmbFlags.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2016Colorful
        '
        'CERPDatabaseUserSettingsFlagsDropdown
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmbFlags)
        Me.MaximumSize = New System.Drawing.Size(10000, 22)
        Me.MinimumSize = New System.Drawing.Size(1, 22)
        Me.Name = "CERPDatabaseUserSettingsFlagsDropdown"
        Me.Size = New System.Drawing.Size(919, 22)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmbFlags As Janus.Windows.GridEX.EditControls.CheckedComboBox
End Class
