Partial Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart14()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        '
        'MenuPUUngroupObjects
        '
        Me.MenuPUUngroupObjects.AccessibleName = "Ungroup Selected Objects"
        Me.MenuPUUngroupObjects.Name = "MenuPUUngroupObjects"
        Me.MenuPUUngroupObjects.Text = "Ungroup Selected Objects"
        Me.MenuPUUngroupObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPULayerItemInfo
        '
        Me.MenuPULayerItemInfo.AccessibleDescription = "Item Info..."
        Me.MenuPULayerItemInfo.AccessibleName = "Item Info..."
        Me.MenuPULayerItemInfo.Name = "MenuPULayerItemInfo"
        Me.MenuPULayerItemInfo.Text = "Item Info..."
        Me.MenuPULayerItemInfo.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPUMergeLayers
        '
        Me.MenuPUMergeLayers.AccessibleDescription = "Merge/Flat Layer(s)"
        Me.MenuPUMergeLayers.AccessibleName = "Merge/Flat Layer(s)"
        Me.MenuPUMergeLayers.Name = "MenuPUMergeLayers"
        Me.MenuPUMergeLayers.Text = "Merge/Flat Layer(s)"
        Me.MenuPUMergeLayers.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPUDeleteSelectedLayersObjects
        '
        Me.MenuPUDeleteSelectedLayersObjects.AccessibleDescription = "Delete Selected Layers && Objects"
        Me.MenuPUDeleteSelectedLayersObjects.AccessibleName = "Delete Selected Layers && Objects"
        Me.MenuPUDeleteSelectedLayersObjects.Name = "MenuPUDeleteSelectedLayersObjects"
        Me.MenuPUDeleteSelectedLayersObjects.Text = "Delete Selected Layers && Objects"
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
        Me.MenuPUSelectionInvert.AccessibleDescription = "Selection Invert"
        Me.MenuPUSelectionInvert.AccessibleName = "Selection Invert"
        Me.MenuPUSelectionInvert.Name = "MenuPUSelectionInvert"
        Me.MenuPUSelectionInvert.Text = "Selection Invert"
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
        Me.MenuPUSelectedAreaDelOptions.AccessibleDescription = "Delete/Clear Selected Area"
        Me.MenuPUSelectedAreaDelOptions.AccessibleName = "Delete/Clear Selected Area"
        Me.MenuPUSelectedAreaDelOptions.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuPUSelectionsDeleteSelectedArea, Me.RadMenuSeparatorItem40, Me.MenuPUSelectionsClearSelectedAreaFillForeStyle, Me.MenuPUSelectionsClearSelectedAreaFillBGStyle})
        Me.MenuPUSelectedAreaDelOptions.Name = "MenuPUSelectedAreaDelOptions"
        Me.MenuPUSelectedAreaDelOptions.Text = "Delete/Clear Selected Area"
        Me.MenuPUSelectedAreaDelOptions.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPUSelectionsDeleteSelectedArea
        '
        Me.MenuPUSelectionsDeleteSelectedArea.AccessibleDescription = "Delete Selected Area"
        Me.MenuPUSelectionsDeleteSelectedArea.AccessibleName = "Delete Selected Area"
        Me.MenuPUSelectionsDeleteSelectedArea.Name = "MenuPUSelectionsDeleteSelectedArea"
        Me.MenuPUSelectionsDeleteSelectedArea.Text = "Delete Selected Area"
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
        Me.MenuPUSelectionsClearSelectedAreaFillForeStyle.AccessibleDescription = "Clear Selected Area (Fill With Fore Style)"
        Me.MenuPUSelectionsClearSelectedAreaFillForeStyle.AccessibleName = "Clear Selected Area (Fill With Fore Style)"
        Me.MenuPUSelectionsClearSelectedAreaFillForeStyle.Name = "MenuPUSelectionsClearSelectedAreaFillForeStyle"
        Me.MenuPUSelectionsClearSelectedAreaFillForeStyle.Text = "Clear Selected Area (Fill With Fore Style)"
        Me.MenuPUSelectionsClearSelectedAreaFillForeStyle.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPUSelectionsClearSelectedAreaFillBGStyle
        '
        Me.MenuPUSelectionsClearSelectedAreaFillBGStyle.AccessibleDescription = "Clear Selected Area (Fill With Back Style)"
        Me.MenuPUSelectionsClearSelectedAreaFillBGStyle.AccessibleName = "Clear Selected Area (Fill With Back Style)"
        Me.MenuPUSelectionsClearSelectedAreaFillBGStyle.Name = "MenuPUSelectionsClearSelectedAreaFillBGStyle"
        Me.MenuPUSelectionsClearSelectedAreaFillBGStyle.Text = "Clear Selected Area (Fill With Back Style)"
        Me.MenuPUSelectionsClearSelectedAreaFillBGStyle.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TimerTipOfTheDay
        '
        Me.TimerTipOfTheDay.Interval = 500
        '
        'ImgLstMenus24px
        '
        Me.ImgLstMenus24px.ImageStream = CType(resources.GetObject("ImgLstMenus24px.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgLstMenus24px.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgLstMenus24px.Images.SetKeyName(0, "NewBlankImage")
        Me.ImgLstMenus24px.Images.SetKeyName(1, "FileOpen")
        Me.ImgLstMenus24px.Images.SetKeyName(2, "FileSave")
        Me.ImgLstMenus24px.Images.SetKeyName(3, "FileSaveAs")
        Me.ImgLstMenus24px.Images.SetKeyName(4, "ZoomIn")
        Me.ImgLstMenus24px.Images.SetKeyName(5, "ZoomOut")
        Me.ImgLstMenus24px.Images.SetKeyName(6, "ActualSize")
        Me.ImgLstMenus24px.Images.SetKeyName(7, "AutoFit")
        Me.ImgLstMenus24px.Images.SetKeyName(8, "Undo")
        Me.ImgLstMenus24px.Images.SetKeyName(9, "Redo")
        Me.ImgLstMenus24px.Images.SetKeyName(10, "AutoCorrections")
        Me.ImgLstMenus24px.Images.SetKeyName(11, "AutoBrightness")
        Me.ImgLstMenus24px.Images.SetKeyName(12, "AutoContrast")
        Me.ImgLstMenus24px.Images.SetKeyName(13, "AutoCorrectDarkPicture")
        Me.ImgLstMenus24px.Images.SetKeyName(14, "AutoWhiteBalance")
        Me.ImgLstMenus24px.Images.SetKeyName(15, "BrightnessContrast")
        Me.ImgLstMenus24px.Images.SetKeyName(16, "RGB")
        Me.ImgLstMenus24px.Images.SetKeyName(17, "HSL")
        Me.ImgLstMenus24px.Images.SetKeyName(18, "ColdWarm")
        Me.ImgLstMenus24px.Images.SetKeyName(19, "Gamma")
        Me.ImgLstMenus24px.Images.SetKeyName(20, "GrayScale")
        Me.ImgLstMenus24px.Images.SetKeyName(21, "Negative")
        Me.ImgLstMenus24px.Images.SetKeyName(22, "Group")
        Me.ImgLstMenus24px.Images.SetKeyName(23, "Ungroup")
        Me.ImgLstMenus24px.Images.SetKeyName(24, "RectSel")
        Me.ImgLstMenus24px.Images.SetKeyName(25, "SqrSel")
        Me.ImgLstMenus24px.Images.SetKeyName(26, "EllipseSel")
        Me.ImgLstMenus24px.Images.SetKeyName(27, "CircSel")
        Me.ImgLstMenus24px.Images.SetKeyName(28, "TriSel")
        Me.ImgLstMenus24px.Images.SetKeyName(29, "MynSel")
        Me.ImgLstMenus24px.Images.SetKeyName(30, "5RibsSel")
        Me.ImgLstMenus24px.Images.SetKeyName(31, "HeartSel")
        Me.ImgLstMenus24px.Images.SetKeyName(32, "SelectionPathFeatherSharp")
        Me.ImgLstMenus24px.Images.SetKeyName(33, "SelectionPathFeatherSmooth")
        Me.ImgLstMenus24px.Images.SetKeyName(34, "SelectionModeKeyboard")
        Me.ImgLstMenus24px.Images.SetKeyName(35, "SelectionModeAdd")
        Me.ImgLstMenus24px.Images.SetKeyName(36, "SelectionModeSub")
        Me.ImgLstMenus24px.Images.SetKeyName(37, "MagicWandMatchModeBrightness")
        Me.ImgLstMenus24px.Images.SetKeyName(38, "MagicWandMatchModeRGB")
        Me.ImgLstMenus24px.Images.SetKeyName(39, "MagicWandMatchModeHue")
        Me.ImgLstMenus24px.Images.SetKeyName(40, "MagicWandAutoDetectLayer")
        Me.ImgLstMenus24px.Images.SetKeyName(41, "MagicWandActiveOrSelectedLayers")
        Me.ImgLstMenus24px.Images.SetKeyName(42, "MagicWandEntireImage")
        Me.ImgLstMenus24px.Images.SetKeyName(43, "MagicWandScanNormal")
        Me.ImgLstMenus24px.Images.SetKeyName(44, "MagicWandScanAllPixels")
        Me.ImgLstMenus24px.Images.SetKeyName(45, "MagicWandSuperScan")
        Me.ImgLstMenus24px.Images.SetKeyName(46, "MagicWandSelectOnlyContour")
        Me.ImgLstMenus24px.Images.SetKeyName(47, "Cut")
        Me.ImgLstMenus24px.Images.SetKeyName(48, "Copy")
        Me.ImgLstMenus24px.Images.SetKeyName(49, "CopyMerged")
        Me.ImgLstMenus24px.Images.SetKeyName(50, "Paste")
        Me.ImgLstMenus24px.Images.SetKeyName(51, "PasteIntoCurrentImage")
        Me.ImgLstMenus24px.Images.SetKeyName(52, "FullScreen")
        Me.ImgLstMenus24px.Images.SetKeyName(53, "Delete")
        Me.ImgLstMenus24px.Images.SetKeyName(54, "DeleteObjects")
        Me.ImgLstMenus24px.Images.SetKeyName(55, "DeleteSelectedArea")
        Me.ImgLstMenus24px.Images.SetKeyName(56, "ClearSelectedArea")
        Me.ImgLstMenus24px.Images.SetKeyName(57, "MoveSelectionWithContent")
        Me.ImgLstMenus24px.Images.SetKeyName(58, "MoveSelectionOnly")
        Me.ImgLstMenus24px.Images.SetKeyName(59, "ObjectInterfaceSoroundRectMode")
        Me.ImgLstMenus24px.Images.SetKeyName(60, "RenderModeSmart")
        Me.ImgLstMenus24px.Images.SetKeyName(61, "RenderModeFull")
        Me.ImgLstMenus24px.Images.SetKeyName(62, "CreateAsNewImage")
        Me.ImgLstMenus24px.Images.SetKeyName(63, "SetAsObjectStyle")
        Me.ImgLstMenus24px.Images.SetKeyName(64, "AddIntoCurrentImage")
        Me.ImgLstMenus24px.Images.SetKeyName(65, "SelectAll")
        Me.ImgLstMenus24px.Images.SetKeyName(66, "SelectionInvert")
        Me.ImgLstMenus24px.Images.SetKeyName(67, "StyleTransformMode")
        Me.ImgLstMenus24px.Images.SetKeyName(68, "FlipH")
        Me.ImgLstMenus24px.Images.SetKeyName(69, "FlipV")
        Me.ImgLstMenus24px.Images.SetKeyName(70, "FlipHV")
        Me.ImgLstMenus24px.Images.SetKeyName(71, "Rotate")
        Me.ImgLstMenus24px.Images.SetKeyName(72, "CanvasSize")
        Me.ImgLstMenus24px.Images.SetKeyName(73, "Resize")
        Me.ImgLstMenus24px.Images.SetKeyName(74, "RotateCounterClockwise")
        Me.ImgLstMenus24px.Images.SetKeyName(75, "RotateClockwise")
        Me.ImgLstMenus24px.Images.SetKeyName(76, "Sharpen")
        Me.ImgLstMenus24px.Images.SetKeyName(77, "Blur")
        Me.ImgLstMenus24px.Images.SetKeyName(78, "ShapeTypeFilled")
        Me.ImgLstMenus24px.Images.SetKeyName(79, "ShapeTypeOutlined")
        Me.ImgLstMenus24px.Images.SetKeyName(80, "ShapeTypeFilledAndOutlined")
        Me.ImgLstMenus24px.Images.SetKeyName(81, "RectShape")
        Me.ImgLstMenus24px.Images.SetKeyName(82, "SqrShape")
        Me.ImgLstMenus24px.Images.SetKeyName(83, "EllipseShape")
        Me.ImgLstMenus24px.Images.SetKeyName(84, "CircShape")
        Me.ImgLstMenus24px.Images.SetKeyName(85, "TriShape")
        Me.ImgLstMenus24px.Images.SetKeyName(86, "LozShape")
        Me.ImgLstMenus24px.Images.SetKeyName(87, "PentShape")
        Me.ImgLstMenus24px.Images.SetKeyName(88, "HeartShape")
        Me.ImgLstMenus24px.Images.SetKeyName(89, "DrawDirectlyOnLayer")
        Me.ImgLstMenus24px.Images.SetKeyName(90, "ContinuesPattern")
        Me.ImgLstMenus24px.Images.SetKeyName(91, "Units")
        Me.ImgLstMenus24px.Images.SetKeyName(92, "AutoTrim")
        Me.ImgLstMenus24px.Images.SetKeyName(93, "Crop")
        Me.ImgLstMenus24px.Images.SetKeyName(94, "Color-Solid")
        Me.ImgLstMenus24px.Images.SetKeyName(95, "Transparency")
        Me.ImgLstMenus24px.Images.SetKeyName(96, "Swatches")
        Me.ImgLstMenus24px.Images.SetKeyName(97, "Print")
        Me.ImgLstMenus24px.Images.SetKeyName(98, "PrintMultiple")
        Me.ImgLstMenus24px.Images.SetKeyName(99, "Password")
        Me.ImgLstMenus24px.Images.SetKeyName(100, "EndProgram")
        Me.ImgLstMenus24px.Images.SetKeyName(101, "PasteAsCurrentObjectsProperties")
        Me.ImgLstMenus24px.Images.SetKeyName(102, "PasteAsNewOutlineSelection")
        Me.ImgLstMenus24px.Images.SetKeyName(103, "PasteIntoCurrentSelectedArea")
        Me.ImgLstMenus24px.Images.SetKeyName(104, "CloneLayer")
        Me.ImgLstMenus24px.Images.SetKeyName(105, "Grid")
        Me.ImgLstMenus24px.Images.SetKeyName(106, "Rulers")
        Me.ImgLstMenus24px.Images.SetKeyName(107, "AxisLines")
        Me.ImgLstMenus24px.Images.SetKeyName(108, "Deformations")
        Me.ImgLstMenus24px.Images.SetKeyName(109, "Colors")
        Me.ImgLstMenus24px.Images.SetKeyName(110, "Light")
        Me.ImgLstMenus24px.Images.SetKeyName(111, "DeselectAllLayersAndObjects")
        Me.ImgLstMenus24px.Images.SetKeyName(112, "Delete")
        Me.ImgLstMenus24px.Images.SetKeyName(113, "MoveTop")
        Me.ImgLstMenus24px.Images.SetKeyName(114, "MoveUp")
        Me.ImgLstMenus24px.Images.SetKeyName(115, "MoveDown")
        Me.ImgLstMenus24px.Images.SetKeyName(116, "MoveBottom")
        Me.ImgLstMenus24px.Images.SetKeyName(117, "ColorReplace")
        Me.ImgLstMenus24px.Images.SetKeyName(118, "Histogram")
        Me.ImgLstMenus24px.Images.SetKeyName(119, "ColorDepth")
        Me.ImgLstMenus24px.Images.SetKeyName(120, "RedEye")
        Me.ImgLstMenus24px.Images.SetKeyName(121, "AdjustTemperature")
        Me.ImgLstMenus24px.Images.SetKeyName(122, "ColorChannels")
        Me.ImgLstMenus24px.Images.SetKeyName(123, "NoiseRemove")
        Me.ImgLstMenus24px.Images.SetKeyName(124, "EdgeDetect")
        Me.ImgLstMenus24px.Images.SetKeyName(125, "Curves")
        Me.ImgLstMenus24px.Images.SetKeyName(126, "AlignLeft")
        Me.ImgLstMenus24px.Images.SetKeyName(127, "AlignCenter")
        Me.ImgLstMenus24px.Images.SetKeyName(128, "AlignRight")
        Me.ImgLstMenus24px.Images.SetKeyName(129, "Bold")
        Me.ImgLstMenus24px.Images.SetKeyName(130, "Italic")
        Me.ImgLstMenus24px.Images.SetKeyName(131, "Underline")
        Me.ImgLstMenus24px.Images.SetKeyName(132, "StrikeOut")
        Me.ImgLstMenus24px.Images.SetKeyName(133, "TextPath")
        Me.ImgLstMenus24px.Images.SetKeyName(134, "Donate")
        Me.ImgLstMenus24px.Images.SetKeyName(135, "HomePage")
        Me.ImgLstMenus24px.Images.SetKeyName(136, "About")
        Me.ImgLstMenus24px.Images.SetKeyName(137, "UsersGuide")
        Me.ImgLstMenus24px.Images.SetKeyName(138, "WhatsNew")
        Me.ImgLstMenus24px.Images.SetKeyName(139, "Support")
        Me.ImgLstMenus24px.Images.SetKeyName(140, "Tutorials")
        Me.ImgLstMenus24px.Images.SetKeyName(141, "MagicBrushMode")
        Me.ImgLstMenus24px.Images.SetKeyName(142, "RectPaintBrush1")
        Me.ImgLstMenus24px.Images.SetKeyName(143, "CircPaintBrush1")
        Me.ImgLstMenus24px.Images.SetKeyName(144, "TriPaintBrush1")
        Me.ImgLstMenus24px.Images.SetKeyName(145, "HeartPaintBrush1")
        Me.ImgLstMenus24px.Images.SetKeyName(146, "MiscBrush1")
        Me.ImgLstMenus24px.Images.SetKeyName(147, "MiscBrush2")
        Me.ImgLstMenus24px.Images.SetKeyName(148, "MiscBrush3")
        Me.ImgLstMenus24px.Images.SetKeyName(149, "MiscBrush4")
        Me.ImgLstMenus24px.Images.SetKeyName(150, "PaintBrushFlipH")
        Me.ImgLstMenus24px.Images.SetKeyName(151, "PaintBrushFlipV")
        Me.ImgLstMenus24px.Images.SetKeyName(152, "BrushInvert")
        Me.ImgLstMenus24px.Images.SetKeyName(153, "EffectOutline")
        Me.ImgLstMenus24px.Images.SetKeyName(154, "EffectWetEdge")
        Me.ImgLstMenus24px.Images.SetKeyName(155, "DefaultBrushEffect")
        Me.ImgLstMenus24px.Images.SetKeyName(156, "BrushDynamics")
        Me.ImgLstMenus24px.Images.SetKeyName(157, "object-save.png")
        Me.ImgLstMenus24px.Images.SetKeyName(158, "object-import.png")
        Me.ImgLstMenus24px.Images.SetKeyName(159, "SaveBrush")
        Me.ImgLstMenus24px.Images.SetKeyName(160, "LoadBrush")
        Me.ImgLstMenus24px.Images.SetKeyName(161, "ItemInfo")
        Me.ImgLstMenus24px.Images.SetKeyName(162, "FlatLayers")
        Me.ImgLstMenus24px.Images.SetKeyName(163, "CloneLayer")
        Me.ImgLstMenus24px.Images.SetKeyName(164, "AddAlphaMask")
        Me.ImgLstMenus24px.Images.SetKeyName(165, "DeleteAlphaMask")
        Me.ImgLstMenus24px.Images.SetKeyName(166, "BrushShade")
        Me.ImgLstMenus24px.Images.SetKeyName(167, "Execute2")
        Me.ImgLstMenus24px.Images.SetKeyName(168, "Favorites2")
        Me.ImgLstMenus24px.Images.SetKeyName(169, "Execute1")
        Me.ImgLstMenus24px.Images.SetKeyName(170, "Favorites1")
        Me.ImgLstMenus24px.Images.SetKeyName(171, "TipOfTheDay")
        Me.ImgLstMenus24px.Images.SetKeyName(172, "PathSelectionAntiAliasON")
        Me.ImgLstMenus24px.Images.SetKeyName(173, "PathSelectionAntiAliasOFF")
        Me.ImgLstMenus24px.Images.SetKeyName(174, "SelectNone")
        Me.ImgLstMenus24px.Images.SetKeyName(175, "BrushDynamicsHC")
        Me.ImgLstMenus24px.Images.SetKeyName(176, ",SwitchToNOVICEInterface")
        Me.ImgLstMenus24px.Images.SetKeyName(177, "Home")
        '
        'ImgLstToolsSetA24px
        '
        Me.ImgLstToolsSetA24px.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImgLstToolsSetA24px.ImageSize = New System.Drawing.Size(24, 24)
        Me.ImgLstToolsSetA24px.TransparentColor = System.Drawing.Color.Transparent
        '
        'CtlPosActionsManager1
        '
        Me.CtlPosActionsManager1.BackColor = System.Drawing.SystemColors.Control
        Me.CtlPosActionsManager1.DownloadMoreLink = "http://www.downloads.example/FreePhotoEditor_v3/cgi-bin/MainRouter1.aspx?N" &
    "avigatationID=DownlodMoreStuff"
        Me.CtlPosActionsManager1.EnableDownloadMore = True
        Me.CtlPosActionsManager1.Location = New System.Drawing.Point(502, 496)
        Me.CtlPosActionsManager1.Name = "CtlPosActionsManager1"
        Me.CtlPosActionsManager1.Size = New System.Drawing.Size(270, 169)
        Me.CtlPosActionsManager1.TabIndex = 63
        '
        'CtlRefinerParam1
        '
        Me.CtlRefinerParam1.BorderDraw = False
        Me.CtlRefinerParam1.ButtonOffset = 1
        Me.CtlRefinerParam1.Caption = ""
        Me.CtlRefinerParam1.ControlViewStyle = PosIpCtl_2010.CtlPosPopupCombSlider.ControlStyle.PopUp
        Me.CtlRefinerParam1.DefaultValue = CType(0, Single)
        Me.CtlRefinerParam1.DropDownButtonImage = CType(resources.GetObject("CtlRefinerParam1.DropDownButtonImage"), System.Drawing.Image)
        Me.CtlRefinerParam1.Location = New System.Drawing.Point(141, 333)
        Me.CtlRefinerParam1.MaxValue = CType(100, Single)
        Me.CtlRefinerParam1.MinValue = CType(-100, Single)
        Me.CtlRefinerParam1.Name = "CtlRefinerParam1"
        Me.CtlRefinerParam1.PopupPlacement = PosIpCtl_2010.CtlPosPopup.ePlacement.BottomLeftOfAnchor
        Me.CtlRefinerParam1.PopupSliderCaption = "Refiner P1:"
        Me.CtlRefinerParam1.PopupSliderCaptionWidth = 60
        Me.CtlRefinerParam1.PopUpSliderWidth = 275
        Me.CtlRefinerParam1.ShowResetButton = True
        Me.CtlRefinerParam1.Size = New System.Drawing.Size(60, 22)
        Me.CtlRefinerParam1.StableValueTimeInterval = 500
        Me.CtlRefinerParam1.TabIndex = 61
        Me.CtlRefinerParam1.TextBoxWidth = 30
        Me.CtlRefinerParam1.Value = CType(0, Single)
        Me.CtlRefinerParam1.Visible = False
        '
        'CtlPaintBrushTexture
        '
        Me.CtlPaintBrushTexture.Caption = ""
        Me.CtlPaintBrushTexture.CurrentBrowsePath = Nothing
        Me.CtlPaintBrushTexture.Location = New System.Drawing.Point(141, 305)
        Me.CtlPaintBrushTexture.Name = "CtlPaintBrushTexture"
        Me.CtlPaintBrushTexture.ShowUseTextureCheckbox = True
        Me.CtlPaintBrushTexture.Size = New System.Drawing.Size(77, 22)
        Me.CtlPaintBrushTexture.SplitterDistance = 19
        Me.CtlPaintBrushTexture.TabIndex = 59
        Me.CtlPaintBrushTexture.UseTexture_Checked = False
        '
        'CtlPosPopupBrushShapeSelect2
        '
        Me.CtlPosPopupBrushShapeSelect2.BtnSelect_Checked = False
        Me.CtlPosPopupBrushShapeSelect2.CurBrushType = PosIpCtl_2010.CtlPosPopupBrushShapeSelect.CurSelectedItemType.UserDefined
        Me.CtlPosPopupBrushShapeSelect2.CurBtimapFilePath = Nothing
        Me.CtlPosPopupBrushShapeSelect2.CurSelectedPath_ID = 0
        Me.CtlPosPopupBrushShapeSelect2.CurSelectedPath_Library = PosIpCtl_2010.MdlPaths.pathType.LibraryPath
        Me.CtlPosPopupBrushShapeSelect2.Location = New System.Drawing.Point(156, 192)
        Me.CtlPosPopupBrushShapeSelect2.Name = "CtlPosPopupBrushShapeSelect2"
        Me.CtlPosPopupBrushShapeSelect2.Size = New System.Drawing.Size(62, 55)
        Me.CtlPosPopupBrushShapeSelect2.TabIndex = 57
        '
        'CtlSelectionBrushTension
        '
        Me.CtlSelectionBrushTension.BorderDraw = False
        Me.CtlSelectionBrushTension.ButtonOffset = 1
        Me.CtlSelectionBrushTension.Caption = "   Fill Holes:"
        Me.CtlSelectionBrushTension.ControlViewStyle = PosIpCtl_2010.CtlPosPopupCombSlider.ControlStyle.PopUp
        Me.CtlSelectionBrushTension.DefaultValue = CType(3, Single)
        Me.CtlSelectionBrushTension.DropDownButtonImage = CType(resources.GetObject("CtlSelectionBrushTension.DropDownButtonImage"), System.Drawing.Image)
        Me.CtlSelectionBrushTension.Location = New System.Drawing.Point(69, 130)
        Me.CtlSelectionBrushTension.MaxValue = CType(15, Single)
        Me.CtlSelectionBrushTension.MinValue = CType(0, Single)
        Me.CtlSelectionBrushTension.Name = "CtlSelectionBrushTension"
        Me.CtlSelectionBrushTension.PopupPlacement = PosIpCtl_2010.CtlPosPopup.ePlacement.BottomLeftOfAnchor
        Me.CtlSelectionBrushTension.PopupSliderCaption = ""
        Me.CtlSelectionBrushTension.PopupSliderCaptionWidth = 43
        Me.CtlSelectionBrushTension.PopUpSliderWidth = 275
        Me.CtlSelectionBrushTension.ShowResetButton = True
        Me.CtlSelectionBrushTension.Size = New System.Drawing.Size(120, 22)
        Me.CtlSelectionBrushTension.StableValueTimeInterval = 100
        Me.CtlSelectionBrushTension.TabIndex = 55
        Me.CtlSelectionBrushTension.TextBoxWidth = 30
        Me.CtlSelectionBrushTension.Value = CType(3, Single)
        Me.CtlSelectionBrushTension.Visible = False
        '
        'CtlSelectionBrushTolerance
        '
        Me.CtlSelectionBrushTolerance.BorderDraw = False
        Me.CtlSelectionBrushTolerance.ButtonOffset = 1
        Me.CtlSelectionBrushTolerance.Caption = "Tolerance:"
        Me.CtlSelectionBrushTolerance.ControlViewStyle = PosIpCtl_2010.CtlPosPopupCombSlider.ControlStyle.PopUp
        Me.CtlSelectionBrushTolerance.DefaultValue = CType(50, Single)
        Me.CtlSelectionBrushTolerance.DropDownButtonImage = CType(resources.GetObject("CtlSelectionBrushTolerance.DropDownButtonImage"), System.Drawing.Image)
        Me.CtlSelectionBrushTolerance.Location = New System.Drawing.Point(69, 102)
        Me.CtlSelectionBrushTolerance.MaxValue = CType(255, Single)
        Me.CtlSelectionBrushTolerance.MinValue = CType(1, Single)
        Me.CtlSelectionBrushTolerance.Name = "CtlSelectionBrushTolerance"
        Me.CtlSelectionBrushTolerance.PopupPlacement = PosIpCtl_2010.CtlPosPopup.ePlacement.BottomLeftOfAnchor
        Me.CtlSelectionBrushTolerance.PopupSliderCaption = ""
        Me.CtlSelectionBrushTolerance.PopupSliderCaptionWidth = 43
        Me.CtlSelectionBrushTolerance.PopUpSliderWidth = 275
        Me.CtlSelectionBrushTolerance.ShowResetButton = True
        Me.CtlSelectionBrushTolerance.Size = New System.Drawing.Size(115, 22)
        Me.CtlSelectionBrushTolerance.StableValueTimeInterval = 500
        Me.CtlSelectionBrushTolerance.TabIndex = 54
        Me.CtlSelectionBrushTolerance.TextBoxWidth = 30
        Me.CtlSelectionBrushTolerance.Value = CType(50, Single)
        Me.CtlSelectionBrushTolerance.Visible = False
        '
        'CtlMagneticSelectionMinTH
        '
        Me.CtlMagneticSelectionMinTH.BorderDraw = False
        Me.CtlMagneticSelectionMinTH.ButtonOffset = 1
        Me.CtlMagneticSelectionMinTH.Caption = ""
        Me.CtlMagneticSelectionMinTH.ControlViewStyle = PosIpCtl_2010.CtlPosPopupCombSlider.ControlStyle.PopUp
        Me.CtlMagneticSelectionMinTH.DefaultValue = CType(140, Single)
        Me.CtlMagneticSelectionMinTH.DropDownButtonImage = CType(resources.GetObject("CtlMagneticSelectionMinTH.DropDownButtonImage"), System.Drawing.Image)
        Me.CtlMagneticSelectionMinTH.Location = New System.Drawing.Point(768, 519)
        Me.CtlMagneticSelectionMinTH.MaxValue = CType(200, Single)
        Me.CtlMagneticSelectionMinTH.MinValue = CType(0, Single)
        Me.CtlMagneticSelectionMinTH.Name = "CtlMagneticSelectionMinTH"
        Me.CtlMagneticSelectionMinTH.PopupPlacement = PosIpCtl_2010.CtlPosPopup.ePlacement.BottomLeftOfAnchor
        Me.CtlMagneticSelectionMinTH.PopupSliderCaption = "Sensitivity"
        Me.CtlMagneticSelectionMinTH.PopupSliderCaptionWidth = 60
        Me.CtlMagneticSelectionMinTH.PopUpSliderWidth = 275
        Me.CtlMagneticSelectionMinTH.ShowResetButton = True
        Me.CtlMagneticSelectionMinTH.Size = New System.Drawing.Size(60, 22)
        Me.CtlMagneticSelectionMinTH.StableValueTimeInterval = 500
        Me.CtlMagneticSelectionMinTH.TabIndex = 52
        Me.CtlMagneticSelectionMinTH.TextBoxWidth = 30
        Me.CtlMagneticSelectionMinTH.Value = CType(140, Single)
        Me.CtlMagneticSelectionMinTH.Visible = False
        '
        'CtlMagneticSelectionSmoothFactor
        '
        Me.CtlMagneticSelectionSmoothFactor.BorderDraw = False
        Me.CtlMagneticSelectionSmoothFactor.ButtonOffset = 1
        Me.CtlMagneticSelectionSmoothFactor.Caption = ""
        Me.CtlMagneticSelectionSmoothFactor.ControlViewStyle = PosIpCtl_2010.CtlPosPopupCombSlider.ControlStyle.PopUp
        Me.CtlMagneticSelectionSmoothFactor.DefaultValue = CType(3, Single)
        Me.CtlMagneticSelectionSmoothFactor.DropDownButtonImage = CType(resources.GetObject("CtlMagneticSelectionSmoothFactor.DropDownButtonImage"), System.Drawing.Image)
        Me.CtlMagneticSelectionSmoothFactor.Location = New System.Drawing.Point(768, 491)
        Me.CtlMagneticSelectionSmoothFactor.MaxValue = CType(50, Single)
        Me.CtlMagneticSelectionSmoothFactor.MinValue = CType(1, Single)
        Me.CtlMagneticSelectionSmoothFactor.Name = "CtlMagneticSelectionSmoothFactor"
        Me.CtlMagneticSelectionSmoothFactor.PopupPlacement = PosIpCtl_2010.CtlPosPopup.ePlacement.BottomLeftOfAnchor
        Me.CtlMagneticSelectionSmoothFactor.PopupSliderCaption = "Smooth"
        Me.CtlMagneticSelectionSmoothFactor.PopupSliderCaptionWidth = 50
        Me.CtlMagneticSelectionSmoothFactor.PopUpSliderWidth = 275
        Me.CtlMagneticSelectionSmoothFactor.ShowResetButton = True
        Me.CtlMagneticSelectionSmoothFactor.Size = New System.Drawing.Size(60, 22)
        Me.CtlMagneticSelectionSmoothFactor.StableValueTimeInterval = 500
        Me.CtlMagneticSelectionSmoothFactor.TabIndex = 51
        Me.CtlMagneticSelectionSmoothFactor.TextBoxWidth = 30
        Me.CtlMagneticSelectionSmoothFactor.Value = CType(3, Single)
        Me.CtlMagneticSelectionSmoothFactor.Visible = False
        '
        'CtlMagneticSelectionScanSteps
        '
        Me.CtlMagneticSelectionScanSteps.BorderDraw = False
        Me.CtlMagneticSelectionScanSteps.ButtonOffset = 1
        Me.CtlMagneticSelectionScanSteps.Caption = "Tension:"
        Me.CtlMagneticSelectionScanSteps.ControlViewStyle = PosIpCtl_2010.CtlPosPopupCombSlider.ControlStyle.PopUp
        Me.CtlMagneticSelectionScanSteps.DefaultValue = CType(5, Single)
        Me.CtlMagneticSelectionScanSteps.DropDownButtonImage = CType(resources.GetObject("CtlMagneticSelectionScanSteps.DropDownButtonImage"), System.Drawing.Image)
        Me.CtlMagneticSelectionScanSteps.Location = New System.Drawing.Point(768, 463)
        Me.CtlMagneticSelectionScanSteps.MaxValue = CType(10, Single)
        Me.CtlMagneticSelectionScanSteps.MinValue = CType(1, Single)
        Me.CtlMagneticSelectionScanSteps.Name = "CtlMagneticSelectionScanSteps"
        Me.CtlMagneticSelectionScanSteps.PopupPlacement = PosIpCtl_2010.CtlPosPopup.ePlacement.BottomLeftOfAnchor
        Me.CtlMagneticSelectionScanSteps.PopupSliderCaption = ""
        Me.CtlMagneticSelectionScanSteps.PopupSliderCaptionWidth = 43
        Me.CtlMagneticSelectionScanSteps.PopUpSliderWidth = 275
        Me.CtlMagneticSelectionScanSteps.ShowResetButton = True
        Me.CtlMagneticSelectionScanSteps.Size = New System.Drawing.Size(103, 22)
        Me.CtlMagneticSelectionScanSteps.StableValueTimeInterval = 100
        Me.CtlMagneticSelectionScanSteps.TabIndex = 50
        Me.CtlMagneticSelectionScanSteps.TextBoxWidth = 30
        Me.CtlMagneticSelectionScanSteps.Value = CType(5, Single)
        Me.CtlMagneticSelectionScanSteps.Visible = False
        '
        'CtlMagneticSelectionWinSize
        '
        Me.CtlMagneticSelectionWinSize.BorderDraw = False
        Me.CtlMagneticSelectionWinSize.ButtonOffset = 1
        Me.CtlMagneticSelectionWinSize.Caption = "Tolerance:"
        Me.CtlMagneticSelectionWinSize.ControlViewStyle = PosIpCtl_2010.CtlPosPopupCombSlider.ControlStyle.PopUp
        Me.CtlMagneticSelectionWinSize.DefaultValue = CType(25, Single)
        Me.CtlMagneticSelectionWinSize.DropDownButtonImage = CType(resources.GetObject("CtlMagneticSelectionWinSize.DropDownButtonImage"), System.Drawing.Image)
        Me.CtlMagneticSelectionWinSize.Location = New System.Drawing.Point(768, 435)
        Me.CtlMagneticSelectionWinSize.MaxValue = CType(50, Single)
        Me.CtlMagneticSelectionWinSize.MinValue = CType(3, Single)
        Me.CtlMagneticSelectionWinSize.Name = "CtlMagneticSelectionWinSize"
        Me.CtlMagneticSelectionWinSize.PopupPlacement = PosIpCtl_2010.CtlPosPopup.ePlacement.BottomLeftOfAnchor
        Me.CtlMagneticSelectionWinSize.PopupSliderCaption = ""
        Me.CtlMagneticSelectionWinSize.PopupSliderCaptionWidth = 43
        Me.CtlMagneticSelectionWinSize.PopUpSliderWidth = 275
        Me.CtlMagneticSelectionWinSize.ShowResetButton = True
        Me.CtlMagneticSelectionWinSize.Size = New System.Drawing.Size(115, 22)
        Me.CtlMagneticSelectionWinSize.StableValueTimeInterval = 500
        Me.CtlMagneticSelectionWinSize.TabIndex = 49
        Me.CtlMagneticSelectionWinSize.TextBoxWidth = 30
        Me.CtlMagneticSelectionWinSize.Value = CType(25, Single)
        Me.CtlMagneticSelectionWinSize.Visible = False
        '
        'CtlPathInsetPre
        '
        Me.CtlPathInsetPre.BorderDraw = False
        Me.CtlPathInsetPre.ButtonOffset = 1
        Me.CtlPathInsetPre.Caption = ""
        Me.CtlPathInsetPre.ControlViewStyle = PosIpCtl_2010.CtlPosPopupCombSlider.ControlStyle.PopUp
        Me.CtlPathInsetPre.DefaultValue = CType(50, Single)
        Me.CtlPathInsetPre.DropDownButtonImage = CType(resources.GetObject("CtlPathInsetPre.DropDownButtonImage"), System.Drawing.Image)
        Me.CtlPathInsetPre.Location = New System.Drawing.Point(855, 277)
        Me.CtlPathInsetPre.MaxValue = CType(100, Single)
        Me.CtlPathInsetPre.MinValue = CType(1, Single)
        Me.CtlPathInsetPre.Name = "CtlPathInsetPre"
        Me.CtlPathInsetPre.PopupPlacement = PosIpCtl_2010.CtlPosPopup.ePlacement.BottomLeftOfAnchor
        Me.CtlPathInsetPre.PopupSliderCaption = "Inset"
        Me.CtlPathInsetPre.PopupSliderCaptionWidth = 43
        Me.CtlPathInsetPre.PopUpSliderWidth = 275
        Me.CtlPathInsetPre.ShowResetButton = True
        Me.CtlPathInsetPre.Size = New System.Drawing.Size(60, 22)
        Me.CtlPathInsetPre.StableValueTimeInterval = 100
        Me.CtlPathInsetPre.TabIndex = 47
        Me.CtlPathInsetPre.TextBoxWidth = 30
        Me.CtlPathInsetPre.Value = CType(50, Single)
        Me.CtlPathInsetPre.Visible = False
        '
        'CtlPathTensPre
        '
        Me.CtlPathTensPre.BorderDraw = False
        Me.CtlPathTensPre.ButtonOffset = 1
        Me.CtlPathTensPre.Caption = ""
        Me.CtlPathTensPre.ControlViewStyle = PosIpCtl_2010.CtlPosPopupCombSlider.ControlStyle.PopUp
        Me.CtlPathTensPre.DefaultValue = CType(10, Single)
        Me.CtlPathTensPre.DropDownButtonImage = CType(resources.GetObject("CtlPathTensPre.DropDownButtonImage"), System.Drawing.Image)
        Me.CtlPathTensPre.Location = New System.Drawing.Point(855, 305)
        Me.CtlPathTensPre.MaxValue = CType(100, Single)
        Me.CtlPathTensPre.MinValue = CType(1, Single)
        Me.CtlPathTensPre.Name = "CtlPathTensPre"
        Me.CtlPathTensPre.PopupPlacement = PosIpCtl_2010.CtlPosPopup.ePlacement.BottomLeftOfAnchor
        Me.CtlPathTensPre.PopupSliderCaption = "Tension"
        Me.CtlPathTensPre.PopupSliderCaptionWidth = 60
        Me.CtlPathTensPre.PopUpSliderWidth = 275
        Me.CtlPathTensPre.ShowResetButton = True
        Me.CtlPathTensPre.Size = New System.Drawing.Size(60, 22)
        Me.CtlPathTensPre.StableValueTimeInterval = 100
        Me.CtlPathTensPre.TabIndex = 46
        Me.CtlPathTensPre.TextBoxWidth = 30
        Me.CtlPathTensPre.Value = CType(10, Single)
        Me.CtlPathTensPre.Visible = False
        '
        'CtlShapeOutlineThickness
        '
        Me.CtlShapeOutlineThickness.BorderDraw = False
        Me.CtlShapeOutlineThickness.ButtonOffset = 1
        Me.CtlShapeOutlineThickness.Caption = ""
        Me.CtlShapeOutlineThickness.ControlViewStyle = PosIpCtl_2010.CtlPosPopupCombSlider.ControlStyle.PopUp
        Me.CtlShapeOutlineThickness.DefaultValue = CType(10, Single)
        Me.CtlShapeOutlineThickness.DropDownButtonImage = CType(resources.GetObject("CtlShapeOutlineThickness.DropDownButtonImage"), System.Drawing.Image)
        Me.CtlShapeOutlineThickness.Location = New System.Drawing.Point(227, 496)
        Me.CtlShapeOutlineThickness.MaxValue = CType(500, Single)
        Me.CtlShapeOutlineThickness.MinValue = CType(1, Single)
        Me.CtlShapeOutlineThickness.Name = "CtlShapeOutlineThickness"
        Me.CtlShapeOutlineThickness.PopupPlacement = PosIpCtl_2010.CtlPosPopup.ePlacement.BottomLeftOfAnchor
        Me.CtlShapeOutlineThickness.PopupSliderCaption = "Thickness"
        Me.CtlShapeOutlineThickness.PopupSliderCaptionWidth = 60
        Me.CtlShapeOutlineThickness.PopUpSliderWidth = 275
        Me.CtlShapeOutlineThickness.ShowResetButton = True
        Me.CtlShapeOutlineThickness.Size = New System.Drawing.Size(56, 22)
        Me.CtlShapeOutlineThickness.StableValueTimeInterval = 100
        Me.CtlShapeOutlineThickness.TabIndex = 40
        Me.CtlShapeOutlineThickness.TextBoxWidth = 30
        Me.CtlShapeOutlineThickness.Value = CType(10, Single)
        Me.CtlShapeOutlineThickness.Visible = False
        '
        'CtlCurveTens
        '
        Me.CtlCurveTens.BorderDraw = False
        Me.CtlCurveTens.ButtonOffset = 1
        Me.CtlCurveTens.Caption = "Tension:"
        Me.CtlCurveTens.ControlViewStyle = PosIpCtl_2010.CtlPosPopupCombSlider.ControlStyle.PopUp
        Me.CtlCurveTens.DefaultValue = CType(50, Single)
        Me.CtlCurveTens.DropDownButtonImage = CType(resources.GetObject("CtlCurveTens.DropDownButtonImage"), System.Drawing.Image)
        Me.CtlCurveTens.Location = New System.Drawing.Point(227, 468)
        Me.CtlCurveTens.MaxValue = CType(100, Single)
        Me.CtlCurveTens.MinValue = CType(1, Single)
        Me.CtlCurveTens.Name = "CtlCurveTens"
        Me.CtlCurveTens.PopupPlacement = PosIpCtl_2010.CtlPosPopup.ePlacement.BottomLeftOfAnchor
        Me.CtlCurveTens.PopupSliderCaption = ""
        Me.CtlCurveTens.PopupSliderCaptionWidth = 43
        Me.CtlCurveTens.PopUpSliderWidth = 275
        Me.CtlCurveTens.ShowResetButton = True
        Me.CtlCurveTens.Size = New System.Drawing.Size(103, 22)
        Me.CtlCurveTens.StableValueTimeInterval = 100
        Me.CtlCurveTens.TabIndex = 38
        Me.CtlCurveTens.TextBoxWidth = 30
        Me.CtlCurveTens.Value = CType(10, Single)
        Me.CtlCurveTens.Visible = False
        '
        'CtlPosPopupObjectFeather
        '
        Me.CtlPosPopupObjectFeather.BorderDraw = False
        Me.CtlPosPopupObjectFeather.ButtonOffset = 1
        Me.CtlPosPopupObjectFeather.Caption = "Feather:"
        Me.CtlPosPopupObjectFeather.ControlViewStyle = PosIpCtl_2010.CtlPosPopupCombSlider.ControlStyle.PopUp
        Me.CtlPosPopupObjectFeather.DefaultValue = CType(0, Single)
        Me.CtlPosPopupObjectFeather.DropDownButtonImage = CType(resources.GetObject("CtlPosPopupObjectFeather.DropDownButtonImage"), System.Drawing.Image)
        Me.CtlPosPopupObjectFeather.Location = New System.Drawing.Point(380, 496)
        Me.CtlPosPopupObjectFeather.MaxValue = CType(500, Single)
        Me.CtlPosPopupObjectFeather.MinValue = CType(0, Single)
        Me.CtlPosPopupObjectFeather.Name = "CtlPosPopupObjectFeather"
        Me.CtlPosPopupObjectFeather.PopupPlacement = PosIpCtl_2010.CtlPosPopup.ePlacement.BottomLeftOfAnchor
        Me.CtlPosPopupObjectFeather.PopupSliderCaption = "Feather"
        Me.CtlPosPopupObjectFeather.PopupSliderCaptionWidth = 50
        Me.CtlPosPopupObjectFeather.PopUpSliderWidth = 275
        Me.CtlPosPopupObjectFeather.ShowResetButton = True
        Me.CtlPosPopupObjectFeather.Size = New System.Drawing.Size(104, 22)
        Me.CtlPosPopupObjectFeather.StableValueTimeInterval = 500
        Me.CtlPosPopupObjectFeather.TabIndex = 36
        Me.CtlPosPopupObjectFeather.TextBoxWidth = 30
        Me.CtlPosPopupObjectFeather.Value = CType(0, Single)
        Me.CtlPosPopupObjectFeather.Visible = False
        '
        'CtlPosPopupObjectDensity
        '
        Me.CtlPosPopupObjectDensity.BorderDraw = False
        Me.CtlPosPopupObjectDensity.ButtonOffset = 1
        Me.CtlPosPopupObjectDensity.Caption = "Density:"
        Me.CtlPosPopupObjectDensity.ControlViewStyle = PosIpCtl_2010.CtlPosPopupCombSlider.ControlStyle.PopUp
        Me.CtlPosPopupObjectDensity.DefaultValue = CType(100, Single)
        Me.CtlPosPopupObjectDensity.DropDownButtonImage = CType(resources.GetObject("CtlPosPopupObjectDensity.DropDownButtonImage"), System.Drawing.Image)
        Me.CtlPosPopupObjectDensity.Location = New System.Drawing.Point(380, 468)
        Me.CtlPosPopupObjectDensity.MaxValue = CType(100, Single)
        Me.CtlPosPopupObjectDensity.MinValue = CType(1, Single)
        Me.CtlPosPopupObjectDensity.Name = "CtlPosPopupObjectDensity"
        Me.CtlPosPopupObjectDensity.PopupPlacement = PosIpCtl_2010.CtlPosPopup.ePlacement.BottomLeftOfAnchor
        Me.CtlPosPopupObjectDensity.PopupSliderCaption = "Density"
        Me.CtlPosPopupObjectDensity.PopupSliderCaptionWidth = 50
        Me.CtlPosPopupObjectDensity.PopUpSliderWidth = 275
        Me.CtlPosPopupObjectDensity.ShowResetButton = True
        Me.CtlPosPopupObjectDensity.Size = New System.Drawing.Size(104, 22)
        Me.CtlPosPopupObjectDensity.StableValueTimeInterval = 500
        Me.CtlPosPopupObjectDensity.TabIndex = 35
        Me.CtlPosPopupObjectDensity.TextBoxWidth = 30
        Me.CtlPosPopupObjectDensity.Value = CType(100, Single)
        Me.CtlPosPopupObjectDensity.Visible = False
        '
        'CtlPosPopupObjectOpacity
        '
        Me.CtlPosPopupObjectOpacity.BorderDraw = False
        Me.CtlPosPopupObjectOpacity.ButtonOffset = 1
        Me.CtlPosPopupObjectOpacity.Caption = "Opacity:"
        Me.CtlPosPopupObjectOpacity.ControlViewStyle = PosIpCtl_2010.CtlPosPopupCombSlider.ControlStyle.PopUp
        Me.CtlPosPopupObjectOpacity.DefaultValue = CType(100, Single)
        Me.CtlPosPopupObjectOpacity.DropDownButtonImage = CType(resources.GetObject("CtlPosPopupObjectOpacity.DropDownButtonImage"), System.Drawing.Image)
        Me.CtlPosPopupObjectOpacity.Location = New System.Drawing.Point(380, 440)
        Me.CtlPosPopupObjectOpacity.MaxValue = CType(100, Single)
        Me.CtlPosPopupObjectOpacity.MinValue = CType(0, Single)
        Me.CtlPosPopupObjectOpacity.Name = "CtlPosPopupObjectOpacity"
        Me.CtlPosPopupObjectOpacity.PopupPlacement = PosIpCtl_2010.CtlPosPopup.ePlacement.BottomLeftOfAnchor
        Me.CtlPosPopupObjectOpacity.PopupSliderCaption = "Opacity"
        Me.CtlPosPopupObjectOpacity.PopupSliderCaptionWidth = 50
        Me.CtlPosPopupObjectOpacity.PopUpSliderWidth = 275
        Me.CtlPosPopupObjectOpacity.ShowResetButton = True
        Me.CtlPosPopupObjectOpacity.Size = New System.Drawing.Size(104, 22)
        Me.CtlPosPopupObjectOpacity.StableValueTimeInterval = 10
        Me.CtlPosPopupObjectOpacity.TabIndex = 34
        Me.CtlPosPopupObjectOpacity.TextBoxWidth = 30
        Me.CtlPosPopupObjectOpacity.Value = CType(100, Single)
        Me.CtlPosPopupObjectOpacity.Visible = False
        '
    End Sub
End Class
