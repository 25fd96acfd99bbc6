' A user control that draws a horizontal line through its vertical middle, starting 2 pixels in
' from the left. If set3DStyle is on, it also draws a one-pixel line in the window colour directly
' underneath. LineOfficeColor chooses the colour source. When True, a colour from the shared panel
' manager is used and LineColor is ignored. The property setters do not repaint, so new values
' show on the next paint.
Namespace CERP.LibControls
Public Class CERPLine
    Inherits System.Windows.Forms.UserControl

    Protected mLineColor As Color
    Protected mOfficeColor As Boolean = True
    ''' <summary>
    ''' This defaults to 0, and a GDI+ pen of width 0 still draws a line one pixel wide.
    ''' </summary>
    Protected mLineWidth As Integer
    'True liefert 3D-Linie als Vorgabe
    Protected mSet3DStyle As Boolean

#Region "Properties"

    Public Property set3DStyle() As Boolean
        Get
            Return mSet3DStyle
        End Get
        Set(ByVal Value As Boolean)
            mSet3DStyle = Value
        End Set
    End Property

    Public Property LineColor() As System.Drawing.Color
        Get
            Return mLineColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            mLineColor = Value
        End Set
    End Property

    Public Property LineOfficeColor() As Boolean
        Get
            Return mOfficeColor
        End Get
        Set(ByVal Value As Boolean)
            mOfficeColor = Value
        End Set
    End Property

    Public Property LineWidth() As Integer
        Get
            Return mLineWidth
        End Get
        Set(ByVal Value As Integer)
            mLineWidth = Value
        End Set
    End Property

#End Region

    Private Sub CERPLabel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim MyPen As Pen

        'Die sichtbare Linie
        If (mOfficeColor) Then
            MyPen = New Pen(Quavitix.CERP.LibSystem.CERPAppearance.RefPanelManager.GetDefaultColor(26), mLineWidth)
        Else
            MyPen = New Pen(mLineColor, mLineWidth)

        End If

        ' The middle row is CInt(Height / 2), which rounds halves to even. A height of 9 gives
        ' 4.5, which becomes 4. A height of 11 gives 5.5, which becomes 6.
        e.Graphics.DrawLine(MyPen, 2, CInt(Me.ClientSize.Height / 2), Me.ClientSize.Width, CInt(Me.ClientSize.Height / 2))
        MyPen.Dispose()


        'Die farblich abgelegte Linie (Darunter)
        If (mSet3DStyle) Then
            Dim S3DPen As Pen
            ' This line is drawn after the main line and one row below it. When LineWidth is more
            ' than one pixel, it paints over the lower edge of the main stroke.
            S3DPen = New Pen(System.Drawing.SystemColors.Window)
            e.Graphics.DrawLine(S3DPen, 2, CInt(Me.ClientSize.Height / 2) + 1, Me.ClientSize.Width, CInt(Me.ClientSize.Height / 2) + 1)
            S3DPen.Dispose()
        End If

    End Sub
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' With these three styles the control does all its painting itself into an off-screen
        ' buffer, which is then copied to the screen in one step.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.UserPaint, True)


        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

End Class
End Namespace
