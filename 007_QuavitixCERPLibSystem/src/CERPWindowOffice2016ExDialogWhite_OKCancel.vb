''' <summary>
''' Modal OK/Cancel dialog: each button sets DialogResult and closes the form, and resizing keeps
''' both buttons in the bottom-right corner of PanelContentContainer.
''' </summary>
Public Class CERPWindowOffice2016ExDialogWhite_OKCancel
    Private Sub cmdOK_Click(sender As System.Object, e As System.EventArgs) Handles cmdOK.Click
        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Close()
    End Sub
    Protected Overrides Sub OnResize(e As EventArgs)
        MyBase.OnResize(e)

        ' Resize can fire before the buttons exist, so layout is skipped until then.
        If cmdCancel IsNot Nothing Then
            cmdCancel.Top = PanelContentContainer.ClientSize.Height - cmdCancel.Height - 12
            cmdOK.Top = cmdCancel.Top
            cmdCancel.Left = PanelContentContainer.ClientSize.Width - cmdCancel.Width - 12
            ' OK sits 7 pixels left of Cancel; with a 400-wide panel and 75-wide buttons,
            ' Cancel.Left is 313 and OK.Left is 231.
            cmdOK.Left = cmdCancel.Left - cmdOK.Width - 7
        End If
    End Sub
End Class
