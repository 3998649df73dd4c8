' Stand-in for the imaging engine PosIpCtl_2010: module MdlBitmapFunctions (colour maps on bitmaps).
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Public Module MdlBitmapFunctions

#Region "Colour maps"
    ''' <summary>
    ''' Inverts the colours. The image is changed in place (or replaced by a 32-bit copy);
    ''' l_ResultBmp receives the result. Pixels from (l_X, l_Y) on are processed and blended over the
    ''' original by l_BlendMode at l_Alpha/255 * l_Opacity.
    ''' </summary>
    Public Sub ApplyNegative(ByRef l_Image As Image, Optional ByRef l_ResultBmp As Bitmap = Nothing, Optional ByVal l_X As Integer = 0, Optional ByVal l_Y As Integer = 0,
                             Optional ByVal l_BlendMode As VObj_BlendMode = VObj_BlendMode.BlendMode_Normal, Optional ByVal l_Alpha As Integer = 255, Optional ByVal l_Opacity As Single = 1)
        Dim l_Lut(255) As Integer
        For i As Integer = 0 To 255 : l_Lut(i) = 255 - i : Next
        l_ResultBmp = MapPixels(l_Image, Sub(ByRef r, ByRef g, ByRef b)
                                             r = l_Lut(r) : g = l_Lut(g) : b = l_Lut(b)
                                         End Sub, l_X, l_Y, l_BlendMode, l_Alpha, l_Opacity)
    End Sub

    ''' <summary>
    ''' Brightness and contrast, both -100..100: v' = (v - 128) * c + 128 + brightness * 2.55.
    ''' </summary>
    Public Sub ApplyBrightnessContrast(ByRef l_Image As Image, ByVal l_Brightness As Single, ByVal l_Contrast As Single, Optional ByRef l_ResultBmp As Bitmap = Nothing,
                                       Optional ByVal l_X As Integer = 0, Optional ByVal l_Y As Integer = 0, Optional ByVal l_BlendMode As VObj_BlendMode = VObj_BlendMode.BlendMode_Normal,
                                       Optional ByVal l_Alpha As Integer = 255, Optional ByVal l_Opacity As Single = 1)
        Dim l_Factor As Double = (100 + l_Contrast) / 100
        l_Factor *= l_Factor
        Dim l_Lut(255) As Integer
        For i As Integer = 0 To 255
            l_Lut(i) = Clamp((i - 128) * l_Factor + 128 + l_Brightness * 2.55)
        Next
        l_ResultBmp = MapPixels(l_Image, Sub(ByRef r, ByRef g, ByRef b)
                                             r = l_Lut(r) : g = l_Lut(g) : b = l_Lut(b)
                                         End Sub, l_X, l_Y, l_BlendMode, l_Alpha, l_Opacity)
    End Sub

    ''' <summary>
    ''' Hue shift in degrees, saturation and lightness changes in percent (-100..100).
    ''' </summary>
    Public Sub ApplyHSL(ByRef l_Image As Image, ByVal l_Hue As Single, ByVal l_Saturation As Single, ByVal l_Lightness As Single, Optional ByRef l_ResultBmp As Bitmap = Nothing,
                        Optional ByVal l_X As Integer = 0, Optional ByVal l_Y As Integer = 0, Optional ByVal l_BlendMode As VObj_BlendMode = VObj_BlendMode.BlendMode_Normal,
                        Optional ByVal l_Alpha As Integer = 255, Optional ByVal l_Opacity As Single = 1)
        l_ResultBmp = MapPixels(l_Image, Sub(ByRef r, ByRef g, ByRef b)
                                             Dim h, s, l As Double
                                             ClsColors.RGBToHSL(r, g, b, h, s, l)
                                             h = (h + l_Hue + 360) Mod 360
                                             s = Math.Min(1, Math.Max(0, s * (1 + l_Saturation / 100)))
                                             l = Math.Min(1, Math.Max(0, IIf(l_Lightness >= 0, l + (1 - l) * l_Lightness / 100, l * (1 + l_Lightness / 100))))
                                             ClsColors.HSLToRGB(h, s, l, r, g, b)
                                         End Sub, l_X, l_Y, l_BlendMode, l_Alpha, l_Opacity)
    End Sub
#End Region

#Region "Pixel loop"
    Private Delegate Sub PixelMap(ByRef r As Integer, ByRef g As Integer, ByRef b As Integer)

    Friend Function Clamp(ByVal l_Value As Double) As Integer
        Return CInt(Math.Min(255, Math.Max(0, l_Value)))
    End Function

    ''' <summary>
    ''' The image as a 32-bit ARGB bitmap: the same object when it already is one, else a copy.
    ''' </summary>
    Friend Function To32bppBitmap(ByVal l_Image As Image) As Bitmap
        If TypeOf l_Image Is Bitmap AndAlso l_Image.PixelFormat = PixelFormat.Format32bppArgb Then Return l_Image
        Dim l_Bmp As New Bitmap(l_Image.Width, l_Image.Height, PixelFormat.Format32bppArgb)
        Using l_G As Graphics = Graphics.FromImage(l_Bmp)
            l_G.DrawImage(l_Image, 0, 0, l_Image.Width, l_Image.Height)
        End Using
        Return l_Bmp
    End Function

    ''' <summary>
    ''' Runs the map over every pixel from (l_X, l_Y) on and blends the mapped colour over the
    ''' original. Alpha is kept.
    ''' </summary>
    Private Function MapPixels(ByRef l_Image As Image, ByVal l_Map As PixelMap, ByVal l_X As Integer, ByVal l_Y As Integer,
                               ByVal l_BlendMode As VObj_BlendMode, ByVal l_Alpha As Integer, ByVal l_Opacity As Single) As Bitmap
        If l_Image Is Nothing Then Return Nothing
        Dim l_Bmp As Bitmap = To32bppBitmap(l_Image)
        Dim l_Data As BitmapData = l_Bmp.LockBits(New Rectangle(0, 0, l_Bmp.Width, l_Bmp.Height), ImageLockMode.ReadWrite, PixelFormat.Format32bppArgb)
        Dim l_Pixels(l_Bmp.Width * l_Bmp.Height - 1) As Integer
        Marshal.Copy(l_Data.Scan0, l_Pixels, 0, l_Pixels.Length)
        Dim l_Mix As Double = Math.Max(0, Math.Min(1, l_Alpha / 255 * l_Opacity))
        For y As Integer = Math.Max(0, l_Y) To l_Bmp.Height - 1
            For x As Integer = Math.Max(0, l_X) To l_Bmp.Width - 1
                Dim i As Integer = y * l_Bmp.Width + x
                Dim c As Integer = l_Pixels(i)
                Dim r0 As Integer = (c >> 16) And 255, g0 As Integer = (c >> 8) And 255, b0 As Integer = c And 255
                Dim r As Integer = r0, g As Integer = g0, b As Integer = b0
                l_Map(r, g, b)
                BlendRGB(l_BlendMode, r0, g0, b0, r, g, b)
                r = r0 + (r - r0) * l_Mix : g = g0 + (g - g0) * l_Mix : b = b0 + (b - b0) * l_Mix
                l_Pixels(i) = (c And &HFF000000) Or (r << 16) Or (g << 8) Or b
            Next
        Next
        Marshal.Copy(l_Pixels, 0, l_Data.Scan0, l_Pixels.Length)
        l_Bmp.UnlockBits(l_Data)
        If Not l_Bmp Is l_Image Then l_Image = l_Bmp
        Return l_Bmp
    End Function

    ''' <summary>
    ''' Blends a top colour (r, g, b) over a base colour (r0, g0, b0); the result goes to r, g, b.
    ''' </summary>
    Friend Sub BlendRGB(ByVal l_Mode As VObj_BlendMode, ByVal r0 As Integer, ByVal g0 As Integer, ByVal b0 As Integer, ByRef r As Integer, ByRef g As Integer, ByRef b As Integer)
        Select Case l_Mode
            Case VObj_BlendMode.Darken
                r = Math.Min(r, r0) : g = Math.Min(g, g0) : b = Math.Min(b, b0)
            Case VObj_BlendMode.Luminosity
                ' The base colour keeps its hue and saturation and takes the top's luminance.
                Dim l_Delta As Double = (0.299 * r + 0.587 * g + 0.114 * b) - (0.299 * r0 + 0.587 * g0 + 0.114 * b0)
                r = Clamp(r0 + l_Delta) : g = Clamp(g0 + l_Delta) : b = Clamp(b0 + l_Delta)
            Case VObj_BlendMode.Vobj_blend_overlay
                r = Overlay(r0, r) : g = Overlay(g0, g) : b = Overlay(b0, b)
            Case VObj_BlendMode.Vobj_blend_adding
                r = Math.Min(255, r + r0) : g = Math.Min(255, g + g0) : b = Math.Min(255, b + b0)
        End Select
    End Sub

    Private Function Overlay(ByVal l_Base As Integer, ByVal l_Top As Integer) As Integer
        If l_Base < 128 Then Return 2 * l_Base * l_Top \ 255
        Return 255 - 2 * (255 - l_Base) * (255 - l_Top) \ 255
    End Function
#End Region

End Module
