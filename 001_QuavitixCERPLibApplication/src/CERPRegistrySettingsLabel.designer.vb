Partial Class CERPRegistrySettingsLabel
  Inherits System.Windows.Forms.Label

  'Do not modify it using the code editor.
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CERPRegistrySettingsLabel))
    SuspendLayout()
    '
    'CERPRegistrySettingsLabel
    '
    resources.ApplyResources(Me, "$this")
    ResumeLayout(False)

  End Sub


End Class
