' Shows a dialog modally unless a registry value records that the user opted out, and keeps that
' value in step with the dialog's "don't show" checkbox. Listeners can also follow the checkbox
' through the ShowOnceStateChanged event.
Imports Microsoft.Win32

Public Class CERPDialogShowOnce
    Enum ShowOnceStates
        showagain = 1
        ''' <summary>
        ''' Takes the value 2 because it follows showagain = 1.
        ''' </summary>
        dontshow
    End Enum
    Delegate Sub ShowOnceStateChangedEventHandler(ByVal state As ShowOnceStates)
    Public Shared Function ShowOnceDialog(ByVal dialog As CERPDialogShowOnce, ByVal regkey As String, _
                                          ByVal regvalue As String, ByVal result As DialogResult, Optional ByVal owner As Form = Nothing) As DialogResult
        Dim val As Integer
        ' The flag is stored as the string "1" or "0" and CInt turns it back into a number, so "1"
        ' skips the dialog.
        val = CInt(CERPRegistry.GetValue(regkey, regvalue, _
                                0, CERPRegistry.Hives.UsePredefined))
        If val > 0 Then
            ' The caller's result stands in for the user's answer.
            Return result
        End If

        Dim res As DialogResult = dialog.ShowDialog(owner)

        ' Rewritten after every showing, so the last checkbox state wins.
        If dialog.chkDontShow.Checked Then
            CERPRegistry.SetValue(regkey, regvalue, 1, RegistryValueKind.String, CERPRegistry.Hives.UsePredefined)
        Else
            CERPRegistry.SetValue(regkey, regvalue, 0, RegistryValueKind.String, CERPRegistry.Hives.UsePredefined)
        End If

        Return res
    End Function

    Public Event ShowOnceStateChanged As ShowOnceStateChangedEventHandler

    Private Sub chkDontShow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDontShow.CheckedChanged
        ' Raised as the box changes, before the dialog closes and before the registry write.
        If chkDontShow.Checked Then
            RaiseEvent ShowOnceStateChanged(ShowOnceStates.dontshow)
        Else
            RaiseEvent ShowOnceStateChanged(ShowOnceStates.showagain)
        End If

    End Sub
End Class
