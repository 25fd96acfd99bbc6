' Turns Janus ribbon and command-bar clicks and picker changes into simpler events that a host
' editor subscribes to. Command keys are lowercased and trimmed before being raised.
Namespace CERP.LibControls
Public Class RichTextUIRessources

    Public Event ExecuteCommand(cmd As String)
    Public Event FontPickerValueChanged()
    Public Event FontSizePickerValueChanged()
    Public Event ColorPickerForegroundValueChanged()

    Private Sub Ribbon_CommandClick(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles Ribbon.CommandClick

        ' A key such as " Bold " arrives as "bold", so listeners compare against lowercase text.
        RaiseEvent ExecuteCommand(e.Command.Key.ToLower.Trim)

    End Sub

    Private Sub FontPicker_SelectedValueChanged(sender As Object, e As EventArgs) Handles FontPicker.SelectedValueChanged

        ' The picker events carry no value, so a listener must read the new selection from the
        ' picker itself.
        RaiseEvent FontPickerValueChanged()

    End Sub


    Private Sub FontSizePicker_SelectedValueChanged(sender As Object, e As EventArgs) Handles FontSizePicker.SelectedValueChanged

        RaiseEvent FontSizePickerValueChanged()

    End Sub

    Private Sub ColorPickerForeground_SelectedColorChanged(sender As Object, e As EventArgs) Handles ColorPickerForeground.SelectedColorChanged

        RaiseEvent ColorPickerForegroundValueChanged()

    End Sub

    Private Sub CommandManager_CommandClick(sender As Object, e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles CommandManager.CommandClick

        ' Keys are normalized the same way as ribbon clicks, so a listener can handle both sources
        ' through one event.
        RaiseEvent ExecuteCommand(e.Command.Key.ToLower.Trim)

    End Sub
End Class
End Namespace
