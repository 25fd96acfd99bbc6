' Accepts the dialog with OK when the Enter key is released, by setting DialogResult, which closes
' a modally shown form.
Namespace CERP.LibControls
Public Class SingleValueDialog


    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub KeyEventListener(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.Enter Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

End Class
End Namespace
