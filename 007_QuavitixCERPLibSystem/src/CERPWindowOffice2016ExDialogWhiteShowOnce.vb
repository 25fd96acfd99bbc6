''' <summary>
''' A dialog with a "don't show again" checkbox. The shared ShowOnceDialog reads a registry flag. If
''' the flag is set, it returns the caller's fallback result without showing anything. Otherwise it
''' shows the dialog modally and stores the checkbox state as 1 or 0. Each checkbox change raises
''' ShowOnceStateChanged while the dialog is still open.
''' </summary>
Public Class CERPWindowOffice2016ExDialogWhiteShowOnce

    Public Enum ShowOnceStates
        showagain = 1
        dontshow = 2
    End Enum

    Public Sub New()
        MyBase.New()

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    End Sub

    Public Shared Function ShowOnceDialog(ByVal dialog As CERPWindowOffice2016ExDialogWhiteShowOnce, ByVal regkey As String, ByVal regvalue As String, ByVal result As DialogResult, Optional ByVal owner As Form = Nothing) As DialogResult
        Dim dialres As DialogResult

        ' A missing value reads as 0. Any stored number above 0 counts as suppressed. For example,
        ' a stored 1 returns `result` without showing the dialog.
        If CInt(CERPRegistry.GetValue(regkey, regvalue, 0, CERPRegistry.Hives.UsePredefined)) > 0 Then
            dialres = result
        Else
            dialres = dialog.ShowDialog(owner)
            ' The checkbox is read after ShowDialog returns, so it is stored whichever button
            ' closed the dialog. Leaving it unchecked writes 0, which lets the dialog show again
            ' next time.
            If dialog.chkDontShow.Checked Then
                CERPRegistry.SetValue(regkey, regvalue, 1, Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.UsePredefined)
            Else
                CERPRegistry.SetValue(regkey, regvalue, 0, Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.UsePredefined)
            End If
        End If

        Return dialres
    End Function

    Private Sub chkDontShow_CheckedChanged(sender As Object, e As EventArgs) Handles chkDontShow.CheckedChanged
        If chkDontShow.Checked Then
            RaiseEvent ShowOnceStateChanged(ShowOnceStates.dontshow)
        Else
            RaiseEvent ShowOnceStateChanged(ShowOnceStates.showagain)
        End If
    End Sub

    Public Event ShowOnceStateChanged(ByVal state As ShowOnceStates)
End Class
