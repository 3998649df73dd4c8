' Stand-in for the imaging engine's main control CtlPPPImager: the area selection (a per-pixel mask, 0-255),
' its commands, the clipboard and filling or deleting the selected area.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Partial Public Class CtlPPPImager

    Private Shared s_ClipBuffer As Bitmap
    Private Shared s_CopiedOpacity As Integer = -1

#Region "Selection mask"
    Public ReadOnly Property SelectedArea As Boolean
        Get
            Return l_SelMask IsNot Nothing
        End Get
    End Property

    Private Sub SetSelectionMask(ByVal l_Mask As Byte())
        l_SelMask = l_Mask
        If l_SelOutline IsNot Nothing Then l_SelOutline.Dispose() : l_SelOutline = Nothing
        Invalidate()
    End Sub

    ''' <summary>Replaces the selection as one history step (Nothing removes it).</summary>
    Private Sub ChangeSelection(ByVal l_Description As String, ByVal l_Mask As Byte())
        If l_Mask IsNot Nothing AndAlso Array.TrueForAll(l_Mask, Function(b) b = 0) Then l_Mask = Nothing
        BeginStep(l_Description)
        SetSelectionMask(l_Mask)
        EndStep()
    End Sub

    Private Function PathToMask(ByVal l_Path As GraphicsPath) As Byte()
        Using l_Bmp As New Bitmap(l_W, l_H, PixelFormat.Format32bppArgb)
            Using g As Graphics = Graphics.FromImage(l_Bmp)
                g.SmoothingMode = SmoothingMode.AntiAlias
                g.FillPath(Brushes.White, l_Path)
            End Using
            Return AlphaOf(l_Bmp)
        End Using
    End Function

    Private Function AlphaOf(ByVal l_Bmp As Bitmap) As Byte()
        Dim l_BmpW As Integer = l_Bmp.Width
        Dim l_Mask(l_BmpW * l_Bmp.Height - 1) As Byte
        MapPixels(l_Bmp, Nothing, Function(x, y, c)
                                      l_Mask(y * l_BmpW + x) = c.A
                                      Return c
                                  End Function)
        Return l_Mask
    End Function

    ''' <summary>A mask drawn as the alpha of a white bitmap (for transforming it with Graphics).</summary>
    Private Function MaskToBitmap(ByVal l_Mask As Byte()) As Bitmap
        Dim l_Bmp As New Bitmap(l_W, l_H, PixelFormat.Format32bppArgb)
        MapPixels(l_Bmp, Nothing, Function(x, y, c) Color.FromArgb(l_Mask(y * l_W + x), 255, 255, 255))
        Return l_Bmp
    End Function

    ''' <summary>The edges between selected (>= 128) and unselected pixels, in image coordinates.</summary>
    Private Function MaskOutline(ByVal l_Mask As Byte()) As GraphicsPath
        Dim l_Path As New GraphicsPath
        Dim l_In As Func(Of Integer, Integer, Boolean) = Function(x, y) x >= 0 AndAlso y >= 0 AndAlso x < l_W AndAlso y < l_H AndAlso l_Mask(y * l_W + x) >= 128
        For y As Integer = 0 To l_H
            Dim l_RunStart As Integer = -1
            For x As Integer = 0 To l_W
                Dim l_Edge As Boolean = x < l_W AndAlso l_In(x, y) <> l_In(x, y - 1)
                If l_Edge AndAlso l_RunStart < 0 Then l_RunStart = x
                If Not l_Edge AndAlso l_RunStart >= 0 Then
                    l_Path.StartFigure() : l_Path.AddLine(l_RunStart, y, x, y) : l_RunStart = -1
                End If
            Next
        Next
        For x As Integer = 0 To l_W
            Dim l_RunStart As Integer = -1
            For y As Integer = 0 To l_H
                Dim l_Edge As Boolean = y < l_H AndAlso l_In(x, y) <> l_In(x - 1, y)
                If l_Edge AndAlso l_RunStart < 0 Then l_RunStart = y
                If Not l_Edge AndAlso l_RunStart >= 0 Then
                    l_Path.StartFigure() : l_Path.AddLine(x, l_RunStart, x, y) : l_RunStart = -1
                End If
            Next
        Next
        Return l_Path
    End Function

    ''' <summary>The smallest rectangle holding every selected pixel (the whole image without a selection).</summary>
    Private Function SelectionBounds() As Rectangle
        If l_SelMask Is Nothing Then Return New Rectangle(0, 0, l_W, l_H)
        Dim l_X0 As Integer = l_W, l_Y0 As Integer = l_H, l_X1 As Integer = -1, l_Y1 As Integer = -1
        For y As Integer = 0 To l_H - 1
            For x As Integer = 0 To l_W - 1
                If l_SelMask(y * l_W + x) > 0 Then
                    l_X0 = Math.Min(l_X0, x) : l_X1 = Math.Max(l_X1, x) : l_Y0 = Math.Min(l_Y0, y) : l_Y1 = Math.Max(l_Y1, y)
                End If
            Next
        Next
        If l_X1 < 0 Then Return Rectangle.Empty
        Return Rectangle.FromLTRB(l_X0, l_Y0, l_X1 + 1, l_Y1 + 1)
    End Function

    ''' <summary>Grows (positive) or shrinks (negative) the mask by whole pixels.</summary>
    Private Function GrowMask(ByVal l_Mask As Byte(), ByVal l_Pixels As Integer) As Byte()
        Dim l_Cur As Byte() = l_Mask
        For l_Pass As Integer = 1 To Math.Abs(l_Pixels)
            Dim l_Next(l_Cur.Length - 1) As Byte
            For y As Integer = 0 To l_H - 1
                For x As Integer = 0 To l_W - 1
                    Dim l_V As Integer = l_Cur(y * l_W + x)
                    For Each l_D As Point In {New Point(-1, 0), New Point(1, 0), New Point(0, -1), New Point(0, 1)}
                        Dim nx As Integer = x + l_D.X, ny As Integer = y + l_D.Y
                        Dim l_N As Integer = If(nx >= 0 AndAlso ny >= 0 AndAlso nx < l_W AndAlso ny < l_H, l_Cur(ny * l_W + nx), 0)
                        l_V = If(l_Pixels > 0, Math.Max(l_V, l_N), Math.Min(l_V, l_N))
                    Next
                    l_Next(y * l_W + x) = CByte(l_V)
                Next
            Next
            l_Cur = l_Next
        Next
        Return l_Cur
    End Function

    ''' <summary>Softens the mask edge with a box blur of the given radius.</summary>
    Private Function FeatherMask(ByVal l_Mask As Byte(), ByVal l_Radius As Integer) As Byte()
        Using l_Bmp As Bitmap = MaskToBitmap(l_Mask)
            BoxBlur(l_Bmp, Nothing, l_Radius)
            Return AlphaOf(l_Bmp)
        End Using
    End Function

    Private Function TransformMask(ByVal l_Mask As Byte(), ByVal l_Scale As Single, ByVal l_Angle As Single) As Byte()
        Dim l_Box As Rectangle = SelectionBounds()
        Using l_Src As Bitmap = MaskToBitmap(l_Mask), l_Dst As New Bitmap(l_W, l_H, PixelFormat.Format32bppArgb)
            Using g As Graphics = Graphics.FromImage(l_Dst)
                g.TranslateTransform(l_Box.X + l_Box.Width / 2.0F, l_Box.Y + l_Box.Height / 2.0F)
                g.RotateTransform(-l_Angle)
                g.ScaleTransform(l_Scale, l_Scale)
                g.TranslateTransform(-(l_Box.X + l_Box.Width / 2.0F), -(l_Box.Y + l_Box.Height / 2.0F))
                g.DrawImageUnscaled(l_Src, 0, 0)
            End Using
            Return AlphaOf(l_Dst)
        End Using
    End Function
#End Region

#Region "Selection commands"
    Public Sub SelectAllArea(ByVal l_AddToHistory As Boolean, ByVal l_RefreshView As Boolean)
        Dim l_Mask(l_W * l_H - 1) As Byte
        For i As Integer = 0 To l_Mask.Length - 1 : l_Mask(i) = 255 : Next
        ChangeSelection("Select All", l_Mask)
    End Sub

    Public Sub SelectNoneArea(ByVal l_AddToHistory As Boolean, ByVal l_RefreshView As Boolean)
        If l_SelMask IsNot Nothing Then ChangeSelection("Select None", Nothing)
    End Sub

    Public Sub SelectionInvert(ByVal l_AddToHistory As Boolean, ByVal l_RefreshView As Boolean)
        Dim l_Mask(l_W * l_H - 1) As Byte
        For i As Integer = 0 To l_Mask.Length - 1
            l_Mask(i) = CByte(255 - If(l_SelMask Is Nothing, 0, l_SelMask(i)))
        Next
        ChangeSelection("Invert Selection", l_Mask)
    End Sub

    Public Sub RunSelectionCommandViaUserInterface(ByVal l_Command As SelecionCommandInterfaceType)
        If l_SelMask Is Nothing Then Return
        Dim l_Values() As String
        Select Case l_Command
            Case SelecionCommandInterfaceType.ResizeSelection
                l_Values = AskValues("Resize Selection", {"Size (%)"}, {"100"})
                If l_Values IsNot Nothing Then ChangeSelection("Resize Selection", TransformMask(l_SelMask, CSng(Math.Max(1, Val(l_Values(0)))) / 100, 0))
            Case SelecionCommandInterfaceType.RotateSelection
                l_Values = AskValues("Rotate Selection", {"Angle (degrees)"}, {"15"})
                If l_Values IsNot Nothing Then ChangeSelection("Rotate Selection", TransformMask(l_SelMask, 1, CSng(Val(l_Values(0)))))
            Case SelecionCommandInterfaceType.ExpandContract
                l_Values = AskValues("Expand / Contract Selection", {"Pixels (negative contracts)"}, {"5"})
                If l_Values IsNot Nothing Then ChangeSelection("Expand / Contract Selection", GrowMask(l_SelMask, CInt(Math.Max(-100, Math.Min(100, Val(l_Values(0)))))))
            Case SelecionCommandInterfaceType.FindContour
                l_Values = AskValues("Selection Contour", {"Border width (pixels)"}, {"5"})
                If l_Values IsNot Nothing Then
                    Dim l_Inner As Byte() = GrowMask(l_SelMask, -CInt(Math.Max(1, Math.Min(100, Val(l_Values(0))))))
                    Dim l_Ring(l_SelMask.Length - 1) As Byte
                    For i As Integer = 0 To l_Ring.Length - 1 : l_Ring(i) = CByte(Math.Max(0, CInt(l_SelMask(i)) - l_Inner(i))) : Next
                    ChangeSelection("Selection Contour", l_Ring)
                End If
            Case SelecionCommandInterfaceType.FeatherSelection
                l_Values = AskValues("Feather Selection", {"Radius (pixels)"}, {"5"})
                If l_Values IsNot Nothing Then ChangeSelection("Feather Selection", FeatherMask(l_SelMask, CInt(Math.Max(1, Math.Min(100, Val(l_Values(0)))))))
        End Select
    End Sub

    ''' <summary>Expands the selection by one pixel, or selects the active layer's painted or transparent pixels.</summary>
    Public Sub SelectionContractExpandFeatherCountor(ByVal l_AddToHistory As Boolean, ByVal l_Action As GeneralActionTypes, ByVal l_Value As Single, ByVal l_RefreshView As Boolean)
        Select Case l_Action
            Case GeneralActionTypes.gatGeneralOptionActionSelectAreaExapandSelectionOnePixel
                If l_SelMask IsNot Nothing Then ChangeSelection("Expand Selection", GrowMask(l_SelMask, 1))
            Case GeneralActionTypes.gatGeneralOptionActionSelectAreaSelectLayerObjects, GeneralActionTypes.gatGeneralOptionActionSelectAreaSelectLayerTransparentAreas
                Dim l_Alpha As Byte() = AlphaOf(ActiveLayer.Bmp)
                If l_Action = GeneralActionTypes.gatGeneralOptionActionSelectAreaSelectLayerTransparentAreas Then
                    For i As Integer = 0 To l_Alpha.Length - 1 : l_Alpha(i) = CByte(255 - l_Alpha(i)) : Next
                End If
                ChangeSelection("Select Layer Area", l_Alpha)
        End Select
    End Sub

    ''' <summary>Moves the selection's outline by the drag; Move_WithAlphaChannelOrBackColor carries its pixels along and leaves the old place transparent.</summary>
    Private Sub MoveSelection(ByVal dx As Integer, ByVal dy As Integer)
        Dim l_Box As Rectangle = SelectionBounds()
        BeginStep("Move Selection")
        If CommonSelectionToolsTransformMode = SelectedAreasTransformMode.Move_WithAlphaChannelOrBackColor Then
            Using l_Part As Bitmap = SelectedPixels(False)
                MapPixels(ActiveLayer.Bmp, l_SelMask, Function(x, y, c) Color.Transparent)
                Using g As Graphics = Graphics.FromImage(ActiveLayer.Bmp)
                    g.DrawImageUnscaled(l_Part, l_Box.X + dx, l_Box.Y + dy)
                End Using
            End Using
        End If
        Dim l_Moved(l_SelMask.Length - 1) As Byte
        For i As Integer = 0 To l_Moved.Length - 1
            Dim x As Integer = i Mod l_W - dx, y As Integer = i \ l_W - dy
            If x >= 0 AndAlso y >= 0 AndAlso x < l_W AndAlso y < l_H Then l_Moved(i) = l_SelMask(y * l_W + x)
        Next
        SetSelectionMask(If(Array.TrueForAll(l_Moved, Function(b) b = 0), Nothing, l_Moved))
        EndStep()
    End Sub

    ''' <summary>Makes the selected pixels of the active layer transparent, or fills them with the style's colour.</summary>
    Public Sub DeleteOrClearSelectedArea(ByVal l_Mode As RasterActionMode, ByVal l_Style As Cls2010Styles, ByVal l_AddToHistory As Boolean, ByVal l_RefreshView As Boolean, ByVal l_RaiseEvents As Boolean, ByVal l_Extra As Boolean)
        BeginStep(If(l_Mode = RasterActionMode.Delete_ExcluteImage, "Delete Selected Area", "Fill Selected Area"))
        If l_Mode = RasterActionMode.Delete_ExcluteImage OrElse l_Style Is Nothing Then
            MapPixels(ActiveLayer.Bmp, l_SelMask, Function(x, y, c) Color.Transparent)
        Else
            Dim l_Color As Color = l_Style.PosStyleType_m_SolidColor
            MapPixels(ActiveLayer.Bmp, l_SelMask, Function(x, y, c) l_Color)
        End If
        EndStep()
    End Sub

    ''' <summary>Gives the active layer a mask from the selection: True shows the selected area, False hides it.</summary>
    Public Sub SetObjectAlphaMaskCreateFromSelection(ByVal l_ShowSelected As Boolean, ByVal l_AddToHistory As Boolean, ByVal l_RefreshView As Boolean)
        If l_SelMask Is Nothing Then Return
        BeginStep("Mask From Selection")
        Dim l_Mask(l_SelMask.Length - 1) As Byte
        For i As Integer = 0 To l_Mask.Length - 1 : l_Mask(i) = If(l_ShowSelected, l_SelMask(i), 255 - l_SelMask(i)) : Next
        ActiveLayer.Mask = l_Mask
        EndStep()
    End Sub
#End Region

#Region "Clipboard"
    ''' <summary>The selected part of the active layer (or of the merged image), cut to the selection's bounds.</summary>
    Private Function SelectedPixels(ByVal l_Merged As Boolean) As Bitmap
        Dim l_Box As Rectangle = SelectionBounds()
        If l_Box.IsEmpty Then Return Nothing
        Dim l_Src As Bitmap = If(l_Merged, GetEntireImageFlatView(), New Bitmap(ActiveLayer.Bmp))
        If l_SelMask IsNot Nothing Then MapPixels(l_Src, Nothing, Function(x, y, c) Color.FromArgb(CInt(c.A) * l_SelMask(y * l_W + x) \ 255, c))
        Dim l_Out As Bitmap = l_Src.Clone(l_Box, PixelFormat.Format32bppArgb)
        l_Src.Dispose()
        Return l_Out
    End Function

    Private Shared Sub PutOnClipboard(ByVal l_Bmp As Bitmap)
        If l_Bmp Is Nothing Then Return
        If s_ClipBuffer IsNot Nothing Then s_ClipBuffer.Dispose()
        s_ClipBuffer = l_Bmp
        Try
            Clipboard.SetImage(l_Bmp)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Drops the last image this program copied (the program's Clear clipboard).</summary>
    Public Shared Sub ClearClipBuffer()
        If s_ClipBuffer IsNot Nothing Then s_ClipBuffer.Dispose()
        s_ClipBuffer = Nothing
    End Sub

    ''' <summary>The clipboard image, or the last image this program copied when the clipboard holds none.</summary>
    Private Shared Function ClipboardBitmap() As Bitmap
        Try
            If Clipboard.ContainsImage() Then
                Using l_Img As Image = Clipboard.GetImage()
                    If l_Img IsNot Nothing Then Return To32(l_Img)
                End Using
            End If
        Catch ex As Exception
        End Try
        If s_ClipBuffer IsNot Nothing Then Return New Bitmap(s_ClipBuffer)
        Return Nothing
    End Function

    Public Sub Copy(ByVal l_ShowErrors As Boolean)
        PutOnClipboard(SelectedPixels(False))
    End Sub

    Public Sub CopyMerged(ByVal l_ShowErrors As Boolean)
        PutOnClipboard(SelectedPixels(True))
    End Sub

    Public Sub Cut()
        Copy(True)
        DeleteOrClearSelectedArea(RasterActionMode.Delete_ExcluteImage, Nothing, True, True, True, True)
    End Sub

    ''' <summary>Pastes the clipboard image as a new layer at the top left (at the selection's corner when there is one).</summary>
    Private Function PasteAsLayer(ByVal l_Description As String, ByVal l_ClipToSelection As Boolean) As Rectangle
        Dim l_Clip As Bitmap = ClipboardBitmap()
        If l_Clip Is Nothing Then Return Rectangle.Empty
        Dim l_Box As Rectangle = SelectionBounds()
        Dim l_At As New Rectangle(l_Box.X, l_Box.Y, l_Clip.Width, l_Clip.Height)
        BeginStep(l_Description)
        Dim l_Layer As New ImagerLayer With {.Name = "Pasted " & l_Layers.Count, .Bmp = New Bitmap(l_W, l_H, PixelFormat.Format32bppArgb)}
        Using g As Graphics = Graphics.FromImage(l_Layer.Bmp)
            g.DrawImage(l_Clip, l_At)
        End Using
        l_Clip.Dispose()
        If l_ClipToSelection AndAlso l_SelMask IsNot Nothing Then MapPixels(l_Layer.Bmp, Nothing, Function(x, y, c) Color.FromArgb(CInt(c.A) * l_SelMask(y * l_W + x) \ 255, c))
        l_Layers.Insert(l_ActiveLayer + 1, l_Layer)
        l_ActiveLayer += 1
        EndStep()
        Return l_At
    End Function

    Public Sub PasteIntoCurrentImage(ByVal l_ForeStyle As Cls2010Styles)
        PasteAsLayer("Paste", False)
    End Sub

    Public Sub PasteIntoCurrentSelectedArea(ByVal l_AddToHistory As Boolean, ByVal l_RefreshView As Boolean)
        PasteAsLayer("Paste Into Selection", True)
    End Sub

    ''' <summary>Pastes as a new layer and selects the pasted pixels.</summary>
    Public Sub PasteAsNewOutlinedSelection(ByVal l_AddToHistory As Boolean, ByVal l_RefreshView As Boolean)
        If PasteAsLayer("Paste As Selection", False).IsEmpty Then Return
        SetSelectionMask(AlphaOf(ActiveLayer.Bmp))
    End Sub

    ''' <summary>Copies the active layer's opacity (the only object property this stand-in holds); the copy helper buffer tells the program a style is held.</summary>
    Public Sub CopyProperties(ByVal l_Mode As CopyObjectPropertiesMode, ByVal l_ShowErrors As Boolean)
        s_CopiedOpacity = ActiveLayer.Opacity
        Glbl_CopyHelpBuffer = New ClsCopyHelpBuffer With {.HelperStoredDataType = CopyHelperDataType.PITBlendedStyle, .HelperStoredData = s_CopiedOpacity}
    End Sub

    Public Sub PasteObjectProperties(ByVal l_AddToHistory As Boolean, ByVal l_RefreshView As Boolean)
        If s_CopiedOpacity < 0 Then Return
        BeginStep("Paste Properties")
        ActiveLayer.Opacity = s_CopiedOpacity
        EndStep()
    End Sub
#End Region

End Class
