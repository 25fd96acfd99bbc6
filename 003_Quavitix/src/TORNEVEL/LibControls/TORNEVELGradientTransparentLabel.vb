' Draws another Label's text on a control whose background is painted by its parent, so the
' parent's background shows behind the text. The constructor copies the source label's bounds and
' keeps a reference to it. Each paint then reads that label's text and alignment, and places the
' text at the left, centre or right for the three top alignments.
Imports System.Windows.Forms
Namespace TORNEVEL.LibControls
Public Class TORNEVELGradientTransparentLabel
    Inherits Control

    Private m_label As Label

    Public Sub New(ByVal label As Label)
        m_label = label
        Me.Bounds = label.Bounds
        Me.Location = label.Location
        Me.ClientSize = label.ClientSize
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim g As System.Drawing.Graphics = e.Graphics

        ' Alignments other than the three top ones fall through every branch and draw no text.
        If Me.m_label.TextAlign = Drawing.ContentAlignment.TopLeft Then

            Using brush As New SolidBrush(Me.ForeColor)
                g.DrawString(Me.m_label.Text, Me.Font, brush, Me.ClientRectangle)
            End Using

        ElseIf Me.m_label.TextAlign = Drawing.ContentAlignment.TopCenter Then

            Dim sz As Drawing.SizeF = g.MeasureString(m_label.Text, m_label.Font)

            ' Centres the measured text in the source label's width: a width of 100 and a text
            ' width of 40 give 50 - 20 = 30.
            Dim leftorigin As Integer = (Me.m_label.Width / 2) - ((sz.Width) / 2)
            Dim textrect As New Drawing.Rectangle(ClientRectangle.Left + leftorigin, ClientRectangle.Top, sz.Width, ClientRectangle.Height)

            Using brush As New SolidBrush(Me.m_label.ForeColor)
                g.DrawString(Me.m_label.Text, Me.m_label.Font, brush, textrect)
            End Using

        ElseIf Me.m_label.TextAlign = Drawing.ContentAlignment.TopRight Then

            Dim sz As Drawing.SizeF = g.MeasureString(m_label.Text, m_label.Font)

            ' Right-aligns by starting the text at the label width minus its measured width, for
            ' example 100 - 40 = 60.
            Dim leftorigin As Integer = (Me.m_label.Width - (sz.Width))
            Dim textrect As New Drawing.Rectangle(ClientRectangle.Left + leftorigin, ClientRectangle.Top, sz.Width, ClientRectangle.Height)

            Using brush As New SolidBrush(Me.m_label.ForeColor)
                g.DrawString(Me.m_label.Text, Me.m_label.Font, brush, textrect)
            End Using

        End If
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim painter As CERP.LibControls.IPaintControl = CType(Me.Parent, CERP.LibControls.IPaintControl)
        ' When there is no parent, the background paint is skipped.
        If Not painter Is Nothing Then
            painter.InvokePaintBackground(e)
        End If
    End Sub

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'TORNEVELGradientTransparentLabel
        '
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
