Namespace CERP.LibControls
Partial Class CERPEditBoxCountry
    Inherits Janus.Windows.GridEX.EditControls.EditBox

    Private Sub InitializeComponent()
        '
        'CERPEditBoxCountry
        '
        Me.SuspendLayout()
        Me.ButtonStyle = Janus.Windows.GridEX.EditControls.EditButtonStyle.Ellipsis
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
