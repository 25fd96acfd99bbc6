' Post entry box that grows its own height to fit the typed lines and raises EnterPressed when
' Enter is pressed without Shift. Escape clears the text, which also triggers a resize.
Imports Quavitix.CERP.LibSystem

Namespace CERP.LibControls
Public Class SocialThreadNewPost : Implements IAppearanceCustom

    Public Event EnterPressed(sender As Control)

    Protected Overrides Sub OnLoad(e As System.EventArgs)
        MyBase.OnLoad(e)

        ' Runs the resize once on load so the starting height matches the initial text.
        txtPost_TextChanged(Nothing, Nothing)
    End Sub

    Private Sub txtPost_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPost.KeyDown
        If e.KeyCode = Keys.Enter And Not e.Shift Then
            RaiseEvent EnterPressed(Me)
            ' Handled and SuppressKeyPress keep this Enter keystroke out of the text box.
            e.Handled = True
            e.SuppressKeyPress = True
        End If

        If e.KeyCode = Keys.Escape Then
            Me.txtPost.Text = ""
        End If
    End Sub

    Private Sub txtPost_TextChanged(sender As Object, e As EventArgs) Handles txtPost.TextChanged
        ' Takes the line index of the last character plus one, so an empty box counts as one line.
        Dim iTextBoxLines As Integer = Me.txtPost.TextBox.GetLineFromCharIndex(Me.txtPost.TextBox.TextLength) + 1
        Dim iBorders As Integer = Me.txtPost.TextBox.Height - Me.txtPost.TextBox.ClientSize.Height
        Dim iNewHeight As Integer = (Me.txtPost.TextBox.Font.Height * iTextBoxLines) + 3 + iBorders

        ' Any computed height below 21 is set to a fixed 19.
        If iNewHeight < 21 Then
            iNewHeight = 19
        End If

        Me.txtPost.Height = iNewHeight
        ' The control's height wraps the text box and the divider, plus 12 of padding and 4 for
        ' the border.
        Me.Height = Me.txtPost.Top + Me.txtPost.Height + lblDivider.Height + 12 + 4 '+4 for border
        Me.lblDivider.Top = Me.txtPost.Top + Me.txtPost.Height + 8
    End Sub

    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements IAppearanceCustom.OnSetAppearance
    End Sub

    Public Sub OnSetAppearanceFinished() Implements IAppearanceCustom.OnSetAppearanceFinished
    End Sub
End Class
End Namespace
