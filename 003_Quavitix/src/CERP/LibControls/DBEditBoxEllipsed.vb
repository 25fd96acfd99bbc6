' Turns the data edit box into a read-only field with an enabled ellipsis button. Clicking
' anywhere in the field, or pressing F4, runs the same button-click handling as the button itself.
' Gaining focus selects the whole text and hides the caret, and losing focus clears the selection
' again.
Imports System.ComponentModel
Namespace CERP.LibControls
Public Class DBEditBoxEllipsed
    Inherits DBEditBox

    Public Sub New()
        MyBase.New()

        Me.ButtonStyle = Janus.Windows.GridEX.EditControls.EditButtonStyle.Ellipsis
        Me.ButtonEnabled = True
        Me.ReadOnly = True
    End Sub

#Region " Methods "
#Region " Events "
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)

        ' F4 is routed to the button handler after the base key handling has run.
        If e.KeyCode = Keys.F4 Then Me.OnButtonClick(New System.EventArgs)
    End Sub

    Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
        MyBase.OnClick(e)

        Me.OnButtonClick(New System.EventArgs)
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        MyBase.OnGotFocus(e)

        Me.SelectionStart = 0
        Me.SelectionLength = Me.Text.Length
        ' The field is read-only, so the Win32 call hides the caret on this control's window
        ' handle and leaves only the highlighted text visible.
        HideCaret(Me.Handle)
    End Sub

    Protected Overrides Sub OnLostFocus(ByVal e As System.EventArgs)
        MyBase.OnLostFocus(e)

        Me.SelectionStart = 0
        Me.SelectionLength = 0
    End Sub
#End Region

#Region " API: HideCaret "
    Private Declare Function HideCaret Lib "user32.dll" Alias "HideCaret" (ByVal hwnd As IntPtr) As Boolean
#End Region
#End Region

#Region " Dispose and Visuals "
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
End Namespace
