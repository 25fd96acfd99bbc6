''' <summary>
''' Farbberechnungen im HSL-Farbraum (Farbton, Sättigung, Helligkeit).
''' </summary>
Public Class RGBHSL

    ''' <summary>
    ''' Multiplies the lightness by factor (1.2 brightens by 20 %, 0.8 darkens), kept within 0..1.
    ''' </summary>
    Public Shared Function ModifyBrightness(ByVal c As Color, ByVal factor As Double) As Color
        Return FromHSL(c.A, c.GetHue, c.GetSaturation, c.GetBrightness * factor)
    End Function

    ''' <summary>
    ''' Sets the lightness to brightness (0..1).
    ''' </summary>
    Public Shared Function SetBrightness(ByVal c As Color, ByVal brightness As Double) As Color
        Return FromHSL(c.A, c.GetHue, c.GetSaturation, brightness)
    End Function

    ''' <summary>
    ''' Multiplies the saturation by factor, kept within 0..1.
    ''' </summary>
    Public Shared Function ModifySaturation(ByVal c As Color, ByVal factor As Double) As Color
        Return FromHSL(c.A, c.GetHue, c.GetSaturation * factor, c.GetBrightness)
    End Function

    Private Shared Function FromHSL(ByVal a As Integer, ByVal h As Double, ByVal s As Double, ByVal l As Double) As Color
        s = Math.Max(0, Math.Min(1, s))
        l = Math.Max(0, Math.Min(1, l))
        Dim q As Double = If(l < 0.5, l * (1 + s), l + s - l * s)
        Dim p As Double = 2 * l - q
        Dim hk As Double = h / 360
        Dim rgb(2) As Integer
        For i As Integer = 0 To 2
            Dim t As Double = hk + (1 - i) / 3.0
            If t < 0 Then t += 1
            If t > 1 Then t -= 1
            Dim v As Double
            If t < 1 / 6.0 Then
                v = p + (q - p) * 6 * t
            ElseIf t < 0.5 Then
                v = q
            ElseIf t < 2 / 3.0 Then
                v = p + (q - p) * (2 / 3.0 - t) * 6
            Else
                v = p
            End If
            rgb(i) = CInt(Math.Round(v * 255))
        Next
        Return Color.FromArgb(a, rgb(0), rgb(1), rgb(2))
    End Function

End Class
