Namespace CERP.LibControls
Public Class CERPListView
    Inherits System.Windows.Forms.ListView

    Public Sub New()
        Me.SetStyle(System.Windows.Forms.ControlStyles.AllPaintingInWmPaint Or System.Windows.Forms.ControlStyles.OptimizedDoubleBuffer, True)
        ' Without EnableNotifyMessage, OnNotifyMessage below is never called.
        Me.SetStyle(System.Windows.Forms.ControlStyles.EnableNotifyMessage,
            True)
    End Sub

    ' Control list item flicker problem using:
    ' Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
    ' Eliminate border glitch by never passing occurring notifications back to the parent handler:
    Protected Overrides Sub OnNotifyMessage(ByVal m As System.Windows.Forms.Message)
        ' Message &H14 is WM_ERASEBKGND; it is dropped and all others go to the base handler.
        If m.Msg <> &H14 Then
            MyBase.OnNotifyMessage(m)
        End If
    End Sub
End Class
End Namespace
