''' <summary>
''' Closes the dialog with an OK result when its button is clicked.
''' </summary>
Public Class CERPDialogWhiteOK

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
