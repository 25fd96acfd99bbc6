' Draws a caption followed by an etched horizontal line. The caption is held in m_Text and copied
' into TextLabel during each Paint. The line runs from 3 px past TextLabel's width to the right
' edge at mid-height.
Imports System.Windows.Forms

Namespace CERP.LibControls
    Public Class CERPLabelLine3D

        Protected m_Text As String = ""

        ''' <summary>
        ''' A ControlDark line with a ControlLightLight line one pixel below gives the etched look;
        ''' with client height 21, CInt(10.5) rounds to 10, so the lines lie at y 10 and 11.
        ''' </summary>
        Private Sub CERPLabel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
            Dim ShadowPen As New Pen(SystemColors.ControlDark)
            e.Graphics.DrawLine(ShadowPen, TextLabel.Width + 3, CInt(Me.ClientSize.Height / 2), Me.ClientSize.Width, CInt(Me.ClientSize.Height / 2))
            Dim HighlightPen As New Pen(SystemColors.ControlLightLight)
            e.Graphics.DrawLine(HighlightPen, TextLabel.Width + 3, CInt(Me.ClientSize.Height / 2) + 1, Me.ClientSize.Width, CInt(Me.ClientSize.Height / 2) + 1)
            ShadowPen.Dispose()
            HighlightPen.Dispose()
            TextLabel.Text = m_Text
        End Sub

        <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)> _
        <System.ComponentModel.Browsable(True)> _
        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
        <System.ComponentModel.Bindable(True)> _
        Public Overrides Property Text() As String
            Get
                Return m_Text
            End Get
            Set(ByVal Value As String)
                ' Only stores the value; TextLabel shows it from the next Paint onward.
                m_Text = Value
            End Set
        End Property


        Public Sub New()
            MyBase.New()
            'Diese Methode wird vom Windows Form Designer benötigt.
            InitializeComponent()

            ' With user painting, all painting inside WM_PAINT and double buffering, the
            ' background and both lines are composed in a buffer before reaching the screen.
            Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
            Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
            Me.SetStyle(ControlStyles.UserPaint, True)
        End Sub

    End Class
End Namespace
