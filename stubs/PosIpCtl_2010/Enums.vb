' Stand-in for the imaging engine PosIpCtl_2010: its namespace-level enums.
' Every spelling the program uses is a member; spellings that name the same thing share one value.

Public Enum FlipMode
    FLM_Horizontal = 0
    HorizontalFlip = 0
    FLM_Vertical = 1
    VerticalFlip = 1
    BothFlip = 2
End Enum

Public Enum ExecuteActionMode
    Execute_SELECTEDLayers = 0
    Execute_ALLLayers = 1
    ' The toolbar's immediate flip/rotate acts on the whole image, as "all layers" does.
    EXM_Immediate = 1
    Execute_SelectedAreaOnly = 2
End Enum

Public Enum EnumUnitsName
    Pixel = 0
    Pixels = 0
    posUnitsNamePixel = 0
    Inches = 1
    Centimeter = 2
End Enum

Public Enum PaintBrushEffect
    None = 0
    ForeColor_Normal = 0
    Outline = 1
    ForeColor_Outline = 1
    WetPaint = 2
    ForeColor_WETEDGE = 2
End Enum

Public Enum PaintBrushRefineEffect
    NotDef = 0
    TAM_Refiner_RedEyeReduction
    TAM_Refiner_Brightness
    TAM_Refiner_Contrast
    TAM_Refiner_Saturation
    TAM_Refiner_Luminance
    TAM_Refiner_Hue
    TAM_Refiner_LocalSharpness
    TAM_Refiner_LocalSoftness
    TAM_Effect_Push
    TAM_Effect_Flaming
    TAM_Effect_Flare
    TAM_Effect_Burn
    TAM_Effect_Emboss
    TAM_Effect_WindBlur
    TAM_Effect_Blow
    TAM_Effect_Hair
    TAM_Effect_Pinch
    NaturalSmudge_Fine
    NaturalSmudge_Normal
    NaturalSmudge_Coarse
    SmartSmudge_Fine
    SmartSmudge_Normal
    SmartSmudge_Coarse
    SmartSmudge_FreeHand
    Blur_Fine
    Blur_Coarse
    Enhance_Fine
    Enhance_InTile
    Enhance_Coarse
    SmartSharpFeather_Fine
    SmartSharpFeather_Normal
    SmartSharpFeather_Coarse
    SmoothCurve_Fine
    SmoothCurve_Coarse
End Enum

Public Enum LineObjectProperyName
    LWidth = 0
    SCap
    ECap
    DashStyle
    CurveTens
    LnPro_LineResoltuion = CurveTens
    CurveJoinMode
    ClosedCurveDrawStyle
    ActivateAntiAliasing
    LnPro_LineAntiAlias_ON = ActivateAntiAliasing
    DeActivateAntiAliasing
    LnPro_LineAntiAlias_OFF = DeActivateAntiAliasing
    IncrementCurvePointCntByOne
    DecrementCurvePointCntByOne
End Enum

Public Enum ShapeObjectProperyName
    ShapePro_ShapeLibraryAndID = 0
    ShapePro_DrawStyle
    ShapePro_ShapeOutlineThickness
    ShapePro_CornersStyle
    ShapePro_ShapeOutlineDashStyle
    ShapePro_AntiAlias_ON
    ShapePro_AntiAlias_OFF
End Enum

Public Enum RTFObjectPropertyName
    RFTTextObjectAntiAliasON = 0
    RFTTextObjectAntiAliasOFF
    RFTTextObjectBoldON
    RFTTextObjectItalicON
    RFTTextObjectUnderLineON
    RFTTextObjectStrikeoutON
    RTFTextObjectAlignLeft
    RTFTextObjectAlignCenter
    RTFTextObjectAlignRight
End Enum

Public Enum TextOverPathObjectPropertyName
    TextPath = 0
    TextOverPath_PATH
    TextOverPath_PathInset
    TextOverPath_PathTens
    TextOverPathObjectFontBoldONOFF
    TextOverPathObjectFontItalicONOFF
    TextOverPathObjectFontUnderlineONOFF
    TextOverPathObjectFontStrikeoutONOFF
    TextOverPathObjectFontName
    TextOverPathObjectFontSize
    TextOverPathObjectAntiAliasON
    TextOverPathObjectAntiAliasOFF
End Enum

Public Enum VectorialEffectTypes
    VectorialShadow = 0
    VectorialInnerShadow
    VectorialGlow
    VectorialInnerGlow
    Vectorial_Perspective
    Vectorial_Inline
    Vectorial_Outline
    Vectorial_Bevel
    VectorialEmboss
    Vectorial_3D
End Enum

Public Enum ShapeDrawStyle
    Fill = 0
    Filled = 0
    Only_Fill = 0
    Outlined = 1
    Only_Outline = 1
    Both = 2
    FilledAndOutlined = 2
    Outline_And_Fill = 2
End Enum

Public Enum SelectionObjectType
    NoObject = 0
    SelectedIsVectorial
    RFTTextObject
    TextOverPathObject
    CurveObjectType
    ClosedCurveObjectType
End Enum

Public Enum SelectionObjectType_Extended
    NoObjectSelected = 0
    LineSelected
    TextSelected
    CurveSelected
    ShapeSelected
    ImageSelected
    TextureFillPattern
    Retouching
    FacialDetectionObject
    MultipleSelectionNoObjectSelected
    MultipleSelectionObjectsStartType
    MultipleSelectionObjectsEndType
End Enum

Public Enum VObj_BlendMode
    BlendMode_Normal = 0
    Darken
    Luminosity
    Vobj_blend_overlay
    Vobj_blend_adding
End Enum

Public Enum VObj_RenderState
    RenderState_RenderNormal = 0
End Enum

Public Enum StyleWarpMode
    WarpMode_Stretch = 0
End Enum

Public Enum FileOpenDialogWP_GraphicFilterType
    ImageBMP = 0
End Enum

Public Enum RasterActionMode
    Normal = 0
    ApplyactionToSelectedLayer = 0
    Delete_ExcluteImage
    ApplyactionToRGBAlredyTranslatedCanvas
End Enum

Public Enum PathObjType2
    SelectionPath = 0
    MeshPath
End Enum

Public Enum CopyHelperDataType
    NoData = 0
    PITBlendedStyle
End Enum

Public Enum PaintBrushIntervalsMode
    Straight = 0
End Enum

Public Enum GeneralActionTypes
    gatGeneralOptionActionSelectAreaExapandSelectionOnePixel = 0
    gatGeneralOptionActionSelectAreaSelectLayerObjects
    gatGeneralOptionActionSelectAreaSelectLayerTransparentAreas
End Enum

Public Enum SelecionCommandInterfaceType
    ResizeSelection = 0
    RotateSelection
    ExpandContract
    FeatherSelection
    FindContour
End Enum

Public Enum CopyObjectPropertiesMode
    StyleOnly = 0
    EffectsOnly
    StyleAndEffect
End Enum

Public Enum MiniPreviewOnlyActionType
    Rotate = 0
End Enum

Public Enum ChangeLayerPositionAction
    MoveTop = 0
    MoveUp
    MoveDown
    MoveBottom
End Enum

Public Enum CurveChannel
    R = 0
    G
    B
End Enum
