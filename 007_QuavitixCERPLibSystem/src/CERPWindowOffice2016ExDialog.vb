''' <summary>
''' A dialog base window that turns on a fade-in effect on load. In read-only mode, unless
''' IsReadOnlyIgnore is set, it appends the lowercase read-only caption text to DialogCaption, and
''' it attaches a tooltip with the trimmed reason when m_isreadonlyreason is not blank. It resets
''' the taskbar icon through TaskbarIconHelper when the native window is destroyed. Ctrl+Enter
''' closes the dialog with DialogResult.OK.
''' </summary>
Public Class CERPWindowOffice2016ExDialog

#Region "Windows API"
    ''' <summary>
    ''' Win32 sends this message to a window as the last step of destroying it, after its non-client
    ''' area is gone.
    ''' </summary>
    Const WM_NCDESTROY As Integer = &H82
#End Region


    Public Sub New()
        MyBase.New()
        AutoScaleMode = FrameWork.GetAutoScaleMode

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    Protected Overrides Sub OnLoadInternal()
        MyBase.OnLoadInternal()

        'Fade-In-Effekt aktivieren
        CustomFadeInEnabled = True


    End Sub

    Protected Overrides Sub SetUIReadOnly()
        MyBase.SetUIReadOnly()
        If IsReadOnlyIgnore = False Then
            ' Removing the suffix first stops it from stacking when SetUIReadOnly runs again. With
            ' this step, "Auftrag" becomes "Auftrag <text>" each time instead of "Auftrag <text>
            ' <text>".
            If DialogCaption.Text.Contains(" " & My.Resources.GlobalStrings.caption_readonly_text.ToLower) Then
                DialogCaption.Text = DialogCaption.Text.Replace(" " & My.Resources.GlobalStrings.caption_readonly_text.ToLower, "")
            End If
            DialogCaption.Text = DialogCaption.Text & " " & My.Resources.GlobalStrings.caption_readonly_text.ToLower
            If m_isreadonlyreason.Trim.Length > 0 Then
                Dim tip As New Janus.Windows.Common.SuperTipSettings
                tip.HeaderText = "Bearbeitung nicht möglich"
                tip.Text = m_isreadonlyreason.Trim
                Me.JanusSuperTip.SetSuperTip(Me.DialogCaption, tip)
            End If
        End If
    End Sub

#Region "Taskbar-Icon Anzeigen / Verbergen"
    Protected Overrides Sub WndProc(ByRef m As Message)
        ' The icon reset runs before the base handler processes the destroy message.
        If m.Msg = WM_NCDESTROY Then
            ' gets called when form.close() gets executed             
            TaskbarIconHelper.ResetTaskbarIcon(Me)
        End If
        MyBase.WndProc(m)
    End Sub
#End Region

    'Datensatz speichern mittels Ctrl+Enter
    Protected Overrides Sub OnKeyDown(e As System.Windows.Forms.KeyEventArgs)
        ' Modifiers is tested with a bitwise And, so Ctrl+Shift+Enter also matches. The base
        ' handler still runs after the dialog closes.
        If e.KeyCode = Keys.Enter And (e.Modifiers And Keys.Control) > 0 Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
            e.Handled = True
        End If
        MyBase.OnKeyDown(e)
    End Sub


End Class
