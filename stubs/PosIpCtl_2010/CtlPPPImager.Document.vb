' Stand-in for the imaging engine's main control CtlPPPImager: layers and masks, flip, rotate, resize, canvas size and crop,
' and the object and text members (the active layer is the selected object; a line, shape or text layer keeps its object).
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Partial Public Class CtlPPPImager

    Private l_RtfFontName As String = "Arial"
    Private l_RtfFontSize As Single = 24
    Private l_RtfFontStyle As FontStyle = FontStyle.Regular
    Private l_RtfAlignment As HorizontalAlignment = HorizontalAlignment.Left
    Private l_RtfCharSet As Byte = 1
    Private l_ObjectsDeselected As Boolean

#Region "Layers and masks"
    Private Function NewEmptyLayer() As ImagerLayer
        Return New ImagerLayer With {.Name = "Layer " & (l_Layers.Count + 1), .Bmp = New Bitmap(l_W, l_H, PixelFormat.Format32bppArgb)}
    End Function

    Private Sub InsertLayer(ByVal l_Layer As ImagerLayer)
        l_Layers.Insert(l_ActiveLayer + 1, l_Layer)
        l_ActiveLayer += 1
        l_ObjectsDeselected = False
    End Sub

    ''' <summary>Adds an empty layer (empty file name) or a layer holding the image file, above the active layer.</summary>
    Public Sub CreateNewLayer(ByVal SelectedFilename As String)
        Dim l_Layer As ImagerLayer = NewEmptyLayer()
        If SelectedFilename <> "" Then
            Dim l_Bmp As Bitmap = LoadBitmapFile(SelectedFilename)
            If l_Bmp Is Nothing Then MsgBox("The file could not be loaded: " & SelectedFilename, MsgBoxStyle.Exclamation) : l_Layer.Bmp.Dispose() : Return
            Using g As Graphics = Graphics.FromImage(l_Layer.Bmp)
                g.DrawImage(l_Bmp, New Rectangle(0, 0, l_Bmp.Width, l_Bmp.Height))
            End Using
            l_Bmp.Dispose()
            l_Layer.Name = IO.Path.GetFileNameWithoutExtension(SelectedFilename)
        End If
        BeginStep("New Layer")
        InsertLayer(l_Layer)
        EndStep()
        RaiseEvent RefeshParentToolbars()
    End Sub

    ''' <summary>Asks name, fill and opacity in the dialog, then adds the layer above the active one.</summary>
    Public Sub CreateNewLayer(ByVal l_ForeStyle As Cls2010Styles, ByVal l_BackStyle As Cls2010Styles, ByVal l_Form As FrmAddNewLayer)
        l_Form.LayerName = "Layer " & (l_Layers.Count + 1)
        If l_Form.ShowDialog(Me) <> DialogResult.OK Then Return
        Dim l_Layer As ImagerLayer = NewEmptyLayer()
        l_Layer.Name = l_Form.LayerName
        l_Layer.Opacity = CInt(l_Form.LayerOpacity * 255 / 100)
        Dim l_Fill As Color = Color.Transparent
        Select Case l_Form.LayerFill
            Case FrmAddNewLayer.NewLayerFill.ForeStyle : If l_ForeStyle IsNot Nothing Then l_Fill = l_ForeStyle.PosStyleType_m_SolidColor
            Case FrmAddNewLayer.NewLayerFill.BackStyle : If l_BackStyle IsNot Nothing Then l_Fill = l_BackStyle.PosStyleType_m_SolidColor
            Case FrmAddNewLayer.NewLayerFill.White : l_Fill = Color.White
        End Select
        Using g As Graphics = Graphics.FromImage(l_Layer.Bmp)
            g.Clear(l_Fill)
        End Using
        BeginStep("New Layer")
        InsertLayer(l_Layer)
        EndStep()
        RaiseEvent RefeshParentToolbars()
    End Sub

    Public Sub CloneLayer(ByVal l_AddToHistory As Boolean, ByVal l_RefreshView As Boolean)
        BeginStep("Clone Layer")
        Dim l_Copy As ImagerLayer = ActiveLayer.Clone()
        l_Copy.Name &= " copy"
        InsertLayer(l_Copy)
        EndStep()
    End Sub

    ''' <summary>Deletes the active layer; the last layer is cleared instead.</summary>
    Public Sub DeleteActiveAndSelectedObjects(ByVal l_AddToHistory As Boolean, ByVal l_RefreshView As Boolean)
        BeginStep("Delete Layer")
        If l_Layers.Count > 1 Then
            ActiveLayer.Bmp.Dispose()
            l_Layers.RemoveAt(l_ActiveLayer)
            l_ActiveLayer = Math.Max(0, l_ActiveLayer - 1)
        Else
            MapPixels(ActiveLayer.Bmp, Nothing, Function(x, y, c) Color.Transparent)
        End If
        EndStep()
        RaiseEvent RefeshParentToolbars()
    End Sub

    ''' <summary>No object stays selected until one is drawn or its layer is picked.</summary>
    Public Sub DeselectAllObjectsAndGroups(ByVal l_AddToHistory As Boolean, ByVal l_RefreshView As Boolean, ByVal l_RaiseEvents As Boolean)
        l_ObjectsDeselected = True
        RaiseEvent SelectedObjectsCountChanged(0)
    End Sub

    Public Sub ChangeObjectPotision(ByVal l_Action As ChangeLayerPositionAction, ByVal l_AddToHistory As Boolean, ByVal l_RefreshView As Boolean)
        Dim l_To As Integer = l_ActiveLayer
        Select Case l_Action
            Case ChangeLayerPositionAction.MoveTop : l_To = l_Layers.Count - 1
            Case ChangeLayerPositionAction.MoveUp : l_To = Math.Min(l_Layers.Count - 1, l_ActiveLayer + 1)
            Case ChangeLayerPositionAction.MoveDown : l_To = Math.Max(0, l_ActiveLayer - 1)
            Case ChangeLayerPositionAction.MoveBottom : l_To = 0
        End Select
        If l_To = l_ActiveLayer Then Return
        BeginStep("Move Layer")
        Dim l_Layer As ImagerLayer = ActiveLayer
        l_Layers.RemoveAt(l_ActiveLayer)
        l_Layers.Insert(l_To, l_Layer)
        l_ActiveLayer = l_To
        EndStep()
    End Sub

    ''' <summary>Merges all visible layers into one layer.</summary>
    Public Sub MergeAndFlatSelectedLayers(ByVal l_AddToHistory As Boolean, ByVal l_RefreshView As Boolean)
        If l_Layers.Count < 2 Then Return
        BeginStep("Merge Layers")
        Dim l_Flat As Bitmap = GetEntireImageFlatView()
        Dim l_Name As String = l_Layers(0).Name
        For Each l_Layer As ImagerLayer In l_Layers
            l_Layer.Bmp.Dispose()
        Next
        l_Layers.Clear()
        l_Layers.Add(New ImagerLayer With {.Name = l_Name, .Bmp = l_Flat})
        l_ActiveLayer = 0
        EndStep()
        RaiseEvent RefeshParentToolbars()
    End Sub

    Public Sub EditActiveLayerInfo()
        Dim l_Values() As String = AskValues("Layer Info", {"Name", "Opacity (%)"}, {ActiveLayer.Name, CStr(Math.Round(ActiveLayer.Opacity * 100 / 255))})
        If l_Values Is Nothing Then Return
        BeginStep("Layer Info")
        ActiveLayer.Name = l_Values(0)
        ActiveLayer.Opacity = CInt(Math.Max(0, Math.Min(100, Val(l_Values(1)))) * 255 / 100)
        EndStep()
    End Sub

    Public Sub SaveSelectedOrActiveObjectsToFile()
        Using l_Dlg As New SaveFileDialog With {.Filter = "PNG image|*.png", .FileName = ActiveLayer.Name & ".png"}
            If l_Dlg.ShowDialog(Me) = DialogResult.OK Then ActiveLayer.Bmp.Save(l_Dlg.FileName, ImageFormat.Png)
        End Using
    End Sub

    Public Sub LoadObjectsToFile()
        Using l_Dlg As New OpenFileDialog With {.Filter = "Images|*.png;*.jpg;*.jpeg;*.bmp;*.gif;*.tif;*.tiff|All files|*.*"}
            If l_Dlg.ShowDialog(Me) = DialogResult.OK Then CreateNewLayer(l_Dlg.FileName)
        End Using
    End Sub

    ''' <summary>Gives the active layer a mask that reveals all, hides all or follows the selection (chosen in the dialog).</summary>
    Public Sub CreateNewMask(ByVal l_Form As FrmNewLayerMask)
        If l_Form.ShowDialog(Me) <> DialogResult.OK Then Return
        BeginStep("New Layer Mask")
        Dim l_Mask(l_W * l_H - 1) As Byte
        For i As Integer = 0 To l_Mask.Length - 1
            Select Case l_Form.MaskFill
                Case FrmNewLayerMask.NewMaskFill.HideAll : l_Mask(i) = 0
                Case FrmNewLayerMask.NewMaskFill.FromSelection : l_Mask(i) = If(l_SelMask Is Nothing, 255, l_SelMask(i))
                Case Else : l_Mask(i) = 255
            End Select
        Next
        ActiveLayer.Mask = l_Mask
        EndStep()
    End Sub

    Public Sub SetObjectAlphaMaskInvert(ByVal l_AddToHistory As Boolean, ByVal l_RefreshView As Boolean)
        If ActiveLayer.Mask Is Nothing Then Return
        BeginStep("Invert Layer Mask")
        Dim l_Mask As Byte() = ActiveLayer.Mask
        For i As Integer = 0 To l_Mask.Length - 1 : l_Mask(i) = CByte(255 - l_Mask(i)) : Next
        EndStep()
    End Sub

    Public Sub SetObjectAlphaMaskRemove(ByVal l_AddToHistory As Boolean, ByVal l_RefreshView As Boolean)
        If ActiveLayer.Mask Is Nothing Then Return
        BeginStep("Remove Layer Mask")
        ActiveLayer.Mask = Nothing
        EndStep()
    End Sub

    Friend Function PremiumAllowed(ByVal l_FeatureName As String) As Boolean
        Dim l_Allow As Boolean = False
        RaiseEvent PremiumFeatureRequested(l_FeatureName, l_Allow)
        Return l_Allow
    End Function

    ''' <summary>Grouping works on selected objects; this stand-in holds none, so only the premium gate runs.</summary>
    Public Sub GroupSelectedObjects(ByVal l_AddToHistory As Boolean, ByVal l_RefreshView As Boolean)
        If Not PremiumAllowed("GroupLayers") Then Return
        RaiseEvent SelectedObjectsCountChanged(SelectedObjectsCount)
    End Sub

    Public Sub UnGroupSelectedObjects(ByVal l_AddToHistory As Boolean, ByVal l_RefreshView As Boolean)
        RaiseEvent SelectedObjectsCountChanged(SelectedObjectsCount)
    End Sub
#End Region

#Region "Whole-image transforms"
    ''' <summary>Replaces every layer (and mask, and selection) by the result of the function on it.</summary>
    Private Sub TransformAllLayers(ByVal l_Description As String, ByVal l_NewW As Integer, ByVal l_NewH As Integer, ByVal l_Draw As Action(Of Graphics, Bitmap))
        BeginStep(l_Description)
        Dim l_Apply As Func(Of Bitmap, Bitmap) = Function(l_Src)
                                                     Dim l_Dst As New Bitmap(l_NewW, l_NewH, PixelFormat.Format32bppArgb)
                                                     Using g As Graphics = Graphics.FromImage(l_Dst)
                                                         g.InterpolationMode = InterpolationMode.HighQualityBicubic
                                                         l_Draw(g, l_Src)
                                                     End Using
                                                     Return l_Dst
                                                 End Function
        For Each l_Layer As ImagerLayer In l_Layers
            Dim l_New As Bitmap = l_Apply(l_Layer.Bmp)
            If l_Layer.Mask IsNot Nothing Then
                Using l_M As Bitmap = MaskToBitmap(l_Layer.Mask), l_M2 As Bitmap = l_Apply(l_M)
                    l_Layer.Mask = AlphaOf(l_M2)
                End Using
            End If
            l_Layer.Bmp.Dispose()
            l_Layer.Bmp = l_New
        Next
        l_W = l_NewW : l_H = l_NewH
        SetSelectionMask(Nothing)
        l_CropRect = Rectangle.Empty
        EndStep()
    End Sub

    ''' <summary>A turned or mirrored copy, made on the pixels (Mono's Bitmap.RotateFlip leaves a bitmap that Graphics has drawn on unchanged).</summary>
    Private Shared Function RotateFlipped(ByVal l_Src As Bitmap, ByVal l_Type As RotateFlipType) As Bitmap
        Dim w As Integer = l_Src.Width, h As Integer = l_Src.Height, l_Px() As Integer = PixelsOf(l_Src)
        Dim l_Turn As Boolean = (l_Type = RotateFlipType.Rotate90FlipNone OrElse l_Type = RotateFlipType.Rotate270FlipNone)
        Dim l_Dst As New Bitmap(If(l_Turn, h, w), If(l_Turn, w, h), PixelFormat.Format32bppArgb)
        MapPixels(l_Dst, Nothing, Function(x, y, c)
                                      Select Case l_Type
                                          Case RotateFlipType.RotateNoneFlipX : Return Color.FromArgb(l_Px(y * w + w - 1 - x))
                                          Case RotateFlipType.RotateNoneFlipY : Return Color.FromArgb(l_Px((h - 1 - y) * w + x))
                                          Case RotateFlipType.Rotate90FlipNone : Return Color.FromArgb(l_Px((h - 1 - x) * w + y))
                                          Case RotateFlipType.Rotate270FlipNone : Return Color.FromArgb(l_Px(x * w + w - 1 - y))
                                      End Select
                                      Return Color.FromArgb(l_Px((h - 1 - y) * w + w - 1 - x))
                                  End Function)
        Return l_Dst
    End Function

    Private Sub RotateFlipLayers(ByVal l_Description As String, ByVal l_Type As RotateFlipType, ByVal l_ActiveOnly As Boolean)
        BeginStep(l_Description)
        For Each l_Layer As ImagerLayer In l_Layers
            If l_ActiveOnly AndAlso l_Layer IsNot ActiveLayer Then Continue For
            Dim l_Old As Bitmap = l_Layer.Bmp
            l_Layer.Bmp = RotateFlipped(l_Old, l_Type)
            l_Old.Dispose()
            If l_Layer.Mask IsNot Nothing Then
                Using l_M As Bitmap = MaskToBitmap(l_Layer.Mask), l_M2 As Bitmap = RotateFlipped(l_M, l_Type)
                    l_Layer.Mask = AlphaOf(l_M2)
                End Using
            End If
        Next
        l_W = ActiveLayer.Bmp.Width : l_H = ActiveLayer.Bmp.Height
        SetSelectionMask(Nothing)
        EndStep()
    End Sub

    Public Sub FlipObject(ByVal l_Mode As FlipMode, ByVal l_ExecMode As ExecuteActionMode, ByVal l_AddToHistory As Boolean)
        Dim l_Type As RotateFlipType = RotateFlipType.RotateNoneFlipX
        If l_Mode = FlipMode.VerticalFlip Then l_Type = RotateFlipType.RotateNoneFlipY
        If l_Mode = FlipMode.BothFlip Then l_Type = RotateFlipType.RotateNoneFlipXY
        If l_ExecMode = ExecuteActionMode.Execute_SelectedAreaOnly Then
            Dim l_Box As Rectangle = SelectionBounds()
            If l_Box.IsEmpty Then Return
            BeginStep("Flip Selected Area")
            Using l_Sel As Bitmap = SelectedPixels(False), l_Part As Bitmap = RotateFlipped(l_Sel, l_Type)
                MapPixels(ActiveLayer.Bmp, l_SelMask, Function(x, y, c) Color.Transparent)
                Using g As Graphics = Graphics.FromImage(ActiveLayer.Bmp)
                    g.DrawImageUnscaled(l_Part, l_Box.X, l_Box.Y)
                End Using
            End Using
            EndStep()
        Else
            RotateFlipLayers("Flip", l_Type, l_ExecMode = ExecuteActionMode.Execute_SELECTEDLayers AndAlso l_ExecMode <> ExecuteActionMode.Execute_ALLLayers)
        End If
    End Sub

    ''' <summary>Rotates the whole image counter-clockwise by the angle (degrees); the canvas grows to hold it.</summary>
    Public Sub RotateByAngle(ByVal l_Angle As Single, ByVal l_ExecMode As ExecuteActionMode, ByVal l_AddToHistory As Boolean)
        Dim l_A As Single = ((l_Angle Mod 360) + 360) Mod 360
        If l_A = 0 Then Return
        If l_A = 90 Then RotateFlipLayers("Rotate", RotateFlipType.Rotate270FlipNone, False) : Return
        If l_A = 180 Then RotateFlipLayers("Rotate", RotateFlipType.Rotate180FlipNone, False) : Return
        If l_A = 270 Then RotateFlipLayers("Rotate", RotateFlipType.Rotate90FlipNone, False) : Return
        Dim l_Rad As Double = l_A * Math.PI / 180
        Dim l_NewW As Integer = CInt(Math.Ceiling(Math.Abs(l_W * Math.Cos(l_Rad)) + Math.Abs(l_H * Math.Sin(l_Rad))))
        Dim l_NewH As Integer = CInt(Math.Ceiling(Math.Abs(l_W * Math.Sin(l_Rad)) + Math.Abs(l_H * Math.Cos(l_Rad))))
        Dim l_OldW As Integer = l_W, l_OldH As Integer = l_H
        TransformAllLayers("Rotate", l_NewW, l_NewH, Sub(g, l_Src)
                                                         g.TranslateTransform(l_NewW / 2.0F, l_NewH / 2.0F)
                                                         g.RotateTransform(-l_A)
                                                         g.DrawImage(l_Src, -l_OldW / 2.0F, -l_OldH / 2.0F, l_OldW, l_OldH)
                                                     End Sub)
    End Sub

    Public Sub ApplyActionWithMiniPreviewViaUserInterface(ByVal l_Action As MiniPreviewOnlyActionType)
        Dim l_Values() As String = AskValues("Rotate", {"Angle (degrees, counter-clockwise)"}, {"90"})
        If l_Values IsNot Nothing Then RotateByAngle(CSng(Val(l_Values(0))), ExecuteActionMode.Execute_ALLLayers, True)
    End Sub

    ''' <summary>Scales every layer to the new size.</summary>
    Public Sub ResizeActiveFrame(ByVal l_NewW As Integer, ByVal l_NewH As Integer, ByVal l_AddToHistory As Boolean, ByVal l_RefreshView As Boolean, ByVal l_RaiseEvents As Boolean, ByVal l_Interpolation As InterpolationMode)
        l_NewW = Math.Max(1, l_NewW) : l_NewH = Math.Max(1, l_NewH)
        TransformAllLayers("Resize Image", l_NewW, l_NewH, Sub(g, l_Src)
                                                               If l_Interpolation <> InterpolationMode.Invalid Then g.InterpolationMode = l_Interpolation
                                                               g.PixelOffsetMode = PixelOffsetMode.Half
                                                               g.DrawImage(l_Src, 0, 0, l_NewW, l_NewH)
                                                           End Sub)
        RaiseEvent TitleTextChanged(ImageTitleText)
    End Sub

    Public Sub Resize_ViaUserInterface()
        Dim l_Values() As String = AskValues("Resize Image", {"Width (pixels)", "Height (pixels)"}, {CStr(l_W), CStr(l_H)})
        If l_Values Is Nothing Then Return
        If Not (IsNumeric(l_Values(0)) AndAlso IsNumeric(l_Values(1))) OrElse Val(l_Values(0)) < 1 OrElse Val(l_Values(1)) < 1 Then MsgBox("The width and the height must be numbers of 1 pixel or more.", MsgBoxStyle.Exclamation) : Return
        ResizeActiveFrame(CInt(Val(l_Values(0))), CInt(Val(l_Values(1))), True, True, True, InterpolationMode.HighQualityBicubic)
    End Sub

    ''' <summary>Changes the canvas size and DPI (asked in the dialog); new area of the bottom layer takes the back style's colour.</summary>
    Public Sub AdjustBoardSizeAndResolution_ViaUserInterface(ByVal l_ForeStyle As Cls2010Styles, ByVal l_BackStyle As Cls2010Styles, ByVal l_Form As FrmBoardSize)
        If l_Form Is Nothing Then l_Form = New FrmBoardSize
        l_Form.BoardWidth = l_W : l_Form.BoardHeight = l_H : l_Form.BoardDPI = l_Dpi
        If l_Form.ShowDialog(Me) <> DialogResult.OK Then Return
        Dim l_NewW As Integer = l_Form.BoardWidth, l_NewH As Integer = l_Form.BoardHeight
        Dim l_Anchor As Integer = CInt(l_Form.BoardAnchor)
        Dim l_Col As Integer = If((l_Anchor And &H111) <> 0, 0, If((l_Anchor And &H222) <> 0, 1, 2))
        Dim l_Row As Integer = If(l_Anchor < &H10, 0, If(l_Anchor < &H100, 1, 2))
        Dim l_Dx As Integer = (l_NewW - l_W) * l_Col \ 2, l_Dy As Integer = (l_NewH - l_H) * l_Row \ 2
        Dim l_Bottom As Bitmap = l_Layers(0).Bmp
        Dim l_Back As Color = If(l_BackStyle Is Nothing, Color.White, l_BackStyle.PosStyleType_m_SolidColor)
        TransformAllLayers("Canvas Size", l_NewW, l_NewH, Sub(g, l_Src)
                                                              If l_Src Is l_Bottom Then g.Clear(l_Back)
                                                              g.DrawImageUnscaled(l_Src, l_Dx, l_Dy)
                                                          End Sub)
        l_Dpi = l_Form.BoardDPI
    End Sub
#End Region

#Region "Crop"
    Private Sub CropTo(ByVal l_Description As String, ByVal l_Box As Rectangle, ByVal l_Angle As Single)
        l_Box.Intersect(New Rectangle(0, 0, l_W, l_H))
        If l_Box.Width < 1 OrElse l_Box.Height < 1 Then Return
        TransformAllLayers(l_Description, l_Box.Width, l_Box.Height, Sub(g, l_Src)
                                                                        g.TranslateTransform(l_Box.Width / 2.0F, l_Box.Height / 2.0F)
                                                                        g.RotateTransform(l_Angle)
                                                                        g.TranslateTransform(-(l_Box.X + l_Box.Width / 2.0F), -(l_Box.Y + l_Box.Height / 2.0F))
                                                                        g.DrawImageUnscaled(l_Src, 0, 0)
                                                                    End Sub)
        RaiseEvent TitleTextChanged(ImageTitleText)
    End Sub

    Public Sub CropSelectedArea(ByVal l_AddToHistory As Boolean, ByVal l_RefreshView As Boolean, ByVal l_RaiseEvents As Boolean)
        If l_SelMask IsNot Nothing Then CropTo("Crop Selection", SelectionBounds(), 0)
    End Sub

    ''' <summary>Crops away the borders that have the colour of the top-left pixel.</summary>
    Public Sub AutoTrimImage()
        CropTo("Auto Crop", TrimBounds(), 0)
    End Sub

    Private Function TrimBounds() As Rectangle
        Using l_Flat As Bitmap = GetEntireImageFlatView()
            Dim l_Corner As Integer = l_Flat.GetPixel(0, 0).ToArgb()
            Dim l_X0 As Integer = l_W, l_Y0 As Integer = l_H, l_X1 As Integer = -1, l_Y1 As Integer = -1
            MapPixels(l_Flat, Nothing, Function(x, y, c)
                                           If c.ToArgb() <> l_Corner Then l_X0 = Math.Min(l_X0, x) : l_X1 = Math.Max(l_X1, x) : l_Y0 = Math.Min(l_Y0, y) : l_Y1 = Math.Max(l_Y1, y)
                                           Return c
                                       End Function)
            If l_X1 < 0 Then Return New Rectangle(0, 0, l_W, l_H)
            Return Rectangle.FromLTRB(l_X0, l_Y0, l_X1 + 1, l_Y1 + 1)
        End Using
    End Function

    ''' <summary>Places a crop frame of the given size at the image centre.</summary>
    Public Sub CreateCropRect(ByVal l_Reserved As Object, Optional ByVal l_Reserved2 As Object = Nothing, Optional ByVal l_Width As Integer = 0, Optional ByVal l_Height As Integer = 0, Optional ByVal l_KeepInside As Boolean = False, Optional ByVal l_Angle As Single = 0)
        l_Width = Math.Max(1, Math.Min(l_Width, l_W)) : l_Height = Math.Max(1, Math.Min(l_Height, l_H))
        l_CropRect = New Rectangle((l_W - l_Width) \ 2, (l_H - l_Height) \ 2, l_Width, l_Height)
        l_CropAngle = l_Angle
    End Sub

    ''' <summary>Sets the crop frame to the whole image, or (True) to the image without its plain borders.</summary>
    Public Sub InitCropRect(ByVal l_AutoTrim As Boolean)
        l_CropRect = If(l_AutoTrim, TrimBounds(), New Rectangle(0, 0, l_W, l_H))
        l_CropAngle = 0
    End Sub

    Public Sub ApplyCrop()
        If Not l_CropRect.IsEmpty Then CropTo("Crop", l_CropRect, l_CropAngle)
    End Sub

    ''' <summary>With the crop tool, Enter applies the crop frame and Esc drops it.</summary>
    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        If Not IsCropTool(l_ActiveTool) Then Return
        If e.KeyCode = Keys.Enter Then ApplyCrop()
        If e.KeyCode = Keys.Escape Then l_CropRect = Rectangle.Empty : Invalidate()
    End Sub

    Public ReadOnly Property CropInfo As CropFrameInfo
        Get
            Dim l_Info As New CropFrameInfo
            l_Info.CropFrameValid = Not l_CropRect.IsEmpty
            l_Info.CromFrameRect = l_CropRect
            l_Info.CropFrameAngle = l_CropAngle
            Return l_Info
        End Get
    End Property
#End Region

#Region "Vector objects and texts (the active layer is the selected object)"
    Public ReadOnly Property SelectedObjectsCount As Integer
        Get
            Return If(l_Layers.Count > 0 AndAlso ActiveLayer.Obj IsNot Nothing AndAlso Not l_ObjectsDeselected, 1, 0)
        End Get
    End Property

    Public ReadOnly Property ActiveVObjRef As Cls2010VectorialObject
        Get
            Return If(l_Layers.Count > 0, ActiveLayer.Obj, Nothing)
        End Get
    End Property

    Public Function GetActiveSelectedObjectType() As SelectionObjectType
        If SelectedObjectsCount = 0 Then Return SelectionObjectType.NoObject
        Select Case ActiveLayer.ObjKind
            Case SelectionObjectType_Extended.ShapeSelected : Return SelectionObjectType.SelectedIsVectorial
            Case SelectionObjectType_Extended.TextSelected : Return If(ActiveLayer.Obj.TextPath <> "", SelectionObjectType.TextOverPathObject, SelectionObjectType.RFTTextObject)
            Case Else : Return If(ActiveLayer.ObjClosed, SelectionObjectType.ClosedCurveObjectType, SelectionObjectType.CurveObjectType)
        End Select
    End Function

    Public Function DoesSelectedObjectsContainsSpecificObjectType(ByVal l_Type As SelectionObjectType) As Boolean
        Return SelectedObjectsCount > 0 AndAlso GetActiveSelectedObjectType() = l_Type
    End Function

    Public ReadOnly Property DoesAllSelectedObjectAreFromTheSameType As SelectionObjectType_Extended
        Get
            Return If(SelectedObjectsCount > 0, ActiveLayer.ObjKind, SelectionObjectType_Extended.NoObjectSelected)
        End Get
    End Property

    ''' <summary>Object opacity: applied to the active layer.</summary>
    Public Sub SetObjectOpacity(ByVal l_Opacity As Single, ByVal l_AddToHistory As Boolean, ByVal l_RefreshView As Boolean)
        BeginStep("Opacity")
        ActiveLayer.Opacity = CInt(Math.Max(0, Math.Min(255, l_Opacity * 255 / 100)))
        EndStep()
    End Sub

    Public Sub SetObjectBlendMode(ByVal l_BlendMode As VObj_BlendMode, ByVal l_AddToHistory As Boolean, ByVal l_RefreshView As Boolean)
        BeginStep("Blend Mode")
        ActiveLayer.BlendMode = l_BlendMode
        EndStep()
    End Sub

    ''' <summary>Density and feather of the active object (on a plain layer: density is its opacity, feather softens it).</summary>
    Public Sub SetObjectCommonProperties(ByVal l_Property As ClsChangeObjectPropertiesActionCommand.ObjectPropertyType, Optional ByVal l_Value As Single = 0, Optional ByVal l_AddToHistory As Boolean = True, Optional ByVal l_RefreshView As Boolean = True)
        If l_Property = ClsChangeObjectPropertiesActionCommand.ObjectPropertyType.ObjectOpacity Then
            If l_Value > 0 Then SetObjectOpacity(l_Value, l_AddToHistory, l_RefreshView)
            Return
        End If
        If ChangeActiveObject(l_Property.ToString(), Sub(l)
                                                         Select Case l_Property
                                                             Case ClsChangeObjectPropertiesActionCommand.ObjectPropertyType.Density : l.Obj.Density = l_Value
                                                             Case ClsChangeObjectPropertiesActionCommand.ObjectPropertyType.Feather : l.Obj.Feather = l_Value
                                                             Case ClsChangeObjectPropertiesActionCommand.ObjectPropertyType.SharpFeather : l.Obj.SharpFeather = 1
                                                             Case ClsChangeObjectPropertiesActionCommand.ObjectPropertyType.FlatFeather : l.Obj.SharpFeather = 0
                                                         End Select
                                                     End Sub) Then Return
        If l_Property = ClsChangeObjectPropertiesActionCommand.ObjectPropertyType.Density AndAlso l_Value > 0 Then SetObjectOpacity(l_Value, l_AddToHistory, l_RefreshView)
        If l_Property = ClsChangeObjectPropertiesActionCommand.ObjectPropertyType.Feather AndAlso l_Value > 0 Then
            BeginStep("Feather")
            BoxBlur(ActiveLayer.Bmp, Nothing, Math.Max(1, CInt(l_Value / 10)))
            EndStep()
        End If
    End Sub

    Public Sub SetObjectLineProperties(ByVal l_Property As LineObjectProperyName, ByVal l_Value As Object, ByVal l_AddToHistory As Boolean, ByVal l_RefreshView As Boolean)
        ChangeActiveObject(l_Property.ToString(), Sub(l)
                                                      Select Case l_Property
                                                          Case LineObjectProperyName.LWidth : l.Obj.LineW = CSng(l_Value)
                                                          Case LineObjectProperyName.SCap : l.Obj.LineSCap = CType(l_Value, LineCap)
                                                          Case LineObjectProperyName.ECap : l.Obj.LineECap = CType(l_Value, LineCap)
                                                          Case LineObjectProperyName.DashStyle : l.Obj.LineBOTHDashStyleAndCap = CInt(l_Value)
                                                          Case LineObjectProperyName.CurveTens : l.Obj.CurveTensValue = CSng(l_Value)
                                                          Case LineObjectProperyName.CurveJoinMode : l.Obj.LineJoinMode = CType(l_Value, LineJoin)
                                                          Case LineObjectProperyName.ClosedCurveDrawStyle : l.Obj.ShapeDrawStyle = CType(l_Value, ShapeDrawStyle)
                                                          Case LineObjectProperyName.ActivateAntiAliasing : l.Obj.AntiAlias = 1
                                                          Case LineObjectProperyName.DeActivateAntiAliasing : l.Obj.AntiAlias = 0
                                                      End Select
                                                  End Sub)
    End Sub

    Public Sub SetObjectShapeProperties(ByVal l_Property As ShapeObjectProperyName, ByVal l_Value1 As Object, ByVal l_Value2 As Object, ByVal l_AddToHistory As Boolean, ByVal l_RefreshView As Boolean)
        ChangeActiveObject(l_Property.ToString(), Sub(l)
                                                      Select Case l_Property
                                                          Case ShapeObjectProperyName.ShapePro_ShapeLibraryAndID : l.Obj.ShapeLibrary = CType(l_Value1, MdlPaths.pathType) : l.Obj.ShapeID = CInt(l_Value2)
                                                          Case ShapeObjectProperyName.ShapePro_DrawStyle : l.Obj.ShapeDrawStyle = CType(l_Value1, ShapeDrawStyle)
                                                          Case ShapeObjectProperyName.ShapePro_ShapeOutlineThickness : l.Obj.ShapeOutlineW = CSng(l_Value1)
                                                          Case ShapeObjectProperyName.ShapePro_ShapeOutlineDashStyle : l.Obj.LineBOTHDashStyleAndCap = CInt(l_Value1)
                                                          Case ShapeObjectProperyName.ShapePro_AntiAlias_ON : l.Obj.AntiAlias = 1
                                                          Case ShapeObjectProperyName.ShapePro_AntiAlias_OFF : l.Obj.AntiAlias = 0
                                                      End Select
                                                  End Sub)
    End Sub

    Public Sub SetObjectRTFTextProperties(ByVal l_Property As RTFObjectPropertyName, ByVal l_Value1 As Object, ByVal l_Value2 As Object, ByVal l_AddToHistory As Boolean, ByVal l_RefreshView As Boolean)
        ChangeActiveObject(l_Property.ToString(), Sub(l) l.Obj.AntiAlias = If(l_Property = RTFObjectPropertyName.RFTTextObjectAntiAliasOFF, 0, 1))
    End Sub

    ''' <summary>Font, style, anti-alias, path inset and tension of the active text over a path.</summary>
    Public Sub SetObjectTextOverPathProperties(ByVal l_Property As TextOverPathObjectPropertyName, ByVal l_Value1 As String, ByVal l_Value2 As Long, ByVal l_AddToHistory As Boolean, ByVal l_RefreshView As Boolean)
        ChangeActiveObject(l_Property.ToString(), Sub(l)
                                                      Dim l_F As Font = l.ObjFont
                                                      Dim l_Flag As FontStyle = FontStyle.Regular
                                                      Select Case l_Property
                                                          Case TextOverPathObjectPropertyName.TextOverPathObjectFontName : l.ObjFont = New Font(l_Value1, l_F.Size, l_F.Style)
                                                          Case TextOverPathObjectPropertyName.TextOverPathObjectFontSize : If l_Value2 > 0 Then l.ObjFont = New Font(l_F.FontFamily, l_Value2, l_F.Style)
                                                          Case TextOverPathObjectPropertyName.TextOverPath_PathInset : l.Obj.PathInsetPre = l_Value2
                                                          Case TextOverPathObjectPropertyName.TextOverPath_PathTens : l.Obj.PathTensPre = l_Value2
                                                          Case TextOverPathObjectPropertyName.TextOverPath_PATH : l.Obj.TextOverPath_Path = l_Value2
                                                          Case TextOverPathObjectPropertyName.TextOverPathObjectFontBoldONOFF : l_Flag = FontStyle.Bold
                                                          Case TextOverPathObjectPropertyName.TextOverPathObjectFontItalicONOFF : l_Flag = FontStyle.Italic
                                                          Case TextOverPathObjectPropertyName.TextOverPathObjectFontUnderlineONOFF : l_Flag = FontStyle.Underline
                                                          Case TextOverPathObjectPropertyName.TextOverPathObjectFontStrikeoutONOFF : l_Flag = FontStyle.Strikeout
                                                          Case TextOverPathObjectPropertyName.TextOverPathObjectAntiAliasON : l.Obj.AntiAlias = 1
                                                          Case TextOverPathObjectPropertyName.TextOverPathObjectAntiAliasOFF : l.Obj.AntiAlias = 0
                                                      End Select
                                                      If l_Flag <> FontStyle.Regular Then l.ObjFont = New Font(l_F, If(l_Value2 <> 0, l_F.Style Or l_Flag, l_F.Style And Not l_Flag))
                                                  End Sub)
    End Sub

    ''' <summary>While on, a drag of the text-over-path tool places text along the drawn path.</summary>
    Public Sub EnableTextOverPathEdit()
        l_TextPathEdit = True
    End Sub

    Public Sub DisableTextOverPathEdit()
        l_TextPathEdit = False
    End Sub

    ''' <summary>Shows the objects browser (the local library only) and adds the picked image as a new layer; Cancel adds nothing.</summary>
    Public Function BrowsePPPCloudObjectsDir(ByVal l_ObjectsKind As Integer, ByVal l_RootURL As String, ByVal l_Title As String) As String
        Using l_Dlg As New FrmObjectsTreeBrowser
            Dim l_File As String = l_Dlg.BrowsePPPCloudObjectsDir(l_ObjectsKind, l_RootURL, l_Title)
            If l_File <> "" Then CreateNewLayer(l_File)
            Return l_File
        End Using
    End Function

    ''' <summary>The active layer when it is a text object.</summary>
    Private ReadOnly Property ActiveTextLayer As ImagerLayer
        Get
            Return If(SelectedObjectsCount > 0 AndAlso ActiveLayer.ObjKind = SelectionObjectType_Extended.TextSelected, ActiveLayer, Nothing)
        End Get
    End Property

    Public ReadOnly Property RTFGetSelectedTextAlignment As HorizontalAlignment
        Get
            Return If(ActiveTextLayer Is Nothing, l_RtfAlignment, ActiveTextLayer.ObjAlign)
        End Get
    End Property

    Public ReadOnly Property RTFGetSelectedTextStyle As FontStyle
        Get
            Return If(ActiveTextLayer Is Nothing, l_RtfFontStyle, ActiveTextLayer.ObjFont.Style)
        End Get
    End Property

    Public ReadOnly Property RTFGetSelectedFontName As String
        Get
            Return If(ActiveTextLayer Is Nothing, l_RtfFontName, ActiveTextLayer.ObjFont.Name)
        End Get
    End Property

    Public ReadOnly Property RTFGetSelectedFontSize As Single
        Get
            Return If(ActiveTextLayer Is Nothing, l_RtfFontSize, ActiveTextLayer.ObjFont.SizeInPoints)
        End Get
    End Property

    Public ReadOnly Property RTFGetSelectedFontCharSet As Byte
        Get
            Return If(ActiveTextLayer Is Nothing, l_RtfCharSet, ActiveTextLayer.ObjFont.GdiCharSet)
        End Get
    End Property

    ''' <summary>Sets the alignment or a style flag of the text in edit and of the next text.</summary>
    Public Sub RTFSetSelectedTextStyle(ByVal l_Property As RTFObjectPropertyName, ByVal l_On As Boolean)
        Dim l_Flag As FontStyle = FontStyle.Regular
        Select Case l_Property
            Case RTFObjectPropertyName.RTFTextObjectAlignLeft : l_RtfAlignment = HorizontalAlignment.Left
            Case RTFObjectPropertyName.RTFTextObjectAlignCenter : l_RtfAlignment = HorizontalAlignment.Center
            Case RTFObjectPropertyName.RTFTextObjectAlignRight : l_RtfAlignment = HorizontalAlignment.Right
            Case RTFObjectPropertyName.RFTTextObjectBoldON : l_Flag = FontStyle.Bold
            Case RTFObjectPropertyName.RFTTextObjectItalicON : l_Flag = FontStyle.Italic
            Case RTFObjectPropertyName.RFTTextObjectUnderLineON : l_Flag = FontStyle.Underline
            Case RTFObjectPropertyName.RFTTextObjectStrikeoutON : l_Flag = FontStyle.Strikeout
        End Select
        If l_Flag <> FontStyle.Regular Then l_RtfFontStyle = If(l_On, l_RtfFontStyle Or l_Flag, l_RtfFontStyle And Not l_Flag)
        Dim l_Text As ImagerLayer = ActiveTextLayer
        If l_Text Is Nothing Then Return
        Dim l_Style As FontStyle = If(l_On, l_Text.ObjFont.Style Or l_Flag, l_Text.ObjFont.Style And Not l_Flag)
        ChangeText(l_Property.ToString(), l_Text.ObjFont.Name, l_Text.ObjFont.SizeInPoints, l_Style, l_Text.ObjFont.GdiCharSet, If(l_Flag = FontStyle.Regular, l_RtfAlignment, l_Text.ObjAlign))
    End Sub

    Public Sub RTFSetSelectedFontName(ByVal l_FontName As String)
        l_RtfFontName = l_FontName
        Dim l_Text As ImagerLayer = ActiveTextLayer
        If l_Text IsNot Nothing Then ChangeText("Font", l_FontName, l_Text.ObjFont.SizeInPoints, l_Text.ObjFont.Style, l_Text.ObjFont.GdiCharSet, l_Text.ObjAlign)
    End Sub

    Public Sub RTFSetSelectedFontSize(ByVal l_FontSize As Single)
        If l_FontSize <= 0 Then Return
        l_RtfFontSize = l_FontSize
        Dim l_Text As ImagerLayer = ActiveTextLayer
        If l_Text IsNot Nothing Then ChangeText("Font Size", l_Text.ObjFont.Name, l_FontSize, l_Text.ObjFont.Style, l_Text.ObjFont.GdiCharSet, l_Text.ObjAlign)
    End Sub

    Public Sub RTFSetSelectedFontCharset(ByVal l_CharSet As Byte)
        l_RtfCharSet = l_CharSet
        Dim l_Text As ImagerLayer = ActiveTextLayer
        If l_Text IsNot Nothing Then ChangeText("Charset", l_Text.ObjFont.Name, l_Text.ObjFont.SizeInPoints, l_Text.ObjFont.Style, l_CharSet, l_Text.ObjAlign)
    End Sub

    Private Sub ChangeText(ByVal l_Description As String, ByVal l_Name As String, ByVal l_Size As Single, ByVal l_Style As FontStyle, ByVal l_CharSet As Byte, ByVal l_Align As HorizontalAlignment)
        ChangeActiveObject(l_Description, Sub(l)
                                              l.ObjFont = New Font(l_Name, l_Size, l_Style, GraphicsUnit.Point, l_CharSet)
                                              l.ObjAlign = l_Align
                                          End Sub)
    End Sub
#End Region

End Class
