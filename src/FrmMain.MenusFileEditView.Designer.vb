Partial Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    'NOTA: il codice che segue è richiesto da Progettazione Windows Form
    'Può essere modificato in Progettazione Windows Form.  
    'Non modificarlo mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Me.MenuCreateNewLayer = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuCreateNewLayerFromImageFile = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuCreateNewLayerFromImageStock = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuCreateNewLayerNewEmptyLayer = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuCreateNewLayerCustomized = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuCloneLayer = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuDeselectAllLayersAndObjects = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuDeleteSelectedLayersObjects = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuSeparatorItem19 = New Telerik.WinControls.UI.RadMenuSeparatorItem()
        Me.MenuSaveLayers = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuLoadLayers = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuSeparatorItem27 = New Telerik.WinControls.UI.RadMenuSeparatorItem()
        Me.MenuGroupObjects = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuUngroupObjects = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuMergeLayers = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuLayerItemInfo = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuChangeItemsPosition = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuMoveTop = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuMoveUp = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuMoveDown = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuMoveBottom = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuSeparatorItem25 = New Telerik.WinControls.UI.RadMenuSeparatorItem()
        Me.MenuLayerAlphaMask = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuCreateNewAlphaMask = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuInvertAlphaMask = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuDeleteAlphaMask = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuSeparatorItem26 = New Telerik.WinControls.UI.RadMenuSeparatorItem()
        Me.MenuCreateMaskFromSelectionShow = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuCreateMaskFromSelectionHide = New Telerik.WinControls.UI.RadMenuItem()
        Me.CommandBarDropDownList1 = New Telerik.WinControls.UI.CommandBarDropDownList()
        Me.CommandBarDropDownList2 = New Telerik.WinControls.UI.CommandBarDropDownList()
        Me.CommandBarDropDownList3 = New Telerik.WinControls.UI.CommandBarDropDownList()
        Me.CommandBarDropDownList4 = New Telerik.WinControls.UI.CommandBarDropDownList()
        Me.CommandBarDropDownList5 = New Telerik.WinControls.UI.CommandBarDropDownList()
        Me.TextBoxSamplerPreview = New System.Windows.Forms.TextBox()
        Me.TextBoxSamplerSnapshot = New System.Windows.Forms.TextBox()
        Me.MenuEffects = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuEffectsStickers = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuEffectsDeformations = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuPerspective = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuShear = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuSpin = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuSpinWave = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuWaveFlag = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuTriangularWave = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuSquareWave = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuStepWave = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuZigzagWave = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuPinch = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuUnderwaterEffect = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuRandomEffect = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuOffsetTransform = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem2 = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuEffectsColors = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuSolarize = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuColorize = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuXolorize = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuPosterize = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuFadetoGray = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuMetalize = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuRGBtoBGR = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuDuotone = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuBlackandWhitePhotograph = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuSepia = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuEffectsLight = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuShadow = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuInnerShadow = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuGlow = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuInnerGlow = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuHighlight = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuNeonLight = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuEffectsOptics = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuLens1 = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuLens2 = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuShpere = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuCelenderX = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuCelenderY = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuMosiac = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuFishEye = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuEffectsMotion = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuMotionBlur = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuWindBlur = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuZoomBlur = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuRadialBlur = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuSpiralBlur = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuCustomMotionBlurEffect = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuEffectsMagical = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuSparkels = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuOnFire = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuStars = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuStarDust = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuFireworks = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuBubbles = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuSpheres = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuEffectsNoise = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuBinaryNoise = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuUniformNoise = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuRGBNoise = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuEffectsMore = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuPaint = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuInline = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuOutline = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuBevel = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuEmboss = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuBumpMap = New Telerik.WinControls.UI.RadMenuItem()
        Me.Menu3D = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuCircularCoordinates = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuEffectStamp1 = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuEffectStamp2 = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuPixelate = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem1 = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuFilters = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuRedEyeReduction = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuAutoRedEyeReduction = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuAdvancedRedEyeReduction = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuReduceNoise = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuReduceNoiseAuto = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuReduceNoiseAutoSuper = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuSeparatorItem22 = New Telerik.WinControls.UI.RadMenuSeparatorItem()
        Me.MenuModerateMedianFilter = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuExtremeMedianFilter = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuSeparatorItem23 = New Telerik.WinControls.UI.RadMenuSeparatorItem()
        Me.MenuNoiseReductionAdvanced = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuEdgesFilters = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuClassicEdgeDetect = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuShenCastan = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuSeparatorItem24 = New Telerik.WinControls.UI.RadMenuSeparatorItem()
        Me.MenuSobelEdgeDetect = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuMorphingFilters = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuCustomFilters = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuHelp = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuHelpDonate = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuHelpPremiumSubscription = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuTipOfTheDay = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuHelpUsersGuide = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuTutorials = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuWhatsNew = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuSeparatorItem28 = New Telerik.WinControls.UI.RadMenuSeparatorItem()
        Me.MenuSupportForum = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuHomePage = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuSeparatorItem29 = New Telerik.WinControls.UI.RadMenuSeparatorItem()
        Me.MenuAbout = New Telerik.WinControls.UI.RadMenuItem()
        Me.TimerMessager = New System.Windows.Forms.Timer(Me.components)
        Me.TimerRefreshBrush = New System.Windows.Forms.Timer(Me.components)
        Me.ImgLstToolsSetA16px = New System.Windows.Forms.ImageList(Me.components)
        Me.MainMenu1 = New Telerik.WinControls.UI.RadMenu()
        Me.MenuHome = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuOnlineTools = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuGetPerfectPhotoAI = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuPhotoPosSnap = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuOnlinePhotoCrop = New Telerik.WinControls.UI.RadMenuItem()
        Me.ContextMenuGeneral = New Telerik.WinControls.UI.RadContextMenu(Me.components)
        Me.RadMenuPUActualSize = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuPUZoomIn = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuPUZoomOut = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuSeparatorItem8 = New Telerik.WinControls.UI.RadMenuSeparatorItem()
        Me.RadMenuPUResize = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuPUBoardSize = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuSeparatorItem37 = New Telerik.WinControls.UI.RadMenuSeparatorItem()
        Me.RadMenuPUCut = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuPUCopy = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuPUCopyMerged = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuPUCopyObjectProperties = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuPUCopyObjectStyle = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuPUCopyObjectEffects = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuPUCopyObjectStyleandEffects = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuPUPaste = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuPUPasteAsNewImage = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuPUPasteIntoCurrentImage = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuPUPasteAsCurrentObjectsStyleEffects = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuPUPastePasteasNewAreaSelection = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuPUPastePasteIntoCurrentSelectedArea = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuSeparatorItem38 = New Telerik.WinControls.UI.RadMenuSeparatorItem()
        Me.MenuPUSaveLayers = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuPULoadLayers = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuPUGroupObjects = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuPUUngroupObjects = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuPULayerItemInfo = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuPUMergeLayers = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuPUDeleteSelectedLayersObjects = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuSeparatorItem39 = New Telerik.WinControls.UI.RadMenuSeparatorItem()
        Me.MenuPUSelectAll = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuPUSelectNone = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuPUSelectionInvert = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuPUCropSelection = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuPUSelectedAreaDelOptions = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuPUSelectionsDeleteSelectedArea = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuSeparatorItem40 = New Telerik.WinControls.UI.RadMenuSeparatorItem()
        Me.MenuPUSelectionsClearSelectedAreaFillForeStyle = New Telerik.WinControls.UI.RadMenuItem()
        Me.MenuPUSelectionsClearSelectedAreaFillBGStyle = New Telerik.WinControls.UI.RadMenuItem()
        Me.TimerBaners1 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerCommandLine = New System.Windows.Forms.Timer(Me.components)
        Me.TimerTipOfTheDay = New System.Windows.Forms.Timer(Me.components)
        Me.VisualStudio2012DarkTheme1 = New Telerik.WinControls.Themes.VisualStudio2012DarkTheme()
        Me.Office2010SilverTheme1 = New Telerik.WinControls.Themes.Office2010SilverTheme()
        Me.ImgLstMenus24px = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgLstToolsSetA24px = New System.Windows.Forms.ImageList(Me.components)
        Me.CtlPosActionsManager1 = New PosIpCtl_2010.CtlPosActionsManager()
        Me.CtlRefinerParam1 = New PosIpCtl_2010.CtlPosPopupCombSlider()
        Me.CtlPaintBrushTexture = New PosIpCtl_2010.CtlPopupTextureSelector()
        Me.CtlPosPopupBrushShapeSelect2 = New PosIpCtl_2010.CtlPosPopupBrushShapeSelect()
        Me.CtlSelectionBrushTension = New PosIpCtl_2010.CtlPosPopupCombSlider()
        Me.CtlSelectionBrushTolerance = New PosIpCtl_2010.CtlPosPopupCombSlider()
        Me.CtlMagneticSelectionMinTH = New PosIpCtl_2010.CtlPosPopupCombSlider()
        Me.CtlMagneticSelectionSmoothFactor = New PosIpCtl_2010.CtlPosPopupCombSlider()
        Me.CtlMagneticSelectionScanSteps = New PosIpCtl_2010.CtlPosPopupCombSlider()
        Me.CtlMagneticSelectionWinSize = New PosIpCtl_2010.CtlPosPopupCombSlider()
        Me.CtlPathInsetPre = New PosIpCtl_2010.CtlPosPopupCombSlider()
        Me.CtlPathTensPre = New PosIpCtl_2010.CtlPosPopupCombSlider()
        Me.CtlShapeOutlineThickness = New PosIpCtl_2010.CtlPosPopupCombSlider()
        Me.CtlCurveTens = New PosIpCtl_2010.CtlPosPopupCombSlider()
        Me.CtlPosPopupObjectFeather = New PosIpCtl_2010.CtlPosPopupCombSlider()
        Me.CtlPosPopupObjectDensity = New PosIpCtl_2010.CtlPosPopupCombSlider()
        Me.CtlPosPopupObjectOpacity = New PosIpCtl_2010.CtlPosPopupCombSlider()
        Me.CtlLineThickness = New PosIpCtl_2010.CtlPosPopupCombSlider()
        Me.CtlHistoryManage1 = New PosIpCtl_2010.CtlHistoryManage()
        Me.CtlSuperWandTolerance = New PosIpCtl_2010.CtlPosPopupCombSlider()
        Me.CtlMagicWandFillHoles = New PosIpCtl_2010.CtlPosPopupCombSlider()
        Me.CtlMagicWandTolerance = New PosIpCtl_2010.CtlPosPopupCombSlider()
        Me.CtlSelectionPathFeather = New PosIpCtl_2010.CtlPosPopupCombSlider()
        Me.TimerSetFrmImageScreenView = New System.Windows.Forms.Timer(Me.components)
        Me.ImgLstTemplatesMenu24px = New System.Windows.Forms.ImageList(Me.components)
        Me.TimerStickers1 = New System.Windows.Forms.Timer(Me.components)
        Me.PanelStylesPickers.SuspendLayout()
        CType(Me.SplitContainerForeColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerForeColor.Panel2.SuspendLayout()
        Me.SplitContainerForeColor.SuspendLayout()
        CType(Me.SplitContainerBackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerBackColor.Panel1.SuspendLayout()
        Me.SplitContainerBackColor.SuspendLayout()
        CType(Me.PicStyleReplace, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadStatusStrip1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadStatusStrip1.SuspendLayout()
        CType(Me.RadCommandLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadCommandBarUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuNew
        '
        Me.MenuNew.AccessibleDescription = "New"
        Me.MenuNew.AccessibleName = "New"
        Me.MenuNew.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuNewBlankImage})
        Me.MenuNew.Name = "MenuNew"
        Me.MenuNew.Text = "&New..."
        Me.MenuNew.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuNewBlankImage
        '
        Me.MenuNewBlankImage.AccessibleDescription = "&Blank Image..."
        Me.MenuNewBlankImage.AccessibleName = "&Blank Image..."
        Me.MenuNewBlankImage.Name = "MenuNewBlankImage"
        Me.MenuNewBlankImage.Text = "&Blank Image..."
        Me.MenuNewBlankImage.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuFile
        '
        Me.MenuFile.AccessibleDescription = "&File"
        Me.MenuFile.AccessibleName = "&File"
        Me.MenuFile.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuNew, Me.MenuOpen, Me.MenuSave, Me.MenuSaveAs, Me.MenuSaveAsForWeb, Me.MenuSetFilePassword, Me.RadMenuSeparatorItem36, Me.MenuBatch, Me.RadMenuSeparatorItem16, Me.MenuScan, Me.MenuSelectTwainSource, Me.RadMenuSeparatorItem30, Me.MenuPrint, Me.MenuPrintPageSetup, Me.MenuPrintPoster, Me.RadMenuSeparatorItem17, Me.MenuOptions, Me.MenuViewDragFileMode, Me.RadMenuSeparatorItem31, Me.MenuRecent1, Me.MenuRecent2, Me.MenuRecent3, Me.MenuRecent4, Me.MenuFileRectensSeparator1, Me.MenuEndProgram})
        Me.MenuFile.Name = "MenuFile"
        Me.MenuFile.Tag = "XC"
        Me.MenuFile.Text = "&File"
        Me.MenuFile.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuOpen
        '
        Me.MenuOpen.AccessibleDescription = "&Open..."
        Me.MenuOpen.AccessibleName = "&Open..."
        Me.MenuOpen.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuOpenFile, Me.MenuOpenFreeImageStock, Me.MenuOpenFromURL})
        Me.MenuOpen.Name = "MenuOpen"
        Me.MenuOpen.Text = "&Open"
        Me.MenuOpen.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuOpenFile
        '
        Me.MenuOpenFile.AccessibleDescription = "&Image File..."
        Me.MenuOpenFile.AccessibleName = "&Image File..."
        Me.MenuOpenFile.Name = "MenuOpenFile"
        Me.MenuOpenFile.Text = "&Image File..."
        Me.MenuOpenFile.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuOpenFreeImageStock
        '
        Me.MenuOpenFreeImageStock.AccessibleDescription = "Free Image &Stock..."
        Me.MenuOpenFreeImageStock.AccessibleName = "Free Image &Stock..."
        Me.MenuOpenFreeImageStock.Name = "MenuOpenFreeImageStock"
        Me.MenuOpenFreeImageStock.Text = "Free Image &Stock..."
        Me.MenuOpenFreeImageStock.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuOpenFromURL
        '
        Me.MenuOpenFromURL.AccessibleDescription = "Download From &Web..."
        Me.MenuOpenFromURL.AccessibleName = "Download From &Web..."
        Me.MenuOpenFromURL.Name = "MenuOpenFromURL"
        Me.MenuOpenFromURL.Text = "Download From &Web..."
        Me.MenuOpenFromURL.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSave
        '
        Me.MenuSave.AccessibleDescription = "&Save"
        Me.MenuSave.AccessibleName = "&Save"
        Me.MenuSave.Name = "MenuSave"
        Me.MenuSave.Text = "&Save"
        Me.MenuSave.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSaveAs
        '
        Me.MenuSaveAs.AccessibleDescription = "Save &As..."
        Me.MenuSaveAs.AccessibleName = "Save &As..."
        Me.MenuSaveAs.Name = "MenuSaveAs"
        Me.MenuSaveAs.Text = "Save &As..."
        Me.MenuSaveAs.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSaveAsForWeb
        '
        Me.MenuSaveAsForWeb.AccessibleDescription = "Save For &Web and Mobile Apps As..."
        Me.MenuSaveAsForWeb.AccessibleName = "Save For &Web and Mobile Apps As..."
        Me.MenuSaveAsForWeb.Name = "MenuSaveAsForWeb"
        Me.MenuSaveAsForWeb.Text = "Save For &Web and Mobile Apps As..."
        Me.MenuSaveAsForWeb.Visibility = Telerik.WinControls.ElementVisibility.Hidden
        '
        'MenuSetFilePassword
        '
        Me.MenuSetFilePassword.AccessibleDescription = "Set File Password..."
        Me.MenuSetFilePassword.AccessibleName = "Set File Password..."
        Me.MenuSetFilePassword.Name = "MenuSetFilePassword"
        Me.MenuSetFilePassword.Text = "Set File Passwor&d..."
        Me.MenuSetFilePassword.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem36
        '
        Me.RadMenuSeparatorItem36.AccessibleDescription = "RadMenuSeparatorItem36"
        Me.RadMenuSeparatorItem36.AccessibleName = "RadMenuSeparatorItem36"
        Me.RadMenuSeparatorItem36.Name = "RadMenuSeparatorItem36"
        Me.RadMenuSeparatorItem36.Text = "RadMenuSeparatorItem36"
        Me.RadMenuSeparatorItem36.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuBatch
        '
        Me.MenuBatch.AccessibleDescription = "&Batch && Script Operations"
        Me.MenuBatch.AccessibleName = "&Batch && Script Operations"
        Me.MenuBatch.Name = "MenuBatch"
        Me.MenuBatch.Text = "&Batch && Script Operations"
        Me.MenuBatch.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem16
        '
        Me.RadMenuSeparatorItem16.AccessibleDescription = "RadMenuSeparatorItem16"
        Me.RadMenuSeparatorItem16.AccessibleName = "RadMenuSeparatorItem16"
        Me.RadMenuSeparatorItem16.Name = "RadMenuSeparatorItem16"
        Me.RadMenuSeparatorItem16.Text = "RadMenuSeparatorItem16"
        Me.RadMenuSeparatorItem16.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuScan
        '
        Me.MenuScan.AccessibleDescription = "&Acquire (Scan/Import)..."
        Me.MenuScan.AccessibleName = "&Acquire (Scan/Import)..."
        Me.MenuScan.Name = "MenuScan"
        Me.MenuScan.Text = "&Acquire (Scan/Import)..."
        Me.MenuScan.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSelectTwainSource
        '
        Me.MenuSelectTwainSource.AccessibleDescription = "Select (Scan/Import) So&urce..."
        Me.MenuSelectTwainSource.AccessibleName = "Select (Scan/Import) So&urce..."
        Me.MenuSelectTwainSource.Name = "MenuSelectTwainSource"
        Me.MenuSelectTwainSource.Text = "Select (Scan/Import) So&urce..."
        Me.MenuSelectTwainSource.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem30
        '
        Me.RadMenuSeparatorItem30.AccessibleDescription = "RadMenuSeparatorItem30"
        Me.RadMenuSeparatorItem30.AccessibleName = "RadMenuSeparatorItem30"
        Me.RadMenuSeparatorItem30.Name = "RadMenuSeparatorItem30"
        Me.RadMenuSeparatorItem30.Text = "RadMenuSeparatorItem30"
        Me.RadMenuSeparatorItem30.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPrint
        '
        Me.MenuPrint.AccessibleDescription = "Print"
        Me.MenuPrint.AccessibleName = "Print"
        Me.MenuPrint.Name = "MenuPrint"
        Me.MenuPrint.Text = "&Print..."
        Me.MenuPrint.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPrintPageSetup
        '
        Me.MenuPrintPageSetup.AccessibleDescription = "RadMenuItem4"
        Me.MenuPrintPageSetup.AccessibleName = "RadMenuItem4"
        Me.MenuPrintPageSetup.Name = "MenuPrintPageSetup"
        Me.MenuPrintPageSetup.Text = "Page Set&up (Single Image)..."
        Me.MenuPrintPageSetup.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPrintPoster
        '
        Me.MenuPrintPoster.AccessibleDescription = "RadMenuItem4"
        Me.MenuPrintPoster.AccessibleName = "RadMenuItem4"
        Me.MenuPrintPoster.Name = "MenuPrintPoster"
        Me.MenuPrintPoster.Text = "Print Poster..."
        Me.MenuPrintPoster.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem17
        '
        Me.RadMenuSeparatorItem17.AccessibleDescription = "RadMenuSeparatorItem17"
        Me.RadMenuSeparatorItem17.AccessibleName = "RadMenuSeparatorItem17"
        Me.RadMenuSeparatorItem17.Name = "RadMenuSeparatorItem17"
        Me.RadMenuSeparatorItem17.Text = "RadMenuSeparatorItem17"
        Me.RadMenuSeparatorItem17.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuOptions
        '
        Me.MenuOptions.AccessibleDescription = "&Options..."
        Me.MenuOptions.AccessibleName = "&Options..."
        Me.MenuOptions.Name = "MenuOptions"
        Me.MenuOptions.Text = "&Options..."
        Me.MenuOptions.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'MenuViewDragFileMode
        '
        Me.MenuViewDragFileMode.AccessibleDescription = "Dragging Files Options"
        Me.MenuViewDragFileMode.AccessibleName = "Dragging Files Options"
        Me.MenuViewDragFileMode.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadMenuViewDragFileModeCreateAsNewImage, Me.RadMenuViewDragFileModeSetAsObjectStyle, Me.RadMenuViewDragFileModeAddIntoCurrentImage})
        Me.MenuViewDragFileMode.Name = "MenuViewDragFileMode"
        Me.MenuViewDragFileMode.Text = "Dra&gging Files Options"
        Me.MenuViewDragFileMode.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuViewDragFileModeCreateAsNewImage
        '
        Me.RadMenuViewDragFileModeCreateAsNewImage.AccessibleDescription = "Open as New Image"
        Me.RadMenuViewDragFileModeCreateAsNewImage.AccessibleName = "Open as New Image"
        Me.RadMenuViewDragFileModeCreateAsNewImage.Name = "RadMenuViewDragFileModeCreateAsNewImage"
        Me.RadMenuViewDragFileModeCreateAsNewImage.Text = "&Open as New Image"
        Me.RadMenuViewDragFileModeCreateAsNewImage.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuViewDragFileModeSetAsObjectStyle
        '
        Me.RadMenuViewDragFileModeSetAsObjectStyle.AccessibleDescription = "Set as Object Content"
        Me.RadMenuViewDragFileModeSetAsObjectStyle.AccessibleName = "Set as Object Content"
        Me.RadMenuViewDragFileModeSetAsObjectStyle.Name = "RadMenuViewDragFileModeSetAsObjectStyle"
        Me.RadMenuViewDragFileModeSetAsObjectStyle.Text = "&Set as Object Content"
        Me.RadMenuViewDragFileModeSetAsObjectStyle.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuViewDragFileModeAddIntoCurrentImage
        '
        Me.RadMenuViewDragFileModeAddIntoCurrentImage.AccessibleDescription = "Add Into Current Image (As Object)"
        Me.RadMenuViewDragFileModeAddIntoCurrentImage.AccessibleName = "Add Into Current Image (As Object)"
        Me.RadMenuViewDragFileModeAddIntoCurrentImage.Name = "RadMenuViewDragFileModeAddIntoCurrentImage"
        Me.RadMenuViewDragFileModeAddIntoCurrentImage.Text = "&Add Into Current Image (As Object)"
        Me.RadMenuViewDragFileModeAddIntoCurrentImage.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem31
        '
        Me.RadMenuSeparatorItem31.AccessibleDescription = "RadMenuSeparatorItem31"
        Me.RadMenuSeparatorItem31.AccessibleName = "RadMenuSeparatorItem31"
        Me.RadMenuSeparatorItem31.Name = "RadMenuSeparatorItem31"
        Me.RadMenuSeparatorItem31.Text = "RadMenuSeparatorItem31"
        Me.RadMenuSeparatorItem31.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuRecent1
        '
        Me.MenuRecent1.AccessibleDescription = "MenuRecent1"
        Me.MenuRecent1.AccessibleName = "MenuRecent1"
        Me.MenuRecent1.Name = "MenuRecent1"
        Me.MenuRecent1.Text = "MenuRecent1"
        Me.MenuRecent1.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuRecent2
        '
        Me.MenuRecent2.AccessibleDescription = "MenuRecent2"
        Me.MenuRecent2.AccessibleName = "MenuRecent2"
        Me.MenuRecent2.Name = "MenuRecent2"
        Me.MenuRecent2.Text = "MenuRecent2"
        Me.MenuRecent2.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuRecent3
        '
        Me.MenuRecent3.AccessibleDescription = "MenuRecent3"
        Me.MenuRecent3.AccessibleName = "MenuRecent3"
        Me.MenuRecent3.Name = "MenuRecent3"
        Me.MenuRecent3.Text = "MenuRecent3"
        Me.MenuRecent3.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuRecent4
        '
        Me.MenuRecent4.AccessibleDescription = "MenuRecent4"
        Me.MenuRecent4.AccessibleName = "MenuRecent4"
        Me.MenuRecent4.Name = "MenuRecent4"
        Me.MenuRecent4.Text = "MenuRecent4"
        Me.MenuRecent4.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuFileRectensSeparator1
        '
        Me.MenuFileRectensSeparator1.AccessibleDescription = "RadMenuSeparatorItem18"
        Me.MenuFileRectensSeparator1.AccessibleName = "RadMenuSeparatorItem18"
        Me.MenuFileRectensSeparator1.Name = "MenuFileRectensSeparator1"
        Me.MenuFileRectensSeparator1.Text = "RadMenuSeparatorItem18"
        Me.MenuFileRectensSeparator1.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuEndProgram
        '
        Me.MenuEndProgram.AccessibleDescription = "&Exit..."
        Me.MenuEndProgram.AccessibleName = "&Exit..."
        Me.MenuEndProgram.Name = "MenuEndProgram"
        Me.MenuEndProgram.Text = "&Exit..."
        Me.MenuEndProgram.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuEdit
        '
        Me.MenuEdit.AccessibleDescription = "&Edit"
        Me.MenuEdit.AccessibleName = "&Edit"
        Me.MenuEdit.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuUndo, Me.MenuRedo, Me.RadMenuViewSeparator1, Me.MenuCut, Me.MenuCopy, Me.MenuCopyMerged, Me.MenuCopyObjectProperties, Me.MenuPaste, Me.RadMenuSeparatorItem3, Me.MenuClearClipboard})
        Me.MenuEdit.Margin = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.MenuEdit.Name = "MenuEdit"
        Me.MenuEdit.Text = "&Edit"
        Me.MenuEdit.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuUndo
        '
        Me.MenuUndo.AccessibleDescription = "Undo"
        Me.MenuUndo.AccessibleName = "Undo"
        Me.MenuUndo.Name = "MenuUndo"
        Me.MenuUndo.Text = "&Undo"
        Me.MenuUndo.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuRedo
        '
        Me.MenuRedo.AccessibleDescription = "Redo"
        Me.MenuRedo.AccessibleName = "Redo"
        Me.MenuRedo.Name = "MenuRedo"
        Me.MenuRedo.Text = "&Redo"
        Me.MenuRedo.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuViewSeparator1
        '
        Me.RadMenuViewSeparator1.AccessibleDescription = "-"
        Me.RadMenuViewSeparator1.AccessibleName = "-"
        Me.RadMenuViewSeparator1.Name = "RadMenuViewSeparator1"
        Me.RadMenuViewSeparator1.Text = "-"
        Me.RadMenuViewSeparator1.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuCut
        '
        Me.MenuCut.AccessibleDescription = "Cut"
        Me.MenuCut.AccessibleName = "Cut"
        Me.MenuCut.Name = "MenuCut"
        Me.MenuCut.Text = "Cut"
        Me.MenuCut.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuCopy
        '
        Me.MenuCopy.AccessibleDescription = "Copy"
        Me.MenuCopy.AccessibleName = "Copy"
        Me.MenuCopy.Name = "MenuCopy"
        Me.MenuCopy.Text = "Copy"
        Me.MenuCopy.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuCopyMerged
        '
        Me.MenuCopyMerged.AccessibleDescription = "Copy Merged"
        Me.MenuCopyMerged.AccessibleName = "Copy Merged"
        Me.MenuCopyMerged.Name = "MenuCopyMerged"
        Me.MenuCopyMerged.Text = "Copy Merged"
        Me.MenuCopyMerged.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuCopyObjectProperties
        '
        Me.MenuCopyObjectProperties.AccessibleDescription = "Copy &Object Properties"
        Me.MenuCopyObjectProperties.AccessibleName = "Copy &Object Properties"
        Me.MenuCopyObjectProperties.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuCopyObjectStyle, Me.MenuCopyObjectEffects, Me.MenuCopyObjectStyleAndEffects})
        Me.MenuCopyObjectProperties.Name = "MenuCopyObjectProperties"
        Me.MenuCopyObjectProperties.Text = "Copy &Object Properties"
        Me.MenuCopyObjectProperties.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuCopyObjectStyle
        '
        Me.MenuCopyObjectStyle.AccessibleDescription = "Copy Object &Style"
        Me.MenuCopyObjectStyle.AccessibleName = "Copy Object &Style"
        Me.MenuCopyObjectStyle.Name = "MenuCopyObjectStyle"
        Me.MenuCopyObjectStyle.Text = "Copy Object &Style"
        Me.MenuCopyObjectStyle.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuCopyObjectEffects
        '
        Me.MenuCopyObjectEffects.AccessibleDescription = "Copy Object &Effects"
        Me.MenuCopyObjectEffects.AccessibleName = "Copy Object &Effects"
        Me.MenuCopyObjectEffects.Name = "MenuCopyObjectEffects"
        Me.MenuCopyObjectEffects.Text = "Copy Object &Effects"
        Me.MenuCopyObjectEffects.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuCopyObjectStyleAndEffects
        '
        Me.MenuCopyObjectStyleAndEffects.AccessibleDescription = "Copy &Object Style and Effects"
        Me.MenuCopyObjectStyleAndEffects.AccessibleName = "Copy &Object Style and Effects"
        Me.MenuCopyObjectStyleAndEffects.Name = "MenuCopyObjectStyleAndEffects"
        Me.MenuCopyObjectStyleAndEffects.Text = "Copy &Object Style and Effects"
        Me.MenuCopyObjectStyleAndEffects.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPaste
        '
        Me.MenuPaste.AccessibleDescription = "Paste"
        Me.MenuPaste.AccessibleName = "Paste"
        Me.MenuPaste.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuPasteAsNewImage, Me.MenuPasteIntoCurrentImage, Me.MenuPasteAsCurrentObjectsProperties, Me.MenuPasteAsNewOutlineSelection, Me.MenuPasteIntoCurrentSelectedArea})
        Me.MenuPaste.Name = "MenuPaste"
        Me.MenuPaste.Text = "&Paste"
        Me.MenuPaste.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPasteAsNewImage
        '
        Me.MenuPasteAsNewImage.AccessibleDescription = "As New Image"
        Me.MenuPasteAsNewImage.AccessibleName = "As New Image"
        Me.MenuPasteAsNewImage.Name = "MenuPasteAsNewImage"
        Me.MenuPasteAsNewImage.Text = "As &New Image"
        Me.MenuPasteAsNewImage.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPasteIntoCurrentImage
        '
        Me.MenuPasteIntoCurrentImage.AccessibleDescription = "Into Current Image"
        Me.MenuPasteIntoCurrentImage.AccessibleName = "Into Current Image"
        Me.MenuPasteIntoCurrentImage.Name = "MenuPasteIntoCurrentImage"
        Me.MenuPasteIntoCurrentImage.Text = "Into Current &Image"
        Me.MenuPasteIntoCurrentImage.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPasteAsCurrentObjectsProperties
        '
        Me.MenuPasteAsCurrentObjectsProperties.AccessibleDescription = "As Current Object(s) &Style/Effects"
        Me.MenuPasteAsCurrentObjectsProperties.AccessibleName = "As Current Object(s) &Style/Effects"
        Me.MenuPasteAsCurrentObjectsProperties.Name = "MenuPasteAsCurrentObjectsProperties"
        Me.MenuPasteAsCurrentObjectsProperties.Text = "As Current &Object(s) Style/Effects"
        Me.MenuPasteAsCurrentObjectsProperties.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPasteAsNewOutlineSelection
        '
        Me.MenuPasteAsNewOutlineSelection.AccessibleDescription = "Paste as New Area &Selection"
        Me.MenuPasteAsNewOutlineSelection.AccessibleName = "Paste as New Area &Selection"
        Me.MenuPasteAsNewOutlineSelection.Name = "MenuPasteAsNewOutlineSelection"
        Me.MenuPasteAsNewOutlineSelection.Text = "Paste as New Area &Selection"
        Me.MenuPasteAsNewOutlineSelection.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPasteIntoCurrentSelectedArea
        '
        Me.MenuPasteIntoCurrentSelectedArea.AccessibleDescription = "Paste Into Current Selecte&d Area"
        Me.MenuPasteIntoCurrentSelectedArea.AccessibleName = "Paste Into Current Selecte&d Area"
        Me.MenuPasteIntoCurrentSelectedArea.Name = "MenuPasteIntoCurrentSelectedArea"
        Me.MenuPasteIntoCurrentSelectedArea.Text = "Paste Into Current Selecte&d Area"
        Me.MenuPasteIntoCurrentSelectedArea.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem3
        '
        Me.RadMenuSeparatorItem3.AccessibleDescription = "RadMenuSeparatorItem3"
        Me.RadMenuSeparatorItem3.AccessibleName = "RadMenuSeparatorItem3"
        Me.RadMenuSeparatorItem3.Name = "RadMenuSeparatorItem3"
        Me.RadMenuSeparatorItem3.Text = "RadMenuSeparatorItem3"
        Me.RadMenuSeparatorItem3.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuClearClipboard
        '
        Me.MenuClearClipboard.AccessibleDescription = "Clear Clipboard"
        Me.MenuClearClipboard.AccessibleName = "Clear Clipboard"
        Me.MenuClearClipboard.Name = "MenuClearClipboard"
        Me.MenuClearClipboard.Text = "C&lear Clipboard"
        Me.MenuClearClipboard.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuView
        '
        Me.MenuView.AccessibleDescription = "&View"
        Me.MenuView.AccessibleName = "&View"
        Me.MenuView.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuActualSize, Me.MenuZoomIn, Me.MenuZoomOut, Me.MenuAutoFit, Me.RadMenuSeparatorItem7, Me.MenuFullScreen, Me.RadMenuSeparatorItem6, Me.MenuToggleGrid, Me.MenuToggleRulers, Me.MenuToggleAxisLines, Me.MenuUnits, Me.RadMenuSeparatorItem18, Me.MenuViewObjectInterfaceSoroundRectMode, Me.RadMenuSeparatorItem32, Me.MenuSoftwareSkin, Me.MenuIconSize, Me.MenuResetView})
        Me.MenuView.Margin = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.MenuView.Name = "MenuView"
        Me.MenuView.Text = "&View"
        Me.MenuView.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuActualSize
        '
        Me.MenuActualSize.AccessibleDescription = "RadMenuItem1"
        Me.MenuActualSize.AccessibleName = "RadMenuItem1"
        Me.MenuActualSize.Name = "MenuActualSize"
        Me.MenuActualSize.Text = "&Actual Size (100%)"
        Me.MenuActualSize.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuZoomIn
        '
        Me.MenuZoomIn.AccessibleDescription = "Zoom In"
        Me.MenuZoomIn.AccessibleName = "Zoom In"
        Me.MenuZoomIn.Name = "MenuZoomIn"
        Me.MenuZoomIn.Text = "Zoom &In"
        Me.MenuZoomIn.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuZoomOut
        '
        Me.MenuZoomOut.AccessibleDescription = "Zoom Out"
        Me.MenuZoomOut.AccessibleName = "Zoom Out"
        Me.MenuZoomOut.Name = "MenuZoomOut"
        Me.MenuZoomOut.Text = "Zoom &Out"
        Me.MenuZoomOut.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuAutoFit
        '
        Me.MenuAutoFit.AccessibleDescription = "Auto Fit"
        Me.MenuAutoFit.AccessibleName = "Auto Fit"
        Me.MenuAutoFit.Name = "MenuAutoFit"
        Me.MenuAutoFit.Text = "Au&to Fit"
        Me.MenuAutoFit.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem7
        '
        Me.RadMenuSeparatorItem7.AccessibleDescription = "RadMenuSeparatorItem7"
        Me.RadMenuSeparatorItem7.AccessibleName = "RadMenuSeparatorItem7"
        Me.RadMenuSeparatorItem7.Name = "RadMenuSeparatorItem7"
        Me.RadMenuSeparatorItem7.Text = "RadMenuSeparatorItem7"
        Me.RadMenuSeparatorItem7.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuFullScreen
        '
        Me.MenuFullScreen.AccessibleDescription = "Full Screen.."
        Me.MenuFullScreen.AccessibleName = "Full Screen.."
        Me.MenuFullScreen.Name = "MenuFullScreen"
        Me.MenuFullScreen.Text = "&Full Screen.."
        Me.MenuFullScreen.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem6
        '
        Me.RadMenuSeparatorItem6.AccessibleDescription = "RadMenuSeparatorItem6"
        Me.RadMenuSeparatorItem6.AccessibleName = "RadMenuSeparatorItem6"
        Me.RadMenuSeparatorItem6.Name = "RadMenuSeparatorItem6"
        Me.RadMenuSeparatorItem6.Text = "RadMenuSeparatorItem6"
        Me.RadMenuSeparatorItem6.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuToggleGrid
        '
        Me.MenuToggleGrid.AccessibleDescription = "&Grid"
        Me.MenuToggleGrid.AccessibleName = "&Grid"
        Me.MenuToggleGrid.Name = "MenuToggleGrid"
        Me.MenuToggleGrid.Text = "&Grid"
        Me.MenuToggleGrid.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuToggleRulers
        '
        Me.MenuToggleRulers.AccessibleDescription = "&Rulers"
        Me.MenuToggleRulers.AccessibleName = "&Rulers"
        Me.MenuToggleRulers.Name = "MenuToggleRulers"
        Me.MenuToggleRulers.Text = "&Rulers"
        Me.MenuToggleRulers.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuToggleAxisLines
        '
        Me.MenuToggleAxisLines.AccessibleDescription = "A&xis Lines"
        Me.MenuToggleAxisLines.AccessibleName = "A&xis Lines"
        Me.MenuToggleAxisLines.Name = "MenuToggleAxisLines"
        Me.MenuToggleAxisLines.Text = "A&xis Lines"
        Me.MenuToggleAxisLines.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuUnits
        '
        Me.MenuUnits.AccessibleDescription = "Units"
        Me.MenuUnits.AccessibleName = "Units"
        Me.MenuUnits.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuUnitsPixels, Me.MenuUnitsInches, Me.MenuUnitsCentimeters})
        Me.MenuUnits.Name = "MenuUnits"
        Me.MenuUnits.Text = "&Units"
        Me.MenuUnits.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuUnitsPixels
        '
        Me.MenuUnitsPixels.AccessibleDescription = "&Pixels (Px)"
        Me.MenuUnitsPixels.AccessibleName = "&Pixels (Px)"
        Me.MenuUnitsPixels.Name = "MenuUnitsPixels"
        Me.MenuUnitsPixels.Text = "&Pixels (Px)"
        Me.MenuUnitsPixels.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuUnitsInches
        '
        Me.MenuUnitsInches.AccessibleDescription = "&Inches (In)"
        Me.MenuUnitsInches.AccessibleName = "&Inches (In)"
        Me.MenuUnitsInches.Name = "MenuUnitsInches"
        Me.MenuUnitsInches.Text = "&Inches (In)"
        Me.MenuUnitsInches.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuUnitsCentimeters
        '
        Me.MenuUnitsCentimeters.AccessibleDescription = "&Centimeters (Cm)"
        Me.MenuUnitsCentimeters.AccessibleName = "&Centimeters (Cm)"
        Me.MenuUnitsCentimeters.Name = "MenuUnitsCentimeters"
        Me.MenuUnitsCentimeters.Text = "&Centimeters (Cm)"
        Me.MenuUnitsCentimeters.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem18
        '
        Me.RadMenuSeparatorItem18.AccessibleDescription = "RadMenuSeparatorItem18"
        Me.RadMenuSeparatorItem18.AccessibleName = "RadMenuSeparatorItem18"
        Me.RadMenuSeparatorItem18.Name = "RadMenuSeparatorItem18"
        Me.RadMenuSeparatorItem18.Text = "RadMenuSeparatorItem18"
        Me.RadMenuSeparatorItem18.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuViewObjectInterfaceSoroundRectMode
        '
        Me.MenuViewObjectInterfaceSoroundRectMode.AccessibleDescription = "Objects Interface Border View Mode"
        Me.MenuViewObjectInterfaceSoroundRectMode.AccessibleName = "Objects Interface Border View Mode"
        Me.MenuViewObjectInterfaceSoroundRectMode.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuViewShowObjectsInterfaceBorder, Me.MenuViewHideObjectsInterfaceBorder})
        Me.MenuViewObjectInterfaceSoroundRectMode.Name = "MenuViewObjectInterfaceSoroundRectMode"
        Me.MenuViewObjectInterfaceSoroundRectMode.Text = "Objects Interface &Border View Mode"
        Me.MenuViewObjectInterfaceSoroundRectMode.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuViewShowObjectsInterfaceBorder
        '
        Me.MenuViewShowObjectsInterfaceBorder.AccessibleDescription = "Show Objects Interface Border"
        Me.MenuViewShowObjectsInterfaceBorder.AccessibleName = "Show Objects Interface Border"
        Me.MenuViewShowObjectsInterfaceBorder.Name = "MenuViewShowObjectsInterfaceBorder"
        Me.MenuViewShowObjectsInterfaceBorder.Text = "&Show Objects Interface Border"
        Me.MenuViewShowObjectsInterfaceBorder.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuViewHideObjectsInterfaceBorder
        '
        Me.MenuViewHideObjectsInterfaceBorder.AccessibleDescription = "Hide Objects Interface Border"
        Me.MenuViewHideObjectsInterfaceBorder.AccessibleName = "Hide Objects Interface Border"
        Me.MenuViewHideObjectsInterfaceBorder.Name = "MenuViewHideObjectsInterfaceBorder"
        Me.MenuViewHideObjectsInterfaceBorder.Text = "&Hide Objects Interface Border"
        Me.MenuViewHideObjectsInterfaceBorder.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem32
        '
        Me.RadMenuSeparatorItem32.AccessibleDescription = "RadMenuSeparatorItem32"
        Me.RadMenuSeparatorItem32.AccessibleName = "RadMenuSeparatorItem32"
        Me.RadMenuSeparatorItem32.Name = "RadMenuSeparatorItem32"
        Me.RadMenuSeparatorItem32.Text = "RadMenuSeparatorItem32"
        Me.RadMenuSeparatorItem32.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSoftwareSkin
        '
        Me.MenuSoftwareSkin.AccessibleDescription = "Software T&heme"
        Me.MenuSoftwareSkin.AccessibleName = "Software T&heme"
        Me.MenuSoftwareSkin.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuThemeClassic, Me.MenuThemeHighContrast, Me.MenuThemeSilver})
        Me.MenuSoftwareSkin.Name = "MenuSoftwareSkin"
        Me.MenuSoftwareSkin.Text = "Software T&heme (Color Scheme)"
        Me.MenuSoftwareSkin.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuThemeClassic
        '
        Me.MenuThemeClassic.AccessibleDescription = "Classic"
        Me.MenuThemeClassic.AccessibleName = "Classic"
        Me.MenuThemeClassic.Name = "MenuThemeClassic"
        Me.MenuThemeClassic.Text = "Classic (Similar to Photo Pos Pro 1.XX)"
        Me.MenuThemeClassic.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuThemeHighContrast
        '
        Me.MenuThemeHighContrast.AccessibleDescription = "High Contrast"
        Me.MenuThemeHighContrast.AccessibleName = "High Contrast"
        '
        'TimerMessager
        '
        '
        'TimerRefreshBrush
        '
        '
        'ImgLstToolsSetA16px
        '
        '
        'MainMenu1
        '
        Me.MainMenu1.AllowDrop = True
        Me.MainMenu1.AllowDragDrop = True
        Me.MainMenu1.BorderThickness = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MainMenu1.DrawBorder = True
        Me.MainMenu1.ExpandDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.MainMenu1.ExpandDown = True
        Me.MainMenu1.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainMenu1.ForeColor = System.Drawing.Color.Black
        Me.MainMenu1.GutterOrientation = Telerik.WinControls.UI.GutterOrientation.Vertical
        Me.MainMenu1.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuHome, Me.MenuFile, Me.MenuEdit, Me.MenuView, Me.MenuImage, Me.MenuLayersAndObjects, Me.MenuSelections, Me.MenuEffects, Me.MenuAdjustments, Me.MenuFilters, Me.MenuHelp, Me.MenuOnlineTools})
        Me.MainMenu1.Location = New System.Drawing.Point(1, 45)
        Me.MainMenu1.MaxItemsInRow = 13
        Me.MainMenu1.MenuItemAutoSizeMode = Telerik.WinControls.RadMenuItemAutoSizeMode.ShrinkAndGrow
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Padding = New System.Windows.Forms.Padding(4)
        Me.MainMenu1.Size = New System.Drawing.Size(994, 31)
        Me.MainMenu1.TabIndex = 92
        Me.MainMenu1.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.MainMenu1.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuHome
        '
        Me.MenuHome.AccessibleDescription = "Home"
        Me.MenuHome.AccessibleName = "Home"
        Me.MenuHome.IsSelected = True
        Me.MenuHome.Name = "MenuHome"
        Me.MenuHome.Text = "&Home"
        Me.MenuHome.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuOnlineTools
        '
        Me.MenuOnlineTools.AccessibleDescription = "Online Tools"
        Me.MenuOnlineTools.AccessibleName = "Online Tools"
        Me.MenuOnlineTools.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuGetPerfectPhotoAI, Me.MenuPhotoPosSnap, Me.MenuOnlinePhotoCrop})
        Me.MenuOnlineTools.Name = "MenuOnlineTools"
        Me.MenuOnlineTools.Text = "Online &Tools"
        Me.MenuOnlineTools.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuGetPerfectPhotoAI
        '
        Me.MenuGetPerfectPhotoAI.AccessibleDescription = "Get it Perfect Photo AI"
        Me.MenuGetPerfectPhotoAI.AccessibleName = "Get it Perfect Photo AI"
        Me.MenuGetPerfectPhotoAI.Name = "MenuGetPerfectPhotoAI"
        Me.MenuGetPerfectPhotoAI.Text = "&Add to Cart for Online Purchase: Perfect Photo AI..."
        Me.MenuGetPerfectPhotoAI.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPhotoPosSnap
        '
        Me.MenuPhotoPosSnap.AccessibleDescription = "Get Photo Pos Snap - MS. Word Add-In"
        Me.MenuPhotoPosSnap.AccessibleName = "Get Photo Pos Snap - MS. Word Add-In"
        Me.MenuPhotoPosSnap.Name = "MenuPhotoPosSnap"
        Me.MenuPhotoPosSnap.Text = "Get &Photo Pos Snap - MS. Word Add-In..."
        Me.MenuPhotoPosSnap.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuOnlinePhotoCrop
        '
        Me.MenuOnlinePhotoCrop.AccessibleDescription = "Online Photo Resizer and Cropper"
        Me.MenuOnlinePhotoCrop.AccessibleName = "Online Photo Resizer and Cropper"
        Me.MenuOnlinePhotoCrop.Name = "MenuOnlinePhotoCrop"
        Me.MenuOnlinePhotoCrop.Text = "&Online Photo Resizer and Cropper..."
        Me.MenuOnlinePhotoCrop.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'ContextMenuGeneral
        '
        Me.ContextMenuGeneral.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuGeneral.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadMenuPUActualSize, Me.RadMenuPUZoomIn, Me.RadMenuPUZoomOut, Me.RadMenuSeparatorItem8, Me.RadMenuPUResize, Me.RadMenuPUBoardSize, Me.RadMenuSeparatorItem37, Me.RadMenuPUCut, Me.RadMenuPUCopy, Me.RadMenuPUCopyMerged, Me.RadMenuPUCopyObjectProperties, Me.RadMenuPUPaste, Me.RadMenuSeparatorItem38, Me.MenuPUSaveLayers, Me.MenuPULoadLayers, Me.MenuPUGroupObjects, Me.MenuPUUngroupObjects, Me.MenuPULayerItemInfo, Me.MenuPUMergeLayers, Me.MenuPUDeleteSelectedLayersObjects, Me.RadMenuSeparatorItem39, Me.MenuPUSelectAll, Me.MenuPUSelectNone, Me.MenuPUSelectionInvert, Me.MenuPUCropSelection, Me.MenuPUSelectedAreaDelOptions, Me.RadMenuSeparatorItem40, Me.MenuPUSelectionsClearSelectedAreaFillForeStyle, Me.MenuPUSelectionsClearSelectedAreaFillBGStyle})
        '
        'RadMenuPUActualSize
        '
        Me.RadMenuPUActualSize.AccessibleDescription = "Actual Size"
        Me.RadMenuPUActualSize.AccessibleName = "Actual Size"
        Me.RadMenuPUActualSize.Name = "RadMenuPUActualSize"
        Me.RadMenuPUActualSize.Text = "&Actual Size"
        Me.RadMenuPUActualSize.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuPUZoomIn
        '
        Me.RadMenuPUZoomIn.AccessibleDescription = "Zoom &In"
        Me.RadMenuPUZoomIn.AccessibleName = "Zoom &In"
        Me.RadMenuPUZoomIn.Name = "RadMenuPUZoomIn"
        Me.RadMenuPUZoomIn.Text = "Zoom &In"
        Me.RadMenuPUZoomIn.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuPUZoomOut
        '
        Me.RadMenuPUZoomOut.AccessibleDescription = "Zoom &Out"
        Me.RadMenuPUZoomOut.AccessibleName = "Zoom &Out"
        Me.RadMenuPUZoomOut.Name = "RadMenuPUZoomOut"
        Me.RadMenuPUZoomOut.Text = "Zoom &Out"
        Me.RadMenuPUZoomOut.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem8
        '
        Me.RadMenuSeparatorItem8.AccessibleDescription = "RadMenuSeparatorItem8"
        Me.RadMenuSeparatorItem8.AccessibleName = "RadMenuSeparatorItem8"
        Me.RadMenuSeparatorItem8.Name = "RadMenuSeparatorItem8"
        Me.RadMenuSeparatorItem8.Text = "RadMenuSeparatorItem8"
        Me.RadMenuSeparatorItem8.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuPUResize
        '
        Me.RadMenuPUResize.AccessibleDescription = "Resize"
        Me.RadMenuPUResize.AccessibleName = "Resize"
        Me.RadMenuPUResize.Name = "RadMenuPUResize"
        Me.RadMenuPUResize.Text = "Resize"
        Me.RadMenuPUResize.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuPUBoardSize
        '
        Me.RadMenuPUBoardSize.AccessibleDescription = "Board Size"
        Me.RadMenuPUBoardSize.AccessibleName = "Board Size"
        Me.RadMenuPUBoardSize.Name = "RadMenuPUBoardSize"
        Me.RadMenuPUBoardSize.Text = "Board Size"
        Me.RadMenuPUBoardSize.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem37
        '
        Me.RadMenuSeparatorItem37.AccessibleDescription = "RadMenuSeparatorItem37"
        Me.RadMenuSeparatorItem37.AccessibleName = "RadMenuSeparatorItem37"
        Me.RadMenuSeparatorItem37.Name = "RadMenuSeparatorItem37"
        Me.RadMenuSeparatorItem37.Text = "RadMenuSeparatorItem37"
        Me.RadMenuSeparatorItem37.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuPUCut
        '
        Me.RadMenuPUCut.AccessibleDescription = "RadMenuItem5"
        Me.RadMenuPUCut.AccessibleName = "RadMenuItem5"
        Me.RadMenuPUCut.Name = "RadMenuPUCut"
        Me.RadMenuPUCut.Text = "Cut"
        Me.RadMenuPUCut.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuPUCopy
        '
        Me.RadMenuPUCopy.AccessibleDescription = "RadMenuItem6"
        Me.RadMenuPUCopy.AccessibleName = "RadMenuItem6"
        Me.RadMenuPUCopy.Name = "RadMenuPUCopy"
        Me.RadMenuPUCopy.Text = "Copy"
        Me.RadMenuPUCopy.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuPUCopyMerged
        '
        Me.RadMenuPUCopyMerged.AccessibleDescription = "RadMenuItem7"
        Me.RadMenuPUCopyMerged.AccessibleName = "RadMenuItem7"
        Me.RadMenuPUCopyMerged.Name = "RadMenuPUCopyMerged"
        Me.RadMenuPUCopyMerged.Text = "Copy Merged"
        Me.RadMenuPUCopyMerged.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuPUCopyObjectProperties
        '
        Me.RadMenuPUCopyObjectProperties.AccessibleDescription = "Copy Object Properties"
        Me.RadMenuPUCopyObjectProperties.AccessibleName = "Copy Object Properties"
        Me.RadMenuPUCopyObjectProperties.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadMenuPUCopyObjectStyle, Me.RadMenuPUCopyObjectEffects, Me.RadMenuPUCopyObjectStyleandEffects})
        Me.RadMenuPUCopyObjectProperties.Name = "RadMenuPUCopyObjectProperties"
        Me.RadMenuPUCopyObjectProperties.Text = "Copy Object Properties"
        Me.RadMenuPUCopyObjectProperties.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuPUCopyObjectStyle
        '
        Me.RadMenuPUCopyObjectStyle.AccessibleDescription = "Copy Object Style"
        Me.RadMenuPUCopyObjectStyle.AccessibleName = "Copy Object Style"
        Me.RadMenuPUCopyObjectStyle.Name = "RadMenuPUCopyObjectStyle"
        Me.RadMenuPUCopyObjectStyle.Text = "Copy Object Style"
        Me.RadMenuPUCopyObjectStyle.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuPUCopyObjectEffects
        '
        Me.RadMenuPUCopyObjectEffects.AccessibleDescription = "Copy Object Effects"
        Me.RadMenuPUCopyObjectEffects.AccessibleName = "Copy Object Effects"
        Me.RadMenuPUCopyObjectEffects.Name = "RadMenuPUCopyObjectEffects"
        Me.RadMenuPUCopyObjectEffects.Text = "Copy Object Effects"
        Me.RadMenuPUCopyObjectEffects.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuPUCopyObjectStyleandEffects
        '
        Me.RadMenuPUCopyObjectStyleandEffects.AccessibleDescription = "Copy Object Style and Effects"
        Me.RadMenuPUCopyObjectStyleandEffects.AccessibleName = "Copy Object Style and Effects"
        Me.RadMenuPUCopyObjectStyleandEffects.Name = "RadMenuPUCopyObjectStyleandEffects"
        Me.RadMenuPUCopyObjectStyleandEffects.Text = "Copy Object Style and Effects"
        Me.RadMenuPUCopyObjectStyleandEffects.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuPUPaste
        '
        Me.RadMenuPUPaste.AccessibleDescription = "RadMenuItem8"
        Me.RadMenuPUPaste.AccessibleName = "RadMenuItem8"
        Me.RadMenuPUPaste.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadMenuPUPasteAsNewImage, Me.RadMenuPUPasteIntoCurrentImage, Me.RadMenuPUPasteAsCurrentObjectsStyleEffects, Me.RadMenuPUPastePasteasNewAreaSelection, Me.RadMenuPUPastePasteIntoCurrentSelectedArea})
        Me.RadMenuPUPaste.Name = "RadMenuPUPaste"
        Me.RadMenuPUPaste.Text = "Paste"
        Me.RadMenuPUPaste.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuPUPasteAsNewImage
        '
        Me.RadMenuPUPasteAsNewImage.AccessibleDescription = "As New Image"
        Me.RadMenuPUPasteAsNewImage.AccessibleName = "As New Image"
        Me.RadMenuPUPasteAsNewImage.Name = "RadMenuPUPasteAsNewImage"
        Me.RadMenuPUPasteAsNewImage.Text = "As New Image"
        Me.RadMenuPUPasteAsNewImage.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuPUPasteIntoCurrentImage
        '
        Me.RadMenuPUPasteIntoCurrentImage.AccessibleDescription = "Into Current Image"
        Me.RadMenuPUPasteIntoCurrentImage.AccessibleName = "Into Current Image"
        Me.RadMenuPUPasteIntoCurrentImage.Name = "RadMenuPUPasteIntoCurrentImage"
        Me.RadMenuPUPasteIntoCurrentImage.Text = "Into Current Image"
        Me.RadMenuPUPasteIntoCurrentImage.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuPUPasteAsCurrentObjectsStyleEffects
        '
        Me.RadMenuPUPasteAsCurrentObjectsStyleEffects.AccessibleDescription = "As Current Object(s) Style/Effects"
        Me.RadMenuPUPasteAsCurrentObjectsStyleEffects.AccessibleName = "As Current Object(s) Style/Effects"
        Me.RadMenuPUPasteAsCurrentObjectsStyleEffects.Name = "RadMenuPUPasteAsCurrentObjectsStyleEffects"
        Me.RadMenuPUPasteAsCurrentObjectsStyleEffects.Text = "As Current Object(s) Style/Effects"
        Me.RadMenuPUPasteAsCurrentObjectsStyleEffects.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuPUPastePasteasNewAreaSelection
        '
        Me.RadMenuPUPastePasteasNewAreaSelection.AccessibleDescription = "Paste as New Area Selection"
        Me.RadMenuPUPastePasteasNewAreaSelection.AccessibleName = "Paste as New Area Selection"
        Me.RadMenuPUPastePasteasNewAreaSelection.Name = "RadMenuPUPastePasteasNewAreaSelection"
        Me.RadMenuPUPastePasteasNewAreaSelection.Text = "Paste as New Area Selection"
        Me.RadMenuPUPastePasteasNewAreaSelection.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuPUPastePasteIntoCurrentSelectedArea
        '
        Me.RadMenuPUPastePasteIntoCurrentSelectedArea.AccessibleDescription = "Paste Into Current Selected Area"
        Me.RadMenuPUPastePasteIntoCurrentSelectedArea.AccessibleName = "Paste Into Current Selected Area"
        Me.RadMenuPUPastePasteIntoCurrentSelectedArea.Name = "RadMenuPUPastePasteIntoCurrentSelectedArea"
        Me.RadMenuPUPastePasteIntoCurrentSelectedArea.Text = "Paste Into Current Selected Area"
        Me.RadMenuPUPastePasteIntoCurrentSelectedArea.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem38
        '
        Me.RadMenuSeparatorItem38.AccessibleDescription = "RadMenuSeparatorItem38"
        Me.RadMenuSeparatorItem38.AccessibleName = "RadMenuSeparatorItem38"
        Me.RadMenuSeparatorItem38.Name = "RadMenuSeparatorItem38"
        Me.RadMenuSeparatorItem38.Text = "RadMenuSeparatorItem38"
        Me.RadMenuSeparatorItem38.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPUSaveLayers
        '
        Me.MenuPUSaveLayers.AccessibleDescription = "Save Layers"
        Me.MenuPUSaveLayers.AccessibleName = "Save Layers"
        Me.MenuPUSaveLayers.Name = "MenuPUSaveLayers"
        Me.MenuPUSaveLayers.Text = "Save Layers"
        Me.MenuPUSaveLayers.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPULoadLayers
        '
        Me.MenuPULoadLayers.AccessibleDescription = "Load Layers"
        Me.MenuPULoadLayers.AccessibleName = "Load Layers"
        Me.MenuPULoadLayers.Name = "MenuPULoadLayers"
        Me.MenuPULoadLayers.Text = "Load Layers"
        Me.MenuPULoadLayers.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPUGroupObjects
        '
        Me.MenuPUGroupObjects.AccessibleDescription = "Group Objects"
        Me.MenuPUGroupObjects.AccessibleName = "Group Objects"
        Me.MenuPUGroupObjects.Name = "MenuPUGroupObjects"
        Me.MenuPUGroupObjects.Text = "Group Objects"
        Me.MenuPUGroupObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPUUngroupObjects
        '
        Me.MenuPUUngroupObjects.AccessibleDescription = "Ungroup Objects"
        Me.MenuPUUngroupObjects.AccessibleName = "Ungroup Objects"
        Me.MenuPUUngroupObjects.Name = "MenuPUUngroupObjects"
        Me.MenuPUUngroupObjects.Text = "Ungroup Objects"
        Me.MenuPUUngroupObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPULayerItemInfo
        '
        Me.MenuPULayerItemInfo.AccessibleDescription = "Layer/Item Info)"
        Me.MenuPULayerItemInfo.AccessibleName = "Layer/Item Info)"
        Me.MenuPULayerItemInfo.Name = "MenuPULayerItemInfo"
        Me.MenuPULayerItemInfo.Text = "Layer/Item Info"
        Me.MenuPULayerItemInfo.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPUMergeLayers
        '
        Me.MenuPUMergeLayers.AccessibleDescription = "Merge Layers"
        Me.MenuPUMergeLayers.AccessibleName = "Merge Layers"
        Me.MenuPUMergeLayers.Name = "MenuPUMergeLayers"
        Me.MenuPUMergeLayers.Text = "Merge Layers"
        Me.MenuPUMergeLayers.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPUDeleteSelectedLayersObjects
        '
        Me.MenuPUDeleteSelectedLayersObjects.AccessibleDescription = "Delete Selected Layers/Objects"
        Me.MenuPUDeleteSelectedLayersObjects.AccessibleName = "Delete Selected Layers/Objects"
        Me.MenuPUDeleteSelectedLayersObjects.Name = "MenuPUDeleteSelectedLayersObjects"
        Me.MenuPUDeleteSelectedLayersObjects.Text = "Delete Selected Layers/Objects"
        Me.MenuPUDeleteSelectedLayersObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem39
        '
        Me.RadMenuSeparatorItem39.AccessibleDescription = "RadMenuSeparatorItem39"
        Me.RadMenuSeparatorItem39.AccessibleName = "RadMenuSeparatorItem39"
        Me.RadMenuSeparatorItem39.Name = "RadMenuSeparatorItem39"
        Me.RadMenuSeparatorItem39.Text = "RadMenuSeparatorItem39"
        Me.RadMenuSeparatorItem39.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPUSelectAll
        '
        Me.MenuPUSelectAll.AccessibleDescription = "Select All"
        Me.MenuPUSelectAll.AccessibleName = "Select All"
        Me.MenuPUSelectAll.Name = "MenuPUSelectAll"
        Me.MenuPUSelectAll.Text = "Select All"
        Me.MenuPUSelectAll.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPUSelectNone
        '
        Me.MenuPUSelectNone.AccessibleDescription = "Select None"
        Me.MenuPUSelectNone.AccessibleName = "Select None"
        Me.MenuPUSelectNone.Name = "MenuPUSelectNone"
        Me.MenuPUSelectNone.Text = "Select None"
        Me.MenuPUSelectNone.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPUSelectionInvert
        '
        Me.MenuPUSelectionInvert.AccessibleDescription = "Invert Selection"
        Me.MenuPUSelectionInvert.AccessibleName = "Invert Selection"
        Me.MenuPUSelectionInvert.Name = "MenuPUSelectionInvert"
        Me.MenuPUSelectionInvert.Text = "Invert Selection"
        Me.MenuPUSelectionInvert.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPUCropSelection
        '
        Me.MenuPUCropSelection.AccessibleDescription = "Crop Selection"
        Me.MenuPUCropSelection.AccessibleName = "Crop Selection"
        Me.MenuPUCropSelection.Name = "MenuPUCropSelection"
        Me.MenuPUCropSelection.Text = "Crop Selection"
        Me.MenuPUCropSelection.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPUSelectedAreaDelOptions
        '
        Me.MenuPUSelectedAreaDelOptions.AccessibleDescription = "Selected Area Delete Options"
        Me.MenuPUSelectedAreaDelOptions.AccessibleName = "Selected Area Delete Options"
        Me.MenuPUSelectedAreaDelOptions.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuPUSelectionsDeleteSelectedArea})
        Me.MenuPUSelectedAreaDelOptions.Name = "MenuPUSelectedAreaDelOptions"
        Me.MenuPUSelectedAreaDelOptions.Text = "Selected Area Delete Options"
        Me.MenuPUSelectedAreaDelOptions.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPUSelectionsDeleteSelectedArea
        '
        Me.MenuPUSelectionsDeleteSelectedArea.AccessibleDescription = "Delete Selected Area (Contents only)"
        Me.MenuPUSelectionsDeleteSelectedArea.AccessibleName = "Delete Selected Area (Contents only)"
        Me.MenuPUSelectionsDeleteSelectedArea.Name = "MenuPUSelectionsDeleteSelectedArea"
        Me.MenuPUSelectionsDeleteSelectedArea.Text = "Delete Selected Area (Contents only)"
        Me.MenuPUSelectionsDeleteSelectedArea.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem40
        '
        Me.RadMenuSeparatorItem40.AccessibleDescription = "RadMenuSeparatorItem40"
        Me.RadMenuSeparatorItem40.AccessibleName = "RadMenuSeparatorItem40"
        Me.RadMenuSeparatorItem40.Name = "RadMenuSeparatorItem40"
        Me.RadMenuSeparatorItem40.Text = "RadMenuSeparatorItem40"
        Me.RadMenuSeparatorItem40.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPUSelectionsClearSelectedAreaFillForeStyle
        '
        Me.MenuPUSelectionsClearSelectedAreaFillForeStyle.AccessibleDescription = "Clear Selected Area (Fill Foreground Style)"
        Me.MenuPUSelectionsClearSelectedAreaFillForeStyle.AccessibleName = "Clear Selected Area (Fill Foreground Style)"
        Me.MenuPUSelectionsClearSelectedAreaFillForeStyle.Name = "MenuPUSelectionsClearSelectedAreaFillForeStyle"
        Me.MenuPUSelectionsClearSelectedAreaFillForeStyle.Text = "Clear Selected Area (Fill Foreground Style)"
        Me.MenuPUSelectionsClearSelectedAreaFillForeStyle.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPUSelectionsClearSelectedAreaFillBGStyle
        '
        Me.MenuPUSelectionsClearSelectedAreaFillBGStyle.AccessibleDescription = "Clear Selected Area (Fill Background Style)"
        Me.MenuPUSelectionsClearSelectedAreaFillBGStyle.AccessibleName = "Clear Selected Area (Fill Background Style)"
        Me.MenuPUSelectionsClearSelectedAreaFillBGStyle.Name = "MenuPUSelectionsClearSelectedAreaFillBGStyle"
        Me.MenuPUSelectionsClearSelectedAreaFillBGStyle.Text = "Clear Selected Area (Fill Background Style)"
        Me.MenuPUSelectionsClearSelectedAreaFillBGStyle.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TimerBaners1
        '
        '
        'TimerCommandLine
        '
        '
        'TimerTipOfTheDay
        '
        '
        'VisualStudio2012DarkTheme1
        '
        '
        'Office2010SilverTheme1
        '
        '
        'ImgLstMenus24px
        '
        '
        'ImgLstToolsSetA24px
        '
        '
        'CtlPosActionsManager1
        '
        Me.CtlPosActionsManager1.Location = New System.Drawing.Point(28, 2)
        Me.CtlPosActionsManager1.Name = "CtlPosActionsManager1"
        Me.CtlPosActionsManager1.Size = New System.Drawing.Size(91, 24)
        Me.CtlPosActionsManager1.TabIndex = 81
        '
        'CtlRefinerParam1
        '
        Me.CtlRefinerParam1.ActualMaxValue = 0R
        Me.CtlRefinerParam1.ActualMinValue = 0R
        Me.CtlRefinerParam1.BackColor = System.Drawing.SystemColors.Control
        Me.CtlRefinerParam1.BackColorTransparent = False
        Me.CtlRefinerParam1.DropDownButtonVisible = False
        Me.CtlRefinerParam1.Location = New System.Drawing.Point(-16, 24)
        Me.CtlRefinerParam1.Margin = New System.Windows.Forms.Padding(4)
        Me.CtlRefinerParam1.MaxValue = 3R
        Me.CtlRefinerParam1.MinValue = 0R
        Me.CtlRefinerParam1.Name = "CtlRefinerParam1"
        Me.CtlRefinerParam1.Size = New System.Drawing.Size(412, 22)
        Me.CtlRefinerParam1.SldScale = 30.0!
        Me.CtlRefinerParam1.SmallChange = 1.0!
        Me.CtlRefinerParam1.SpcCount = 6
        Me.CtlRefinerParam1.Symmetrical = False
        Me.CtlRefinerParam1.TabIndex = 85
        Me.CtlRefinerParam1.TextBoxReadOnly = True
        Me.CtlRefinerParam1.TextBoxScale = 0.0!
        Me.CtlRefinerParam1.TextBoxVisible = False
        Me.CtlRefinerParam1.Text = PosIpCtl_2010.CtlPosPopupCombSlider.ScaleType.Log2
        Me.CtlRefinerParam1.TextDivSize = 6
        Me.CtlRefinerParam1.TextMink1000 = False
        Me.CtlRefinerParam1.TextReplaceZeroByClassic = False
        Me.CtlRefinerParam1.TextScientificFormat = False
        Me.CtlRefinerParam1.ToolTip = "Refiner"
        Me.CtlRefinerParam1.Value = 0R
        '
        'CtlPaintBrushTexture
        '
        Me.CtlPaintBrushTexture.ImageFileCustom = ""
        Me.CtlPaintBrushTexture.ImageFileCustomThumb = Nothing
        Me.CtlPaintBrushTexture.ImageFileStock = ""
        Me.CtlPaintBrushTexture.ImageFileStockThumb = Nothing
        Me.CtlPaintBrushTexture.Location = New System.Drawing.Point(3, 0)
        Me.CtlPaintBrushTexture.Margin = New System.Windows.Forms.Padding(4)
        Me.CtlPaintBrushTexture.Name = "CtlPaintBrushTexture"
        Me.CtlPaintBrushTexture.ShowUploadOption = True
        Me.CtlPaintBrushTexture.Size = New System.Drawing.Size(38, 18)
        Me.CtlPaintBrushTexture.TabIndex = 88
        Me.CtlPaintBrushTexture.ToolTip = "Select Tile Texture Image"
        '
        'CtlPosPopupBrushShapeSelect2
        '
        Me.CtlPosPopupBrushShapeSelect2.ImageKeyUsed = 0
        Me.CtlPosPopupBrushShapeSelect2.Location = New System.Drawing.Point(22, 124)
        Me.CtlPosPopupBrushShapeSelect2.Margin = New System.Windows.Forms.Padding(4)
        Me.CtlPosPopupBrushShapeSelect2.Name = "CtlPosPopupBrushShapeSelect2"
        Me.CtlPosPopupBrushShapeSelect2.Size = New System.Drawing.Size(71, 24)
        Me.CtlPosPopupBrushShapeSelect2.SldScale = 30.0!
        Me.CtlPosPopupBrushShapeSelect2.TabIndex = 87
        Me.CtlPosPopupBrushShapeSelect2.TextMink1000 = False
        Me.CtlPosPopupBrushShapeSelect2.TextScientificFormat = False
        Me.CtlPosPopupBrushShapeSelect2.ToolTip = "Tool Tip"
        '
        'CtlSelectionBrushTension
        '
        Me.CtlSelectionBrushTension.ActualMaxValue = 0R
        Me.CtlSelectionBrushTension.ActualMinValue = 0R
        Me.CtlSelectionBrushTension.BackColor = System.Drawing.SystemColors.Control
        Me.CtlSelectionBrushTension.BackColorTransparent = False
        Me.CtlSelectionBrushTension.DropDownButtonVisible = False
        Me.CtlSelectionBrushTension.Location = New System.Drawing.Point(1198, 180)
        Me.CtlSelectionBrushTension.Margin = New System.Windows.Forms.Padding(4)
        Me.CtlSelectionBrushTension.MaxValue = 3R
        Me.CtlSelectionBrushTension.MinValue = 0R
        Me.CtlSelectionBrushTension.Name = "CtlSelectionBrushTension"
        Me.CtlSelectionBrushTension.Size = New System.Drawing.Size(86, 22)
        Me.CtlSelectionBrushTension.SldScale = 30.0!
        Me.CtlSelectionBrushTension.SmallChange = 1.0!
        Me.CtlSelectionBrushTension.SpcCount = 6
        Me.CtlSelectionBrushTension.Symmetrical = False
        Me.CtlSelectionBrushTension.TabIndex = 86
        Me.CtlSelectionBrushTension.TextBoxReadOnly = True
        Me.CtlSelectionBrushTension.TextBoxScale = 0.0!
        Me.CtlSelectionBrushTension.TextBoxVisible = False
        Me.CtlSelectionBrushTension.Text = PosIpCtl_2010.CtlPosPopupCombSlider.ScaleType.Log2
        Me.CtlSelectionBrushTension.TextDivSize = 6
        Me.CtlSelectionBrushTension.TextMink1000 = False
        Me.CtlSelectionBrushTension.TextReplaceZeroByClassic = False
        Me.CtlSelectionBrushTension.TextScientificFormat = False
        Me.CtlSelectionBrushTension.ToolTip = "Tension"
        Me.CtlSelectionBrushTension.Value = 0R
        '
        'CtlSelectionBrushTolerance
        '
        Me.CtlSelectionBrushTolerance.ActualMaxValue = 0R
        Me.CtlSelectionBrushTolerance.ActualMinValue = 0R
        Me.CtlSelectionBrushTolerance.BackColor = System.Drawing.SystemColors.Control
        Me.CtlSelectionBrushTolerance.BackColorTransparent = False
        Me.CtlSelectionBrushTolerance.DropDownButtonVisible = False
        Me.CtlSelectionBrushTolerance.Location = New System.Drawing.Point(949, 127)
        Me.CtlSelectionBrushTolerance.Margin = New System.Windows.Forms.Padding(4)
        Me.CtlSelectionBrushTolerance.MaxValue = 20R
        Me.CtlSelectionBrushTolerance.MinValue = 0R
        Me.CtlSelectionBrushTolerance.Name = "CtlSelectionBrushTolerance"
        Me.CtlSelectionBrushTolerance.Size = New System.Drawing.Size(74, 22)
        Me.CtlSelectionBrushTolerance.SldScale = 30.0!
        Me.CtlSelectionBrushTolerance.SmallChange = 1.0!
        Me.CtlSelectionBrushTolerance.SpcCount = 6
        Me.CtlSelectionBrushTolerance.Symmetrical = False
        Me.CtlSelectionBrushTolerance.TabIndex = 84
        Me.CtlSelectionBrushTolerance.TextBoxReadOnly = True
        Me.CtlSelectionBrushTolerance.TextBoxScale = 0.0!
        Me.CtlSelectionBrushTolerance.TextBoxVisible = False
        Me.CtlSelectionBrushTolerance.Text = PosIpCtl_2010.CtlPosPopupCombSlider.ScaleType.Log2
        Me.CtlSelectionBrushTolerance.TextDivSize = 6
        Me.CtlSelectionBrushTolerance.TextMink1000 = False
        Me.CtlSelectionBrushTolerance.TextReplaceZeroByClassic = False
        Me.CtlSelectionBrushTolerance.TextScientificFormat = False
        Me.CtlSelectionBrushTolerance.ToolTip = "Tolerance"
        Me.CtlSelectionBrushTolerance.Value = 0R
        '
        'CtlMagneticSelectionMinTH
        '
        Me.CtlMagneticSelectionMinTH.ActualMaxValue = 0R
        Me.CtlMagneticSelectionMinTH.ActualMinValue = 0R
        Me.CtlMagneticSelectionMinTH.BackColor = System.Drawing.SystemColors.Control
        Me.CtlMagneticSelectionMinTH.BackColorTransparent = False
        Me.CtlMagneticSelectionMinTH.DropDownButtonVisible = False
        Me.CtlMagneticSelectionMinTH.Location = New System.Drawing.Point(850, 91)
        Me.CtlMagneticSelectionMinTH.Margin = New System.Windows.Forms.Padding(4)
        Me.CtlMagneticSelectionMinTH.MaxValue = 6R
        Me.CtlMagneticSelectionMinTH.MinValue = 0R
        Me.CtlMagneticSelectionMinTH.Name = "CtlMagneticSelectionMinTH"
        Me.CtlMagneticSelectionMinTH.Size = New System.Drawing.Size(108, 22)
        Me.CtlMagneticSelectionMinTH.SldScale = 30.0!
        Me.CtlMagneticSelectionMinTH.SmallChange = 1.0!
        Me.CtlMagneticSelectionMinTH.SpcCount = 6
        Me.CtlMagneticSelectionMinTH.Symmetrical = False
        Me.CtlMagneticSelectionMinTH.TabIndex = 82
        Me.CtlMagneticSelectionMinTH.TextBoxReadOnly = True
        Me.CtlMagneticSelectionMinTH.TextBoxScale = 0.0!
        Me.CtlMagneticSelectionMinTH.TextBoxVisible = False
        Me.CtlMagneticSelectionMinTH.Text = PosIpCtl_2010.CtlPosPopupCombSlider.ScaleType.Log2
        Me.CtlMagneticSelectionMinTH.TextDivSize = 6
        Me.CtlMagneticSelectionMinTH.TextMink1000 = False
        Me.CtlMagneticSelectionMinTH.TextReplaceZeroByClassic = False
        Me.CtlMagneticSelectionMinTH.TextScientificFormat = False
        Me.CtlMagneticSelectionMinTH.ToolTip = "Similarity Level"
        Me.CtlMagneticSelectionMinTH.Value = 0R
        '
        'CtlMagneticSelectionSmoothFactor
        '
        Me.CtlMagneticSelectionSmoothFactor.ActualMaxValue = 0R
        Me.CtlMagneticSelectionSmoothFactor.ActualMinValue = 0R
        Me.CtlMagneticSelectionSmoothFactor.BackColor = System.Drawing.SystemColors.Control
        Me.CtlMagneticSelectionSmoothFactor.BackColorTransparent = False
        Me.CtlMagneticSelectionSmoothFactor.DropDownButtonVisible = False
        Me.CtlMagneticSelectionSmoothFactor.Location = New System.Drawing.Point(850, 34)
        Me.CtlMagneticSelectionSmoothFactor.Margin = New System.Windows.Forms.Padding(4)
        Me.CtlMagneticSelectionSmoothFactor.MaxValue = 5R
        Me.CtlMagneticSelectionSmoothFactor.MinValue = 1R
        Me.CtlMagneticSelectionSmoothFactor.Name = "CtlMagneticSelectionSmoothFactor"
        Me.CtlMagneticSelectionSmoothFactor.Size = New System.Drawing.Size(74, 22)
        Me.CtlMagneticSelectionSmoothFactor.SldScale = 30.0!
        Me.CtlMagneticSelectionSmoothFactor.SmallChange = 1.0!
        Me.CtlMagneticSelectionSmoothFactor.SpcCount = 6
        Me.CtlMagneticSelectionSmoothFactor.Symmetrical = False
        Me.CtlMagneticSelectionSmoothFactor.TabIndex = 83
        Me.CtlMagneticSelectionSmoothFactor.TextBoxReadOnly = True
        Me.CtlMagneticSelectionSmoothFactor.TextBoxScale = 0.0!
        Me.CtlMagneticSelectionSmoothFactor.TextBoxVisible = False
        Me.CtlMagneticSelectionSmoothFactor.Text = PosIpCtl_2010.CtlPosPopupCombSlider.ScaleType.Log2
        Me.CtlMagneticSelectionSmoothFactor.TextDivSize = 6
        Me.CtlMagneticSelectionSmoothFactor.TextMink1000 = False
        Me.CtlMagneticSelectionSmoothFactor.TextReplaceZeroByClassic = False
        Me.CtlMagneticSelectionSmoothFactor.TextScientificFormat = False
        Me.CtlMagneticSelectionSmoothFactor.ToolTip = "Smooth Factor"
        Me.CtlMagneticSelectionSmoothFactor.Value = 0R
        '
        'CtlMagneticSelectionScanSteps
        '
        Me.CtlMagneticSelectionScanSteps.ActualMaxValue = 0R
        Me.CtlMagneticSelectionScanSteps.ActualMinValue = 0R
        Me.CtlMagneticSelectionScanSteps.BackColor = System.Drawing.SystemColors.Control
        Me.CtlMagneticSelectionScanSteps.BackColorTransparent = False
        Me.CtlMagneticSelectionScanSteps.DropDownButtonVisible = False
        Me.CtlMagneticSelectionScanSteps.Location = New System.Drawing.Point(730, 34)
        Me.CtlMagneticSelectionScanSteps.Margin = New System.Windows.Forms.Padding(4)
        Me.CtlMagneticSelectionScanSteps.MaxValue = 10R
        Me.CtlMagneticSelectionScanSteps.MinValue = 1R
        Me.CtlMagneticSelectionScanSteps.Name = "CtlMagneticSelectionScanSteps"
        Me.CtlMagneticSelectionScanSteps.Size = New System.Drawing.Size(111, 22)
        Me.CtlMagneticSelectionScanSteps.SldScale = 30.0!
        Me.CtlMagneticSelectionScanSteps.SmallChange = 1.0!
        Me.CtlMagneticSelectionScanSteps.SpcCount = 6
        Me.CtlMagneticSelectionScanSteps.Symmetrical = False
        Me.CtlMagneticSelectionScanSteps.TabIndex = 81
        Me.CtlMagneticSelectionScanSteps.TextBoxReadOnly = True
        Me.CtlMagneticSelectionScanSteps.TextBoxScale = 0.0!
        Me.CtlMagneticSelectionScanSteps.TextBoxVisible = False
        Me.CtlMagneticSelectionScanSteps.Text = PosIpCtl_2010.CtlPosPopupCombSlider.ScaleType.Log2
        Me.CtlMagneticSelectionScanSteps.TextDivSize = 6
        Me.CtlMagneticSelectionScanSteps.TextMink1000 = False
        Me.CtlMagneticSelectionScanSteps.TextReplaceZeroByClassic = False
        Me.CtlMagneticSelectionScanSteps.TextScientificFormat = False
        Me.CtlMagneticSelectionScanSteps.ToolTip = "Scan Steps"
        Me.CtlMagneticSelectionScanSteps.Value = 0R
        '
        'CtlMagneticSelectionWinSize
        '
        Me.CtlMagneticSelectionWinSize.ActualMaxValue = 0R
        Me.CtlMagneticSelectionWinSize.ActualMinValue = 0R
        Me.CtlMagneticSelectionWinSize.BackColor = System.Drawing.SystemColors.Control
        Me.CtlMagneticSelectionWinSize.BackColorTransparent = False
        Me.CtlMagneticSelectionWinSize.DropDownButtonVisible = False
        Me.CtlMagneticSelectionWinSize.Location = New System.Drawing.Point(609, 34)
        Me.CtlMagneticSelectionWinSize.Margin = New System.Windows.Forms.Padding(4)
        Me.CtlMagneticSelectionWinSize.MaxValue = 20R
        Me.CtlMagneticSelectionWinSize.MinValue = 1R
        Me.CtlMagneticSelectionWinSize.Name = "CtlMagneticSelectionWinSize"
        Me.CtlMagneticSelectionWinSize.Size = New System.Drawing.Size(113, 22)
        Me.CtlMagneticSelectionWinSize.SldScale = 30.0!
        Me.CtlMagneticSelectionWinSize.SmallChange = 1.0!
        Me.CtlMagneticSelectionWinSize.SpcCount = 6
        Me.CtlMagneticSelectionWinSize.Symmetrical = False
        Me.CtlMagneticSelectionWinSize.TabIndex = 80
        Me.CtlMagneticSelectionWinSize.TextBoxReadOnly = True
        Me.CtlMagneticSelectionWinSize.TextBoxScale = 0.0!
        Me.CtlMagneticSelectionWinSize.TextBoxVisible = False
        Me.CtlMagneticSelectionWinSize.Text = PosIpCtl_2010.CtlPosPopupCombSlider.ScaleType.Log2
        Me.CtlMagneticSelectionWinSize.TextDivSize = 6
        Me.CtlMagneticSelectionWinSize.TextMink1000 = False
        Me.CtlMagneticSelectionWinSize.TextReplaceZeroByClassic = False
        Me.CtlMagneticSelectionWinSize.TextScientificFormat = False
        Me.CtlMagneticSelectionWinSize.ToolTip = "Window Size"
        Me.CtlMagneticSelectionWinSize.Value = 0R
        '
        'CtlPathInsetPre
        '
        Me.CtlPathInsetPre.ActualMaxValue = 0R
        Me.CtlPathInsetPre.ActualMinValue = 0R
        Me.CtlPathInsetPre.BackColor = System.Drawing.SystemColors.Control
        Me.CtlPathInsetPre.BackColorTransparent = False
        Me.CtlPathInsetPre.DropDownButtonVisible = False
        Me.CtlPathInsetPre.Location = New System.Drawing.Point(609, 96)
        Me.CtlPathInsetPre.Margin = New System.Windows.Forms.Padding(4)
        Me.CtlPathInsetPre.MaxValue = 20R
        Me.CtlPathInsetPre.MinValue = 0R
        Me.CtlPathInsetPre.Name = "CtlPathInsetPre"
        Me.CtlPathInsetPre.Size = New System.Drawing.Size(113, 22)
        Me.CtlPathInsetPre.SldScale = 30.0!
        Me.CtlPathInsetPre.SmallChange = 1.0!
        Me.CtlPathInsetPre.SpcCount = 6
        Me.CtlPathInsetPre.Symmetrical = False
        Me.CtlPathInsetPre.TabIndex = 78
        Me.CtlPathInsetPre.TextBoxReadOnly = True
        Me.CtlPathInsetPre.TextBoxScale = 0.0!
        Me.CtlPathInsetPre.TextBoxVisible = False
        Me.CtlPathInsetPre.Text = PosIpCtl_2010.CtlPosPopupCombSlider.ScaleType.Log2
        Me.CtlPathInsetPre.TextDivSize = 6
        Me.CtlPathInsetPre.TextMink1000 = False
        Me.CtlPathInsetPre.TextReplaceZeroByClassic = False
        Me.CtlPathInsetPre.TextScientificFormat = False
        Me.CtlPathInsetPre.ToolTip = "Anchor Points Inset"
        Me.CtlPathInsetPre.Value = 0R
        '
        'CtlPathTensPre
        '
        Me.CtlPathTensPre.ActualMaxValue = 0R
        Me.CtlPathTensPre.ActualMinValue = 0R
        Me.CtlPathTensPre.BackColor = System.Drawing.SystemColors.Control
        Me.CtlPathTensPre.BackColorTransparent = False
        Me.CtlPathTensPre.DropDownButtonVisible = False
        Me.CtlPathTensPre.Location = New System.Drawing.Point(609, 65)
        Me.CtlPathTensPre.Margin = New System.Windows.Forms.Padding(4)
        Me.CtlPathTensPre.MaxValue = 20R
        Me.CtlPathTensPre.MinValue = 0R
        Me.CtlPathTensPre.Name = "CtlPathTensPre"
        Me.CtlPathTensPre.Size = New System.Drawing.Size(113, 22)
        Me.CtlPathTensPre.SldScale = 30.0!
        Me.CtlPathTensPre.SmallChange = 1.0!
        Me.CtlPathTensPre.SpcCount = 6
        Me.CtlPathTensPre.Symmetrical = False
        Me.CtlPathTensPre.TabIndex = 77
        Me.CtlPathTensPre.TextBoxReadOnly = True
        Me.CtlPathTensPre.TextBoxScale = 0.0!
        Me.CtlPathTensPre.TextBoxVisible = False
        Me.CtlPathTensPre.Text = PosIpCtl_2010.CtlPosPopupCombSlider.ScaleType.Log2
        Me.CtlPathTensPre.TextDivSize = 6
        Me.CtlPathTensPre.TextMink1000 = False
        Me.CtlPathTensPre.TextReplaceZeroByClassic = False
        Me.CtlPathTensPre.TextScientificFormat = False
        Me.CtlPathTensPre.ToolTip = "Path Tension"
        Me.CtlPathTensPre.Value = 0R
        '
        'CtlShapeOutlineThickness
        '
        Me.CtlShapeOutlineThickness.ActualMaxValue = 0R
        Me.CtlShapeOutlineThickness.ActualMinValue = 0R
        Me.CtlShapeOutlineThickness.BackColor = System.Drawing.SystemColors.Control
        Me.CtlShapeOutlineThickness.BackColorTransparent = False
        Me.CtlShapeOutlineThickness.DropDownButtonVisible = False
        Me.CtlShapeOutlineThickness.Location = New System.Drawing.Point(850, 65)
        Me.CtlShapeOutlineThickness.Margin = New System.Windows.Forms.Padding(4)
        Me.CtlShapeOutlineThickness.MaxValue = 5R
        Me.CtlShapeOutlineThickness.MinValue = 0R
        Me.CtlShapeOutlineThickness.Name = "CtlShapeOutlineThickness"
        Me.CtlShapeOutlineThickness.Size = New System.Drawing.Size(113, 22)
        Me.CtlShapeOutlineThickness.SldScale = 30.0!
        Me.CtlShapeOutlineThickness.SmallChange = 1.0!
        Me.CtlShapeOutlineThickness.SpcCount = 6
        Me.CtlShapeOutlineThickness.Symmetrical = False
        Me.CtlShapeOutlineThickness.TabIndex = 76
        Me.CtlShapeOutlineThickness.TextBoxReadOnly = True
        Me.CtlShapeOutlineThickness.TextBoxScale = 0.0!
        Me.CtlShapeOutlineThickness.TextBoxVisible = False
        Me.CtlShapeOutlineThickness.Text = PosIpCtl_2010.CtlPosPopupCombSlider.ScaleType.Log2
        Me.CtlShapeOutlineThickness.TextDivSize = 6
        Me.CtlShapeOutlineThickness.TextMink1000 = False
        Me.CtlShapeOutlineThickness.TextReplaceZeroByClassic = False
        Me.CtlShapeOutlineThickness.TextScientificFormat = False
        Me.CtlShapeOutlineThickness.ToolTip = "Outline Thicknessx"
        Me.CtlShapeOutlineThickness.Value = 0R
        '
        'CtlCurveTens
        '
        Me.CtlCurveTens.ActualMaxValue = 0R
        Me.CtlCurveTens.ActualMinValue = 0R
        Me.CtlCurveTens.BackColor = System.Drawing.SystemColors.Control
        Me.CtlCurveTens.BackColorTransparent = False
        Me.CtlCurveTens.DropDownButtonVisible = False
        Me.CtlCurveTens.Location = New System.Drawing.Point(730, 65)
        Me.CtlCurveTens.Margin = New System.Windows.Forms.Padding(4)
        Me.CtlCurveTens.MaxValue = 20R
        Me.CtlCurveTens.MinValue = 0R
        Me.CtlCurveTens.Name = "CtlCurveTens"
        Me.CtlCurveTens.Size = New System.Drawing.Size(111, 22)
        Me.CtlCurveTens.SldScale = 30.0!
        Me.CtlCurveTens.SmallChange = 1.0!
        Me.CtlCurveTens.SpcCount = 6
        Me.CtlCurveTens.Symmetrical = False
        Me.CtlCurveTens.TabIndex = 75
        Me.CtlCurveTens.TextBoxReadOnly = True
        Me.CtlCurveTens.TextBoxScale = 0.0!
        Me.CtlCurveTens.TextBoxVisible = False
        Me.CtlCurveTens.Text = PosIpCtl_2010.CtlPosPopupCombSlider.ScaleType.Log2
        Me.CtlCurveTens.TextDivSize = 6
        Me.CtlCurveTens.TextMink1000 = False
        Me.CtlCurveTens.TextReplaceZeroByClassic = False
        Me.CtlCurveTens.TextScientificFormat = False
        Me.CtlCurveTens.ToolTip = "Curve Tension"
        Me.CtlCurveTens.Value = 0R
        '
        'CtlPosPopupObjectFeather
        '
        Me.CtlPosPopupObjectFeather.ActualMaxValue = 0R
        Me.CtlPosPopupObjectFeather.ActualMinValue = 0R
        Me.CtlPosPopupObjectFeather.BackColor = System.Drawing.SystemColors.Control
        Me.CtlPosPopupObjectFeather.BackColorTransparent = False
        Me.CtlPosPopupObjectFeather.DropDownButtonVisible = False
        Me.CtlPosPopupObjectFeather.Location = New System.Drawing.Point(1418, 65)
        Me.CtlPosPopupObjectFeather.Margin = New System.Windows.Forms.Padding(4)
        Me.CtlPosPopupObjectFeather.MaxValue = 3R
        Me.CtlPosPopupObjectFeather.MinValue = 0R
        Me.CtlPosPopupObjectFeather.Name = "CtlPosPopupObjectFeather"
        Me.CtlPosPopupObjectFeather.Size = New System.Drawing.Size(86, 22)
        Me.CtlPosPopupObjectFeather.SldScale = 30.0!
        Me.CtlPosPopupObjectFeather.SmallChange = 1.0!
        Me.CtlPosPopupObjectFeather.SpcCount = 6
        Me.CtlPosPopupObjectFeather.Symmetrical = False
        Me.CtlPosPopupObjectFeather.TabIndex = 72
        Me.CtlPosPopupObjectFeather.TextBoxReadOnly = True
        Me.CtlPosPopupObjectFeather.TextBoxScale = 0.0!
        Me.CtlPosPopupObjectFeather.TextBoxVisible = False
        Me.CtlPosPopupObjectFeather.Text = PosIpCtl_2010.CtlPosPopupCombSlider.ScaleType.Log2
        Me.CtlPosPopupObjectFeather.TextDivSize = 6
        Me.CtlPosPopupObjectFeather.TextMink1000 = False
        Me.CtlPosPopupObjectFeather.TextReplaceZeroByClassic = False
        Me.CtlPosPopupObjectFeather.TextScientificFormat = False
        Me.CtlPosPopupObjectFeather.ToolTip = "Object Cover Feather Level (Blur)"
        Me.CtlPosPopupObjectFeather.Value = 0R
        '
        'CtlPosPopupObjectDensity
        '
        Me.CtlPosPopupObjectDensity.ActualMaxValue = 0R
        Me.CtlPosPopupObjectDensity.ActualMinValue = 0R
        Me.CtlPosPopupObjectDensity.BackColor = System.Drawing.SystemColors.Control
        Me.CtlPosPopupObjectDensity.BackColorTransparent = False
        Me.CtlPosPopupObjectDensity.DropDownButtonVisible = False
        Me.CtlPosPopupObjectDensity.Location = New System.Drawing.Point(1418, 36)
        Me.CtlPosPopupObjectDensity.Margin = New System.Windows.Forms.Padding(4)
        Me.CtlPosPopupObjectDensity.MaxValue = 15R
        Me.CtlPosPopupObjectDensity.MinValue = 1R
        Me.CtlPosPopupObjectDensity.Name = "CtlPosPopupObjectDensity"
        Me.CtlPosPopupObjectDensity.Size = New System.Drawing.Size(86, 22)
        Me.CtlPosPopupObjectDensity.SldScale = 30.0!
        Me.CtlPosPopupObjectDensity.SmallChange = 1.0!
        Me.CtlPosPopupObjectDensity.SpcCount = 6
        Me.CtlPosPopupObjectDensity.Symmetrical = False
        Me.CtlPosPopupObjectDensity.TabIndex = 71
        Me.CtlPosPopupObjectDensity.TextBoxReadOnly = True
        Me.CtlPosPopupObjectDensity.TextBoxScale = 0.0!
        Me.CtlPosPopupObjectDensity.TextBoxVisible = False
        Me.CtlPosPopupObjectDensity.Text = PosIpCtl_2010.CtlPosPopupCombSlider.ScaleType.Log2
        Me.CtlPosPopupObjectDensity.TextDivSize = 6
        Me.CtlPosPopupObjectDensity.TextMink1000 = False
        Me.CtlPosPopupObjectDensity.TextReplaceZeroByClassic = False
        Me.CtlPosPopupObjectDensity.TextScientificFormat = False
        Me.CtlPosPopupObjectDensity.ToolTip = "Layer Object Cover Density Level"
        Me.CtlPosPopupObjectDensity.Value = 0R
        '
        'CtlPosPopupObjectOpacity
        '
        Me.CtlPosPopupObjectOpacity.ActualMaxValue = 0R
        Me.CtlPosPopupObjectOpacity.ActualMinValue = 0R
        Me.CtlPosPopupObjectOpacity.BackColor = System.Drawing.SystemColors.Control
        Me.CtlPosPopupObjectOpacity.BackColorTransparent = False
        Me.CtlPosPopupObjectOpacity.DropDownButtonVisible = False
        Me.CtlPosPopupObjectOpacity.Location = New System.Drawing.Point(1248, 36)
        Me.CtlPosPopupObjectOpacity.Margin = New System.Windows.Forms.Padding(4)
        Me.CtlPosPopupObjectOpacity.MaxValue = 100R
        Me.CtlPosPopupObjectOpacity.MinValue = 0R
        Me.CtlPosPopupObjectOpacity.Name = "CtlPosPopupObjectOpacity"
        Me.CtlPosPopupObjectOpacity.Size = New System.Drawing.Size(86, 22)
        Me.CtlPosPopupObjectOpacity.SldScale = 30.0!
        Me.CtlPosPopupObjectOpacity.SmallChange = 1.0!
        Me.CtlPosPopupObjectOpacity.SpcCount = 6
        Me.CtlPosPopupObjectOpacity.Symmetrical = False
        Me.CtlPosPopupObjectOpacity.TabIndex = 70
        Me.CtlPosPopupObjectOpacity.TextBoxReadOnly = True
        Me.CtlPosPopupObjectOpacity.TextBoxScale = 0.0!
        Me.CtlPosPopupObjectOpacity.TextBoxVisible = False
        Me.CtlPosPopupObjectOpacity.Text = PosIpCtl_2010.CtlPosPopupCombSlider.ScaleType.Log2
        Me.CtlPosPopupObjectOpacity.TextDivSize = 6
        Me.CtlPosPopupObjectOpacity.TextMink1000 = False
        Me.CtlPosPopupObjectOpacity.TextReplaceZeroByClassic = False
        Me.CtlPosPopupObjectOpacity.TextScientificFormat = False
        Me.CtlPosPopupObjectOpacity.ToolTip = "Opacity"
        Me.CtlPosPopupObjectOpacity.Value = 0R
        '
        'CtlLineThickness
        '
        Me.CtlLineThickness.ActualMaxValue = 0R
        Me.CtlLineThickness.ActualMinValue = 0R
        Me.CtlLineThickness.BackColor = System.Drawing.SystemColors.Control
        Me.CtlLineThickness.BackColorTransparent = False
        Me.CtlLineThickness.DropDownButtonVisible = False
        Me.CtlLineThickness.Location = New System.Drawing.Point(13, 117)
        Me.CtlLineThickness.Margin = New System.Windows.Forms.Padding(4)
        Me.CtlLineThickness.MaxValue = 3R
        Me.CtlLineThickness.MinValue = 0R
        Me.CtlLineThickness.Name = "CtlLineThickness"
        Me.CtlLineThickness.Size = New System.Drawing.Size(86, 22)
        Me.CtlLineThickness.SldScale = 30.0!
        Me.CtlLineThickness.SmallChange = 1.0!
        Me.CtlLineThickness.SpcCount = 6
        Me.CtlLineThickness.Symmetrical = False
        Me.CtlLineThickness.TabIndex = 69
        Me.CtlLineThickness.TextBoxReadOnly = True
        Me.CtlLineThickness.TextBoxScale = 0.0!
        Me.CtlLineThickness.TextBoxVisible = False
        Me.CtlLineThickness.Text = PosIpCtl_2010.CtlPosPopupCombSlider.ScaleType.Log2
        Me.CtlLineThickness.TextDivSize = 6
        Me.CtlLineThickness.TextMink1000 = False
        Me.CtlLineThickness.TextReplaceZeroByClassic = False
        Me.CtlLineThickness.TextScientificFormat = False
        Me.CtlLineThickness.ToolTip = "Line Thickness"
        Me.CtlLineThickness.Value = 0R
        '
        'CtlHistoryManage1
        '
        Me.CtlHistoryManage1.Location = New System.Drawing.Point(288, 2)
        Me.CtlHistoryManage1.Margin = New System.Windows.Forms.Padding(2)
        Me.CtlHistoryManage1.Name = "CtlHistoryManage1"
        Me.CtlHistoryManage1.Size = New System.Drawing.Size(136, 24)
        Me.CtlHistoryManage1.TabIndex = 89
        '
        'CtlSuperWandTolerance
        '
        Me.CtlSuperWandTolerance.ActualMaxValue = 0R
        Me.CtlSuperWandTolerance.ActualMinValue = 0R
        Me.CtlSuperWandTolerance.BackColor = System.Drawing.SystemColors.Control
        Me.CtlSuperWandTolerance.BackColorTransparent = False
        Me.CtlSuperWandTolerance.DropDownButtonVisible = False
        Me.CtlSuperWandTolerance.Location = New System.Drawing.Point(1188, 37)
        Me.CtlSuperWandTolerance.Margin = New System.Windows.Forms.Padding(4)
        Me.CtlSuperWandTolerance.MaxValue = 100R
        Me.CtlSuperWandTolerance.MinValue = 1R
        Me.CtlSuperWandTolerance.Name = "CtlSuperWandTolerance"
        Me.CtlSuperWandTolerance.Size = New System.Drawing.Size(86, 22)
        Me.CtlSuperWandTolerance.SldScale = 30.0!
        Me.CtlSuperWandTolerance.SmallChange = 1.0!
        Me.CtlSuperWandTolerance.SpcCount = 6
        Me.CtlSuperWandTolerance.Symmetrical = False
        Me.CtlSuperWandTolerance.TabIndex = 3
        Me.CtlSuperWandTolerance.TextBoxReadOnly = True
        Me.CtlSuperWandTolerance.TextBoxScale = 100.0!
        Me.CtlSuperWandTolerance.TextBoxVisible = False
        Me.CtlSuperWandTolerance.Text = PosIpCtl_2010.CtlPosPopupCombSlider.ScaleType.Log2
        Me.CtlSuperWandTolerance.TextDivSize = 6
        Me.CtlSuperWandTolerance.TextMink1000 = False
        Me.CtlSuperWandTolerance.TextReplaceZeroByClassic = False
        Me.CtlSuperWandTolerance.TextScientificFormat = False
        Me.CtlSuperWandTolerance.ToolTip = "Tolerance"
        Me.CtlSuperWandTolerance.Value = 0R
        '
        'CtlMagicWandFillHoles
        '
        Me.CtlMagicWandFillHoles.ActualMaxValue = 0R
        Me.CtlMagicWandFillHoles.ActualMinValue = 0R
        Me.CtlMagicWandFillHoles.BackColor = System.Drawing.SystemColors.Control
        Me.CtlMagicWandFillHoles.BackColorTransparent = False
        Me.CtlMagicWandFillHoles.DropDownButtonVisible = False
        Me.CtlMagicWandFillHoles.Location = New System.Drawing.Point(1088, 37)
        Me.CtlMagicWandFillHoles.Margin = New System.Windows.Forms.Padding(4)
        Me.CtlMagicWandFillHoles.MaxValue = 60R
        Me.CtlMagicWandFillHoles.MinValue = 0R
        Me.CtlMagicWandFillHoles.Name = "CtlMagicWandFillHoles"
        Me.CtlMagicWandFillHoles.Size = New System.Drawing.Size(86, 22)
        Me.CtlMagicWandFillHoles.SldScale = 30.0!
        Me.CtlMagicWandFillHoles.SmallChange = 1.0!
        Me.CtlMagicWandFillHoles.SpcCount = 6
        Me.CtlMagicWandFillHoles.Symmetrical = False
        Me.CtlMagicWandFillHoles.TabIndex = 2
        Me.CtlMagicWandFillHoles.TextBoxReadOnly = True
        Me.CtlMagicWandFillHoles.TextBoxScale = 0.0!
        Me.CtlMagicWandFillHoles.TextBoxVisible = False
        Me.CtlMagicWandFillHoles.Text = PosIpCtl_2010.CtlPosPopupCombSlider.ScaleType.Log2
        Me.CtlMagicWandFillHoles.TextDivSize = 6
        Me.CtlMagicWandFillHoles.TextMink1000 = False
        Me.CtlMagicWandFillHoles.TextReplaceZeroByClassic = False
        Me.CtlMagicWandFillHoles.TextScientificFormat = False
        Me.CtlMagicWandFillHoles.ToolTip = "Fill Holes"
        Me.CtlMagicWandFillHoles.Value = 0R
        '
        'CtlMagicWandTolerance
        '
        Me.CtlMagicWandTolerance.ActualMaxValue = 0R
        Me.CtlMagicWandTolerance.ActualMinValue = 0R
        Me.CtlMagicWandTolerance.BackColor = System.Drawing.SystemColors.Control
        Me.CtlMagicWandTolerance.BackColorTransparent = False
        Me.CtlMagicWandTolerance.DropDownButtonVisible = False
        Me.CtlMagicWandTolerance.Location = New System.Drawing.Point(988, 37)
        Me.CtlMagicWandTolerance.Margin = New System.Windows.Forms.Padding(4)
        Me.CtlMagicWandTolerance.MaxValue = 100R
        Me.CtlMagicWandTolerance.MinValue = 1R
        Me.CtlMagicWandTolerance.Name = "CtlMagicWandTolerance"
        Me.CtlMagicWandTolerance.Size = New System.Drawing.Size(86, 22)
        Me.CtlMagicWandTolerance.SldScale = 30.0!
        Me.CtlMagicWandTolerance.SmallChange = 1.0!
        Me.CtlMagicWandTolerance.SpcCount = 6
        Me.CtlMagicWandTolerance.Symmetrical = False
        Me.CtlMagicWandTolerance.TabIndex = 1
        Me.CtlMagicWandTolerance.TextBoxReadOnly = True
        Me.CtlMagicWandTolerance.TextBoxScale = 100.0!
        Me.CtlMagicWandTolerance.TextBoxVisible = False
        Me.CtlMagicWandTolerance.Text = PosIpCtl_2010.CtlPosPopupCombSlider.ScaleType.Log2
        Me.CtlMagicWandTolerance.TextDivSize = 6
        Me.CtlMagicWandTolerance.TextMink1000 = False
        Me.CtlMagicWandTolerance.TextReplaceZeroByClassic = False
        Me.CtlMagicWandTolerance.TextScientificFormat = False
        Me.CtlMagicWandTolerance.ToolTip = "Tolerance"
        Me.CtlMagicWandTolerance.Value = 0R
        '
        'CtlSelectionPathFeather
        '
        Me.CtlSelectionPathFeather.ActualMaxValue = 0R
        Me.CtlSelectionPathFeather.ActualMinValue = 0R
        Me.CtlSelectionPathFeather.BackColor = System.Drawing.SystemColors.Control
        Me.CtlSelectionPathFeather.BackColorTransparent = False
        Me.CtlSelectionPathFeather.DropDownButtonVisible = False
        Me.CtlSelectionPathFeather.Location = New System.Drawing.Point(957, 34)
        Me.CtlSelectionPathFeather.Margin = New System.Windows.Forms.Padding(4)
        Me.CtlSelectionPathFeather.MaxValue = 3R
        Me.CtlSelectionPathFeather.MinValue = 0R
        Me.CtlSelectionPathFeather.Name = "CtlSelectionPathFeather"
        Me.CtlSelectionPathFeather.Size = New System.Drawing.Size(86, 22)
        Me.CtlSelectionPathFeather.SldScale = 30.0!
        Me.CtlSelectionPathFeather.SmallChange = 1.0!
        Me.CtlSelectionPathFeather.SpcCount = 6
        Me.CtlSelectionPathFeather.Symmetrical = False
        Me.CtlSelectionPathFeather.TabIndex = 0
        Me.CtlSelectionPathFeather.TextBoxReadOnly = True
        Me.CtlSelectionPathFeather.TextBoxScale = 0.0!
        Me.CtlSelectionPathFeather.TextBoxVisible = False
        Me.CtlSelectionPathFeather.Text = PosIpCtl_2010.CtlPosPopupCombSlider.ScaleType.Log2
        Me.CtlSelectionPathFeather.TextDivSize = 6
        Me.CtlSelectionPathFeather.TextMink1000 = False
        Me.CtlSelectionPathFeather.TextReplaceZeroByClassic = False
        Me.CtlSelectionPathFeather.TextScientificFormat = False
        Me.CtlSelectionPathFeather.ToolTip = "Feather"
        Me.CtlSelectionPathFeather.Value = 0R
        '
        'TimerSetFrmImageScreenView
        '
        '
        'ImgLstTemplatesMenu24px
        '
        '
        'TimerStickers1
        '
        Me.PanelStylesPickers.ResumeLayout(False)
        Me.SplitContainerForeColor.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerForeColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerForeColor.ResumeLayout(False)
        Me.SplitContainerBackColor.Panel1.ResumeLayout(False)
        Me.SplitContainerBackColor.Panel1.PerformLayout()
        CType(Me.SplitContainerBackColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerBackColor.ResumeLayout(False)
        CType(Me.PicStyleReplace, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadStatusStrip1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadStatusStrip1.ResumeLayout(False)
        Me.RadStatusStrip1.PerformLayout()
        CType(Me.RadCommandLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadCommandBarUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


End Class
