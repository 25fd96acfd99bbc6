''' <summary>
''' Shows this dialog modally unless the user earlier ticked its don't-show checkbox, keeping that
''' choice as a registry value through CERPRegistry. ShowOnceDialog does the check, the display and
''' the write-back, while toggling the checkbox separately raises ShowOnceStateChanged.
''' </summary>
Public Class CERPDialogWhiteShowOnce

    Public Enum ShowOnceStates
        showagain = 1
        dontshow = 2
    End Enum

    Public Shared Function ShowOnceDialog(dialog As Quavitix.CERP.LibSystem.CERPDialogWhiteShowOnce, _
                                          regkey As String, regvalue As String, result As DialogResult, _
                                          Optional owner As Form = Nothing) As DialogResult
        ' A stored value of "1" converts to 1, so the dialog is skipped and the caller's result is
        ' returned as if the user had chosen it.
        If CInt(CERPRegistry.GetValue(regkey, regvalue, 0, CERPRegistry.Hives.UsePredefined)) > 0 Then
            Return result
        End If
        Dim dialogResult As DialogResult = dialog.ShowDialog(owner)
        ' Written after every showing however the dialog closes, so leaving the box unticked
        ' stores 0 and the dialog keeps appearing.
        If dialog.chkDontShow.Checked Then
            CERPRegistry.SetValue(regkey, regvalue, 1, Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.UsePredefined)
        Else
            CERPRegistry.SetValue(regkey, regvalue, 0, Microsoft.Win32.RegistryValueKind.String, CERPRegistry.Hives.UsePredefined)
        End If
        Return dialogResult
    End Function

    Public Event ShowOnceStateChanged(state As ShowOnceStates)

    Private Sub chkDontShow_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkDontShow.CheckedChanged
        If chkDontShow.Checked Then
            RaiseEvent ShowOnceStateChanged(ShowOnceStates.dontshow)
        Else
            RaiseEvent ShowOnceStateChanged(ShowOnceStates.showagain)
        End If
    End Sub

End Class
