' A label that can put a bold run in front of its text. OnPaint measures the bold string and draws
' it at the left, then draws the normal Text just to its right. Both are vertically centred and
' trimmed with an ellipsis when they run out of room. Setting TextBold invalidates the control so
' the new run is drawn. BackColor is hidden from the designer and ignores assignments.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.VisualStyles
Namespace TORNEVEL.LibControls
Public Class TORNEVELLabelEx
    Inherits System.Windows.Forms.Label

#Region "Members"
    Protected m_textbold As String = "" 'teks ini ditampilkan dalam huruf bold
    Protected b3dstyle As Border3DStyle = Border3DStyle.Flat
#End Region

    <DefaultValue(GetType(String), ""), Category("Appearance"), Description("Bold text")> _
    Public Property TextBold() As String
        Get
            Return Me.m_textbold
        End Get
        Set(ByVal Value As String)
            Me.m_textbold = Value
            MyBase.Invalidate()
        End Set
    End Property

    <Browsable(False), EditorBrowsable(EditorBrowsableState.Never)> _
    Public Overrides Property BackColor() As Drawing.Color
        Get
            Return New Drawing.Color
        End Get
        Set(ByVal Value As Drawing.Color)

        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Try
            ' A zero-height clip area means nothing needs repainting, so drawing is skipped.
            If e.ClipRectangle.Height = 0 Then Return

            Dim rect As Rectangle = Me.ClientRectangle
            rect.X += (Padding.Left + 2)
            rect.Y += (Padding.Top + 2)
            rect.Width -= (Padding.Horizontal + 4)
            rect.Height -= (Padding.Vertical + 4)

            e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality

            Dim labelTS As Drawing.Size = TextRenderer.MeasureText(MyBase.Text, Me.Font)
            ' The vertical start centres the text: a client height of 30 and a text height of 14
            ' give 15 - 7 = 8. Horizontally the text starts 2 pixels inside the left padding.
            Dim textrect As New Rectangle(Padding.Left + 2, CInt((Me.ClientRectangle.Height / 2) - (labelTS.Height / 2)), Me.ClientRectangle.Width - Padding.Left - Padding.Right - 4, Me.Height)

            If m_textbold <> "" Then
                Dim fontbold As New Drawing.Font(Me.Font, FontStyle.Bold)
                Dim measuretext As Drawing.Size = TextRenderer.MeasureText(Me.TextBold, fontbold)
                Dim textboldrect As New Rectangle(Padding.Left + 2, CInt((Me.ClientRectangle.Height / 2) - (measuretext.Height / 2)), Me.ClientRectangle.Width - Padding.Left - Padding.Right - 4, Me.Height)
                TextRenderer.DrawText(e.Graphics, Me.m_textbold, fontbold, textboldrect, Me.ForeColor, BackColor, TextFormatFlags.EndEllipsis)
                ' The normal text is shifted right by the bold width plus a 2-pixel gap and
                ' narrowed by the same amount, so a 50-pixel bold run moves it to Padding.Left +
                ' 54.
                textrect = New Rectangle(Padding.Left + 2 + measuretext.Width + 2, CInt((Me.ClientSize.Height / 2) - (labelTS.Height / 2)), Me.ClientRectangle.Width - Padding.Left - Padding.Right - 4 - (measuretext.Width + 2), Me.Height)
                ' The bold font is created on every paint and released here once the bold run has
                ' been measured and drawn.
                fontbold.Dispose()
            End If
            TextRenderer.DrawText(e.Graphics, MyBase.Text, Me.Font, textrect, ForeColor, BackColor, TextFormatFlags.EndEllipsis)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'TORNEVELLabelEx
        '
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
