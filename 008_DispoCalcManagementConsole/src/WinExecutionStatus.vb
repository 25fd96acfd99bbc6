''' <summary>
''' Status window whose Close button simply closes the form.
''' </summary>
Public Class WinExecutionStatus
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class
