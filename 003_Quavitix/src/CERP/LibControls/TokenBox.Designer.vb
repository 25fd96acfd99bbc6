Namespace CERP.LibControls
Partial Class TokenBox

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ClearTokenControls()
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TokenBox))
        Me.SuspendLayout()

        resources.ApplyResources(Me.PanelContent, "PanelContent")
        Me.Name = "TokenBox"
        Me.PanelButtonVisible = True
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
