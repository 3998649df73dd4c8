' Stand-in for the imaging engine's main control CtlPPPImager: raster actions and vectorial effects on the active layer
' (inside the selection), computed from the pixels with simple formulas, and the one small shared settings dialog.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Partial Public Class CtlPPPImager

#Region "Pixel helpers"
    Private Shared Function PixelsOf(ByVal l_Bmp As Bitmap) As Integer()
        Dim l_Data As BitmapData = l_Bmp.LockBits(New Rectangle(0, 0, l_Bmp.Width, l_Bmp.Height), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
        Dim l_Px(l_Bmp.Width * l_Bmp.Height - 1) As Integer
        For y As Integer = 0 To l_Bmp.Height - 1
            Marshal.Copy(l_Data.Scan0 + y * l_Data.Stride, l_Px, y * l_Bmp.Width, l_Bmp.Width)
        Next
        l_Bmp.UnlockBits(l_Data)
        Return l_Px
    End Function

    ''' <summary>Replaces every pixel by fn(x, y, colour); a mask (0-255 per pixel) blends the result with the old pixel.</summary>
    Private Shared Sub MapPixels(ByVal l_Bmp As Bitmap, ByVal l_Mask As Byte(), ByVal fn As Func(Of Integer, Integer, Color, Color))
        Dim l_Px() As Integer = PixelsOf(l_Bmp)
        Dim l_Wd As Integer = l_Bmp.Width
        For i As Integer = 0 To l_Px.Length - 1
            Dim l_M As Integer = If(l_Mask Is Nothing, 255, l_Mask(i))
            If l_M = 0 Then Continue For
            Dim l_Old As Color = Color.FromArgb(l_Px(i))
            Dim l_New As Color = fn(i Mod l_Wd, i \ l_Wd, l_Old)
            If l_M < 255 Then
                l_New = Color.FromArgb((l_New.A * l_M + l_Old.A * (255 - l_M)) \ 255, (l_New.R * l_M + l_Old.R * (255 - l_M)) \ 255,
                                       (l_New.G * l_M + l_Old.G * (255 - l_M)) \ 255, (l_New.B * l_M + l_Old.B * (255 - l_M)) \ 255)
            End If
            l_Px(i) = l_New.ToArgb()
        Next
        Dim l_Data As BitmapData = l_Bmp.LockBits(New Rectangle(0, 0, l_Bmp.Width, l_Bmp.Height), ImageLockMode.WriteOnly, PixelFormat.Format32bppArgb)
        For y As Integer = 0 To l_Bmp.Height - 1
            Marshal.Copy(l_Px, y * l_Wd, l_Data.Scan0 + y * l_Data.Stride, l_Wd)
        Next
        l_Bmp.UnlockBits(l_Data)
    End Sub

    Private Shared Function Clamp(ByVal v As Double) As Integer
        Return CInt(Math.Max(0, Math.Min(255, v)))
    End Function

    Private Shared Function Rgb(ByVal a As Integer, ByVal r As Double, ByVal g As Double, ByVal b As Double) As Color
        Return Color.FromArgb(a, Clamp(r), Clamp(g), Clamp(b))
    End Function

    Private Shared Function Lum(ByVal c As Color) As Double
        Return 0.299 * c.R + 0.587 * c.G + 0.114 * c.B
    End Function

    ''' <summary>Colour of the source pixels at (x, y), clamped to the edges.</summary>
    Private Function At(ByVal l_Src() As Integer, ByVal x As Double, ByVal y As Double) As Color
        Return Color.FromArgb(l_Src(Math.Max(0, Math.Min(l_H - 1, CInt(y))) * l_W + Math.Max(0, Math.Min(l_W - 1, CInt(x)))))
    End Function

    ''' <summary>Box blur of the given radius (the mean of a square around each pixel).</summary>
    Private Sub BoxBlur(ByVal l_Bmp As Bitmap, ByVal l_Mask As Byte(), ByVal l_Radius As Integer)
        Dim l_Src() As Integer = PixelsOf(l_Bmp)
        Dim l_Tmp(l_Src.Length - 1) As Integer
        For l_Pass As Integer = 0 To 1
            Dim l_Dx As Integer = If(l_Pass = 0, 1, 0), l_Dy As Integer = 1 - l_Dx
            For y As Integer = 0 To l_H - 1
                For x As Integer = 0 To l_W - 1
                    Dim a As Integer = 0, r As Integer = 0, g As Integer = 0, b As Integer = 0
                    For k As Integer = -l_Radius To l_Radius
                        Dim c As Color = At(l_Src, x + k * l_Dx, y + k * l_Dy)
                        a += c.A : r += c.R : g += c.G : b += c.B
                    Next
                    Dim n As Integer = 2 * l_Radius + 1
                    l_Tmp(y * l_W + x) = Color.FromArgb(a \ n, r \ n, g \ n, b \ n).ToArgb()
                Next
            Next
            Dim l_Swap() As Integer = l_Src : l_Src = l_Tmp : l_Tmp = l_Swap
        Next
        MapPixels(l_Bmp, l_Mask, Function(x, y, c) Color.FromArgb(l_Src(y * l_W + x)))
    End Sub

    ''' <summary>The mean of samples taken at fn(x, y, t) for t = 0..1 (motion, zoom and radial blurs).</summary>
    Private Sub SampleBlur(ByVal l_Bmp As Bitmap, ByVal l_Src() As Integer, ByVal fn As Func(Of Double, Double, Double, PointF))
        MapPixels(l_Bmp, l_SelMask, Function(x, y, c)
                                        Dim a As Integer = 0, r As Integer = 0, g As Integer = 0, b As Integer = 0
                                        For k As Integer = 0 To 7
                                            Dim p As PointF = fn(x, y, k / 7.0)
                                            Dim s As Color = At(l_Src, p.X, p.Y)
                                            a += s.A : r += s.R : g += s.G : b += s.B
                                        Next
                                        Return Color.FromArgb(a \ 8, r \ 8, g \ 8, b \ 8)
                                    End Function)
    End Sub
#End Region

#Region "Raster actions"
    ''' <summary>Runs a raster action with its preset values. The arguments after the action text are the engine's extra options.</summary>
    Public Sub ApplyRasterAction(ByVal ActionToApply As RasterActionType, ByVal l_AddToHistory As Boolean, ByVal l_ActionText As String, ByVal l_RefreshView As Boolean,
                                 ByVal l_MaskStyle As Object, ByVal l_ExtraObject As Object, ByVal l_PreviewOnly As Boolean, ByVal l_Opacity As Integer,
                                 ByVal l_Param1 As Single, ByVal l_Param2 As Single, ByVal l_Param3 As Single, ByVal l_Param4 As Single, ByVal l_Param5 As Single, ByVal l_Param6 As Single,
                                 ByVal l_RunMode As RasterActionMode, ByVal l_ExtraParam As Object, ByVal l_RaiseEvents As Boolean, ByVal l_ShowErrors As Boolean,
                                 ByVal l_Param7 As Single, ByVal l_Param8 As Single, ByVal l_Param9 As Single, ByVal l_Param10 As Single)
        RunRaster(ActionToApply, DialogFields(ActionToApply).Select(Function(f) Val(f.Split("="c)(1))).ToArray(), l_ActionText)
    End Sub

    ''' <summary>Asks for the action's values in the shared dialog, then runs it; Cancel changes nothing.</summary>
    Public Sub ApplyRasterActionViaUserInterface(ByVal ActionToApply As RasterActionType, ByVal l_MaskStylePicker As CtlStylePicker)
        Dim l_Fields() As String = DialogFields(ActionToApply)
        Dim l_Values() As String = AskValues(ActionToApply.ToString(), l_Fields.Select(Function(f) f.Split("="c)(0)).ToArray(), l_Fields.Select(Function(f) f.Split("="c)(1)).ToArray())
        If l_Values IsNot Nothing Then RunRaster(ActionToApply, l_Values.Select(Function(v) Math.Max(-100, Math.Min(100, Val(v)))).ToArray(), ActionToApply.ToString())
    End Sub

    ''' <summary>The action's values as "label=default"; every value is -100..100 or 0..100.</summary>
    Private Shared Function DialogFields(ByVal l_Action As RasterActionType) As String()
        Const l_Signed As String = " (-100 - 100)="
        Select Case l_Action
            Case RasterActionType.BrightnessAndContrast : Return {"Brightness" & l_Signed & "20", "Contrast" & l_Signed & "20"}
            Case RasterActionType.RGB, RasterActionType.RGB_Abs : Return {"Red" & l_Signed & "20", "Green" & l_Signed & "0", "Blue" & l_Signed & "-20"}
            Case RasterActionType.Hue_Saturation : Return {"Hue" & l_Signed & "20", "Saturation" & l_Signed & "20", "Lightness" & l_Signed & "0"}
            Case RasterActionType.ScanLine : Return {"Hue" & l_Signed & "20", "Saturation" & l_Signed & "20", "Value" & l_Signed & "0"}
            Case RasterActionType.ColdHot, RasterActionType.School_AdjustTemperature : Return {"Cold - warm" & l_Signed & "30"}
            Case RasterActionType.Gamma : Return {"Gamma (darker - lighter)" & l_Signed & "30"}
            Case RasterActionType.L_NET_BlurPreset_Soften : Return {"Amount (0 - 100)=0"}
            Case RasterActionType.L_NET_BlurPreset_SoftenMore : Return {"Amount (0 - 100)=10"}
            Case RasterActionType.SharpenLight, RasterActionType.L_NET_BlurPreset_LightBlur, RasterActionType.L_NET_ModerateMedianFilter, RasterActionType.L_NET_ReduceNoiseAuto : Return {"Amount (0 - 100)=20"}
            Case RasterActionType.SharpenExtreme, RasterActionType.L_NET_BlurPreset_ExtremeBlur, RasterActionType.L_NET_ExtremeMedianFilter, RasterActionType.L_NET_ReduceNoiseAutoSuper : Return {"Amount (0 - 100)=80"}
        End Select
        Return {"Amount (0 - 100)=50"}
    End Function

    ''' <summary>Applies the action to the active layer inside the selection as one history step.</summary>
    Private Sub RunRaster(ByVal l_Action As RasterActionType, ByVal l_Values() As Double, ByVal l_Description As String)
        Dim l_Bmp As Bitmap = ActiveLayer.Bmp
        Dim l_Src() As Integer = PixelsOf(l_Bmp)
        Dim t As Double = l_Values(0) / 100
        Dim t1 As Double = If(l_Values.Length > 1, l_Values(1) / 100, 0), t2 As Double = If(l_Values.Length > 2, l_Values(2) / 100, 0)
        Dim l_Rnd As New Random()
        Dim cx As Double = l_W / 2, cy As Double = l_H / 2, l_Rmax As Double = Math.Sqrt(cx * cx + cy * cy)
        Dim l_Map As Func(Of Integer, Integer, Color, Color) = Nothing
        Dim l_Warp As Func(Of Double, Double, PointF) = Nothing

        ' Whole-layer statistics used by the automatic corrections and the histogram.
        Dim l_Min() As Integer = {255, 255, 255}, l_Max() As Integer = {0, 0, 0}, l_Sum() As Double = {0, 0, 0}
        Dim l_Hist(255) As Integer
        For Each l_P As Integer In l_Src
            Dim c As Color = Color.FromArgb(l_P)
            Dim l_Ch() As Integer = {c.R, c.G, c.B}
            For k As Integer = 0 To 2
                l_Min(k) = Math.Min(l_Min(k), l_Ch(k)) : l_Max(k) = Math.Max(l_Max(k), l_Ch(k)) : l_Sum(k) += l_Ch(k)
            Next
            l_Hist(CInt(Lum(c))) += 1
        Next
        Dim l_Mean() As Double = {l_Sum(0) / l_Src.Length, l_Sum(1) / l_Src.Length, l_Sum(2) / l_Src.Length}
        Dim l_LoAll As Integer = Math.Min(l_Min(0), Math.Min(l_Min(1), l_Min(2))), l_HiAll As Integer = Math.Max(l_Max(0), Math.Max(l_Max(1), l_Max(2)))
        Dim l_Stretch As Func(Of Double, Integer, Integer, Double) = Function(v, lo, hi) If(hi > lo, (v - lo) * 255 / (hi - lo), v)
        Dim l_Gray As Double = (l_Mean(0) + l_Mean(1) + l_Mean(2)) / 3
        ' Moves the colour's saturation by f (0 = unchanged) and its lightness by dl (-1..1).
        Dim l_Sat As Func(Of Color, Double, Double, Color) = Function(c, f, dl) Rgb(c.A, Lum(c) + (c.R - Lum(c)) * (1 + f) + dl * 255, Lum(c) + (c.G - Lum(c)) * (1 + f) + dl * 255, Lum(c) + (c.B - Lum(c)) * (1 + f) + dl * 255)

        Select Case l_Action
            Case RasterActionType.ShowHistogram
                ShowHistogramView(l_Hist, l_Mean, l_Min, l_Max)
                Return
            Case RasterActionType.Negative
                l_Map = Function(x, y, c) Color.FromArgb(c.A, 255 - c.R, 255 - c.G, 255 - c.B)
            Case RasterActionType.GrayScale, RasterActionType.L_NET_FadeToGray
                l_Map = Function(x, y, c) l_Sat(c, -If(l_Action = RasterActionType.GrayScale, 1, t), 0)
            Case RasterActionType.BrightnessAndContrast
                l_Map = Function(x, y, c) Rgb(c.A, (c.R - 128) * (1 + t1) + 128 + t * 128, (c.G - 128) * (1 + t1) + 128 + t * 128, (c.B - 128) * (1 + t1) + 128 + t * 128)
            Case RasterActionType.RGB
                l_Map = Function(x, y, c) Rgb(c.A, c.R * (1 + t), c.G * (1 + t1), c.B * (1 + t2))
            Case RasterActionType.RGB_Abs
                l_Map = Function(x, y, c) Rgb(c.A, c.R + t * 255, c.G + t1 * 255, c.B + t2 * 255)
            Case RasterActionType.Hue_Saturation, RasterActionType.ScanLine
                l_Map = Function(x, y, c)
                            Dim h, s, l As Double, r, g, b As Integer
                            ClsColors.RGBToHSL(c.R, c.G, c.B, h, s, l)
                            ClsColors.HSLToRGB((h + t * 180 + 360) Mod 360, Math.Max(0, Math.Min(1, s * (1 + t1))), If(l_Action = RasterActionType.ScanLine, l, Math.Max(0, Math.Min(1, l + t2 / 2))), r, g, b)
                            Dim l_V As Double = If(l_Action = RasterActionType.ScanLine, 1 + t2, 1)
                            Return Rgb(c.A, r * l_V, g * l_V, b * l_V)
                        End Function
            Case RasterActionType.ColorEnhance, RasterActionType.L_NET_MacroEnhance
                l_Map = Function(x, y, c) l_Sat(c, t, 0)
            Case RasterActionType.SolarizeHistogramAdjusts
                l_Map = Function(x, y, c) l_Sat(Rgb(c.A, l_Stretch(c.R, l_LoAll, l_HiAll), l_Stretch(c.G, l_LoAll, l_HiAll), l_Stretch(c.B, l_LoAll, l_HiAll)), t, 0)
            Case RasterActionType.AutoContrast, RasterActionType.AutoMacroEnhance
                l_Map = Function(x, y, c) Rgb(c.A, l_Stretch(c.R, l_LoAll, l_HiAll), l_Stretch(c.G, l_LoAll, l_HiAll), l_Stretch(c.B, l_LoAll, l_HiAll))
            Case RasterActionType.AutoBrightness
                l_Map = Function(x, y, c) Rgb(c.A, c.R + 128 - l_Gray, c.G + 128 - l_Gray, c.B + 128 - l_Gray)
            Case RasterActionType.HistogramsAutoTune
                ' Equalisation: each luminance moves to its place in the cumulative histogram.
                Dim l_Cdf(255) As Double, l_Run As Double = 0
                For i As Integer = 0 To 255
                    l_Run += l_Hist(i) : l_Cdf(i) = l_Run * 255 / l_Src.Length
                Next
                l_Map = Function(x, y, c)
                            Dim d As Double = l_Cdf(CInt(Lum(c))) - Lum(c)
                            Return Rgb(c.A, c.R + d, c.G + d, c.B + d)
                        End Function
            Case RasterActionType.AutoColors, RasterActionType.AutoWhiteBalance, RasterActionType.AutoWhiteBalance_FromPPP, RasterActionType.AutoBlackAndWhiteBalance
                l_Map = Function(x, y, c) Rgb(c.A, l_Stretch(c.R, l_Min(0), l_Max(0)), l_Stretch(c.G, l_Min(1), l_Max(1)), l_Stretch(c.B, l_Min(2), l_Max(2)))
            Case RasterActionType.WhiteBalance_GrayWorld
                l_Map = Function(x, y, c) Rgb(c.A, c.R * l_Gray / Math.Max(1, l_Mean(0)), c.G * l_Gray / Math.Max(1, l_Mean(1)), c.B * l_Gray / Math.Max(1, l_Mean(2)))
            Case RasterActionType.Gamma, RasterActionType.AutoCorrectDarkPictures, RasterActionType.Log, RasterActionType.Exp
                ' A tone curve per channel: gamma (the dark-picture correction picks the gamma that brings the mean to the middle), or a log / exp stretch.
                Dim l_G As Double = If(l_Action = RasterActionType.AutoCorrectDarkPictures, If(l_Gray < 128, Math.Log(Math.Max(1, l_Gray) / 255) / Math.Log(0.5), 1), 2 ^ (t * 1.5))
                Dim k As Double = 1 + t * 20
                Dim l_Curve As Func(Of Integer, Double) = Function(v)
                                                              If l_Action = RasterActionType.Log Then Return 255 * Math.Log(1 + k * v / 255) / Math.Log(1 + k)
                                                              If l_Action = RasterActionType.Exp Then Return 255 * ((1 + k) ^ (v / 255) - 1) / k
                                                              Return 255 * (v / 255) ^ (1 / l_G)
                                                          End Function
                l_Map = Function(x, y, c) Rgb(c.A, l_Curve(c.R), l_Curve(c.G), l_Curve(c.B))
            Case RasterActionType.Advanced_Curves, RasterActionType.L_NET_BlackWhitephotograph
                Dim l_S As Func(Of Double, Double) = Function(v) 255 / (1 + Math.Exp(-(v - 128) * (0.01 + t * 0.05)))
                l_Map = Function(x, y, c)
                            If l_Action = RasterActionType.L_NET_BlackWhitephotograph Then c = l_Sat(c, -1, 0)
                            Return Rgb(c.A, l_S(c.R), l_S(c.G), l_S(c.B))
                        End Function
            Case RasterActionType.ColdHot, RasterActionType.School_AdjustTemperature
                l_Map = Function(x, y, c) Rgb(c.A, c.R + t * 60, c.G + t * 10, c.B - t * 60)
            Case RasterActionType.L_NET_Sepia, RasterActionType.L_NET_DuoTone, RasterActionType.L_NET_Colorise, RasterActionType.L_NET_Metalise
                ' Tints: the luminance is redrawn between a dark and a light colour (sepia browns, duotone, the colorize hue, metal's rippled steel).
                Dim l_Hue As Double = t * 360, r0, g0, b0, r1, g1, b1 As Integer
                ClsColors.HSLToRGB(l_Hue, 0.8, 0.25, r0, g0, b0)
                ClsColors.HSLToRGB((l_Hue + 40) Mod 360, 0.8, 0.85, r1, g1, b1)
                Dim l_Dark As Color = Color.FromArgb(r0, g0, b0), l_Light As Color = Color.FromArgb(r1, g1, b1)
                If l_Action = RasterActionType.L_NET_Sepia Then l_Dark = Color.FromArgb(CInt(60 * t + 30), 25, 5) : l_Light = Color.FromArgb(255, 235, 190)
                If l_Action = RasterActionType.L_NET_Metalise Then l_Dark = Color.FromArgb(30, 35, 45) : l_Light = Color.FromArgb(220, 230, 240)
                l_Map = Function(x, y, c)
                            Dim l As Double = Lum(c) / 255
                            If l_Action = RasterActionType.L_NET_Metalise Then l = 0.5 - 0.5 * Math.Cos(l * Math.PI * (1 + t * 4))
                            If l_Action = RasterActionType.L_NET_Colorise Then Return Rgb(c.A, l_Dark.R * 2 * l, l_Dark.G * 2 * l, l_Dark.B * 2 * l)
                            Return Rgb(c.A, l_Dark.R + (l_Light.R - CInt(l_Dark.R)) * l, l_Dark.G + (l_Light.G - CInt(l_Dark.G)) * l, l_Dark.B + (l_Light.B - CInt(l_Dark.B)) * l)
                        End Function
            Case RasterActionType.L_NET_Solarise
                l_Map = Function(x, y, c) Color.FromArgb(c.A, If(c.R > 255 * t, 255 - c.R, c.R), If(c.G > 255 * t, 255 - c.G, c.G), If(c.B > 255 * t, 255 - c.B, c.B))
            Case RasterActionType.L_NET_Poterize, RasterActionType.ConvertToDitheredXColors_FSD, RasterActionType.L_NET_PaintEffect
                Dim l_Step As Double = 255 / Math.Max(1, Math.Round(2 + (1 - t) * 6))
                l_Map = Function(x, y, c) Rgb(c.A, Math.Round(c.R / l_Step) * l_Step, Math.Round(c.G / l_Step) * l_Step, Math.Round(c.B / l_Step) * l_Step)
            Case RasterActionType.ConvertToMono_FINE, RasterActionType.ConvertToMono_AUTOREDUCE, RasterActionType.ConvertToMono_UsingThResHold, RasterActionType.ConvertToMono_DITHERING
                Dim l_Th As Double = If(l_Action = RasterActionType.ConvertToMono_AUTOREDUCE, l_Gray, If(l_Action = RasterActionType.ConvertToMono_UsingThResHold, t * 255, 128))
                l_Map = Function(x, y, c)
                            ' Dithering adds an ordered 4 x 4 threshold pattern.
                            Dim l_Noise As Double = If(l_Action = RasterActionType.ConvertToMono_DITHERING, ((x Mod 4) * 4 + (y Mod 4) - 7.5) * 12, 0)
                            Dim v As Integer = If(Lum(c) + l_Noise >= l_Th, 255, 0)
                            Return Color.FromArgb(c.A, v, v, v)
                        End Function
            Case RasterActionType.L_NET_SwapPixelsRGBtoBGR
                l_Map = Function(x, y, c) Color.FromArgb(c.A, c.B, c.G, c.R)
            Case RasterActionType.L_NET_XORizePixelOperation
                Dim l_X As Integer = CInt(t * 255)
                l_Map = Function(x, y, c) Color.FromArgb(c.A, c.R Xor l_X, c.G Xor l_X, c.B Xor l_X)
            Case RasterActionType.L_NET_AutoRedEyeReduction, RasterActionType.L_NET_AdvancedRedEyeReduction
                l_Map = Function(x, y, c) If(c.R > 1.5 * Math.Max(c.G, c.B), Color.FromArgb(c.A, (CInt(c.G) + c.B) \ 2, c.G, c.B), c)
            Case RasterActionType.L_NET_OnFire
                l_Map = Function(x, y, c)
                            Dim f As Double = t * y / l_H
                            Return Rgb(c.A, c.R + f * 255, c.G + f * 120, c.B - f * 100)
                        End Function
            Case RasterActionType.L_NET_BinaryNoise, RasterActionType.L_NET_Uniform, RasterActionType.L_NET_RGBNoise
                l_Map = Function(x, y, c)
                            If l_Action = RasterActionType.L_NET_BinaryNoise Then Return If(l_Rnd.NextDouble() < t * 0.2, If(l_Rnd.Next(2) = 0, Color.Black, Color.White), c)
                            Dim n As Double = (l_Rnd.NextDouble() - 0.5) * t * 160
                            If l_Action = RasterActionType.L_NET_Uniform Then Return Rgb(c.A, c.R + n, c.G + n, c.B + n)
                            Return Rgb(c.A, c.R + n, c.G + (l_Rnd.NextDouble() - 0.5) * t * 160, c.B + (l_Rnd.NextDouble() - 0.5) * t * 160)
                        End Function
            Case RasterActionType.SharpenLight, RasterActionType.SharpenMedium, RasterActionType.SharpenExtreme, RasterActionType.SharpenWithUserSettings, RasterActionType.UnSharpMask, RasterActionType.L_NET_SuperSharp
                ' Unsharp masking: the difference from a blurred copy is added back.
                Using l_Blur As New Bitmap(l_Bmp)
                    BoxBlur(l_Blur, Nothing, 1 + CInt(t * 2))
                    Dim l_B() As Integer = PixelsOf(l_Blur)
                    l_Map = Function(x, y, c)
                                Dim s As Color = Color.FromArgb(l_B(y * l_W + x)), k As Double = t * 3
                                Return Rgb(c.A, c.R + (CInt(c.R) - s.R) * k, c.G + (CInt(c.G) - s.G) * k, c.B + (CInt(c.B) - s.B) * k)
                            End Function
                End Using
            Case RasterActionType.L_NET_BlurPreset_Soften, RasterActionType.L_NET_BlurPreset_SoftenMore, RasterActionType.L_NET_BlurPreset_LightBlur, RasterActionType.L_NET_BlurPreset_MediumBlur, RasterActionType.L_NET_BlurPreset_ExtremeBlur, RasterActionType.L_NET_CustomBlur, RasterActionType.L_NET_GaussianBlur
                BeginStep(l_Description)
                BoxBlur(l_Bmp, l_SelMask, 1 + CInt(t * 10))
                If l_Action = RasterActionType.L_NET_GaussianBlur Then BoxBlur(l_Bmp, l_SelMask, 1 + CInt(t * 10))
                EndStep()
                Return
            Case RasterActionType.L_NET_ModerateMedianFilter, RasterActionType.L_NET_ExtremeMedianFilter, RasterActionType.L_NET_ReduceNoiseAuto, RasterActionType.L_NET_ReduceNoiseAutoSuper, RasterActionType.L_NET_RemoveNoiseAdvancedCustom, RasterActionType.L_NET_MorphingFilters, RasterActionType.RetouchMask
                ' Median of the square around each pixel (morphing takes its minimum: an erosion).
                Dim l_R As Integer = 1 + CInt(t * 2)
                l_Map = Function(x, y, c)
                            Dim l_Vals As New List(Of Color)
                            For dy As Integer = -l_R To l_R
                                For dx As Integer = -l_R To l_R
                                    l_Vals.Add(At(l_Src, x + dx, y + dy))
                                Next
                            Next
                            Dim l_Mid As Integer = If(l_Action = RasterActionType.L_NET_MorphingFilters, 0, l_Vals.Count \ 2)
                            Return Color.FromArgb(c.A, l_Vals.Select(Function(v) v.R).OrderBy(Function(v) v).ElementAt(l_Mid), l_Vals.Select(Function(v) v.G).OrderBy(Function(v) v).ElementAt(l_Mid), l_Vals.Select(Function(v) v.B).OrderBy(Function(v) v).ElementAt(l_Mid))
                        End Function
            Case RasterActionType.L_NET_ClassicEdgeDetect, RasterActionType.L_NET_ShenCastan, RasterActionType.L_NET_SobelEdgeDetect, RasterActionType.L_NET_NeonLight,
                 RasterActionType.L_NET_Stamp1, RasterActionType.L_NET_Stamp2, RasterActionType.L_NET_BumpusMapus, RasterActionType.L_NET_CustomFilters
                ' Sobel gradients of the luminance: edges (magnitude), neon (coloured edges), relief (emboss, bump map, stamps).
                l_Map = Function(x, y, c)
                            Dim gx As Double = Lum(At(l_Src, x + 1, y - 1)) + 2 * Lum(At(l_Src, x + 1, y)) + Lum(At(l_Src, x + 1, y + 1)) - Lum(At(l_Src, x - 1, y - 1)) - 2 * Lum(At(l_Src, x - 1, y)) - Lum(At(l_Src, x - 1, y + 1))
                            Dim gy As Double = Lum(At(l_Src, x - 1, y + 1)) + 2 * Lum(At(l_Src, x, y + 1)) + Lum(At(l_Src, x + 1, y + 1)) - Lum(At(l_Src, x - 1, y - 1)) - 2 * Lum(At(l_Src, x, y - 1)) - Lum(At(l_Src, x + 1, y - 1))
                            Dim e As Double = (gx + gy) * (0.25 + t)
                            Select Case l_Action
                                Case RasterActionType.L_NET_CustomFilters : Return Rgb(c.A, 128 + e, 128 + e, 128 + e)
                                Case RasterActionType.L_NET_BumpusMapus : Return Rgb(c.A, c.R + e, c.G + e, c.B + e)
                                Case RasterActionType.L_NET_Stamp1, RasterActionType.L_NET_Stamp2
                                    Dim v As Integer = If(Lum(c) + If(l_Action = RasterActionType.L_NET_Stamp2, e, 0) >= 128, 255, 0)
                                    Return Color.FromArgb(c.A, v, v, v)
                                Case RasterActionType.L_NET_NeonLight
                                    Dim m As Double = Math.Min(1, Math.Sqrt(gx * gx + gy * gy) / 255 * (1 + t * 3))
                                    Return Rgb(c.A, c.R * m * 2, c.G * m * 2, c.B * m * 2)
                            End Select
                            Dim l_Mag As Double = Math.Sqrt(gx * gx + gy * gy) * (0.5 + t)
                            Return Rgb(c.A, l_Mag, l_Mag, l_Mag)
                        End Function
            Case RasterActionType.L_NET_Mosaic, RasterActionType.L_NET_Pixelate
                Dim l_Cell As Integer = 2 + CInt(t * 30)
                l_Map = Function(x, y, c) At(l_Src, (x \ l_Cell) * l_Cell + l_Cell \ 2, (y \ l_Cell) * l_Cell + l_Cell \ 2)
            Case RasterActionType.L_NET_MotionBlur, RasterActionType.L_NET_WindBlur, RasterActionType.L_NET_CustomMotionBlur, RasterActionType.L_NET_ZoomBlur, RasterActionType.L_NET_RadialBlur, RasterActionType.L_NET_SpiralBlur
                BeginStep(l_Description)
                Dim l_Len As Double = 4 + t * 40
                SampleBlur(l_Bmp, l_Src, Function(x, y, s)
                                             Select Case l_Action
                                                 Case RasterActionType.L_NET_ZoomBlur : Return New PointF(CSng(cx + (x - cx) * (1 - s * t * 0.3)), CSng(cy + (y - cy) * (1 - s * t * 0.3)))
                                                 Case RasterActionType.L_NET_RadialBlur, RasterActionType.L_NET_SpiralBlur
                                                     Dim a As Double = (s - 0.5) * t * 0.3, k As Double = If(l_Action = RasterActionType.L_NET_SpiralBlur, 1 - s * t * 0.2, 1)
                                                     Return New PointF(CSng(cx + ((x - cx) * Math.Cos(a) - (y - cy) * Math.Sin(a)) * k), CSng(cy + ((x - cx) * Math.Sin(a) + (y - cy) * Math.Cos(a)) * k))
                                             End Select
                                             Return New PointF(CSng(x - s * l_Len), y)
                                         End Function)
                EndStep()
                Return
            Case RasterActionType.L_NET_WaveFlag, RasterActionType.L_NET_TriangularWave, RasterActionType.L_NET_SquareWave, RasterActionType.L_NET_StepWave, RasterActionType.L_NET_ZigzagWave, RasterActionType.L_NET_UnderWaterEffect, RasterActionType.L_NET_RandomEffect, RasterActionType.L_NET_MarbelEffect
                Dim l_Amp As Double = 2 + t * 20
                l_Warp = Function(x, y)
                             Dim ph As Double = y / 20.0, w As Double
                             Select Case l_Action
                                 Case RasterActionType.L_NET_TriangularWave, RasterActionType.L_NET_ZigzagWave : w = 2 * Math.Abs(ph / Math.PI Mod 2 - 1) - 1
                                 Case RasterActionType.L_NET_SquareWave, RasterActionType.L_NET_StepWave : w = Math.Sign(Math.Sin(ph))
                                 Case RasterActionType.L_NET_RandomEffect : w = l_Rnd.NextDouble() * 2 - 1
                                 Case RasterActionType.L_NET_MarbelEffect : w = Math.Sin((x + y) / 8.0 + 2 * Math.Sin(x / 5.0))
                                 Case Else : w = Math.Sin(ph)
                             End Select
                             Return New PointF(CSng(x + w * l_Amp), CSng(y + If(l_Action = RasterActionType.L_NET_UnderWaterEffect, Math.Sin(x / 15.0) * l_Amp / 2, 0)))
                         End Function
            Case RasterActionType.L_NET_Spin, RasterActionType.L_NET_SpinWave, RasterActionType.L_NET_CircularCoordinatesAutoLayer
                l_Warp = Function(x, y)
                             Dim dx As Double = x - cx, dy As Double = y - cy, r As Double = Math.Sqrt(dx * dx + dy * dy)
                             If l_Action = RasterActionType.L_NET_CircularCoordinatesAutoLayer Then Return New PointF(CSng((Math.Atan2(dy, dx) + Math.PI) / (2 * Math.PI) * l_W), CSng(r / l_Rmax * l_H))
                             Dim a As Double = (1 - r / l_Rmax) * t * Math.PI * If(l_Action = RasterActionType.L_NET_SpinWave, Math.Sin(r / 10), 1)
                             Return New PointF(CSng(cx + dx * Math.Cos(a) - dy * Math.Sin(a)), CSng(cy + dx * Math.Sin(a) + dy * Math.Cos(a)))
                         End Function
            Case RasterActionType.L_NET_Pinch, RasterActionType.L_NET_Fisheye, RasterActionType.L_NET_Lens1, RasterActionType.L_NET_Lens2, RasterActionType.L_NET_SphereEffect
                ' Radial warps: the distance from the centre is raised to a power (pinch shrinks the middle, the lenses magnify it).
                Dim l_Pow As Double = If(l_Action = RasterActionType.L_NET_Pinch, 1 - t * 0.7, 1 + t)
                l_Warp = Function(x, y)
                             Dim dx As Double = x - cx, dy As Double = y - cy, r As Double = Math.Sqrt(dx * dx + dy * dy) / l_Rmax
                             If r = 0 Then Return New PointF(CSng(x), CSng(y))
                             Dim k As Double = r ^ l_Pow / r
                             Return New PointF(CSng(cx + dx * k), CSng(cy + dy * k))
                         End Function
            Case RasterActionType.L_NET_Cylinder_VerticalAxis, RasterActionType.L_NET_Cylinder_HorizontalAxis, RasterActionType.L_NET_Shear
                l_Warp = Function(x, y)
                             If l_Action = RasterActionType.L_NET_Shear Then Return New PointF(CSng(x + (y - cy) * t), CSng(y))
                             If l_Action = RasterActionType.L_NET_Cylinder_VerticalAxis Then Return New PointF(CSng(cx + cx * Math.Sin((x - cx) / cx * Math.PI / 2)), CSng(y))
                             Return New PointF(CSng(x), CSng(cy + cy * Math.Sin((y - cy) / cy * Math.PI / 2)))
                         End Function
            Case RasterActionType.L_NET_SparkelsEffect, RasterActionType.L_NET_Stars, RasterActionType.L_NET_StarDust, RasterActionType.L_NET_Fireworks, RasterActionType.L_NET_Bubbles
                BeginStep(l_Description)
                Using l_Over As New Bitmap(l_W, l_H, PixelFormat.Format32bppArgb)
                    Using g As Graphics = Graphics.FromImage(l_Over), l_Pen As New Pen(Color.White, 1)
                        g.SmoothingMode = SmoothingMode.AntiAlias
                        For i As Integer = 1 To CInt(5 + t * 80)
                            Dim x As Single = l_Rnd.Next(l_W), y As Single = l_Rnd.Next(l_H), s As Single = CSng(2 + l_Rnd.NextDouble() * (4 + t * 20))
                            l_Pen.Color = If(l_Action = RasterActionType.L_NET_Fireworks, Color.FromArgb(l_Rnd.Next(128, 256), l_Rnd.Next(128, 256), l_Rnd.Next(128, 256)), Color.FromArgb(220, Color.White))
                            If l_Action = RasterActionType.L_NET_Bubbles Then
                                g.DrawEllipse(l_Pen, x - s, y - s, 2 * s, 2 * s)
                            ElseIf l_Action = RasterActionType.L_NET_Fireworks Then
                                For k As Integer = 0 To 11
                                    g.DrawLine(l_Pen, x, y, CSng(x + 2 * s * Math.Cos(k * Math.PI / 6)), CSng(y + 2 * s * Math.Sin(k * Math.PI / 6)))
                                Next
                            Else
                                g.DrawLine(l_Pen, x - s, y, x + s, y) : g.DrawLine(l_Pen, x, y - s, x, y + s)
                                If l_Action <> RasterActionType.L_NET_StarDust Then g.DrawLine(l_Pen, x - s / 2, y - s / 2, x + s / 2, y + s / 2) : g.DrawLine(l_Pen, x - s / 2, y + s / 2, x + s / 2, y - s / 2)
                            End If
                        Next
                    End Using
                    If l_SelMask IsNot Nothing Then MapPixels(l_Over, Nothing, Function(x, y, c) Color.FromArgb(CInt(c.A) * l_SelMask(y * l_W + x) \ 255, c))
                    Using g As Graphics = Graphics.FromImage(l_Bmp)
                        g.DrawImageUnscaled(l_Over, 0, 0)
                    End Using
                End Using
                EndStep()
                Return
            Case Else
                ' ColorReplace: every pixel close to the image's mean colour is pushed toward its complement.
                l_Map = Function(x, y, c) If(Math.Abs(c.R - l_Mean(0)) + Math.Abs(c.G - l_Mean(1)) + Math.Abs(c.B - l_Mean(2)) < 30 + t * 150, Rgb(c.A, 255 - l_Mean(0), 255 - l_Mean(1), 255 - l_Mean(2)), c)
        End Select

        If l_Warp IsNot Nothing Then l_Map = Function(x, y, c)
                                                 Dim p As PointF = l_Warp(x, y)
                                                 Return At(l_Src, p.X, p.Y)
                                             End Function
        BeginStep(l_Description)
        MapPixels(l_Bmp, l_SelMask, l_Map)
        EndStep()
    End Sub

    ''' <summary>The histogram view: the luminance histogram drawn as bars, with each channel's mean and range.</summary>
    Private Sub ShowHistogramView(ByVal l_Hist() As Integer, ByVal l_Mean() As Double, ByVal l_Min() As Integer, ByVal l_Max() As Integer)
        Dim l_Top As Integer = Math.Max(1, l_Hist.Max())
        Dim l_Chart As New Bitmap(256, 120)
        Using g As Graphics = Graphics.FromImage(l_Chart)
            g.Clear(Color.White)
            For i As Integer = 0 To 255
                g.DrawLine(Pens.Black, i, 119, i, 119 - CInt(119L * l_Hist(i) \ l_Top))
            Next
        End Using
        Using l_Frm As New Form With {.Text = "Histogram", .FormBorderStyle = FormBorderStyle.FixedDialog, .MaximizeBox = False, .MinimizeBox = False,
                                      .StartPosition = FormStartPosition.CenterParent, .ShowInTaskbar = False, .ClientSize = New Size(276, 200)}
            l_Frm.Controls.Add(New PictureBox With {.Image = l_Chart, .Location = New Point(10, 10), .Size = l_Chart.Size})
            l_Frm.Controls.Add(New Label With {.Location = New Point(10, 135), .Size = New Size(256, 30),
                                               .Text = "Mean R " & CInt(l_Mean(0)) & " G " & CInt(l_Mean(1)) & " B " & CInt(l_Mean(2)) & vbCrLf & "Range R " & l_Min(0) & "-" & l_Max(0) & " G " & l_Min(1) & "-" & l_Max(1) & " B " & l_Min(2) & "-" & l_Max(2)})
            Dim l_Ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(190, 168)}
            l_Frm.Controls.Add(l_Ok) : l_Frm.AcceptButton = l_Ok : l_Frm.CancelButton = l_Ok
            l_Frm.ShowDialog(Me)
        End Using
        l_Chart.Dispose()
    End Sub
#End Region

#Region "Vectorial effects"
    ''' <summary>
    ''' Draws the effect around the object: the selected part of the active layer, or its opaque part. Shadows, glows,
    ''' outlines and 3D go outside the object (a layer opaque everywhere is taken inset by the effect's size, so they have room), inner shadows, glows and inlines inside its edge; bevel and emboss light it from the
    ''' angle; perspective narrows its top.
    ''' </summary>
    Public Sub ApplyVectorialActionViaUserInterface(ByVal l_EffectType As VectorialEffectTypes, ByVal l_ForeStyle As Cls2010Styles, ByVal l_BackStyle As Cls2010Styles, ByVal l_Dialog As DlgVectorialActions)
        If l_Dialog Is Nothing Then l_Dialog = New DlgVectorialActions
        l_Dialog.EffectType = l_EffectType
        If l_ForeStyle IsNot Nothing Then l_Dialog.EffectColor = l_ForeStyle.PosStyleType_m_SolidColor
        If l_Dialog.ShowDialog(Me) <> DialogResult.OK Then Return
        Dim l_Size As Integer = Math.Max(1, l_Dialog.EffectSize)
        Dim l_Fore As Color = Color.FromArgb(Clamp(l_Dialog.EffectOpacity * 2.55), l_Dialog.EffectColor)
        Dim l_Cos As Double = Math.Cos(l_Dialog.EffectAngle * Math.PI / 180), l_Sin As Double = Math.Sin(l_Dialog.EffectAngle * Math.PI / 180)
        Dim l_OffX As Integer = CInt(l_Size * l_Cos), l_OffY As Integer = CInt(l_Size * l_Sin)
        Dim l_Bmp As Bitmap = ActiveLayer.Bmp
        Dim l_Src() As Integer = PixelsOf(l_Bmp)
        Dim l_Shape As Byte() = If(l_SelMask, AlphaOf(l_Bmp))
        Dim l_In As Func(Of Byte(), Integer, Integer, Double) = Function(m, x, y) If(x >= 0 AndAlso y >= 0 AndAlso x < l_W AndAlso y < l_H, m(y * l_W + x) / 255, 0)
        Dim l_Mix As Func(Of Color, Color, Double, Color) = Function(c, f, k) Rgb(c.A, c.R + (CInt(f.R) - c.R) * k, c.G + (CInt(f.G) - c.G) * k, c.B + (CInt(f.B) - c.B) * k)
        Dim l_Map As Func(Of Integer, Integer, Color, Color)
        Select Case l_EffectType
            Case VectorialEffectTypes.VectorialShadow, VectorialEffectTypes.VectorialGlow, VectorialEffectTypes.Vectorial_Outline, VectorialEffectTypes.Vectorial_3D
                ' Outside effects: the object's shape (offset for shadow and 3D, grown for outline and glow, soft for shadow and glow) painted behind it.
                If Array.TrueForAll(l_Shape, Function(b) b = 255) Then l_Shape = GrowMask(l_Shape, -l_Size)
                Dim l_Under As Byte() = If(l_EffectType = VectorialEffectTypes.VectorialGlow OrElse l_EffectType = VectorialEffectTypes.Vectorial_Outline, GrowMask(l_Shape, l_Size), l_Shape)
                If l_EffectType = VectorialEffectTypes.VectorialShadow OrElse l_EffectType = VectorialEffectTypes.VectorialGlow Then l_Under = FeatherMask(l_Under, Math.Max(1, l_Size \ 2))
                Dim l_Shift As Boolean = (l_EffectType = VectorialEffectTypes.VectorialShadow OrElse l_EffectType = VectorialEffectTypes.Vectorial_3D)
                l_Map = Function(x, y, c)
                            Dim s As Double = l_In(l_Shape, x, y), e As Double = l_In(l_Under, x - If(l_Shift, l_OffX, 0), y - If(l_Shift, l_OffY, 0)) * l_Fore.A / 255 * (1 - s)
                            Dim a As Double = c.A / 255, l_Out As Double = e + a * (1 - e)
                            If l_Out <= 0 Then Return Color.Transparent
                            Return Rgb(Clamp(l_Out * 255), (l_Fore.R * e + c.R * a * (1 - e)) / l_Out, (l_Fore.G * e + c.G * a * (1 - e)) / l_Out, (l_Fore.B * e + c.B * a * (1 - e)) / l_Out)
                        End Function
            Case VectorialEffectTypes.VectorialInnerShadow, VectorialEffectTypes.VectorialInnerGlow, VectorialEffectTypes.Vectorial_Inline
                ' Inside effects: the band between the shape and its shrunk (inner shadow: offset) copy, in the effect colour.
                Dim l_Inner As Byte() = GrowMask(l_Shape, -l_Size)
                If l_EffectType <> VectorialEffectTypes.Vectorial_Inline Then l_Inner = FeatherMask(l_Inner, Math.Max(1, l_Size \ 2))
                Dim l_Shift As Integer = If(l_EffectType = VectorialEffectTypes.VectorialInnerShadow, 1, 0)
                l_Map = Function(x, y, c) l_Mix(c, l_Fore, l_In(l_Shape, x, y) * (1 - l_In(l_Inner, x - l_OffX * l_Shift, y - l_OffY * l_Shift)) * l_Fore.A / 255)
            Case VectorialEffectTypes.Vectorial_Perspective
                ' Each row is narrowed toward the centre, the top most: the object leans back.
                l_Map = Function(x, y, c)
                            Dim k As Double = 1 - (1 - y / Math.Max(1, l_H - 1)) * Math.Min(0.9, l_Size / 30)
                            Dim sx As Double = l_W / 2 + (x - l_W / 2) / k
                            If sx < 0 OrElse sx > l_W - 1 Then Return Color.Transparent
                            Return At(l_Src, sx, y)
                        End Function
            Case Else
                ' Bevel and emboss: light from the angle on the slope of the shape's soft edge (bevel) or of the picture's luminance (emboss).
                Dim l_Soft As Byte() = FeatherMask(GrowMask(l_Shape, -l_Size \ 2), Math.Max(1, l_Size \ 2))
                Dim l_Emboss As Boolean = (l_EffectType = VectorialEffectTypes.VectorialEmboss)
                l_Map = Function(x, y, c)
                            Dim l_Slope As Double
                            If l_Emboss Then
                                l_Slope = (Lum(At(l_Src, x - l_Cos, y - l_Sin)) - Lum(At(l_Src, x + l_Cos, y + l_Sin))) * l_Size / 4
                            Else
                                l_Slope = (l_In(l_Soft, CInt(x - l_Cos), CInt(y - l_Sin)) - l_In(l_Soft, CInt(x + l_Cos), CInt(y + l_Sin))) * 255 * l_Size / 4
                            End If
                            l_Slope *= l_In(l_Shape, x, y) * l_Fore.A / 255
                            Return Rgb(c.A, c.R + l_Slope, c.G + l_Slope, c.B + l_Slope)
                        End Function
        End Select
        BeginStep(l_EffectType.ToString())
        MapPixels(l_Bmp, Nothing, Function(x, y, c) l_Map(x, y, Color.FromArgb(l_Src(y * l_W + x))))
        EndStep()
        RaiseEvent VectorialEffectsChangedViaUserInterface()
    End Sub
#End Region

#Region "Shared settings dialog"
    ''' <summary>One small dialog: a labelled text box per value, OK and Cancel. Returns the values, or Nothing on Cancel.</summary>
    Private Function AskValues(ByVal l_Title As String, ByVal l_Labels() As String, ByVal l_Defaults() As String) As String()
        Using l_Frm As New Form With {.Text = l_Title, .FormBorderStyle = FormBorderStyle.FixedDialog, .MaximizeBox = False, .MinimizeBox = False,
                                      .StartPosition = FormStartPosition.CenterParent, .ShowInTaskbar = False, .ClientSize = New Size(300, 50 + 30 * l_Labels.Length)}
            Dim l_Boxes As New List(Of TextBox)
            For i As Integer = 0 To l_Labels.Length - 1
                l_Frm.Controls.Add(New Label With {.Text = l_Labels(i), .Location = New Point(10, 13 + 30 * i), .AutoSize = True})
                Dim l_Box As New TextBox With {.Text = l_Defaults(i), .Location = New Point(180, 10 + 30 * i), .Width = 110}
                l_Frm.Controls.Add(l_Box)
                l_Boxes.Add(l_Box)
            Next
            Dim l_Ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(130, 15 + 30 * l_Labels.Length)}
            Dim l_Cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(215, 15 + 30 * l_Labels.Length)}
            l_Frm.Controls.Add(l_Ok) : l_Frm.Controls.Add(l_Cancel)
            l_Frm.AcceptButton = l_Ok : l_Frm.CancelButton = l_Cancel
            If l_Frm.ShowDialog(Me) <> DialogResult.OK Then Return Nothing
            Return l_Boxes.Select(Function(b) b.Text).ToArray()
        End Using
    End Function
#End Region

End Class
