Imports System.Drawing.Drawing2D

Namespace CERP.LibControls.VisualIndicators
''' <summary>
''' Spinning wait indicator: NumberSpoke spokes between the inner and outer radius, the leading
''' spoke in Color and the trailing ones fading; while Active it turns every RotationSpeed ms.
''' </summary>
Public Class LoadingCircle
    Inherits Control

    ''' <summary>
    ''' MacOSX, Firefox and IE7 overwrite the spoke settings through StylePreset; Custom, the
    ''' default, leaves them as they are.
    ''' </summary>
    Public Enum StylePresets
        MacOSX
        Firefox
        IE7
        Custom
        ' The name a caller uses for the fourth preset.
        Style4 = Custom
    End Enum

    ''' <summary>
    ''' Active and RotationSpeed read and write this timer directly, so it runs at 80 ms until
    ''' RotationSpeed changes it.
    ''' </summary>
    Private WithEvents m_timer As New Timer With {.Interval = 80}
    ''' <summary>
    ''' Index of the leading spoke, kept between 0 and NumberSpoke - 1 by the tick handler.
    ''' </summary>
    Private m_progress As Integer = 0
    Private m_stylepreset As StylePresets = StylePresets.Custom

    Public Property Color As Color = Color.DarkGray
    Public Property InnerCircleRadius As Integer = 8
    Public Property OuterCircleRadius As Integer = 10
    Public Property NumberSpoke As Integer = 10
    Public Property SpokeThickness As Integer = 4

    Public Sub New()
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor, True)
    End Sub

    Public Property Active As Boolean
        Get
            Return m_timer.Enabled
        End Get
        Set(value As Boolean)
            m_timer.Enabled = value
            Me.Invalidate()
        End Set
    End Property

    Public Property RotationSpeed As Integer
        Get
            Return m_timer.Interval
        End Get
        Set(value As Integer)
            ' Zero or negative values are ignored and the previous interval stays.
            If value > 0 Then m_timer.Interval = value
        End Set
    End Property

    ''' <summary>
    ''' A preset sets spoke count, thickness, radii and speed at once; Custom leaves them.
    ''' </summary>
    Public Property StylePreset As StylePresets
        Get
            Return m_stylepreset
        End Get
        Set(value As StylePresets)
            m_stylepreset = value
            Select Case value
                ' The arguments are spokes, thickness, inner radius and outer radius, so MacOSX
                ' draws 12 spokes 2 px thick from radius 5 to 11. RotationSpeed is left unchanged.
                Case StylePresets.MacOSX : SetValues(12, 2, 5, 11)
                Case StylePresets.Firefox : SetValues(9, 4, 6, 7)
                Case StylePresets.IE7 : SetValues(24, 4, 7, 8)
            End Select
            Me.Invalidate()
        End Set
    End Property

    Private Sub SetValues(ByVal spokes As Integer, ByVal thickness As Integer, ByVal inner As Integer, ByVal outer As Integer)
        NumberSpoke = spokes
        SpokeThickness = thickness
        InnerCircleRadius = inner
        OuterCircleRadius = outer
    End Sub

    Private Sub m_timer_Tick(sender As Object, e As EventArgs) Handles m_timer.Tick
        ' Math.Max keeps the Mod divisor at least 1 when NumberSpoke is 0 or negative. With 10
        ' spokes the index runs 0 to 9 and then wraps to 0.
        m_progress = (m_progress + 1) Mod Math.Max(NumberSpoke, 1)
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' This also keeps the Mod and the divisions below from dividing by zero.
        If NumberSpoke < 1 Then Return
        e.Graphics.SmoothingMode = SmoothingMode.HighQuality
        Dim center As New PointF(Me.Width / 2.0F, Me.Height / 2.0F)
        For i As Integer = 0 To NumberSpoke - 1
            ' The spoke at m_progress is drawn solid, the ones behind it fade out.
            Dim age As Integer = (m_progress - i + NumberSpoke) Mod NumberSpoke
            ' With 10 spokes, age 0 gives alpha 255 and age 9 gives 255 - 1800 \ 10 = 75. While
            ' inactive, every spoke is drawn fully opaque.
            Dim alpha As Integer = If(Me.Active, 255 - age * 200 \ NumberSpoke, 255)
            ' Spoke i sits at i/NumberSpoke of a full turn, starting at the right. Because screen
            ' y grows downward, the spokes go clockwise.
            Dim angle As Double = i * 2 * Math.PI / NumberSpoke
            Dim cos As Single = CSng(Math.Cos(angle)), sin As Single = CSng(Math.Sin(angle))
            Using pen As New Pen(Color.FromArgb(alpha, Me.Color), SpokeThickness)
                pen.StartCap = LineCap.Round
                pen.EndCap = LineCap.Round
                e.Graphics.DrawLine(pen, center.X + InnerCircleRadius * cos, center.Y + InnerCircleRadius * sin, center.X + OuterCircleRadius * cos, center.Y + OuterCircleRadius * sin)
            End Using
        Next
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        ' The timer is disposed only on an explicit dispose, not from the finalizer path.
        If disposing Then m_timer.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
End Namespace
