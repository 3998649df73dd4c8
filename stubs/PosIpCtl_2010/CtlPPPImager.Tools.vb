' Stand-in for the imaging engine's main control CtlPPPImager: the editing tools' work on the canvas (mouse strokes,
' drags and clicks by tool family, each one history step) and the line, curve, shape and text objects the drawing tools make
' (an object is a layer that keeps its object and is drawn again from it when a property changes).
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Partial Public Class CtlPPPImager

    Private Enum ToolFamily
        Other
        Move
        SelectArea
        SelectPath
        SelectBrush
        MagicWand
        SuperWand
        MagicEraser
        FloodFill
        MagicFill
        Gradient
        Line
        PolyLine
        Curve
        ClosedCurve
        Shape
        Text
        ShapedText
        Crop
        Paint
        Eraser
        Clone
        Recovery
        MagicRecovery
        FacialRecovery
        Refiner
    End Enum

    Private l_StrokePts As New List(Of Point)
    Private l_StrokeMask As Bitmap
    Private l_StrokeSrc As Bitmap
    Private l_StrokeBrush As ClsPaintBrush
    Private l_StrokeColor As Color
    Private l_StrokeSize As Single
    Private l_StrokeTip() As Integer
    Private l_StrokeTipSize As Size
    Private l_StrokeCover() As Byte
    Private l_StrokeSrcPx() As Integer
    Private l_StrokeTexture As Bitmap
    Private l_CloneSource As New Point(-1, -1)
    Private l_TextPathEdit As Boolean
    Private l_Pressing As Boolean
    Private l_EarlyRelease As MouseEventArgs
    ''' <summary>The points clicked so far with the polygon tool; a right click closes the area.</summary>
    Private l_PolyPts As New List(Of Point)

#Region "Tool families"
    Private Shared Function FamilyOf(ByVal l_Tool As EditingToolType) As ToolFamily
        Select Case l_Tool
            Case EditingToolType.None, EditingToolType.Transform : Return ToolFamily.Move
            Case EditingToolType.MainSelection : Return ToolFamily.SelectArea
            Case EditingToolType.CustomAreaSelection, EditingToolType.FreeSelection : Return ToolFamily.SelectPath
            Case EditingToolType.BrushSelection : Return ToolFamily.SelectBrush
            Case EditingToolType.MagicSelection : Return ToolFamily.MagicWand
            Case EditingToolType.FreeMagicSelection : Return ToolFamily.SuperWand
            Case EditingToolType.MagicEraser : Return ToolFamily.MagicEraser
            Case EditingToolType.FloodOrMagicFill : Return ToolFamily.FloodFill
            Case EditingToolType.AutoFillRegion : Return ToolFamily.MagicFill
            Case EditingToolType.EditingToolPaintGradientFill : Return ToolFamily.Gradient
            Case EditingToolType.Lines : Return ToolFamily.Line
            Case EditingToolType.ContinousLines : Return ToolFamily.PolyLine
            Case EditingToolType.Curves : Return ToolFamily.Curve
            Case EditingToolType.ClosedCurveTool : Return ToolFamily.ClosedCurve
            Case EditingToolType.Shapes : Return ToolFamily.Shape
            Case EditingToolType.TextTool : Return ToolFamily.Text
            Case EditingToolType.ShapedText : Return ToolFamily.ShapedText
            Case EditingToolType.CropRotate, EditingToolType.CropLeveler : Return ToolFamily.Crop
            Case EditingToolType.PaintBrush, EditingToolType.PatternBrush,
                 EditingToolType.ParticleBrush1, EditingToolType.ParticleBrush2, EditingToolType.ParticleBrush3, EditingToolType.InpaintingBrush : Return ToolFamily.Paint
            Case EditingToolType.EditingToolErasers : Return ToolFamily.Eraser
            Case EditingToolType.EditingToolCloneBrush, EditingToolType.PaintSponge : Return ToolFamily.Clone
            Case EditingToolType.EditingToolSpecialBrushes : Return ToolFamily.Recovery
            Case EditingToolType.EditingToolMagicRecoveryBrush : Return ToolFamily.MagicRecovery
            Case EditingToolType.EditingToolFacialRecoveryBrush : Return ToolFamily.FacialRecovery
            Case EditingToolType.EditingToolRetouchBrushes : Return ToolFamily.Refiner
        End Select
        Return ToolFamily.Other
    End Function

    Private Shared Function IsBrushFamily(ByVal l_Family As ToolFamily) As Boolean
        Return l_Family = ToolFamily.SelectBrush OrElse l_Family = ToolFamily.MagicEraser OrElse l_Family >= ToolFamily.Paint
    End Function

    Private Function StyleColor(ByVal l_Back As Boolean) As Color
        Dim l_Style As Cls2010Styles = Nothing
        If l_Back Then RaiseEvent OutlineStyleNeeded(l_Style) Else RaiseEvent FillStyleNeeded(l_Style)
        Return If(l_Style Is Nothing, If(l_Back, Color.White, Color.Black), l_Style.PaintColor)
    End Function

    ''' <summary>Asks the program for the brush of the tool (size, opacity, refiner effect).</summary>
    Private Function ToolBrush(ByVal l_Family As ToolFamily, ByVal l_Back As Boolean) As ClsPaintBrush
        Dim l_Brush As ClsPaintBrush = Nothing
        Select Case l_Family
            Case ToolFamily.Paint : If l_Back Then RaiseEvent BackPaintBrushNeeded(l_Brush) Else RaiseEvent ForePaintBrushNeeded(l_Brush)
            Case ToolFamily.Eraser : RaiseEvent EraserBrushNeeded(l_Brush)
            Case ToolFamily.Clone : RaiseEvent CloneBrushNeeded(l_Brush)
            Case ToolFamily.Recovery : RaiseEvent RecoveryBrushNeeded(l_Brush)
            Case ToolFamily.MagicRecovery : RaiseEvent MagicRecoveryBrushNeeded(l_Brush)
            Case ToolFamily.FacialRecovery : RaiseEvent FacialRecoveryBrushNeeded(l_Brush)
            Case ToolFamily.Refiner : RaiseEvent RefineRecoveryBrushNeeded(l_Brush)
        End Select
        Return l_Brush
    End Function
#End Region

#Region "Mouse"
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        Focus()
        Dim l_Pt As Point = ToImage(e.Location)
        Dim l_Family As ToolFamily = FamilyOf(l_ActiveTool)
        Select Case l_ActiveTool
            Case EditingToolType.Zoom
                If e.Button = MouseButtons.Left Then ZoomIn(l_Pt.X, l_Pt.Y) Else ZoomOut(l_Pt.X, l_Pt.Y)
                Return
            Case EditingToolType.ColorSelection
                If l_Pt.X >= 0 AndAlso l_Pt.Y >= 0 AndAlso l_Pt.X < l_W AndAlso l_Pt.Y < l_H Then
                    If l_FlatCache Is Nothing Then l_FlatCache = GetEntireImageFlatView()
                    RaiseEvent ColorSamplerPicked(l_FlatCache.GetPixel(l_Pt.X, l_Pt.Y), e.Button = MouseButtons.Right)
                End If
                Return
        End Select
        ' A right click closes the area clicked with the polygon tool.
        If e.Button = MouseButtons.Right AndAlso l_PolyPts.Count > 0 Then
            Dim l_Pts As New List(Of Point)(l_PolyPts)
            l_PolyPts.Clear()
            SelectPolygon(l_Pts)
            Invalidate()
            RaiseHistoryButtons()
            Return
        End If
        If e.Button = MouseButtons.Right AndAlso Not {ToolFamily.Paint, ToolFamily.FloodFill, ToolFamily.MagicFill, ToolFamily.Clone}.Contains(l_Family) Then
            RaiseEvent PopupContextMenuGeneral(PointToScreen(e.Location), If(SelectedArea, PopupMenuType.SelectionMenu, PopupMenuType.GeneralMenu))
            Return
        End If
        If l_Family = ToolFamily.Other OrElse l_Layers.Count = 0 Then Return
        If l_Family = ToolFamily.Clone AndAlso ((ModifierKeys And Keys.Control) <> 0 OrElse e.Button = MouseButtons.Right) Then l_CloneSource = l_Pt : Return
        l_DragStart = l_Pt
        l_DragRect = Rectangle.Empty
        l_StrokePts.Clear()
        l_StrokePts.Add(l_Pt)
        l_Dragging = True
        If IsBrushFamily(l_Family) Then StartStroke(l_Family, e.Button = MouseButtons.Right)
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        Dim l_Pt As Point = ToImage(e.Location)
        If l_Dragging Then
            Dim l_Last As Point = l_StrokePts(l_StrokePts.Count - 1)
            If l_Pt = l_Last Then Return
            l_StrokePts.Add(l_Pt)
            l_DragRect = Rectangle.FromLTRB(Math.Min(l_DragStart.X, l_Pt.X), Math.Min(l_DragStart.Y, l_Pt.Y), Math.Max(l_DragStart.X, l_Pt.X), Math.Max(l_DragStart.Y, l_Pt.Y))
            If l_StrokeMask IsNot Nothing Then StrokeSegment(l_Last, l_Pt)
            Invalidate()
        ElseIf l_ActiveTool = EditingToolType.ColorSelection AndAlso l_Pt.X >= 0 AndAlso l_Pt.Y >= 0 AndAlso l_Pt.X < l_W AndAlso l_Pt.Y < l_H Then
            If l_FlatCache Is Nothing Then l_FlatCache = GetEntireImageFlatView()
            RaiseEvent ColorSamplerPreview(l_FlatCache.GetPixel(l_Pt.X, l_Pt.Y))
        End If
    End Sub

    ''' <summary>
    ''' Mono moves the focus before it raises a press, and the program's LostFocus handlers run DoEvents, which can
    ''' handle the press's release first: that release is kept and handled after the press, and the mouse that the press
    ''' captured is let go.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        If m.Msg <> &H201 AndAlso m.Msg <> &H204 Then MyBase.WndProc(m) : Return
        l_Pressing = True : l_EarlyRelease = Nothing
        MyBase.WndProc(m)
        l_Pressing = False
        If l_EarlyRelease IsNot Nothing Then OnMouseUp(l_EarlyRelease) : Capture = False
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        If l_Pressing Then l_EarlyRelease = e : Return
        MyBase.OnMouseUp(e)
        If Not l_Dragging Then Return
        l_Dragging = False
        Dim l_Pt As Point = ToImage(e.Location)
        If l_Pt <> l_StrokePts(l_StrokePts.Count - 1) Then l_StrokePts.Add(l_Pt)
        l_DragRect = Rectangle.FromLTRB(Math.Min(l_DragStart.X, l_Pt.X), Math.Min(l_DragStart.Y, l_Pt.Y), Math.Max(l_DragStart.X, l_Pt.X), Math.Max(l_DragStart.Y, l_Pt.Y))
        Dim l_Family As ToolFamily = FamilyOf(l_ActiveTool)
        If l_StrokeMask IsNot Nothing Then
            EndStroke(l_Family)
        Else
            ApplyDrag(l_Family, l_Pt, e.Button = MouseButtons.Right)
        End If
        Invalidate()
    End Sub
#End Region

#Region "Brush strokes"
    Private Sub StartStroke(ByVal l_Family As ToolFamily, ByVal l_Back As Boolean)
        l_StrokeBrush = ToolBrush(l_Family, l_Back)
        Select Case l_Family
            Case ToolFamily.SelectBrush : l_StrokeSize = Tool_SelectionBrush_Propetries.BrushWi
            Case ToolFamily.MagicEraser : l_StrokeSize = Tool_MagicEraser_Propetries.BrushWi
            Case Else : l_StrokeSize = If(l_StrokeBrush Is Nothing, 20, l_StrokeBrush.Width)
        End Select
        l_StrokeSize = Math.Max(1, l_StrokeSize)
        l_StrokeColor = StyleColor(l_Back)
        If l_StrokeBrush IsNot Nothing Then l_StrokeColor = Color.FromArgb(CInt(l_StrokeColor.A * Math.Max(0, Math.Min(100, l_StrokeBrush.FillOpacity)) / 100), l_StrokeColor)
        If l_Family <> ToolFamily.SelectBrush Then BeginStep(l_ActiveTool.ToString())
        l_StrokeSrc = New Bitmap(ActiveLayer.Bmp)
        l_StrokeMask = New Bitmap(l_W, l_H, PixelFormat.Format32bppArgb)
        ' A paint brush lays its tip (shape, size, angle, flips, effect) along the stroke.
        l_StrokeTip = Nothing
        If l_Family = ToolFamily.Paint AndAlso l_StrokeBrush IsNot Nothing AndAlso l_StrokeBrush.TipShape IsNot Nothing Then
            l_StrokeTip = PixelsOf(l_StrokeBrush.TipShape)
            l_StrokeTipSize = l_StrokeBrush.TipShape.Size
            l_StrokeCover = New Byte(l_W * l_H - 1) {}
            l_StrokeSrcPx = PixelsOf(l_StrokeSrc)
            l_StrokeTexture = If(l_StrokeBrush.RenderCanvasTexture AndAlso l_StrokeBrush.CanvasTexture IsNot Nothing, l_StrokeBrush.CanvasTexture.GetTextureBitmap(), Nothing)
        End If
        StrokeSegment(l_DragStart, l_DragStart)
    End Sub

    ''' <summary>Adds a segment to the stroke area; paint and eraser change the layer at once.</summary>
    Private Sub StrokeSegment(ByVal l_From As Point, ByVal l_To As Point)
        Dim l_Family As ToolFamily = FamilyOf(l_ActiveTool)
        Dim l_Targets As New List(Of Bitmap) From {l_StrokeMask}
        If (l_Family = ToolFamily.Paint AndAlso l_StrokeTip Is Nothing) OrElse l_Family = ToolFamily.Eraser Then l_Targets.Add(ActiveLayer.Bmp)
        For Each l_Bmp As Bitmap In l_Targets
            Dim l_Color As Color = If(l_Bmp Is l_StrokeMask, Color.White, If(l_Family = ToolFamily.Eraser, Color.Transparent, l_StrokeColor))
            Using g As Graphics = Graphics.FromImage(l_Bmp), l_Pen As New Pen(l_Color, l_StrokeSize) With {.StartCap = LineCap.Round, .EndCap = LineCap.Round}
                g.SmoothingMode = SmoothingMode.AntiAlias
                If l_Family = ToolFamily.Eraser Then g.CompositingMode = CompositingMode.SourceCopy
                If l_From = l_To Then
                    Using l_Br As New SolidBrush(l_Color)
                        g.FillEllipse(l_Br, l_From.X - l_StrokeSize / 2, l_From.Y - l_StrokeSize / 2, l_StrokeSize, l_StrokeSize)
                    End Using
                Else
                    g.DrawLine(l_Pen, l_From, l_To)
                End If
            End Using
        Next
        If l_Family = ToolFamily.Paint AndAlso l_StrokeTip IsNot Nothing Then LayTip(l_From, l_To)
        If l_Targets.Count > 1 OrElse l_Family = ToolFamily.Paint Then DocumentChanged()
    End Sub

    ''' <summary>
    ''' Lays the brush tip along the segment, a stamp every eighth of the brush's smaller side. Each pixel keeps the most
    ''' of the tip laid on it (times the canvas texture there) as the alpha of the stroke's colour over the stroke's source.
    ''' </summary>
    Private Sub LayTip(ByVal l_From As Point, ByVal l_To As Point)
        Dim l_TipW As Integer = l_StrokeTipSize.Width, l_TipH As Integer = l_StrokeTipSize.Height
        Dim l_Len As Double = Math.Sqrt((l_To.X - l_From.X) ^ 2 + (l_To.Y - l_From.Y) ^ 2)
        Dim l_Stamps As Integer = CInt(Math.Ceiling(l_Len / Math.Max(1, Math.Min(l_StrokeBrush.Width, l_StrokeBrush.Height) / 8)))
        For k As Integer = 0 To l_Stamps
            Dim l_X0 As Integer = CInt(l_From.X + (l_To.X - l_From.X) * k / Math.Max(1, l_Stamps)) - l_TipW \ 2
            Dim l_Y0 As Integer = CInt(l_From.Y + (l_To.Y - l_From.Y) * k / Math.Max(1, l_Stamps)) - l_TipH \ 2
            For ty As Integer = Math.Max(0, -l_Y0) To Math.Min(l_TipH, l_H - l_Y0) - 1
                For tx As Integer = Math.Max(0, -l_X0) To Math.Min(l_TipW, l_W - l_X0) - 1
                    Dim i As Integer = (l_Y0 + ty) * l_W + l_X0 + tx
                    l_StrokeCover(i) = Math.Max(l_StrokeCover(i), (l_StrokeTip(ty * l_TipW + tx) >> 24) And 255)
                Next
            Next
        Next
        Dim l_Area As Rectangle = Rectangle.FromLTRB(Math.Min(l_From.X, l_To.X) - l_TipW, Math.Min(l_From.Y, l_To.Y) - l_TipH, Math.Max(l_From.X, l_To.X) + l_TipW, Math.Max(l_From.Y, l_To.Y) + l_TipH)
        l_Area.Intersect(New Rectangle(0, 0, l_W, l_H))
        If l_Area.IsEmpty Then Return
        ' The whole layer is locked: Mono writes a part's lock back to the wrong place.
        Dim l_Data As BitmapData = ActiveLayer.Bmp.LockBits(New Rectangle(0, 0, l_W, l_H), ImageLockMode.ReadWrite, PixelFormat.Format32bppArgb)
        Dim l_Row(l_Area.Width - 1) As Integer
        For y As Integer = l_Area.Top To l_Area.Bottom - 1
            For x As Integer = l_Area.Left To l_Area.Right - 1
                Dim i As Integer = y * l_W + x
                Dim a As Double = StrokeCoverAt(x, y) / 255
                If l_StrokeTexture IsNot Nothing Then a *= Lum(l_StrokeTexture.GetPixel(x Mod l_StrokeTexture.Width, y Mod l_StrokeTexture.Height)) / 255
                Dim s As Color = Color.FromArgb(l_StrokeSrcPx(i))
                Dim l_Under As Double = s.A / 255 * (1 - a), l_Out As Double = a + l_Under
                l_Row(x - l_Area.Left) = If(l_Out <= 0, 0, Rgb(CInt(l_Out * 255), (l_StrokeColor.R * a + s.R * l_Under) / l_Out, (l_StrokeColor.G * a + s.G * l_Under) / l_Out, (l_StrokeColor.B * a + s.B * l_Under) / l_Out).ToArgb())
            Next
            Marshal.Copy(l_Row, 0, l_Data.Scan0 + y * l_Data.Stride + l_Area.Left * 4, l_Area.Width)
        Next
        ActiveLayer.Bmp.UnlockBits(l_Data)
    End Sub

    ''' <summary>
    ''' The stroke's cover at a pixel. A wet-edge stroke is its tip's inside strength but along its outer edge
    ''' (a pixel beside one lighter than the inside), so the rims of the stamps inside the stroke don't show.
    ''' </summary>
    Private Function StrokeCoverAt(ByVal x As Integer, ByVal y As Integer) As Integer
        Dim l_Inside As Integer = l_StrokeBrush.TipInside
        StrokeCoverAt = l_StrokeCover(y * l_W + x)
        If StrokeCoverAt <= l_Inside Then Return StrokeCoverAt
        For ny As Integer = Math.Max(0, y - 1) To Math.Min(l_H - 1, y + 1)
            For nx As Integer = Math.Max(0, x - 1) To Math.Min(l_W - 1, x + 1)
                If l_StrokeCover(ny * l_W + nx) < l_Inside Then Return StrokeCoverAt
            Next
        Next
        Return l_Inside
    End Function

    ''' <summary>Finishes a stroke: the tool's effect is applied under the stroke area.</summary>
    Private Sub EndStroke(ByVal l_Family As ToolFamily)
        Dim l_Mask As Byte() = AlphaOf(l_StrokeMask)
        Dim l_Src() As Integer = PixelsOf(l_StrokeSrc)
        Dim l_Bmp As Bitmap = ActiveLayer.Bmp
        Select Case l_Family
            Case ToolFamily.SelectBrush
                ApplySelection("Selection Brush", l_Mask, Tool_SelectionBrush_Propetries.SelectionMode, Tool_SelectionBrush_Propetries.SelectionFeatherLevel)
            Case ToolFamily.MagicEraser
                Dim l_Ref As Color = At(l_Src, l_DragStart.X, l_DragStart.Y)
                Dim l_Tol As Double = Tool_MagicEraser_Propetries.BrushMagicTolerance * 2.55
                For i As Integer = 0 To l_Mask.Length - 1
                    If ColorDistance(Color.FromArgb(l_Src(i)), l_Ref) > l_Tol Then l_Mask(i) = 0
                Next
                MapPixels(l_Bmp, l_Mask, Function(x, y, c) Color.Transparent)
            Case ToolFamily.Clone
                Dim l_Dx As Integer = If(l_CloneSource.X < 0, -CInt(l_StrokeSize), l_CloneSource.X - l_DragStart.X)
                Dim l_Dy As Integer = If(l_CloneSource.X < 0, 0, l_CloneSource.Y - l_DragStart.Y)
                MapPixels(l_Bmp, l_Mask, Function(x, y, c) At(l_Src, x + l_Dx, y + l_Dy))
            Case ToolFamily.Recovery
                Dim l_Orig() As Integer = l_Src
                If l_Undo.Count > 0 AndAlso l_Undo(0).W = l_W AndAlso l_Undo(0).H = l_H AndAlso l_Undo(0).Layers.Count > l_ActiveLayer Then l_Orig = PixelsOf(l_Undo(0).Layers(l_ActiveLayer).Bmp)
                MapPixels(l_Bmp, l_Mask, Function(x, y, c) Color.FromArgb(l_Orig(y * l_W + x)))
            Case ToolFamily.MagicRecovery
                Dim l_Ring As Byte() = GrowMask(l_Mask, 3)
                Dim n As Integer = 0, r As Long = 0, g As Long = 0, b As Long = 0
                For i As Integer = 0 To l_Mask.Length - 1
                    If l_Ring(i) > 0 AndAlso l_Mask(i) = 0 Then
                        Dim c As Color = Color.FromArgb(l_Src(i)) : n += 1 : r += c.R : g += c.G : b += c.B
                    End If
                Next
                If n > 0 Then MapPixels(l_Bmp, l_Mask, Function(x, y, c) Color.FromArgb(c.A, CInt(r \ n), CInt(g \ n), CInt(b \ n)))
            Case ToolFamily.FacialRecovery
                BoxBlur(l_Bmp, l_Mask, Math.Max(1, CInt(l_StrokeSize / 4)))
            Case ToolFamily.Refiner
                RefineUnderStroke(l_Bmp, l_Mask, l_Src)
        End Select
        l_StrokeMask.Dispose() : l_StrokeMask = Nothing
        l_StrokeSrc.Dispose() : l_StrokeSrc = Nothing
        If l_Family <> ToolFamily.SelectBrush Then EndStep()
    End Sub

    ''' <summary>The refiner or effect of the brush (its BrushRefinerEffect, at BrushRefinerParam1_Value) under the stroke.</summary>
    Private Sub RefineUnderStroke(ByVal l_Bmp As Bitmap, ByVal l_Mask As Byte(), ByVal l_Src() As Integer)
        Dim l_Effect As PaintBrushRefineEffect = If(l_StrokeBrush Is Nothing, PaintBrushRefineEffect.NotDef, l_StrokeBrush.BrushRefinerEffect)
        Dim v As Double = If(l_StrokeBrush Is Nothing, 50, l_StrokeBrush.BrushRefinerParam1_Value)
        Dim l_Radius As Integer = Math.Max(1, CInt(l_StrokeSize / 8))
        Select Case l_Effect
            Case PaintBrushRefineEffect.TAM_Refiner_RedEyeReduction
                MapPixels(l_Bmp, l_Mask, Function(x, y, c) If(c.R > c.G + 20 AndAlso c.R > c.B + 20, Color.FromArgb(c.A, (CInt(c.G) + c.B) \ 2, c.G, c.B), c))
            Case PaintBrushRefineEffect.TAM_Refiner_Brightness
                MapPixels(l_Bmp, l_Mask, Function(x, y, c) Rgb(c.A, c.R + v * 2.55, c.G + v * 2.55, c.B + v * 2.55))
            Case PaintBrushRefineEffect.TAM_Refiner_Contrast
                Dim k As Double = 1 + v / 100
                MapPixels(l_Bmp, l_Mask, Function(x, y, c) Rgb(c.A, (c.R - 128) * k + 128, (c.G - 128) * k + 128, (c.B - 128) * k + 128))
            Case PaintBrushRefineEffect.TAM_Refiner_Saturation
                Dim k As Double = 1 + v / 100
                MapPixels(l_Bmp, l_Mask, Function(x, y, c)
                                             Dim l As Double = Lum(c)
                                             Return Rgb(c.A, l + (c.R - l) * k, l + (c.G - l) * k, l + (c.B - l) * k)
                                         End Function)
            Case PaintBrushRefineEffect.TAM_Refiner_Luminance, PaintBrushRefineEffect.TAM_Effect_Flare
                Dim k As Double = If(l_Effect = PaintBrushRefineEffect.TAM_Effect_Flare, Math.Abs(v), v) / 100
                MapPixels(l_Bmp, l_Mask, Function(x, y, c) If(k > 0, Rgb(c.A, c.R + (255 - c.R) * k, c.G + (255 - c.G) * k, c.B + (255 - c.B) * k), Rgb(c.A, c.R * (1 + k), c.G * (1 + k), c.B * (1 + k))))
            Case PaintBrushRefineEffect.TAM_Refiner_Hue
                Dim a As Double = v * Math.PI / 180, cs As Double = Math.Cos(a), sn As Double = Math.Sin(a) / Math.Sqrt(3), t As Double = (1 - cs) / 3
                MapPixels(l_Bmp, l_Mask, Function(x, y, c) Rgb(c.A, c.R * (cs + t) + c.G * (t - sn) + c.B * (t + sn), c.R * (t + sn) + c.G * (cs + t) + c.B * (t - sn), c.R * (t - sn) + c.G * (t + sn) + c.B * (cs + t)))
            Case PaintBrushRefineEffect.TAM_Refiner_LocalSharpness
                Using l_Blur As New Bitmap(l_StrokeSrc)
                    BoxBlur(l_Blur, Nothing, l_Radius)
                    Dim l_B() As Integer = PixelsOf(l_Blur)
                    Dim k As Double = v / 50
                    MapPixels(l_Bmp, l_Mask, Function(x, y, c)
                                                 Dim s As Color = Color.FromArgb(l_B(y * l_W + x))
                                                 Return Rgb(c.A, c.R + (CInt(c.R) - s.R) * k, c.G + (CInt(c.G) - s.G) * k, c.B + (CInt(c.B) - s.B) * k)
                                             End Function)
                End Using
            Case PaintBrushRefineEffect.TAM_Effect_Burn
                MapPixels(l_Bmp, l_Mask, Function(x, y, c) Rgb(c.A, c.R * (1 - v / 200), c.G * (1 - v / 200), c.B * (1 - v / 200)))
            Case PaintBrushRefineEffect.TAM_Effect_Flaming
                MapPixels(l_Bmp, l_Mask, Function(x, y, c) Rgb(c.A, c.R + v * 2, c.G + v * 0.8, c.B - v / 2))
            Case PaintBrushRefineEffect.TAM_Effect_Emboss
                MapPixels(l_Bmp, l_Mask, Function(x, y, c)
                                             Dim d As Double = 128 + Lum(At(l_Src, x + 1, y + 1)) - Lum(At(l_Src, x - 1, y - 1))
                                             Return Rgb(c.A, d, d, d)
                                         End Function)
            Case PaintBrushRefineEffect.TAM_Effect_Push, PaintBrushRefineEffect.TAM_Effect_Blow, PaintBrushRefineEffect.TAM_Effect_Hair, PaintBrushRefineEffect.TAM_Effect_Pinch, PaintBrushRefineEffect.TAM_Effect_WindBlur
                ' Smudges: the pixels are carried along the stroke's direction.
                Dim l_End As Point = l_StrokePts(l_StrokePts.Count - 1)
                Dim l_Len As Double = Math.Max(1, Math.Sqrt((l_End.X - l_DragStart.X) ^ 2 + (l_End.Y - l_DragStart.Y) ^ 2))
                Dim dx As Double = (l_End.X - l_DragStart.X) / l_Len * l_StrokeSize / 2, dy As Double = (l_End.Y - l_DragStart.Y) / l_Len * l_StrokeSize / 2
                MapPixels(l_Bmp, l_Mask, Function(x, y, c) At(l_Src, x - dx, y - dy))
            Case Else
                BoxBlur(l_Bmp, l_Mask, l_Radius)
        End Select
    End Sub

    Private Shared Function ColorDistance(ByVal a As Color, ByVal b As Color) As Double
        Return Math.Max(Math.Max(Math.Abs(CInt(a.R) - b.R), Math.Abs(CInt(a.G) - b.G)), Math.Max(Math.Abs(CInt(a.B) - b.B), Math.Abs(CInt(a.A) - b.A)))
    End Function
#End Region

#Region "Drags and clicks"
    Private Sub ApplyDrag(ByVal l_Family As ToolFamily, ByVal l_Pt As Point, ByVal l_Back As Boolean)
        Dim l_Rect As Rectangle = l_DragRect
        Dim l_Moved As Boolean = l_Rect.Width > 1 OrElse l_Rect.Height > 1
        Dim l_InSelection As Boolean = l_SelMask IsNot Nothing AndAlso New Rectangle(0, 0, l_W, l_H).Contains(l_DragStart) AndAlso l_SelMask(l_DragStart.Y * l_W + l_DragStart.X) >= 128
        If l_Moved AndAlso l_InSelection AndAlso l_PolyPts.Count = 0 AndAlso ModifierKeys = Keys.None AndAlso (l_Family = ToolFamily.SelectArea OrElse l_Family = ToolFamily.SelectPath) AndAlso If(l_Family = ToolFamily.SelectArea, Tool_StandardSelection_Propetries.SelectionMode, Tool_CustomAreaSelection_Propetries.SelectionMode) = SelectAreaMode.ByKeyBoard Then MoveSelection(l_Pt.X - l_DragStart.X, l_Pt.Y - l_DragStart.Y) : Return
        Select Case l_Family
            Case ToolFamily.Move
                If l_Moved Then MoveActiveLayer(l_Pt.X - l_DragStart.X, l_Pt.Y - l_DragStart.Y)
            Case ToolFamily.Crop
                If l_Rect.Width > 1 AndAlso l_Rect.Height > 1 Then l_CropRect = Rectangle.Intersect(l_Rect, New Rectangle(0, 0, l_W, l_H))
                RaiseEvent RefeshParentToolbars()
            Case ToolFamily.SelectArea
                If Not l_Moved Then SelectNoneArea(True, True) : Return
                With Tool_StandardSelection_Propetries
                    Using l_Path As GraphicsPath = MdlPaths.GetShapePath(.SelectionShapeLib, .SelectionShapeID, l_Rect)
                        ApplySelection("Select Area", PathToMask(l_Path), .SelectionMode, .SelectionShapeFeatherLevel)
                    End Using
                End With
            Case ToolFamily.SelectPath
                ' The polygon tool adds the click (or the drag's points) to its area.
                If l_ActiveTool = EditingToolType.CustomAreaSelection Then l_PolyPts.AddRange(l_StrokePts) : RaiseHistoryButtons() : Return
                SelectPolygon(l_StrokePts)
            Case ToolFamily.MagicWand, ToolFamily.SuperWand, ToolFamily.FloodFill, ToolFamily.MagicFill
                If l_Pt.X < 0 OrElse l_Pt.Y < 0 OrElse l_Pt.X >= l_W OrElse l_Pt.Y >= l_H Then Return
                Dim l_Props As MagicWandSelectionToolProperties = Tool_MagicWandSelection_Propetries
                If l_Family = ToolFamily.SuperWand Then l_Props = Tool_SuperWandSelection_Propetries
                If l_Family = ToolFamily.FloodFill Then l_Props = Tool_FloodFill_Propetries
                If l_Family = ToolFamily.MagicFill Then l_Props = Tool_MagicFill_Propetries
                Dim l_Area As Byte() = ColorArea(l_Pt, l_Props.WandTolerance * 2.55, l_Family = ToolFamily.MagicWand OrElse l_Family = ToolFamily.FloodFill)
                If l_Family = ToolFamily.MagicWand OrElse l_Family = ToolFamily.SuperWand Then
                    ApplySelection("Magic Wand", l_Area, l_Props.WandSelectionMode, l_Props.WandFeatherLevel)
                Else
                    Dim l_Color As Color = StyleColor(l_Back)
                    BeginStep("Fill")
                    MapPixels(ActiveLayer.Bmp, l_Area, Function(x, y, c) l_Color)
                    EndStep()
                End If
            Case ToolFamily.Gradient
                If Not l_Moved Then Return
                BeginStep("Gradient")
                Using l_Grad As New Bitmap(l_W, l_H, PixelFormat.Format32bppArgb)
                    Using g As Graphics = Graphics.FromImage(l_Grad), l_Br As New LinearGradientBrush(l_DragStart, l_Pt, StyleColor(False), StyleColor(True))
                        g.FillRectangle(l_Br, 0, 0, l_W, l_H)
                    End Using
                    Dim l_G() As Integer = PixelsOf(l_Grad)
                    MapPixels(ActiveLayer.Bmp, l_SelMask, Function(x, y, c) Color.FromArgb(l_G(y * l_W + x)))
                End Using
                EndStep()
            Case ToolFamily.Line, ToolFamily.PolyLine, ToolFamily.Curve, ToolFamily.ClosedCurve, ToolFamily.Shape
                If Not l_Moved Then Return
                Dim l_Pts As List(Of Point) = If(l_Family = ToolFamily.Line OrElse l_Family = ToolFamily.Shape, New List(Of Point) From {l_DragStart, l_Pt}, l_StrokePts)
                DrawNewObject(l_Family, l_Pts.Select(Function(p) New PointF(p.X, p.Y)).ToArray())
            Case ToolFamily.Text, ToolFamily.ShapedText
                If l_Family = ToolFamily.ShapedText AndAlso Not (l_Moved AndAlso l_TextPathEdit) Then Return
                Dim l_Text As String = InputBox("Text:", If(l_Family = ToolFamily.Text, "Text", "Text over a path"), "Text")
                If l_Text <> "" Then DrawNewObject(l_Family, If(l_Family = ToolFamily.Text, {l_DragStart, l_Pt}, l_StrokePts.ToArray()).Select(Function(p) New PointF(p.X, p.Y)).ToArray(), l_Text)
        End Select
    End Sub

    ''' <summary>The polygon of the points, selected through the custom-area tool's mode and feather; fewer than three points select nothing.</summary>
    Private Sub SelectPolygon(ByVal l_Pts As List(Of Point))
        If l_Pts.Count < 3 Then SelectNoneArea(True, True) : Return
        Using l_Path As New GraphicsPath
            l_Path.AddPolygon(l_Pts.ToArray())
            ApplySelection("Select Area", PathToMask(l_Path), Tool_CustomAreaSelection_Propetries.SelectionMode, Tool_CustomAreaSelection_Propetries.SelectionFeatherLevel)
        End Using
    End Sub

    ''' <summary>Replaces, adds to (Shift or Add) or takes from (Ctrl, Alt or Sub) the selection; a feather level softens the new area's edge.</summary>
    Private Sub ApplySelection(ByVal l_Description As String, ByVal l_New As Byte(), ByVal l_Mode As SelectAreaMode, ByVal l_Feather As Integer)
        If l_Feather > 0 Then l_New = FeatherMask(l_New, Math.Min(100, l_Feather))
        If (ModifierKeys And Keys.Shift) <> 0 Then l_Mode = SelectAreaMode.Add
        If (ModifierKeys And (Keys.Control Or Keys.Alt)) <> 0 Then l_Mode = SelectAreaMode.Sub
        If l_SelMask IsNot Nothing AndAlso l_Mode <> SelectAreaMode.ByKeyBoard Then
            For i As Integer = 0 To l_New.Length - 1
                l_New(i) = If(l_Mode = SelectAreaMode.Add, Math.Max(l_New(i), l_SelMask(i)), Math.Min(l_SelMask(i), CByte(255 - l_New(i))))
            Next
        End If
        ChangeSelection(l_Description, l_New)
    End Sub

    ''' <summary>The pixels of the active layer whose colour is within the tolerance of the clicked one (joined to it, or anywhere).</summary>
    Private Function ColorArea(ByVal l_Pt As Point, ByVal l_Tol As Double, ByVal l_Contiguous As Boolean) As Byte()
        Dim l_Px() As Integer = PixelsOf(ActiveLayer.Bmp)
        Dim l_Ref As Color = Color.FromArgb(l_Px(l_Pt.Y * l_W + l_Pt.X))
        Dim l_Area(l_Px.Length - 1) As Byte
        If Not l_Contiguous Then
            For i As Integer = 0 To l_Px.Length - 1
                If ColorDistance(Color.FromArgb(l_Px(i)), l_Ref) <= l_Tol Then l_Area(i) = 255
            Next
            Return l_Area
        End If
        Dim l_Todo As New Stack(Of Integer)
        l_Todo.Push(l_Pt.Y * l_W + l_Pt.X)
        l_Area(l_Todo.Peek()) = 255
        While l_Todo.Count > 0
            Dim i As Integer = l_Todo.Pop()
            Dim x As Integer = i Mod l_W, y As Integer = i \ l_W
            For Each n As Integer In {If(x > 0, i - 1, -1), If(x < l_W - 1, i + 1, -1), If(y > 0, i - l_W, -1), If(y < l_H - 1, i + l_W, -1)}
                If n >= 0 AndAlso l_Area(n) = 0 AndAlso ColorDistance(Color.FromArgb(l_Px(n)), l_Ref) <= l_Tol Then l_Area(n) = 255 : l_Todo.Push(n)
            Next
        End While
        Return l_Area
    End Function

    Private Sub MoveActiveLayer(ByVal dx As Integer, ByVal dy As Integer)
        BeginStep("Move")
        Dim l_Layer As ImagerLayer = ActiveLayer
        If l_Layer.Obj IsNot Nothing Then
            l_Layer.ObjPts = l_Layer.ObjPts.Select(Function(p) New PointF(p.X + dx, p.Y + dy)).ToArray()
            RenderObject(l_Layer)
        Else
            Dim l_New As New Bitmap(l_W, l_H, PixelFormat.Format32bppArgb)
            Using g As Graphics = Graphics.FromImage(l_New)
                g.DrawImageUnscaled(l_Layer.Bmp, dx, dy)
            End Using
            l_Layer.Bmp.Dispose()
            l_Layer.Bmp = l_New
        End If
        EndStep()
    End Sub
#End Region

#Region "Line, shape and text objects"
    ''' <summary>A line, curve, shape or text with the program's tool properties: a new object layer, or drawn into the active layer in "draw on layer" mode.</summary>
    Private Sub DrawNewObject(ByVal l_Family As ToolFamily, ByVal l_Pts As PointF(), Optional ByVal l_Text As String = "")
        Dim l_Obj As Cls2010VectorialObject = Nothing
        Dim l_Kind As SelectionObjectType_Extended = SelectionObjectType_Extended.CurveSelected
        Select Case l_Family
            Case ToolFamily.Line : RaiseEvent LinePropertiesObjectdNeeded(l_Obj) : l_Kind = SelectionObjectType_Extended.LineSelected
            Case ToolFamily.PolyLine, ToolFamily.Curve : RaiseEvent CurvePropertiesObjectdNeeded(l_Obj)
            Case ToolFamily.ClosedCurve : RaiseEvent CurveClosePropertiesObjectdNeeded(l_Obj)
            Case ToolFamily.Shape : RaiseEvent ShapePropertiesObjectdNeeded(l_Obj) : l_Kind = SelectionObjectType_Extended.ShapeSelected
            Case ToolFamily.Text : RaiseEvent RTFTextPropertiesObjectdNeeded(l_Obj) : l_Kind = SelectionObjectType_Extended.TextSelected
            Case ToolFamily.ShapedText : RaiseEvent TextOverPathPropertiesObjectdNeeded(l_Obj) : l_Kind = SelectionObjectType_Extended.TextSelected
        End Select
        If l_Obj Is Nothing Then l_Obj = New Cls2010VectorialObject(False)
        Dim l_Fill As Cls2010Styles = Nothing, l_Outline As Cls2010Styles = Nothing
        RaiseEvent FillStyleNeeded(l_Fill)
        RaiseEvent OutlineStyleNeeded(l_Outline)
        If l_Fill IsNot Nothing Then l_Fill.CloneStyleTo(l_Obj.FillStyle)
        If l_Outline IsNot Nothing Then l_Outline.CloneStyleTo(l_Obj.OutlineStyle)
        If l_Family = ToolFamily.Text Then l_Obj.RtfText = l_Text
        If l_Family = ToolFamily.ShapedText Then l_Obj.TextPath = l_Text
        Dim l_Layer As New ImagerLayer With {.Name = l_Kind.ToString().Replace("Selected", "") & " " & (l_Layers.Count + 1), .Bmp = New Bitmap(l_W, l_H, PixelFormat.Format32bppArgb),
                                             .Obj = l_Obj, .ObjKind = l_Kind, .ObjPts = l_Pts, .ObjClosed = (l_Family = ToolFamily.ClosedCurve), .ObjSmooth = (l_Family = ToolFamily.Curve OrElse l_Family = ToolFamily.ClosedCurve),
                                             .ObjAlign = l_RtfAlignment, .ObjFont = If(l_Family = ToolFamily.ShapedText, PathFont(l_Obj), New Font(l_RtfFontName, l_RtfFontSize, l_RtfFontStyle, GraphicsUnit.Point, l_RtfCharSet))}
        RenderObject(l_Layer)
        Dim l_OnLayer As Boolean = If(l_Family = ToolFamily.Shape, Switch_DrawShapesMode, Switch_DrawLinesCuvesMode) = DrawToolMode.Draw_OnLayer AndAlso l_Kind <> SelectionObjectType_Extended.TextSelected
        BeginStep(l_Layer.Name)
        If l_OnLayer Then
            Using g As Graphics = Graphics.FromImage(ActiveLayer.Bmp)
                g.DrawImageUnscaled(l_Layer.Bmp, 0, 0)
            End Using
            l_Layer.Bmp.Dispose()
        Else
            InsertLayer(l_Layer)
        End If
        EndStep()
        RaiseEvent SelectedObjectsCountChanged(SelectedObjectsCount)
    End Sub

    Private Shared Function PathFont(ByVal l_Obj As Cls2010VectorialObject) As Font
        Dim l_F As MdlDeclare1.StdFont = l_Obj.FontTextOverPath
        Return New Font(If(l_F.Name, FontFamily.GenericSansSerif), Math.Max(1, If(l_F.Size > 0, l_F.Size, 24)), CType(l_F.Style And 15, FontStyle), GraphicsUnit.Point)
    End Function

    ''' <summary>
    ''' The line a text over a path sits on: the drawn points for the straight line kind (0), else the kind's curve across the
    ''' drawn path's box (at least a quarter of its width high): y(t) from 0 (top) to 1 (bottom) as t runs from left to right.
    ''' </summary>
    Private Shared Function TextShapePoints(ByVal l_Kind As Long, ByVal l_Box As RectangleF, ByVal l_Drawn As PointF()) As PointF()
        If l_Kind = 0 Then Return l_Drawn
        Dim h As Single = Math.Max(l_Box.Height, l_Box.Width / 4), l_Top As Single = l_Box.Y + l_Box.Height / 2 - h / 2
        Dim l_Y As Func(Of Double, Double)
        Select Case l_Kind
            Case 1 : l_Y = Function(t) 1 - Math.Sin(Math.PI * t)
            Case 2 : l_Y = Function(t) Math.Sin(Math.PI * t)
            Case 3, 9 : l_Y = Nothing
            Case 4 : l_Y = Function(t) 0.5 - Math.Sin(2 * Math.PI * t) / 2
            Case 5 : l_Y = Function(t) 1 - t
            Case 6 : l_Y = Function(t) t
            Case 7 : l_Y = Function(t) Math.Abs(2 * t - 1)
            Case 8 : l_Y = Function(t) 1 - Math.Abs(2 * t - 1)
            Case 10 : l_Y = Function(t) 0.75 - t / 2
            Case 11 : l_Y = Function(t) 0.5 - Math.Sin(Math.PI * t) / 2
            Case 12 : l_Y = Function(t) Math.Sin(Math.PI * t) / 2
            Case 13 : l_Y = Function(t) 0.5 + Math.Abs(2 * t - 1) / 2
            Case Else : l_Y = Function(t) 0.5 - Math.Sin(Math.PI * t * (1 + l_Kind Mod 4)) / If((l_Kind \ 4) Mod 2 = 0, 2, -2)
        End Select
        ' Circle (3) and button (9): round the ellipse of the box from its left, over the top (the button's half only).
        Dim l_Turn As Double = If(l_Kind = 3, 2 * Math.PI, Math.PI)
        Return Enumerable.Range(0, 49).Select(Function(i) If(l_Y Is Nothing,
            New PointF(CSng(l_Box.X + l_Box.Width / 2 * (1 + Math.Cos(Math.PI - l_Turn * i / 48))), CSng(l_Top + h / 2 * (1 - Math.Sin(Math.PI - l_Turn * i / 48)))),
            New PointF(l_Box.X + l_Box.Width * i / 48.0F, CSng(l_Top + h * l_Y(i / 48.0))))).ToArray()
    End Function

    Private Shared Function DashOf(ByVal l_Obj As Cls2010VectorialObject) As DashStyle
        Return If(l_Obj.LineBOTHDashStyleAndCap > 0, CType(l_Obj.LineBOTHDashStyleAndCap Mod 5, DashStyle), l_Obj.LineDashStyle)
    End Function

    ''' <summary>Draws the layer's object again into its bitmap (colour: the fill style at the object's opacity and density).</summary>
    Private Sub RenderObject(ByVal l_Layer As ImagerLayer)
        Dim o As Cls2010VectorialObject = l_Layer.Obj
        Dim l_Alpha As Double = Math.Max(0, Math.Min(1, o.FillOpacity / 100 * o.Density / 100))
        Dim l_Fill As Color = o.FillStyle.PaintColor
        l_Fill = Color.FromArgb(CInt(l_Fill.A * l_Alpha), l_Fill)
        Dim l_Outline As Color = If(o.OutlineStyle Is Nothing, Color.Black, o.OutlineStyle.PaintColor)
        Dim l_Pts As PointF() = l_Layer.ObjPts
        Dim l_Box As RectangleF = RectangleF.FromLTRB(l_Pts.Min(Function(p) p.X), l_Pts.Min(Function(p) p.Y), l_Pts.Max(Function(p) p.X), l_Pts.Max(Function(p) p.Y))
        Using g As Graphics = Graphics.FromImage(l_Layer.Bmp), l_FillBr As New SolidBrush(l_Fill)
            g.Clear(Color.Transparent)
            g.SmoothingMode = If(o.AntiAlias <> 0, SmoothingMode.AntiAlias, SmoothingMode.None)
            g.TextRenderingHint = If(o.AntiAlias <> 0, Drawing.Text.TextRenderingHint.AntiAlias, Drawing.Text.TextRenderingHint.SingleBitPerPixel)
            Select Case l_Layer.ObjKind
                Case SelectionObjectType_Extended.LineSelected, SelectionObjectType_Extended.CurveSelected
                    Using l_Pen As New Pen(l_Fill, Math.Max(1, o.LineW)) With {.StartCap = o.LineSCap, .EndCap = o.LineECap, .DashStyle = DashOf(o), .LineJoin = o.LineJoinMode}
                        If l_Layer.ObjClosed AndAlso l_Pts.Length > 2 Then
                            If o.ShapeDrawStyle <> ShapeDrawStyle.Outlined Then g.FillClosedCurve(l_FillBr, l_Pts, FillMode.Alternate, o.CurveTensValue)
                            If o.ShapeDrawStyle <> ShapeDrawStyle.Fill Then l_Pen.Color = l_Outline : g.DrawClosedCurve(l_Pen, l_Pts, o.CurveTensValue, FillMode.Alternate)
                        ElseIf l_Layer.ObjSmooth AndAlso l_Pts.Length > 2 Then
                            g.DrawCurve(l_Pen, l_Pts, o.CurveTensValue)
                        Else
                            g.DrawLines(l_Pen, l_Pts)
                        End If
                    End Using
                Case SelectionObjectType_Extended.ShapeSelected
                    Using l_Path As GraphicsPath = MdlPaths.GetShapePath(o.ShapeLibrary, o.ShapeID, l_Box), l_Pen As New Pen(l_Outline, Math.Max(1, o.ShapeOutlineW)) With {.DashStyle = DashOf(o)}
                        If o.ShapeDrawStyle <> ShapeDrawStyle.Outlined Then g.FillPath(l_FillBr, l_Path)
                        If o.ShapeDrawStyle <> ShapeDrawStyle.Fill Then g.DrawPath(l_Pen, l_Path)
                    End Using
                Case SelectionObjectType_Extended.TextSelected
                    If o.TextPath <> "" Then
                        ' Text over a path: the letters sit on the drawn path or the path shape chosen (a curve of the path tension), placed by the path inset.
                        Using l_Path As New GraphicsPath()
                            Dim l_Line As PointF() = TextShapePoints(o.TextOverPath_Path, l_Box, l_Pts)
                            If l_Line.Length > 2 Then l_Path.AddCurve(l_Line, o.PathTensPre / 20.0F) Else l_Path.AddLines(l_Line)
                            l_Path.Flatten()
                            Dim l_P As PointF() = l_Path.PathPoints
                            Dim l_Cum(l_P.Length - 1) As Single
                            For i As Integer = 1 To l_P.Length - 1
                                l_Cum(i) = l_Cum(i - 1) + CSng(Math.Sqrt((l_P(i).X - l_P(i - 1).X) ^ 2 + (l_P(i).Y - l_P(i - 1).Y) ^ 2))
                            Next
                            Dim l_Fmt As StringFormat = StringFormat.GenericTypographic
                            Dim s As Single = Math.Max(0, l_Cum(l_P.Length - 1) - g.MeasureString(o.TextPath, l_Layer.ObjFont, PointF.Empty, l_Fmt).Width) * Math.Max(0, Math.Min(100, o.PathInsetPre)) / 100
                            For Each c As Char In o.TextPath
                                Dim w As Single = g.MeasureString(c, l_Layer.ObjFont, PointF.Empty, l_Fmt).Width
                                Dim k As Integer = 1
                                While k < l_P.Length - 1 AndAlso l_Cum(k) < s + w / 2 : k += 1 : End While
                                Dim l_Seg As Single = Math.Max(0.001F, l_Cum(k) - l_Cum(k - 1)), t As Single = (s + w / 2 - l_Cum(k - 1)) / l_Seg
                                Dim l_State As GraphicsState = g.Save()
                                g.TranslateTransform(l_P(k - 1).X + (l_P(k).X - l_P(k - 1).X) * t, l_P(k - 1).Y + (l_P(k).Y - l_P(k - 1).Y) * t)
                                g.RotateTransform(CSng(Math.Atan2(l_P(k).Y - l_P(k - 1).Y, l_P(k).X - l_P(k - 1).X) * 180 / Math.PI))
                                g.DrawString(c, l_Layer.ObjFont, l_FillBr, -w / 2, -l_Layer.ObjFont.GetHeight(g), l_Fmt)
                                g.Restore(l_State)
                                s += w
                            Next
                        End Using
                    Else
                        Dim l_Format As New StringFormat With {.Alignment = If(l_Layer.ObjAlign = HorizontalAlignment.Center, StringAlignment.Center, If(l_Layer.ObjAlign = HorizontalAlignment.Right, StringAlignment.Far, StringAlignment.Near))}
                        Dim l_Area As New RectangleF(l_Box.X, l_Box.Y, Math.Max(l_Box.Width, g.MeasureString(o.RtfText, l_Layer.ObjFont).Width + 2), l_H)
                        g.DrawString(o.RtfText, l_Layer.ObjFont, l_FillBr, l_Area, l_Format)
                    End If
            End Select
        End Using
        If o.Feather > 0 Then BoxBlur(l_Layer.Bmp, Nothing, Math.Max(1, CInt(o.Feather / 10)))
    End Sub

    ''' <summary>Changes the active object through fn as one history step and draws it again.</summary>
    Private Function ChangeActiveObject(ByVal l_Description As String, ByVal fn As Action(Of ImagerLayer)) As Boolean
        If SelectedObjectsCount = 0 Then Return False
        BeginStep(l_Description)
        fn(ActiveLayer)
        RenderObject(ActiveLayer)
        EndStep()
        Return True
    End Function
#End Region

#Region "Blend modes"
    ''' <summary>Mixes a layer's colours with the image below it by the blend mode (the layer's alpha is kept).</summary>
    Private Sub BlendWith(ByVal l_Src As Bitmap, ByVal l_Below() As Integer, ByVal l_Mode As VObj_BlendMode)
        MapPixels(l_Src, Nothing, Function(x, y, c)
                                      Dim d As Color = Color.FromArgb(l_Below(y * l_W + x))
                                      Select Case l_Mode
                                          Case VObj_BlendMode.Darken : Return Color.FromArgb(c.A, Math.Min(c.R, d.R), Math.Min(c.G, d.G), Math.Min(c.B, d.B))
                                          Case VObj_BlendMode.Vobj_blend_adding : Return Rgb(c.A, CInt(c.R) + d.R, CInt(c.G) + d.G, CInt(c.B) + d.B)
                                          Case VObj_BlendMode.Luminosity
                                              Dim k As Double = Lum(c) - Lum(d)
                                              Return Rgb(c.A, d.R + k, d.G + k, d.B + k)
                                          Case Else
                                              Dim l_Ov As Func(Of Integer, Integer, Double) = Function(a, b) If(b < 128, 2 * a * b / 255.0, 255 - 2 * (255 - a) * (255 - b) / 255.0)
                                              Return Rgb(c.A, l_Ov(c.R, d.R), l_Ov(c.G, d.G), l_Ov(c.B, d.B))
                                      End Select
                                  End Function)
    End Sub
#End Region

End Class

