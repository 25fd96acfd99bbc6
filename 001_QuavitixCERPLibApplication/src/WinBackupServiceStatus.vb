''' <summary>
''' Records a request to cancel a backup. Clicking cmdCancel shows a Yes/No confirmation with No as
''' the default button, and only a Yes answer sets the public isCancelled flag. Nothing here resets
''' it, so it stays True.
''' </summary>
Public Class WinBackupServiceStatus

    Public isCancelled As Boolean = False

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        If LibSystem.MessageBox.Show("Möchten Sie die Sicherung abbrechen?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, "Abbrechen", Nothing) = Windows.Forms.DialogResult.Yes Then
            isCancelled = True
        End If
    End Sub

End Class
