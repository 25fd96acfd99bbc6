''' <summary>
''' A dialog: on load a timer starts, its first tick moves focus to the close button and stops the
''' timer, and that button closes the form.
''' </summary>
Public Class WinLicenseError

	Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
		Me.Close()
	End Sub

	Private Sub tmrDisplay_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDisplay.Tick
		cmdClose.Focus()
		tmrDisplay.Stop()
	End Sub

	Private Sub WinLicenseError_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		tmrDisplay.Start()
	End Sub
End Class
