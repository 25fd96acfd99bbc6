' Event argument types that hand a TokenBoxToken to handlers; the mouse variant also records which
' mouse button was involved.
Namespace CERP.LibControls
Public Class TokenEventArgs
    Inherits EventArgs
    Public ReadOnly Property Token As TokenBoxToken
    Public Sub New(token As TokenBoxToken)
        Me.Token = token
    End Sub
End Class

Public Class TokenMouseEventArgs
    Inherits TokenEventArgs
    Public ReadOnly Property Button As System.Windows.Forms.MouseButtons

    Public Sub New(token As TokenBoxToken, button As System.Windows.Forms.MouseButtons)
        MyBase.New(token)
        Me.Button = button
    End Sub
End Class
End Namespace
