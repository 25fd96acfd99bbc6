' Dialog for editing a file name; the caller reads DialogResult to tell OK from Cancel.
Imports Quavitix.CERP.LibSystem

Public Class WinRenameFile
    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
        If txtDocName.Text.Contains(".") = True Then
            txtDocName.SelectionStart = 0
            ' Selects up to the last dot, so typing over "a.b.pdf" replaces "a.b" and keeps
            ' ".pdf".
            txtDocName.SelectionLength = txtDocName.Text.LastIndexOf(".")
        End If
        txtDocName.Focus()
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
