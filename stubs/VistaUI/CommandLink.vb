' Stand-in for MaxKnor's VistaUI CommandLink (a Vista-style command link button): a Button that shows its
' Note under its text.
Namespace MaxKnor.VistaUI
    Public Class CommandLink
        Inherits Button
        Private m_note As String = ""
        Public Sub New()
            TextAlign = ContentAlignment.MiddleLeft
        End Sub
        Public Property Note As String
            Get
                Return m_note
            End Get
            Set(value As String)
                m_note = If(value, "")
                Invalidate()
            End Set
        End Property
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If m_note <> "" Then TextRenderer.DrawText(e.Graphics, m_note, Font, New Rectangle(8, Height \ 2 + 2, Width - 16, Height \ 2 - 2), SystemColors.GrayText, TextFormatFlags.Left Or TextFormatFlags.WordBreak)
        End Sub
    End Class
End Namespace
