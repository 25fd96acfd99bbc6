' Works out which edit commands (copy, cut, paste, remove text, undo, format) apply to the focused
' control. A caller creates an instance and passes the control and that instance to
' GetFocusedControlState, which only ever sets flags to True. A fresh object, with every flag
' False, is therefore needed for each call. EditBox, UIComboBox (through its inner TextBox) and
' CERPRichText (through its Textbox) are examined, and any other control type leaves every flag
' False. The shared SelectedText carries the last selection found, across all instances.
Imports Janus.Windows.GridEX.EditControls
Imports Janus.Windows.EditControls

Namespace CERP.LibControls
''' <summary>
''' Klasse zum Aufzeichnen des aktuellen Status des Focused WinControls.
''' Anhand dieser Information wird der Status der Edit-Commandbuttons bestimmt
''' <remarks>  
''' Klasse als Parameter "ByRef" an die Funktion GetFocusedControlState() übergeben
''' und dort anhand des übergebenen Steuerelements den Status richtig ausbelichten.
''' </remarks>
''' </summary>
Public Class CERPFocusedControlState
    ''' <summary>
    ''' Shared by every instance and written only when a selection exists, so after a control with
    ''' no selection it still holds the earlier text.
    ''' </summary>
    Public Shared Property SelectedText As String = ""

    Public Property CanCopy As Boolean = False
    Public Property CanPaste As Boolean = False
    Public Property CanCut As Boolean = False
    Public Property CanRemoveText As Boolean = False
    Public Property CanDelete As Boolean = False
    Public Property CanOpen As Boolean = False
    Public Property CanUndo As Boolean = False
    Public Property CanFormat As Boolean = False

    ''' <summary>
    ''' Results go into fcs, not Me. Flags are set but never cleared, so reusing an object would
    ''' keep stale True values from an earlier control.
    ''' </summary>
    Public Overridable Sub GetFocusedControlState(ctl As System.Windows.Forms.Control, ByRef fcs As CERPFocusedControlState)

        If TypeOf (ctl) Is EditBox Then
            If ctl.Enabled = True Then
                If DirectCast(ctl, EditBox).SelectionLength > 0 Then
                    fcs.CanCopy = True
                    SelectedText = DirectCast(ctl, EditBase).SelectedText
                End If
            End If
            ' Cut needs a selection, but paste depends only on the clipboard holding text. Both
            ' need the control to be enabled and writable.
            If ctl.Enabled = True And DirectCast(ctl, EditBox).ReadOnly = False Then
                If DirectCast(ctl, EditBox).SelectionLength > 0 Then
                    fcs.CanCut = True
                End If
                If System.Windows.Forms.Clipboard.ContainsText = True Then
                    fcs.CanPaste = True
                End If
            End If
            ' Remove-text needs non-empty text as well as an enabled, writable box.
            If ctl.Enabled = True AndAlso DirectCast(ctl, EditBase).ReadOnly = False AndAlso ctl.Text.Length > 0 Then
                fcs.CanRemoveText = True
            End If
            If ctl.Enabled = True AndAlso DirectCast(ctl, EditBase).ReadOnly = False AndAlso DirectCast(ctl, EditBase).CanUndo = True Then
                fcs.CanUndo = True
            End If

        End If
        If TypeOf (ctl) Is UIComboBox Then
            ' A combo whose TextBox is Nothing sets no flags at all.
            If DirectCast(ctl, UIComboBase).TextBox IsNot Nothing Then
                If ctl.Enabled = True Then
                    If DirectCast(ctl, UIComboBase).TextBox.SelectionLength > 0 Then
                        fcs.CanCopy = True
                        SelectedText = DirectCast(ctl, UIComboBase).TextBox.SelectedText
                    End If
                End If
                If ctl.Enabled = True And DirectCast(ctl, UIComboBase).ReadOnly = False Then
                    If DirectCast(ctl, UIComboBase).TextBox.SelectionLength > 0 Then
                        fcs.CanCut = True
                    End If
                    If System.Windows.Forms.Clipboard.ContainsText = True Then
                        fcs.CanPaste = True
                    End If
                End If

                ' For combos, selection, text length and undo are all read from the inner TextBox,
                ' while ReadOnly is read from the combo itself.
                If ctl.Enabled = True AndAlso DirectCast(ctl, UIComboBase).ReadOnly = False AndAlso DirectCast(ctl, UIComboBase).TextBox.Text.Length > 0 Then
                    fcs.CanRemoveText = True
                End If
                If ctl.Enabled = True AndAlso DirectCast(ctl, UIComboBase).ReadOnly = False AndAlso DirectCast(ctl, UIComboBase).TextBox.CanUndo = True Then
                    fcs.CanUndo = True
                End If
            End If
        End If
        If TypeOf (ctl) Is CERPRichText Then
            ' Formatting is offered whenever the control's name does not contain "noformatstyle"
            ' in any letter case, regardless of Enabled or ReadOnly.
            If ctl.Name.ToLower.Contains("noformatstyle") = False Then
                fcs.CanFormat = True
            End If
            If ctl.Enabled = True Then
                If DirectCast(ctl, CERPRichText).Textbox.SelectionLength > 0 Then
                    fcs.CanCopy = True
                    SelectedText = DirectCast(ctl, CERPRichText).Textbox.SelectedText
                End If
            End If
            ' Read-only is taken from the inner Textbox, but remove-text below checks the length
            ' of the outer control's Text.
            If ctl.Enabled = True And DirectCast(ctl, CERPRichText).Textbox.ReadOnly = False Then
                If DirectCast(ctl, CERPRichText).Textbox.SelectionLength > 0 Then
                    fcs.CanCut = True
                End If
                If System.Windows.Forms.Clipboard.ContainsText = True Then
                    fcs.CanPaste = True
                End If
            End If
            If ctl.Enabled = True AndAlso DirectCast(ctl, CERPRichText).Textbox.ReadOnly = False AndAlso ctl.Text.Length > 0 Then
                fcs.CanRemoveText = True
            End If
            If ctl.Enabled = True AndAlso DirectCast(ctl, CERPRichText).Textbox.ReadOnly = False AndAlso DirectCast(ctl, CERPRichText).Textbox.CanUndo = True Then
                fcs.CanUndo = True
            End If
        End If
    End Sub

End Class
End Namespace
