' Stand-in for the imaging engine PosIpCtl_2010: class ClsColors (colour model conversions).

Public Class ClsColors

    ''' <summary>
    ''' RGB (0..255) to hue (0..360), saturation and lightness (0..1).
    ''' </summary>
    Public Shared Sub RGBToHSL(ByVal r As Integer, ByVal g As Integer, ByVal b As Integer, ByRef h As Double, ByRef s As Double, ByRef l As Double)
        Dim rf As Double = r / 255, gf As Double = g / 255, bf As Double = b / 255
        Dim l_Max As Double = Math.Max(rf, Math.Max(gf, bf)), l_Min As Double = Math.Min(rf, Math.Min(gf, bf))
        Dim d As Double = l_Max - l_Min
        l = (l_Max + l_Min) / 2
        If d = 0 Then
            h = 0 : s = 0 : Exit Sub
        End If
        s = IIf(l > 0.5, d / (2 - l_Max - l_Min), d / (l_Max + l_Min))
        If l_Max = rf Then
            h = (gf - bf) / d + IIf(gf < bf, 6, 0)
        ElseIf l_Max = gf Then
            h = (bf - rf) / d + 2
        Else
            h = (rf - gf) / d + 4
        End If
        h *= 60
    End Sub

    ''' <summary>
    ''' Hue (degrees), saturation and lightness (0..1) to RGB (0..255).
    ''' </summary>
    Public Shared Sub HSLToRGB(ByVal h As Double, ByVal s As Double, ByVal l As Double, ByRef r As Integer, ByRef g As Integer, ByRef b As Integer)
        If s = 0 Then
            r = CInt(l * 255) : g = r : b = r : Exit Sub
        End If
        Dim q As Double = IIf(l < 0.5, l * (1 + s), l + s - l * s)
        Dim p As Double = 2 * l - q
        Dim hk As Double = h / 360
        r = CInt(HueToChannel(p, q, hk + 1 / 3) * 255)
        g = CInt(HueToChannel(p, q, hk) * 255)
        b = CInt(HueToChannel(p, q, hk - 1 / 3) * 255)
    End Sub

    Private Shared Function HueToChannel(ByVal p As Double, ByVal q As Double, ByVal t As Double) As Double
        If t < 0 Then t += 1
        If t > 1 Then t -= 1
        If t < 1 / 6 Then Return p + (q - p) * 6 * t
        If t < 1 / 2 Then Return q
        If t < 2 / 3 Then Return p + (q - p) * (2 / 3 - t) * 6
        Return p
    End Function

    ''' <summary>
    ''' Luminance (0..255) of a colour, Rec. 601 weights.
    ''' </summary>
    Public Shared Function ColorLuminance(ByVal l_Color As Color) As Integer
        Return CInt(0.299 * l_Color.R + 0.587 * l_Color.G + 0.114 * l_Color.B)
    End Function

End Class
