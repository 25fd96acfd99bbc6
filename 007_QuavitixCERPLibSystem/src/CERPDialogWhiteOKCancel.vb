''' <summary>
''' Closes the dialog with either OK or Cancel as its result, depending on which of its two buttons
''' is clicked.
''' </summary>
Public Class CERPDialogWhiteOKCancel

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
