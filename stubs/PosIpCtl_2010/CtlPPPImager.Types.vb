' Stand-in for the imaging engine's main control CtlPPPImager: its nested enums, tool property bags and layer type.
' Spellings the program uses for one thing are aliases with one value, so code written with one spelling meets code written with another.

Partial Public Class CtlPPPImager

#Region "Tool types"
    Public Enum EditingToolType
        None = 0
        EditingToolNone = None
        EditingToolPointer = None
        EditingToolPointerObjectsRecompute = None

        Zoom = 1
        EditingToolZoom = Zoom
        CropZoom = Zoom
        RectZoom = Zoom

        Transform = 2
        CutAndPaste = Transform
        MoveRotateResizeTool = Transform
        EditingToolMovePictureObjects = Transform
        ToolSelectObjects = Transform
        Operating = Transform

        MainSelection = 3
        SelectionTools = MainSelection
        ManualSelections_Standard = MainSelection
        EditingToolRectangle = MainSelection
        EditingToolEllipse = MainSelection
        Tool_Sel_Rect_Free = MainSelection
        AreaEditTool = MainSelection

        CustomAreaSelection = 4
        ManualSelections_Polygon = CustomAreaSelection
        EditingToolFreeHandLasso = CustomAreaSelection
        SelectionCommon = CustomAreaSelection

        FreeSelection = 5
        ManualSelections_Free = FreeSelection
        FreehandSelection = FreeSelection
        EditingToolFreeHand = FreeSelection
        FreeHand = FreeSelection

        BrushSelection = 6
        SelectionBrush = BrushSelection
        BrushAreaSelection = BrushSelection

        MagicEraser = 7
        SelectionEraser = MagicEraser
        EditingToolErasersMagic = MagicEraser

        MagicSelection = 8
        MagicWandAndFloodFill = MagicSelection
        MagicWandSelection = MagicSelection
        MagicWant = MagicSelection

        FreeMagicSelection = 9
        MagicWand = FreeMagicSelection
        SuperWand = FreeMagicSelection

        FloodOrMagicFill = 10
        FloodFill = FloodOrMagicFill
        ObjectFloodFill = FloodOrMagicFill
        ToolObjectFloodFill = FloodOrMagicFill
        EditingToolPaintFill = FloodOrMagicFill

        AutoFillRegion = 11

        EditingToolPaintGradientFill = 12
        ToolObjectGradientFill = EditingToolPaintGradientFill

        Lines = 13
        CurveCatmullRom = Lines
        DrawTools_Lines = Lines
        LineTool = Lines
        EditingToolLine = Lines
        ToolSelectObjectLine0 = Lines

        ContinousLines = 14
        CurveFree = ContinousLines
        DrawTools_ContinuesLines = ContinousLines
        EditingToolPolyLine = ContinousLines
        LineCurveDirectDraw = ContinousLines
        ToolSelectObjectLine = ContinousLines

        Curves = 15
        Curve3Points = Curves
        DrawTools_Curves = Curves
        CurveTool = Curves
        EditingToolCurve = Curves
        ToolSelectObjectCurve = Curves

        ClosedCurveTool = 16
        FilledClosedCurves = ClosedCurveTool
        ToolSelectObjectClosedCurve = ClosedCurveTool


        Shapes = 18
        ShapesAndLines = Shapes
        DrawTools_CommonShapes = Shapes
        Tool_Shapes = Shapes
        EditingToolShape = Shapes
        ToolSelectObjectShape = Shapes
        CustomShapes = Shapes
        DrawTools_CustomShapes = Shapes
        EditingToolShapeCustom = Shapes
        ShapeDirectDraw = Shapes

        CropRotate = 20
        CropSelection = CropRotate
        Tool_Crop = CropRotate
        EditingToolCrop = CropRotate

        CropLeveler = 21
        AutoCrop = CropLeveler
        EditingToolHorizon = CropLeveler

        ColorSelection = 22
        Sampler = ColorSelection
        EditingToolPaintColorPenSampler = ColorSelection

        TextTool = 23
        Text = TextTool
        DrawTools_TextBlock = TextTool
        EditingToolText = TextTool
        RTF_Text = TextTool
        FloatingRtfTextEditor = TextTool
        ToolSelectObjectClosedText = TextTool

        ShapedText = 24
        TextOverPath = ShapedText
        DrawTools_TextOnPathBlock = ShapedText
        EditingToolTextPath = ShapedText
        Text_over_a_path = ShapedText
        TextPathing = ShapedText

        PaintBrush = 25
        PaintBrushTool = PaintBrush
        EditingToolPaintBrushes = PaintBrush
        ToolBrushSimulationPaintBrush = PaintBrush

        EditingToolErasers = 28
        PaintEraser = EditingToolErasers
        EraserBrush = EditingToolErasers
        EraserBrushTool = EditingToolErasers
        PaletteEraser = EditingToolErasers
        ToolBrushSimulationEraserrBrush = EditingToolErasers

        EditingToolCloneBrush = 29
        CloneBrush = EditingToolCloneBrush
        CloneBrushTool = EditingToolCloneBrush
        CloningBrush = EditingToolCloneBrush
        ToolCloneBrush = EditingToolCloneBrush

        EditingToolSpecialBrushes = 30
        RecoveryBrush = EditingToolSpecialBrushes
        Recovery_HistoryBrush = EditingToolSpecialBrushes
        Painting_Brush = EditingToolSpecialBrushes
        ToolRecoveryBrush = EditingToolSpecialBrushes

        EditingToolMagicRecoveryBrush = 31
        MagicRecoveryBrush = EditingToolMagicRecoveryBrush
        Recovery_MagicBrush = EditingToolMagicRecoveryBrush
        Painting_Brush_Advanced = EditingToolMagicRecoveryBrush
        ToolRecoveryMagicBrush = EditingToolMagicRecoveryBrush

        EditingToolFacialRecoveryBrush = 32
        FacialRecoveryBrush = EditingToolFacialRecoveryBrush
        FacialRecovery_Blemish = EditingToolFacialRecoveryBrush
        Painting_Brush_Eyes = EditingToolFacialRecoveryBrush
        ToolRecoveryFacialBrush = EditingToolFacialRecoveryBrush

        EditingToolRetouchBrushes = 33
        RefinerBrush = EditingToolRetouchBrushes
        Refiner_Brush = EditingToolRetouchBrushes
        ToolObjectRefinerBrush = EditingToolRetouchBrushes
        Painting_Brush_Refiner = EditingToolRetouchBrushes

        PaintSponge = 34
        PatternBrush = 35
        ToolObjectTexturePattern = PatternBrush
        ParticleBrush1 = 36
        ParticleBrush2 = 37
        ParticleBrush3 = 38
        InpaintingBrush = 39
    End Enum

    Public Enum ExtraVObjectInterfaceType
        None = 0
        NoneObjectInterface = None
        StyleTransformInterface = 1
        StyleMode = StyleTransformInterface
        CliplMode = 2
        PanMoving = 3
        Menu = 4
        VObjectText = 5
    End Enum

    Public Enum DrawToolMode
        Draw_OnLayer = 0
        Draw_OnNewObect = 1
        DrawModePoints = 2
    End Enum

    Public Enum TransformStyleViaInterfaceMode
        eNoStyle = 0
        eAsFillingStyle = 1
        eAsOutlineStyle = 2
        eAsAlphaMaskStyle = 3
    End Enum

    Public Enum SelectedAreasTransformMode
        GlobalAreasTransform = 0
        Move_ImageNoContent = 1
        Move_WithAlphaChannelOrBackColor = 2
    End Enum

    Public Enum DragIntoNoneEmptyControlMode
        DoNotDraggIntoAnyOnScreenControl = 0
        LoadAsNewImage = 1
        LoadAsNewObjectStyle = 2
        AppendObjectIntoImage = 3
    End Enum

    Public Enum PopupMenuType
        GeneralMenu = 0
        SelectionMenu = 1
    End Enum
#End Region

#Region "Selection and brush option enums"
    Public Enum SelectAreaMode
        ByKeyBoard = 0
        posSelectAreaReplace = ByKeyBoard
        Add = 1
        posSelectAreaAdd = Add
        [Sub] = 2
    End Enum

    Public Enum MagiWandMatchMode
        eBrgMatch = 0
        ByLumosity = eBrgMatch
        posMagicWandMatch_SrcBWColors_V = eBrgMatch
        eRgbMatch = 1
        ByRGB = eRgbMatch
        eHueMatch = 2
        ByHUE = eHueMatch
        posMagicWandMatch_DstBWColors_V = 3
    End Enum

    Public Enum MagicWandSelectAreaMode
        eUpperObjectInLayer = 0
        ScanAllLayerAndDrawingLayer = eUpperObjectInLayer
        posMagicWandSelectByZone = eUpperObjectInLayer
        eSelectedLayers = 1
        ActiveObject = eSelectedLayers
        eAll_Image = 2
        EntireImage = eAll_Image
    End Enum

    Public Enum MagicWandSelectAreaMethod
        Normal = 0
        posMagicWandMethodReplace = Normal
        AllPixels = 1
        SuperFill = 2
        posMagicWandMethodInvert = 3
    End Enum

    Public Enum MagicBrushType
        eMagicInside = 0
        BrushInternalArea = eMagicInside
        eMagicOutside = 1
        BrushExternalArea = eMagicOutside
        eTouch_Fill_Holes = 2
        BrushDirectFillHoles = eTouch_Fill_Holes
        eTouch_Dont_Fill_Holes = 3
        BrushDirectPaint = eTouch_Dont_Fill_Holes
        posMgcBrushAutoDetect = 4
    End Enum

    Public Enum BurhSorceInputMode
        SorceFirstTouched = 0
        SourceInput_FirstTouched = SorceFirstTouched
        SorceAlternate = 1
        SourceInput_SelectedAlternate = SorceAlternate
        SorceWithCopy = 2
        SourceInput_SelectedWithCopy = SorceWithCopy
        posBrushSrcAlphaLayer = 3
    End Enum
#End Region

#Region "Raster actions"
    Public Enum RasterActionType
        ColorReplace
        Advanced_Curves
        ConvertToMono_DITHERING
        ConvertToMono_FINE
        ConvertToMono_AUTOREDUCE
        ConvertToMono_UsingThResHold
        ConvertToDitheredXColors_FSD
        ShowHistogram
        HistogramsAutoTune
        SolarizeHistogramAdjusts
        AutoBrightness
        AutoContrast
        AutoCorrectDarkPictures
        AutoWhiteBalance
        AutoMacroEnhance
        AutoColors
        AutoWhiteBalance_FromPPP
        WhiteBalance_GrayWorld
        AutoBlackAndWhiteBalance
        BrightnessAndContrast
        RGB
        RGB_Abs
        Hue_Saturation
        ScanLine
        Log
        Exp
        Gamma
        School_AdjustTemperature
        ColorEnhance
        GrayScale
        Negative
        ColdHot
        RetouchMask
        SharpenLight
        SharpenMedium
        SharpenExtreme
        SharpenWithUserSettings
        UnSharpMask
        L_NET_SuperSharp
        L_NET_MacroEnhance
        L_NET_BlurPreset_Soften
        L_NET_BlurPreset_SoftenMore
        L_NET_BlurPreset_LightBlur
        L_NET_BlurPreset_MediumBlur
        L_NET_BlurPreset_ExtremeBlur
        L_NET_CustomBlur
        L_NET_GaussianBlur
        L_NET_AutoRedEyeReduction
        L_NET_AdvancedRedEyeReduction
        L_NET_ReduceNoiseAuto
        L_NET_ReduceNoiseAutoSuper
        L_NET_ModerateMedianFilter
        L_NET_ExtremeMedianFilter
        L_NET_RemoveNoiseAdvancedCustom
        L_NET_ClassicEdgeDetect
        L_NET_ShenCastan
        L_NET_SobelEdgeDetect
        L_NET_MorphingFilters
        L_NET_CustomFilters
        L_NET_Shear
        L_NET_Spin
        L_NET_SpinWave
        L_NET_WaveFlag
        L_NET_TriangularWave
        L_NET_SquareWave
        L_NET_StepWave
        L_NET_ZigzagWave
        L_NET_Pinch
        L_NET_UnderWaterEffect
        L_NET_RandomEffect
        L_NET_MarbelEffect
        L_NET_Solarise
        L_NET_Colorise
        L_NET_XORizePixelOperation
        L_NET_Poterize
        L_NET_FadeToGray
        L_NET_Metalise
        L_NET_SwapPixelsRGBtoBGR
        L_NET_DuoTone
        L_NET_BlackWhitephotograph
        L_NET_Sepia
        L_NET_NeonLight
        L_NET_MotionBlur
        L_NET_WindBlur
        L_NET_ZoomBlur
        L_NET_RadialBlur
        L_NET_SpiralBlur
        L_NET_CustomMotionBlur
        L_NET_Lens1
        L_NET_Lens2
        L_NET_SphereEffect
        L_NET_Cylinder_VerticalAxis
        L_NET_Cylinder_HorizontalAxis
        L_NET_Mosaic
        L_NET_Fisheye
        L_NET_SparkelsEffect
        L_NET_OnFire
        L_NET_Stars
        L_NET_StarDust
        L_NET_Fireworks
        L_NET_Bubbles
        L_NET_BinaryNoise
        L_NET_Uniform
        L_NET_RGBNoise
        L_NET_PaintEffect
        L_NET_BumpusMapus
        L_NET_CircularCoordinatesAutoLayer
        L_NET_Stamp1
        L_NET_Stamp2
        L_NET_Pixelate
    End Enum
#End Region

#Region "Tool property bags (value types: the program writes their fields without New)"
    Public Structure StandardSelectionToolProperties
        Public SelectionShapeLib As MdlPaths.pathType
        Public SelectionShapeID As Integer
        Public SelectionAntiAlias As Integer
        Public SelectionShapeFeatherLevel As Integer
        Public SelectionSharpFeather As Integer
        Public SelectionAngle As Single
        Public SelectionMode As SelectAreaMode
    End Structure

    Public Structure CustomSelectionProperties
        Public SelectionPathPoints As String
        Public SelectionFeatherLevel As Integer
        Public SelectionSharpFeather As Integer
        Public SelectionAntiAlias As Integer
        Public SelectionAngle As Single
        Public SelectionMode As SelectAreaMode
        Public SelectionMagicDetectMode As Boolean
        Public SelectionMagicDetectWinSize As Single
        Public SelectionMagicDetectMinTH As Single
        Public SelectionMagicDetectSmoothFactor As Single
        Public SelectionMagicDetectScanSetps As Single
        Public SelectionMagicDetectDynamicPolygonMode As Boolean
    End Structure

    Public Structure BitmapBasedSelectionToolProperties
        Public SelectionFeatherLevel As Integer
        Public SelectionSharpFeather As Integer
        Public SelectionAntiAlias As Integer
        Public SelectionAngle As Single
        Public SelectionMode As SelectAreaMode
        Public BrushWi As Integer
        Public BrushHe As Integer
        Public BrushShapeLib As MdlPaths.pathType
        Public BrushShapeID As Integer
        Public BrushMagicMode As Boolean
        Public BrushMagicTolerance As Single
        Public BrushMagicType As MagicBrushType
        Public MaxFilterWiHe As Single
    End Structure

    Public Structure MagicWandSelectionToolProperties
        Public WandMatchMode As MagiWandMatchMode
        Public WandTolerance As Single
        Public WandCloseHolesTreshHold As Integer
        Public WandSelectAreaBy As MagicWandSelectAreaMode
        Public WandSelectMethod As MagicWandSelectAreaMethod
        Public WandAntiAlias As Integer
        Public WandFeatherLevel As Integer
        Public WandSharpFeather As Integer
        Public WandSelectionMode As SelectAreaMode
        Public WandSelectContourOnly As Boolean
        Public FillAsContinuesPattren As Boolean
    End Structure

    Public Structure SamplerToolProperties
        Public Tool_SamplerCommon_SampleAllLayers As Boolean
        Public Tool_SamplerCommon_SampleWithAlphaChannel As Boolean
        Public ToolSamplerSize As System.Drawing.Size
    End Structure

    Public Structure BrushToolExtraProperties
        Public DrawOnInputSource As BurhSorceInputMode
    End Structure
#End Region

#Region "Document layer"
    ''' <summary>One layer of the document: a 32-bit bitmap with name, visibility, opacity (0-255) and an optional alpha mask.</summary>
    Public Class ImagerLayer
        Public Name As String
        Public Visible As Boolean = True
        Public Opacity As Integer = 255
        Public Bmp As Bitmap
        Public Mask As Byte()
        Public BlendMode As VObj_BlendMode = VObj_BlendMode.BlendMode_Normal
        ''' <summary>A layer made by a line, shape or text tool keeps its object and re-renders from it.</summary>
        Public Obj As Cls2010VectorialObject
        Public ObjKind As SelectionObjectType_Extended
        Public ObjPts As PointF()
        Public ObjFont As Font
        Public ObjAlign As HorizontalAlignment
        Public ObjClosed, ObjSmooth As Boolean

        Public Function Clone() As ImagerLayer
            Dim l_New As ImagerLayer = DirectCast(MemberwiseClone(), ImagerLayer)
            l_New.Bmp = New Bitmap(Bmp)
            If Obj IsNot Nothing Then l_New.Obj = Nothing : Obj.CloneTo(l_New.Obj)
            If Mask IsNot Nothing Then l_New.Mask = DirectCast(Mask.Clone(), Byte())
            Return l_New
        End Function
    End Class
#End Region

End Class
