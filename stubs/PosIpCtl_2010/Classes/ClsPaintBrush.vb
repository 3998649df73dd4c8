' Stand-in for the imaging engine PosIpCtl_2010: class ClsPaintBrush (a paint brush: a vector shape
' or a bitmap tip, its style and effects, rendered into a tip bitmap) and its two property bags.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Reflection
Imports System.Runtime.InteropServices

Public Class ClsPaintBrush
    Inherits Cls2010VectorialObject

#Region "Properties"
    Public BrushFlipH As Boolean
    Public BrushFlipV As Boolean
    Public InvertBrush As Boolean
    Public PatternPaint As Boolean
    Public RenderCanvasTexture As Boolean
    Public AdditionalEddect1 As PaintBrushEffect = PaintBrushEffect.None
    Public AdditionalEddectLevel1 As Single = 10
    Public CanvasTexture As Cls2010PatternTexture = New Cls2010PatternTexture
    Public BrushDynamicProperties As ClsPaintBrushDynamics = New ClsPaintBrushDynamics
    Public BrushIntervalMode As PaintBrushIntervalsMode = PaintBrushIntervalsMode.Straight
    Public BrushRefinerParam1 As ClsBrushRefinerParam = New ClsBrushRefinerParam
    Public BrushRefinerParam1_Value As Single

    ''' <summary>
    ''' The rendered brush tip (32-bit ARGB), made by RenderObjectToInnerBuffers.
    ''' </summary>
    Public InnerBuffer As Bitmap

    ''' <summary>The same tip without the canvas texture: a stroke lays this tip, and the texture where it lands on the canvas.</summary>
    Friend TipShape As Bitmap

    ''' <summary>The most of TipShape a stroke keeps inside its outer edge: a wet-edge tip's inside, else 255.</summary>
    Friend TipInside As Integer = 255

    Private l_SourceBitmap As Bitmap
    Private l_FlipH As Boolean
    Private l_FlipV As Boolean
    Private l_RefinerEffect As PaintBrushRefineEffect = PaintBrushRefineEffect.NotDef

    ''' <summary>
    ''' The refiner or effect the brush applies. Setting it sets BrushRefinerParam1 (name and range)
    ''' and its value to the default.
    ''' </summary>
    Public Property BrushRefinerEffect() As PaintBrushRefineEffect
        Get
            BrushRefinerEffect = l_RefinerEffect
        End Get
        Set(ByVal value As PaintBrushRefineEffect)
            l_RefinerEffect = value
            Dim l_Name As String = value.ToString
            With BrushRefinerParam1
                Select Case True
                    Case l_Name.Contains("Brightness"), l_Name.Contains("Contrast"), l_Name.Contains("Saturation"), l_Name.Contains("Luminance")
                        .Set(l_Name.Substring(l_Name.LastIndexOf("_") + 1), -100, 100, 20)
                    Case l_Name.Contains("Hue") : .Set("Hue", -180, 180, 30)
                    Case l_Name.Contains("RedEye") : .Set("Tolerance", 0, 100, 50)
                    Case l_Name.Contains("Smudge") : .Set("Strength", 1, 100, 50)
                    Case l_Name.StartsWith("Blur"), l_Name.Contains("Softness") : .Set("Blur", 1, 20, 4)
                    Case l_Name.Contains("Smooth") : .Set("Smooth", 1, 20, 5)
                    Case l_Name.Contains("Sharp"), l_Name.StartsWith("Enhance") : .Set("Amount", 1, 100, 40)
                    Case l_Name.StartsWith("TAM_Effect") : .Set("Strength", 1, 100, 50)
                    Case Else : .Set("Level", 0, 100, 50)
                End Select
                BrushRefinerParam1_Value = .ParamDefualtValue
            End With
        End Set
    End Property
#End Region

    Public Sub New()
        MyBase.New(False)
        Tag1 = "VectorialShapeBrush"
    End Sub

#Region "Create and render"
    Protected Overrides Sub AfterCreate()
        l_SourceBitmap = Nothing
        If l_AutoRender Then RenderObjectToInnerBuffers(VObj_RenderState.RenderState_RenderNormal, True, Nothing, False, False)
    End Sub

    ''' <summary>
    ''' A bitmap brush: the tip is the bitmap (its dark parts paint) fitted into l_Wi x l_He. A
    ''' non-zero source rectangle takes only that part of the bitmap.
    ''' </summary>
    Public Sub CreateVecBitmap(ByVal l_Style As Cls2010Styles, ByVal l_Bitmap As Bitmap, ByVal l_Wi As Single, ByVal l_He As Single, ByVal l_Opacity As Single, ByVal l_Angle As Single,
                               ByVal l_SrcX As Integer, ByVal l_SrcY As Integer, ByVal l_SrcW As Integer, ByVal l_SrcH As Integer,
                               ByVal l_AntiAlias As Integer, ByVal l_Feather As Single, ByVal l_SharpFeather As Integer, ByVal l_WarpMode As StyleWarpMode)
        If l_Bitmap Is Nothing Then Exit Sub
        Width = Math.Max(1, l_Wi)
        Height = Math.Max(1, l_He)
        FillOpacity = l_Opacity
        Angle = l_Angle
        AntiAlias = l_AntiAlias
        Feather = l_Feather
        SharpFeather = l_SharpFeather
        If l_Style IsNot Nothing Then l_Style.CloneStyleTo(FillStyle)
        Dim l_Src As New Rectangle(0, 0, l_Bitmap.Width, l_Bitmap.Height)
        If l_SrcW > 0 AndAlso l_SrcH > 0 Then l_Src.Intersect(New Rectangle(l_SrcX, l_SrcY, l_SrcW, l_SrcH))
        l_SourceBitmap = To32bppBitmap(l_Bitmap.Clone(l_Src, PixelFormat.Format32bppArgb))
        If l_AutoRender Then RenderObjectToInnerBuffers(VObj_RenderState.RenderState_RenderNormal, True, Nothing, False, False)
    End Sub

    ''' <summary>
    ''' Turns the flip state over; the next render draws the tip mirrored (a second call undoes it).
    ''' </summary>
    Public Sub FlipH()
        l_FlipH = Not l_FlipH
    End Sub

    Public Sub FlipV()
        l_FlipV = Not l_FlipV
    End Sub

    ''' <summary>
    ''' Renders the tip into InnerBuffer: the shape (or bitmap) in the fill style's colour at
    ''' FillOpacity and Density, with the effect, feathered edge, canvas texture and flips applied.
    ''' </summary>
    Public Sub RenderObjectToInnerBuffers(ByVal l_State As VObj_RenderState, ByVal l_RenderTip As Boolean, ByVal l_Target As Bitmap,
                                          ByVal l_Reserved1 As Boolean, ByVal l_Reserved2 As Boolean)
        Dim l_Wi As Integer = Math.Max(1, Math.Min(MaxBrushWiHe, CInt(Width))), l_He As Integer = Math.Max(1, Math.Min(MaxBrushWiHe, CInt(Height)))
        Dim l_Color As Color = IIf(FillStyle Is Nothing, Color.Black, FillStyle.PaintColor)
        Dim l_WetAlpha As Integer = 255
        Dim l_Alpha As Double = l_Color.A / 255 * Math.Max(0, Math.Min(100, FillOpacity)) / 100 * Math.Max(0, Math.Min(100, Density)) / 100
        ' The tip bitmap holds the whole turned shape.
        Dim l_Turn As Double = Angle * Math.PI / 180
        Dim l_Bmp As New Bitmap(Math.Max(1, CInt(Math.Ceiling(Math.Abs(l_Wi * Math.Cos(l_Turn)) + Math.Abs(l_He * Math.Sin(l_Turn)) - 0.001))),
                                Math.Max(1, CInt(Math.Ceiling(Math.Abs(l_Wi * Math.Sin(l_Turn)) + Math.Abs(l_He * Math.Cos(l_Turn)) - 0.001))), PixelFormat.Format32bppArgb)
        Using l_G As Graphics = Graphics.FromImage(l_Bmp)
            l_G.SmoothingMode = IIf(AntiAlias = 1, SmoothingMode.AntiAlias, SmoothingMode.None)
            l_G.TranslateTransform(l_Bmp.Width / 2, l_Bmp.Height / 2)
            l_G.RotateTransform(-Angle)
            l_G.TranslateTransform(-l_Wi / 2, -l_He / 2)
            If l_SourceBitmap IsNot Nothing Then
                l_G.InterpolationMode = InterpolationMode.HighQualityBicubic
                l_G.DrawImage(TipFromBitmap(l_SourceBitmap, l_Color), New Rectangle(0, 0, l_Wi, l_He))
            Else
                Dim l_Solid As Color = Color.FromArgb(255, l_Color)
                ' Mono fills a path one pixel wider and higher than it is: half of it on each side.
                l_G.TranslateTransform(-0.5F, -0.5F)
                Dim l_Outline As Single = Math.Max(1, ShapeOutlineW)
                Using l_Path As GraphicsPath = MdlPaths.GetShapePath(ShapeLibrary, ShapeID, New RectangleF(l_Outline / 2, l_Outline / 2, l_Wi - l_Outline, l_He - l_Outline)),
                      l_Brush As New SolidBrush(l_Solid), l_Pen As New Pen(l_Solid, l_Outline)
                    Select Case AdditionalEddect1
                        Case PaintBrushEffect.Outline
                            l_Pen.Width = Math.Max(1, AdditionalEddectLevel1 / 10)
                            l_G.DrawPath(l_Pen, l_Path)
                        Case PaintBrushEffect.WetPaint
                            ' A lighter inside with a full-strength rim, as wet paint dries.
                            l_WetAlpha = CInt(255 * (1 - Math.Min(90, AdditionalEddectLevel1) / 100))
                            Using l_WetBrush As New SolidBrush(Color.FromArgb(l_WetAlpha, l_Solid))
                                l_G.FillPath(l_WetBrush, l_Path)
                            End Using
                            l_G.DrawPath(l_Pen, l_Path)
                        Case Else
                            If ShapeDrawStyle <> Global.PosIpCtl_2010.ShapeDrawStyle.Outlined Then l_G.FillPath(l_Brush, l_Path)
                            If ShapeDrawStyle <> Global.PosIpCtl_2010.ShapeDrawStyle.Fill Then
                                l_Pen.Color = Color.FromArgb(CInt(255 * Math.Max(0, Math.Min(100, ShapeOutlineOpc)) / 100), l_Solid)
                                l_Pen.DashStyle = LineDashStyle
                                l_G.DrawPath(l_Pen, l_Path)
                            End If
                    End Select
                End Using
            End If
        End Using
        ' A path of no size draws nothing: a one-pixel tip is the pixel at its middle, whatever its shape.
        If l_Wi = 1 AndAlso l_He = 1 AndAlso l_SourceBitmap Is Nothing Then l_Bmp.SetPixel(l_Bmp.Width \ 2, l_Bmp.Height \ 2, Color.FromArgb(255, l_Color))
        Dim l_Shape As Bitmap = FinishAlpha(l_Bmp, l_Alpha)
        For Each l_Tip As Bitmap In {l_Bmp, l_Shape}
            If l_FlipH Then l_Tip.RotateFlip(RotateFlipType.RotateNoneFlipX)
            If l_FlipV Then l_Tip.RotateFlip(RotateFlipType.RotateNoneFlipY)
        Next
        InnerBuffer = l_Bmp
        TipShape = l_Shape
        TipInside = CInt(Math.Min(255, l_WetAlpha * l_Alpha))
    End Sub

    ''' <summary>
    ''' A tip in the given colour whose alpha is the darkness of the source (times its alpha).
    ''' </summary>
    Private Function TipFromBitmap(ByVal l_Source As Bitmap, ByVal l_Color As Color) As Bitmap
        Dim l_Tip As Bitmap = l_Source.Clone()
        Dim l_Pixels() As Integer = ReadPixels(l_Tip)
        For i As Integer = 0 To l_Pixels.Length - 1
            Dim c As Color = Color.FromArgb(l_Pixels(i))
            l_Pixels(i) = Color.FromArgb((255 - ClsColors.ColorLuminance(c)) * c.A \ 255, l_Color).ToArgb()
        Next
        WritePixels(l_Tip, l_Pixels)
        Return l_Tip
    End Function

    ''' <summary>
    ''' Scales the alpha by l_Alpha, softens the edge by Feather (percent of the half size; a sharp
    ''' feather keeps a harder edge) and multiplies by the canvas texture's brightness. Returns the tip as it is
    ''' before the texture.
    ''' </summary>
    Private Function FinishAlpha(ByVal l_Bmp As Bitmap, ByVal l_Alpha As Double) As Bitmap
        Dim l_Pixels() As Integer = ReadPixels(l_Bmp)
        Dim l_A(l_Pixels.Length - 1) As Double
        For i As Integer = 0 To l_Pixels.Length - 1
            l_A(i) = ((l_Pixels(i) >> 24) And 255)
        Next
        Dim l_Radius As Integer = CInt(Math.Min(100, Math.Max(0, Feather)) / 100 * Math.Min(Math.Min(l_Bmp.Width, l_Bmp.Height), Math.Min(Width, Height)) / 2 / IIf(SharpFeather = 1, 2, 1))
        If l_Radius > 0 Then
            ' An eroded-and-blurred alpha (two box blurs, limited to the original), so the edge
            ' fades inside the shape.
            Dim l_Blurred() As Double = BoxBlur(BoxBlur(l_A, l_Bmp.Width, l_Bmp.Height, l_Radius), l_Bmp.Width, l_Bmp.Height, l_Radius)
            ' Outline and wet-paint tips are thin lines: they take the plain blur instead.
            Dim l_Thin As Boolean = AdditionalEddect1 <> PaintBrushEffect.None AndAlso l_SourceBitmap Is Nothing
            For i As Integer = 0 To l_A.Length - 1
                l_A(i) = IIf(l_Thin, l_Blurred(i), Math.Min(l_A(i), Math.Max(0, 2 * l_Blurred(i) - 255)))
            Next
        End If
        Dim l_Texture As Bitmap = If(RenderCanvasTexture AndAlso CanvasTexture IsNot Nothing, CanvasTexture.GetTextureBitmap(), Nothing)
        Dim l_TexPixels() As Integer = If(l_Texture Is Nothing, Nothing, ReadPixels(To32bppBitmap(l_Texture)))
        Dim l_Shape(l_Pixels.Length - 1) As Integer
        For y As Integer = 0 To l_Bmp.Height - 1
            For x As Integer = 0 To l_Bmp.Width - 1
                Dim i As Integer = y * l_Bmp.Width + x
                Dim l_Value As Double = l_A(i) * l_Alpha
                l_Shape(i) = (CInt(Math.Min(255, l_Value)) << 24) Or (l_Pixels(i) And &HFFFFFF)
                If l_TexPixels IsNot Nothing Then
                    l_Value *= ClsColors.ColorLuminance(Color.FromArgb(l_TexPixels((y Mod l_Texture.Height) * l_Texture.Width + (x Mod l_Texture.Width)))) / 255
                End If
                l_Pixels(i) = (CInt(Math.Min(255, l_Value)) << 24) Or (l_Pixels(i) And &HFFFFFF)
            Next
        Next
        WritePixels(l_Bmp, l_Pixels)
        FinishAlpha = New Bitmap(l_Bmp.Width, l_Bmp.Height, PixelFormat.Format32bppArgb)
        WritePixels(FinishAlpha, l_Shape)
    End Function

    ''' <summary>
    ''' Box blur of radius l_R (running sums along the rows, then the columns).
    ''' </summary>
    Private Shared Function BoxBlur(ByVal l_Src() As Double, ByVal l_Wi As Integer, ByVal l_He As Integer, ByVal l_R As Integer) As Double()
        Dim l_Rows() As Double = BlurLines(l_Src, l_He, l_Wi, l_Wi, 1, l_R)
        Return BlurLines(l_Rows, l_Wi, l_He, 1, l_Wi, l_R)
    End Function

    Private Shared Function BlurLines(ByVal l_Src() As Double, ByVal l_Lines As Integer, ByVal l_Len As Integer, ByVal l_LineStep As Integer, ByVal l_Step As Integer, ByVal l_R As Integer) As Double()
        Dim l_Out(l_Src.Length - 1) As Double
        Dim l_Sums(l_Len) As Double
        For l_Line As Integer = 0 To l_Lines - 1
            For k As Integer = 0 To l_Len - 1
                l_Sums(k + 1) = l_Sums(k) + l_Src(l_Line * l_LineStep + k * l_Step)
            Next
            For k As Integer = 0 To l_Len - 1
                l_Out(l_Line * l_LineStep + k * l_Step) = (l_Sums(Math.Min(l_Len, k + l_R + 1)) - l_Sums(Math.Max(0, k - l_R))) / (2 * l_R + 1)
            Next
        Next
        Return l_Out
    End Function

    Private Shared Function ReadPixels(ByVal l_Bmp As Bitmap) As Integer()
        Dim l_Data As BitmapData = l_Bmp.LockBits(New Rectangle(0, 0, l_Bmp.Width, l_Bmp.Height), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
        Dim l_Pixels(l_Bmp.Width * l_Bmp.Height - 1) As Integer
        Marshal.Copy(l_Data.Scan0, l_Pixels, 0, l_Pixels.Length)
        l_Bmp.UnlockBits(l_Data)
        Return l_Pixels
    End Function

    Private Shared Sub WritePixels(ByVal l_Bmp As Bitmap, ByVal l_Pixels() As Integer)
        Dim l_Data As BitmapData = l_Bmp.LockBits(New Rectangle(0, 0, l_Bmp.Width, l_Bmp.Height), ImageLockMode.WriteOnly, PixelFormat.Format32bppArgb)
        Marshal.Copy(l_Pixels, 0, l_Data.Scan0, l_Pixels.Length)
        l_Bmp.UnlockBits(l_Data)
    End Sub
#End Region

#Region "Copy, load"
    ''' <summary>
    ''' Copies the brush into l_Target (made when Nothing). Each flag False keeps the target's own
    ''' part: its fill style, canvas texture, dynamics, or rendered tip.
    ''' </summary>
    Public Overloads Sub CloneTo(ByRef l_Target As ClsPaintBrush, Optional ByVal l_WithStyle As Boolean = True, Optional ByVal l_WithTexture As Boolean = True,
                                 Optional ByVal l_WithDynamics As Boolean = True, Optional ByVal l_WithTip As Boolean = True)
        If l_Target Is Nothing Then l_Target = New ClsPaintBrush
        Dim l_Keep() As Object = {l_Target.FillStyle, l_Target.CanvasTexture, l_Target.BrushDynamicProperties, l_Target.InnerBuffer, l_Target.TipShape, l_Target.TipInside}
        Dim l_Base As Cls2010VectorialObject = l_Target
        MyBase.CloneTo(l_Base)
        For Each l_Field As FieldInfo In GetType(ClsPaintBrush).GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
            l_Field.SetValue(l_Target, l_Field.GetValue(Me))
        Next
        If Not l_WithStyle Then l_Target.FillStyle = l_Keep(0)
        l_Target.CanvasTexture = l_Keep(1)
        If l_WithTexture Then CanvasTexture.ClonePattenTextureTo(l_Target.CanvasTexture)
        l_Target.BrushDynamicProperties = l_Keep(2)
        If l_WithDynamics Then BrushDynamicProperties.CloneTo(l_Target.BrushDynamicProperties)
        l_Target.BrushRefinerParam1 = BrushRefinerParam1.Clone()
        l_Target.InnerBuffer = IIf(l_WithTip, If(InnerBuffer Is Nothing, Nothing, CType(InnerBuffer.Clone(), Bitmap)), l_Keep(3))
        If Not l_WithTip Then l_Target.TipShape = l_Keep(4) : l_Target.TipInside = l_Keep(5)
    End Sub

    ''' <summary>
    ''' Loads a brush file: an image file becomes a bitmap brush (Tag1 "BitmapBrush", Tag2 the path);
    ''' any other file is read as brush text (see SetClassDataFromString).
    ''' </summary>
    Public Sub LoadBrushFromFile(ByVal l_FilePath As String)
        If Not IO.File.Exists(l_FilePath) Then Exit Sub
        Select Case LCase(IO.Path.GetExtension(l_FilePath))
            Case ".bmp", ".png", ".jpg", ".jpeg", ".gif", ".tif", ".tiff"
                Tag1 = "BitmapBrush"
                Tag2 = l_FilePath
            Case Else
                SetClassDataFromString(IO.File.ReadAllText(l_FilePath))
        End Select
    End Sub

    ''' <summary>
    ''' Reads "Name=Value" lines naming the brush's properties; a "FillStyle=" line holds the
    ''' style's own text. Missing names keep their values.
    ''' </summary>
    Public Sub SetClassDataFromString(ByVal l_Data As String)
        If l_Data Is Nothing Then Exit Sub
        Dim l_Rest As Dictionary(Of String, String) = FieldsFromString(Me, l_Data.Replace(vbCr, ""), vbLf)
        If l_Rest.ContainsKey("FillStyle") Then FillStyle.SetClassDataFromString(l_Rest("FillStyle"), True)
    End Sub
#End Region

End Class

''' <summary>
''' The dynamic (varying while painting) settings of a paint brush.
''' </summary>
Public Class ClsPaintBrushDynamics
    Public DynamicsEnabled As Boolean

    Public Sub CloneTo(ByRef l_Target As ClsPaintBrushDynamics)
        If l_Target Is Nothing Then l_Target = New ClsPaintBrushDynamics
        l_Target.DynamicsEnabled = DynamicsEnabled
    End Sub
End Class

''' <summary>
''' The parameter of a refiner brush: its name and value range.
''' </summary>
Public Class ClsBrushRefinerParam
    Public ParamName As String = "Level"
    Public ParamMinValue As Single = 0
    Public ParamMaxValue As Single = 100
    Public ParamDefualtValue As Single = 50

    Friend Sub [Set](ByVal l_Name As String, ByVal l_Min As Single, ByVal l_Max As Single, ByVal l_Default As Single)
        ParamName = l_Name
        ParamMinValue = l_Min
        ParamMaxValue = l_Max
        ParamDefualtValue = l_Default
    End Sub

    Friend Function Clone() As ClsBrushRefinerParam
        Return MemberwiseClone()
    End Function
End Class
