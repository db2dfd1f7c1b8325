''' <summary>
''' Colour arithmetic in hue, luminance and saturation, used by FxButton and FxPanel to derive the
''' second colour of their gradients.
''' </summary>
Public Class HLSRGB

    ''' <summary>
    ''' Returns the colour shifted by dH degrees of hue and by dL and dS (fractions, -1 to 1) of
    ''' luminance and saturation; each result is kept within its range. Alpha stays.
    ''' </summary>
    Public Function TrasformaColore(ByVal c As Color, ByVal dH As Single, ByVal dL As Single, ByVal dS As Single) As Color
        Dim h As Single = (c.GetHue() + dH) Mod 360
        If h < 0 Then h += 360
        Dim l As Single = Math.Max(0, Math.Min(1, c.GetBrightness() + dL))
        Dim s As Single = Math.Max(0, Math.Min(1, c.GetSaturation() + dS))
        Dim q As Single = If(l < 0.5, l * (1 + s), l + s - l * s)
        Dim p As Single = 2 * l - q
        Return Color.FromArgb(c.A, Canale(p, q, h + 120), Canale(p, q, h), Canale(p, q, h - 120))
    End Function

    Private Shared Function Canale(ByVal p As Single, ByVal q As Single, ByVal h As Single) As Integer
        If h < 0 Then h += 360
        If h >= 360 Then h -= 360
        Dim v As Single
        If h < 60 Then
            v = p + (q - p) * h / 60
        ElseIf h < 180 Then
            v = q
        ElseIf h < 240 Then
            v = p + (q - p) * (240 - h) / 60
        Else
            v = p
        End If
        Return CInt(Math.Round(v * 255))
    End Function
End Class
