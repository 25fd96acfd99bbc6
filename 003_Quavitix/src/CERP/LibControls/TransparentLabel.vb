' Draws its Text in ForeColor at a fixed point without painting any background, so whatever lies
' beneath stays visible. Any change to the text triggers a repaint.
Namespace CERP.LibControls
Public Class TransparentLabel
    Inherits System.Windows.Forms.Control

    Public Sub New()
        MyBase.New()
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)
        MyBase.OnTextChanged(e)
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Using br As New Drawing.SolidBrush(Me.ForeColor)
            ' The text is drawn at x = -1, one pixel left of the edge, with no wrapping or
            ' alignment.
            e.Graphics.DrawString(Me.Text, _
                Me.Font, br, New PointF(-1, 0))
        End Using
    End Sub

    Protected Overrides Sub OnPaintBackground( _
       ByVal pevent As System.Windows.Forms.PaintEventArgs)
        'do nothing
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = _
                MyBase.CreateParams
            ' Adds an extended window style bit to the base class styles when the handle is
            ' created, keeping the other bits.
            cp.ExStyle = cp.ExStyle Or 32
            Return cp
        End Get
    End Property

End Class
End Namespace
