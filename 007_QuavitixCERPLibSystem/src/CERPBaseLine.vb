Imports System.ComponentModel

''' <summary>
''' Waagerechte Trennlinie, mittig in der Höhe des Controls gezeichnet.
''' </summary>
Public Class CERPBaseLine
    Inherits Control

    Public Sub New()
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        Height = 4
    End Sub

    Public Property LineColor As Color = SystemColors.ControlDark
    ''' <summary>
    ''' Pen width in pixels; 0 draws a one-pixel line.
    ''' </summary>
    Public Property LineWidth As Integer = 1

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim y As Integer = Height \ 2
        Using p As New Pen(LineColor, Math.Max(1, LineWidth))
            e.Graphics.DrawLine(p, 0, y, Width, y)
        End Using
    End Sub

End Class

''' <summary>
''' Trennlinie mit 3D-Wirkung: unter der Linie eine helle zweite Linie.
''' </summary>
Public Class CERPLine3DBase
    Inherits CERPBaseLine

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim y As Integer = Height \ 2 + Math.Max(1, LineWidth)
        e.Graphics.DrawLine(SystemPens.ControlLightLight, 0, y, Width, y)
    End Sub

End Class
