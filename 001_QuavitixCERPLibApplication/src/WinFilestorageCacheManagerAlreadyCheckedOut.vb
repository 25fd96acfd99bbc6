''' <summary>
''' Dialog form whose two command links each set DialogResult and close it: CommandLinkCancel
''' returns Cancel and CommandLinkOpenLocal returns OK, so the caller checks that result to learn
''' the choice.
''' </summary>
Public Class WinFilestorageCacheManagerAlreadyCheckedOut

    Private Sub CommandLinkCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandLinkCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub CommandLinkOpenLocal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandLinkOpenLocal.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
