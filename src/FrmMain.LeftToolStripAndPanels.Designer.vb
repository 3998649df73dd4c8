Partial Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm


    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))

        Me.ImgLstMenus16px.Images.SetKeyName(97, "Print")
        Me.ImgLstMenus16px.Images.SetKeyName(98, "PrintMultiple")
        Me.ImgLstMenus16px.Images.SetKeyName(99, "Password")
        Me.ImgLstMenus16px.Images.SetKeyName(100, "EndProgram")
        Me.ImgLstMenus16px.Images.SetKeyName(101, "PasteAsCurrentObjectsProperties")
        Me.ImgLstMenus16px.Images.SetKeyName(102, "PasteAsNewOutlineSelection")
        Me.ImgLstMenus16px.Images.SetKeyName(103, "PasteIntoCurrentSelectedArea")
        Me.ImgLstMenus16px.Images.SetKeyName(104, "CloneLayer")
        Me.ImgLstMenus16px.Images.SetKeyName(105, "Grid")
        Me.ImgLstMenus16px.Images.SetKeyName(106, "Rulers")
        Me.ImgLstMenus16px.Images.SetKeyName(107, "AxisLines")
        Me.ImgLstMenus16px.Images.SetKeyName(108, "Deformations")
        Me.ImgLstMenus16px.Images.SetKeyName(109, "Colors")
        Me.ImgLstMenus16px.Images.SetKeyName(110, "Light")
        Me.ImgLstMenus16px.Images.SetKeyName(111, "DeselectAllLayersAndObjects")
        Me.ImgLstMenus16px.Images.SetKeyName(112, "Delete")
        Me.ImgLstMenus16px.Images.SetKeyName(113, "MoveTop")
        Me.ImgLstMenus16px.Images.SetKeyName(114, "MoveUp")
        Me.ImgLstMenus16px.Images.SetKeyName(115, "MoveDown")
        Me.ImgLstMenus16px.Images.SetKeyName(116, "MoveBottom")
        Me.ImgLstMenus16px.Images.SetKeyName(117, "ColorReplace")
        Me.ImgLstMenus16px.Images.SetKeyName(118, "Histogram")
        Me.ImgLstMenus16px.Images.SetKeyName(119, "ColorDepth")
        Me.ImgLstMenus16px.Images.SetKeyName(120, "RedEye")
        Me.ImgLstMenus16px.Images.SetKeyName(121, "AdjustTemperature")
        Me.ImgLstMenus16px.Images.SetKeyName(122, "ColorChannels")
        Me.ImgLstMenus16px.Images.SetKeyName(123, "NoiseRemove")
        Me.ImgLstMenus16px.Images.SetKeyName(124, "EdgeDetect")
        Me.ImgLstMenus16px.Images.SetKeyName(125, "Curves")
        Me.ImgLstMenus16px.Images.SetKeyName(126, "AlignLeft")
        Me.ImgLstMenus16px.Images.SetKeyName(127, "AlignCenter")
        Me.ImgLstMenus16px.Images.SetKeyName(128, "AlignRight")
        Me.ImgLstMenus16px.Images.SetKeyName(129, "Bold")
        Me.ImgLstMenus16px.Images.SetKeyName(130, "Italic")
        Me.ImgLstMenus16px.Images.SetKeyName(131, "Underline")
        Me.ImgLstMenus16px.Images.SetKeyName(132, "StrikeOut")
        Me.ImgLstMenus16px.Images.SetKeyName(133, "TextPath")
        Me.ImgLstMenus16px.Images.SetKeyName(134, "Donate")
        Me.ImgLstMenus16px.Images.SetKeyName(135, "HomePage")
        Me.ImgLstMenus16px.Images.SetKeyName(136, "About")
        Me.ImgLstMenus16px.Images.SetKeyName(137, "UsersGuide")
        Me.ImgLstMenus16px.Images.SetKeyName(138, "WhatsNew")
        Me.ImgLstMenus16px.Images.SetKeyName(139, "Support")
        Me.ImgLstMenus16px.Images.SetKeyName(140, "Tutorials")
        Me.ImgLstMenus16px.Images.SetKeyName(141, "MagicBrushMode")
        Me.ImgLstMenus16px.Images.SetKeyName(142, "RectPaintBrush1")
        Me.ImgLstMenus16px.Images.SetKeyName(143, "CircPaintBrush1")
        Me.ImgLstMenus16px.Images.SetKeyName(144, "TriPaintBrush1")
        Me.ImgLstMenus16px.Images.SetKeyName(145, "HeartPaintBrush1")
        Me.ImgLstMenus16px.Images.SetKeyName(146, "MiscBrush1")
        Me.ImgLstMenus16px.Images.SetKeyName(147, "MiscBrush2")
        Me.ImgLstMenus16px.Images.SetKeyName(148, "MiscBrush3")
        Me.ImgLstMenus16px.Images.SetKeyName(149, "MiscBrush4")
        Me.ImgLstMenus16px.Images.SetKeyName(150, "PaintBrushFlipH")
        Me.ImgLstMenus16px.Images.SetKeyName(151, "PaintBrushFlipV")
        Me.ImgLstMenus16px.Images.SetKeyName(152, "BrushInvert")
        Me.ImgLstMenus16px.Images.SetKeyName(153, "EffectOutline")
        Me.ImgLstMenus16px.Images.SetKeyName(154, "EffectWetEdge")
        Me.ImgLstMenus16px.Images.SetKeyName(155, "DefaultBrushEffect")
        Me.ImgLstMenus16px.Images.SetKeyName(156, "BrushDynamics")
        Me.ImgLstMenus16px.Images.SetKeyName(157, "object-save.png")
        Me.ImgLstMenus16px.Images.SetKeyName(158, "object-import.png")
        Me.ImgLstMenus16px.Images.SetKeyName(159, "SaveBrush")
        Me.ImgLstMenus16px.Images.SetKeyName(160, "LoadBrush")
        Me.ImgLstMenus16px.Images.SetKeyName(161, "ItemInfo")
        Me.ImgLstMenus16px.Images.SetKeyName(162, "FlatLayers")
        Me.ImgLstMenus16px.Images.SetKeyName(163, "CloneLayer")
        Me.ImgLstMenus16px.Images.SetKeyName(164, "AddAlphaMask")
        Me.ImgLstMenus16px.Images.SetKeyName(165, "DeleteAlphaMask")
        Me.ImgLstMenus16px.Images.SetKeyName(166, "BrushShade")
        Me.ImgLstMenus16px.Images.SetKeyName(167, "Execute2")
        Me.ImgLstMenus16px.Images.SetKeyName(168, "Favorites2")
        Me.ImgLstMenus16px.Images.SetKeyName(169, "Execute1")
        Me.ImgLstMenus16px.Images.SetKeyName(170, "Favorites1")
        Me.ImgLstMenus16px.Images.SetKeyName(171, "TipOfTheDay")
        Me.ImgLstMenus16px.Images.SetKeyName(172, "PathSelectionAntiAliasON")
        Me.ImgLstMenus16px.Images.SetKeyName(173, "PathSelectionAntiAliasOFF")
        Me.ImgLstMenus16px.Images.SetKeyName(174, "SelectNone")
        Me.ImgLstMenus16px.Images.SetKeyName(175, "BrushDynamicsHC")
        Me.ImgLstMenus16px.Images.SetKeyName(176, "SwitchToNOVICEInterface")
        Me.ImgLstMenus16px.Images.SetKeyName(177, "Home")

        '
        'TSMenuNewBlankImage
        '
        Me.TSMenuNewBlankImage.AccessibleDescription = "Blank Image..."
        Me.TSMenuNewBlankImage.AccessibleName = "Blank Image..."
        Me.TSMenuNewBlankImage.Name = "TSMenuNewBlankImage"
        Me.TSMenuNewBlankImage.Text = "Blank Image..."
        Me.TSMenuNewBlankImage.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'PanelStylesPickers
        '
        Me.PanelStylesPickers.BackColor = System.Drawing.SystemColors.Control
        Me.PanelStylesPickers.Controls.Add(Me.SplitContainerForeColor)
        Me.PanelStylesPickers.Location = New System.Drawing.Point(454, 102)
        Me.PanelStylesPickers.Name = "PanelStylesPickers"
        Me.PanelStylesPickers.Size = New System.Drawing.Size(224, 58)
        Me.PanelStylesPickers.TabIndex = 10
        Me.PanelStylesPickers.Visible = False
        '
        'SplitContainerForeColor
        '
        Me.SplitContainerForeColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerForeColor.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerForeColor.Name = "SplitContainerForeColor"
        Me.SplitContainerForeColor.Panel1MinSize = 17
        '
        'SplitContainerForeColor.Panel2
        '
        Me.SplitContainerForeColor.Panel2.Controls.Add(Me.SplitContainerBackColor)
        Me.SplitContainerForeColor.Panel2MinSize = 17
        Me.SplitContainerForeColor.Size = New System.Drawing.Size(224, 58)
        Me.SplitContainerForeColor.SplitterDistance = 82
        Me.SplitContainerForeColor.TabIndex = 24
        '
        'SplitContainerBackColor
        '
        Me.SplitContainerBackColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerBackColor.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerBackColor.Name = "SplitContainerBackColor"
        '
        'SplitContainerBackColor.Panel1
        '
        Me.SplitContainerBackColor.Panel1.Controls.Add(Me.BtnStyleReplace)
        Me.SplitContainerBackColor.Panel1.Controls.Add(Me.PicStyleReplace)
        Me.SplitContainerBackColor.Panel1.Controls.Add(Me.BtnFocusDummy)
        Me.SplitContainerBackColor.Panel1MinSize = 17
        Me.SplitContainerBackColor.Panel2MinSize = 10
        Me.SplitContainerBackColor.Size = New System.Drawing.Size(138, 58)
        Me.SplitContainerBackColor.SplitterDistance = 67
        Me.SplitContainerBackColor.TabIndex = 0
        '
        'BtnStyleReplace
        '
        Me.BtnStyleReplace.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnStyleReplace.FlatAppearance.BorderSize = 0
        Me.BtnStyleReplace.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnStyleReplace.Image = My.Resources.Resources.ReplaceArrow1x40
        Me.BtnStyleReplace.Location = New System.Drawing.Point(-4, 11)
        Me.BtnStyleReplace.Name = "BtnStyleReplace"
        Me.BtnStyleReplace.Size = New System.Drawing.Size(60, 40)
        Me.BtnStyleReplace.TabIndex = 1
        Me.BtnStyleReplace.UseVisualStyleBackColor = True
        '
        'PicStyleReplace
        '
        Me.PicStyleReplace.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PicStyleReplace.Image = My.Resources.Resources.ReplaceArrow1x40
        Me.PicStyleReplace.Location = New System.Drawing.Point(13, 9)
        Me.PicStyleReplace.MaximumSize = New System.Drawing.Size(40, 40)
        Me.PicStyleReplace.Name = "PicStyleReplace"
        Me.PicStyleReplace.Size = New System.Drawing.Size(40, 40)
        Me.PicStyleReplace.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicStyleReplace.TabIndex = 0
        Me.PicStyleReplace.TabStop = False
        Me.PicStyleReplace.Visible = False
        '
        'BtnFocusDummy
        '
        Me.BtnFocusDummy.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnFocusDummy.Location = New System.Drawing.Point(13, 20)
        Me.BtnFocusDummy.Name = "BtnFocusDummy"
        Me.BtnFocusDummy.Size = New System.Drawing.Size(28, 23)
        Me.BtnFocusDummy.TabIndex = 2
        Me.BtnFocusDummy.Text = "Button1"
        Me.BtnFocusDummy.UseVisualStyleBackColor = True
        '
        'RadStatusStrip1
        '
        Me.RadStatusStrip1.Controls.Add(Me.TSPB1)
        Me.RadStatusStrip1.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadLabelElement1})
        Me.RadStatusStrip1.Location = New System.Drawing.Point(0, 767)
        Me.RadStatusStrip1.Name = "RadStatusStrip1"
        Me.RadStatusStrip1.Size = New System.Drawing.Size(1264, 24)
        Me.RadStatusStrip1.TabIndex = 12
        Me.RadStatusStrip1.Text = "RadStatusStrip1"
        '
        'TSPB1
        '
        Me.TSPB1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TSPB1.Location = New System.Drawing.Point(3, 6)
        Me.TSPB1.Name = "TSPB1"
        Me.TSPB1.Size = New System.Drawing.Size(215, 15)
        Me.TSPB1.TabIndex = 0
        Me.TSPB1.Visible = False
        '
        'RadLabelElement1
        '
        Me.RadLabelElement1.AccessibleDescription = "RadLabelElement1"
        Me.RadLabelElement1.AccessibleName = "RadLabelElement1"
        Me.RadLabelElement1.Name = "RadLabelElement1"
        Me.RadStatusStrip1.SetSpring(Me.RadLabelElement1, False)
        Me.RadLabelElement1.Text = "RadLabelElement1"
        Me.RadLabelElement1.TextWrap = True
        Me.RadLabelElement1.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'ImgLstTools16px
        '
        Me.ImgLstTools16px.ImageStream = CType(resources.GetObject("ImgLstTools16px.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgLstTools16px.TransparentColor = System.Drawing.Color.Silver
        Me.ImgLstTools16px.Images.SetKeyName(0, "Pointer")
        Me.ImgLstTools16px.Images.SetKeyName(1, "Scroll")
        Me.ImgLstTools16px.Images.SetKeyName(2, "Zoom")
        Me.ImgLstTools16px.Images.SetKeyName(3, "MoveTransform")
        Me.ImgLstTools16px.Images.SetKeyName(4, "StyleTransform")
        Me.ImgLstTools16px.Images.SetKeyName(5, "ClipTransform")
        Me.ImgLstTools16px.Images.SetKeyName(6, "ManualSel")
        Me.ImgLstTools16px.Images.SetKeyName(7, "Selection_Polygon")
        Me.ImgLstTools16px.Images.SetKeyName(8, "Selection_Free")
        Me.ImgLstTools16px.Images.SetKeyName(9, "SelectionBrush")
        Me.ImgLstTools16px.Images.SetKeyName(10, "MagicWand")
        Me.ImgLstTools16px.Images.SetKeyName(11, "Selection_Magnetic")
        Me.ImgLstTools16px.Images.SetKeyName(12, "MagicSelectionBrush")
        Me.ImgLstTools16px.Images.SetKeyName(13, "SuperWand")
        Me.ImgLstTools16px.Images.SetKeyName(14, "Lines")
        Me.ImgLstTools16px.Images.SetKeyName(15, "ContLines")
        Me.ImgLstTools16px.Images.SetKeyName(16, "Curves")
        Me.ImgLstTools16px.Images.SetKeyName(17, "LinesTemplates")
        Me.ImgLstTools16px.Images.SetKeyName(18, "Shapes")
        Me.ImgLstTools16px.Images.SetKeyName(19, "ShapesCustom")
        Me.ImgLstTools16px.Images.SetKeyName(20, "ShapesTemplates")
        Me.ImgLstTools16px.Images.SetKeyName(21, "FloodFill")
        Me.ImgLstTools16px.Images.SetKeyName(22, "MagicFill")
        Me.ImgLstTools16px.Images.SetKeyName(23, "Crop")
        Me.ImgLstTools16px.Images.SetKeyName(24, "Leveler")
        Me.ImgLstTools16px.Images.SetKeyName(25, "ColorSampler")
        Me.ImgLstTools16px.Images.SetKeyName(26, "GradientSampler")
        Me.ImgLstTools16px.Images.SetKeyName(27, "PatternSampler")
        Me.ImgLstTools16px.Images.SetKeyName(28, "TextureSampler")
        Me.ImgLstTools16px.Images.SetKeyName(29, "TextBlock")
        Me.ImgLstTools16px.Images.SetKeyName(30, "TextOverPath")
        Me.ImgLstTools16px.Images.SetKeyName(31, "TextTemplates")
        Me.ImgLstTools16px.Images.SetKeyName(32, "PaintBrush")
        Me.ImgLstTools16px.Images.SetKeyName(33, "PaintBrushTemplates")
        Me.ImgLstTools16px.Images.SetKeyName(34, "Eraser")
        Me.ImgLstTools16px.Images.SetKeyName(35, "MagicEraser")
        Me.ImgLstTools16px.Images.SetKeyName(36, "CloneBrush")
        Me.ImgLstTools16px.Images.SetKeyName(37, "SuperMagicBrush")
        Me.ImgLstTools16px.Images.SetKeyName(38, "Refiner")
        Me.ImgLstTools16px.Images.SetKeyName(39, "Stickers")
        '
        'CommandBarRowElement2
        '
        Me.CommandBarRowElement2.MinSize = New System.Drawing.Size(25, 25)
        Me.CommandBarRowElement2.Strips.AddRange(New Telerik.WinControls.UI.CommandBarStripElement() {Me.CommandBarStripTools1})
        Me.CommandBarRowElement2.Text = ""
        '
        'CommandBarStripTools1
        '
        Me.CommandBarStripTools1.DisplayName = "CommandBarStripElement1"
        Me.CommandBarStripTools1.EnableFloating = True
        Me.CommandBarStripTools1.GradientAngle = 57780.0!
        Me.CommandBarStripTools1.Grip.AngleTransform = 90.0!
        Me.CommandBarStripTools1.Items.AddRange(New Telerik.WinControls.UI.RadCommandBarBaseItem() {Me.TSBtnPointer, Me.TSBtnZoom, Me.TSBtnTransform, Me.TSBtnCrop, Me.TSBtnCrop2, Me.TSBtnLeveler2, Me.CommandBarSeparator31, Me.TSBtnManualSelections, Me.TSBtnSmartSelections, Me.TSBtnSelectionBrushes, Me.TSBtnSelectionMagnetic2, Me.CommandBarSeparator32, Me.TSBtnTexts, Me.TSBtnShapes, Me.TSBtnLinesAndCurves, Me.CommandBarSeparator33, Me.TSBtnAutoFills, Me.TSBtnPaintBrushes, Me.TSBtnErasers, Me.TSBtnSampler, Me.TSBtnColorSampler1, Me.CommandBarSeparator34, Me.TSBtnCloneBrush1, Me.TSBtnSpecialBrushes, Me.TSBtnRefinersBrushes, Me.TSBtnEffectsBrushes, Me.TSBtnStickers1, Me.BtnToggleSTAM})
        Me.CommandBarStripTools1.Name = "CommandBarStripElement1"
        Me.CommandBarStripTools1.OverflowButton.AngleTransform = 90.0!
        Me.CommandBarStripTools1.StretchHorizontally = False
        Me.CommandBarStripTools1.StretchVertically = False
        CType(CType(Me.CommandBarStripTools1.GetChildAt(0), Telerik.WinControls.UI.RadCommandBarGrip), Telerik.WinControls.Layouts.LayoutElement).AngleTransform = 90.0!
        CType(CType(Me.CommandBarStripTools1.GetChildAt(2), Telerik.WinControls.UI.RadCommandBarOverflowButton), Telerik.WinControls.Layouts.LayoutElement).AngleTransform = 90.0!
        '
        'TSBtnPointer
        '
        Me.TSBtnPointer.AccessibleDescription = "Pointer"
        Me.TSBtnPointer.AccessibleName = "Pointer"
        Me.TSBtnPointer.AutoSize = False
        Me.TSBtnPointer.Bounds = New System.Drawing.Rectangle(0, 0, 42, 27)
        Me.TSBtnPointer.DefaultItem = Nothing
        Me.TSBtnPointer.DisplayName = "CommandBarSplitButton1"
        Me.TSBtnPointer.Image = CType(resources.GetObject("TSBtnPointer.Image"), System.Drawing.Image)
        Me.TSBtnPointer.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadMenuItemPointer, Me.RadMenuItemScroll})
        Me.TSBtnPointer.Name = "TSBtnPointer"
        Me.TSBtnPointer.StretchHorizontally = False
        Me.TSBtnPointer.StretchVertically = False
        Me.TSBtnPointer.Text = "Pointer"
        Me.TSBtnPointer.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuItemPointer
        '
        Me.RadMenuItemPointer.AccessibleDescription = "Pointer"
        Me.RadMenuItemPointer.AccessibleName = "Pointer"
        Me.RadMenuItemPointer.Name = "RadMenuItemPointer"
        Me.RadMenuItemPointer.Text = "Pointer"
        Me.RadMenuItemPointer.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuItemScroll
        '
        Me.RadMenuItemScroll.AccessibleDescription = "Scroll"
        Me.RadMenuItemScroll.AccessibleName = "Scroll"
        Me.RadMenuItemScroll.Name = "RadMenuItemScroll"
        Me.RadMenuItemScroll.Text = "Scroll"
        Me.RadMenuItemScroll.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnZoom
        '
        Me.TSBtnZoom.AccessibleDescription = "Zoom"
        Me.TSBtnZoom.AccessibleName = "Zoom"
        Me.TSBtnZoom.AutoSize = False
        Me.TSBtnZoom.Bounds = New System.Drawing.Rectangle(0, 0, 25, 27)
        Me.TSBtnZoom.DisplayName = "CommandBarToggleButton2"
        Me.TSBtnZoom.Image = CType(resources.GetObject("TSBtnZoom.Image"), System.Drawing.Image)
        Me.TSBtnZoom.Name = "TSBtnZoom"
        Me.TSBtnZoom.StretchHorizontally = False
        Me.TSBtnZoom.StretchVertically = False
        Me.TSBtnZoom.Text = "Zoom"
        Me.TSBtnZoom.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnTransform
        '
        Me.TSBtnTransform.AccessibleDescription = "Transform"
        Me.TSBtnTransform.AccessibleName = "Transform"
        Me.TSBtnTransform.AutoSize = False
        Me.TSBtnTransform.Bounds = New System.Drawing.Rectangle(0, 0, 42, 27)
        Me.TSBtnTransform.DefaultItem = Nothing
        Me.TSBtnTransform.DisplayName = "CommandBarSplitButton1"
        Me.TSBtnTransform.Image = CType(resources.GetObject("TSBtnTransform.Image"), System.Drawing.Image)
        Me.TSBtnTransform.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadToolMenuMRRTransform, Me.RadToolMenuStyleTransform, Me.RadToolMenuClipTransform})
        Me.TSBtnTransform.Name = "TSBtnTransform"
        Me.TSBtnTransform.StretchHorizontally = False
        Me.TSBtnTransform.StretchVertically = False
        Me.TSBtnTransform.Text = "Transform"
        Me.TSBtnTransform.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadToolMenuMRRTransform
        '
        Me.RadToolMenuMRRTransform.AccessibleDescription = "Move/Resize/Rotate Transform"
        Me.RadToolMenuMRRTransform.AccessibleName = "Move/Resize/Rotate Transform"
        Me.RadToolMenuMRRTransform.Name = "RadToolMenuMRRTransform"
        Me.RadToolMenuMRRTransform.Text = "Move/Resize/Rotate Transform"
        Me.RadToolMenuMRRTransform.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadToolMenuStyleTransform
        '
        Me.RadToolMenuStyleTransform.AccessibleDescription = "Style Transform"
        Me.RadToolMenuStyleTransform.AccessibleName = "Style Transform"
        Me.RadToolMenuStyleTransform.Name = "RadToolMenuStyleTransform"
        Me.RadToolMenuStyleTransform.Text = "Content Transform"
        Me.RadToolMenuStyleTransform.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadToolMenuClipTransform
        '
        Me.RadToolMenuClipTransform.AccessibleDescription = "Clip Transform"
        Me.RadToolMenuClipTransform.AccessibleName = "Clip Transform"
        Me.RadToolMenuClipTransform.Name = "RadToolMenuClipTransform"
        Me.RadToolMenuClipTransform.Text = "Clip Transform"
        Me.RadToolMenuClipTransform.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnCrop
        '
        Me.TSBtnCrop.AccessibleDescription = "Crop"
        Me.TSBtnCrop.AccessibleName = "Crop"
        Me.TSBtnCrop.AutoSize = False
        Me.TSBtnCrop.Bounds = New System.Drawing.Rectangle(0, 0, 42, 27)
        Me.TSBtnCrop.DefaultItem = Nothing
        Me.TSBtnCrop.DisplayName = "CommandBarSplitButton1"
        Me.TSBtnCrop.Image = CType(resources.GetObject("TSBtnCrop.Image"), System.Drawing.Image)
        Me.TSBtnCrop.Items.AddRange(New Telerik.WinControls.RadItem() {Me.TSBtnCropManual, Me.TSBtnLeveler})
        Me.TSBtnCrop.Name = "TSBtnCrop"
        Me.TSBtnCrop.StretchHorizontally = False
        Me.TSBtnCrop.StretchVertically = False
        Me.TSBtnCrop.Text = "Crop"
        Me.TSBtnCrop.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'TSBtnCropManual
        '
        Me.TSBtnCropManual.AccessibleDescription = "Crop"
        Me.TSBtnCropManual.AccessibleName = "Crop"
        Me.TSBtnCropManual.Name = "TSBtnCropManual"
        Me.TSBtnCropManual.Text = "Crop"
        Me.TSBtnCropManual.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnLeveler
        '
        Me.TSBtnLeveler.AccessibleDescription = "Leveler"
        Me.TSBtnLeveler.AccessibleName = "Leveler"
        Me.TSBtnLeveler.Name = "TSBtnLeveler"
        Me.TSBtnLeveler.Text = "Leveler"
        Me.TSBtnLeveler.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnCrop2
        '
        Me.TSBtnCrop2.AccessibleDescription = "Crop"
        Me.TSBtnCrop2.AccessibleName = "Crop"
        Me.TSBtnCrop2.AutoSize = False
        Me.TSBtnCrop2.Bounds = New System.Drawing.Rectangle(0, 0, 25, 27)
        Me.TSBtnCrop2.DisplayName = "CommandBarToggleButton1"
        Me.TSBtnCrop2.Image = CType(resources.GetObject("TSBtnCrop2.Image"), System.Drawing.Image)
        Me.TSBtnCrop2.Name = "TSBtnCrop2"
        Me.TSBtnCrop2.StretchHorizontally = False
        Me.TSBtnCrop2.StretchVertically = False
        Me.TSBtnCrop2.Text = "Crop"
        Me.TSBtnCrop2.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnLeveler2
        '
        Me.TSBtnLeveler2.AccessibleDescription = "CommandBarToggleButton2"
        Me.TSBtnLeveler2.AccessibleName = "CommandBarToggleButton2"
        Me.TSBtnLeveler2.AutoSize = False
        Me.TSBtnLeveler2.Bounds = New System.Drawing.Rectangle(0, 0, 25, 27)
        Me.TSBtnLeveler2.DisplayName = "CommandBarToggleButton2"
        Me.TSBtnLeveler2.Image = CType(resources.GetObject("TSBtnLeveler2.Image"), System.Drawing.Image)
        Me.TSBtnLeveler2.Name = "TSBtnLeveler2"
        Me.TSBtnLeveler2.StretchHorizontally = False
        Me.TSBtnLeveler2.StretchVertically = False
        Me.TSBtnLeveler2.Text = "Leveler"
        Me.TSBtnLeveler2.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarSeparator31
        '
        Me.CommandBarSeparator31.AccessibleDescription = "CommandBarSeparator31"
        Me.CommandBarSeparator31.AccessibleName = "CommandBarSeparator31"
        Me.CommandBarSeparator31.AngleTransform = 90.0!
        Me.CommandBarSeparator31.AutoSize = True
        Me.CommandBarSeparator31.DisplayName = "CommandBarSeparator31"
        Me.CommandBarSeparator31.Name = "CommandBarSeparator31"
        Me.CommandBarSeparator31.StretchVertically = False
        Me.CommandBarSeparator31.Visibility = Telerik.WinControls.ElementVisibility.Visible
        Me.CommandBarSeparator31.VisibleInOverflowMenu = False
        '
        'TSBtnManualSelections
        '
        Me.TSBtnManualSelections.AccessibleDescription = "Manual Selections"
        Me.TSBtnManualSelections.AccessibleName = "Manual Selections"
        Me.TSBtnManualSelections.AutoSize = False
        Me.TSBtnManualSelections.Bounds = New System.Drawing.Rectangle(0, 0, 42, 27)
        Me.TSBtnManualSelections.DefaultItem = Nothing
        Me.TSBtnManualSelections.DisplayName = "CommandBarSplitButton1"
        Me.TSBtnManualSelections.Image = CType(resources.GetObject("TSBtnManualSelections.Image"), System.Drawing.Image)
        Me.TSBtnManualSelections.Items.AddRange(New Telerik.WinControls.RadItem() {Me.TSBtnManualSelections_Standard, Me.TSBtnManualSelections_Polygon, Me.TSBtnManualSelections_Free, Me.TSBtnManualSelections_Brush})
        Me.TSBtnManualSelections.Name = "TSBtnManualSelections"
        Me.TSBtnManualSelections.StretchHorizontally = False
        Me.TSBtnManualSelections.StretchVertically = False
        Me.TSBtnManualSelections.Text = "Manual Selections"
        Me.TSBtnManualSelections.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnManualSelections_Standard
        '
        Me.TSBtnManualSelections_Standard.AccessibleDescription = "Standard/Geometric Selections"
        Me.TSBtnManualSelections_Standard.AccessibleName = "Standard/Geometric Selections"
        Me.TSBtnManualSelections_Standard.Name = "TSBtnManualSelections_Standard"
        Me.TSBtnManualSelections_Standard.Text = "Standard/Geometric Selections"
        Me.TSBtnManualSelections_Standard.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnManualSelections_Polygon
        '
        Me.TSBtnManualSelections_Polygon.AccessibleDescription = "Polygon Selection"
        Me.TSBtnManualSelections_Polygon.AccessibleName = "Polygon Selection"
        Me.TSBtnManualSelections_Polygon.Name = "TSBtnManualSelections_Polygon"
        Me.TSBtnManualSelections_Polygon.Text = "Polygon Selection"
        Me.TSBtnManualSelections_Polygon.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnManualSelections_Free
        '
        Me.TSBtnManualSelections_Free.AccessibleDescription = "Free Selection"
        Me.TSBtnManualSelections_Free.AccessibleName = "Free Selection"
        Me.TSBtnManualSelections_Free.Name = "TSBtnManualSelections_Free"
        Me.TSBtnManualSelections_Free.Text = "Free Selection"
        Me.TSBtnManualSelections_Free.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnManualSelections_Brush
        '
        Me.TSBtnManualSelections_Brush.AccessibleDescription = "Selection Brush"
        Me.TSBtnManualSelections_Brush.AccessibleName = "Selection Brush"
        Me.TSBtnManualSelections_Brush.Name = "TSBtnManualSelections_Brush"
        Me.TSBtnManualSelections_Brush.Text = "Selection Brush"
        Me.TSBtnManualSelections_Brush.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'TSBtnSmartSelections
        '
        Me.TSBtnSmartSelections.AccessibleDescription = "Smart Selections"
        Me.TSBtnSmartSelections.AccessibleName = "Smart Selections"
        Me.TSBtnSmartSelections.AutoSize = False
        Me.TSBtnSmartSelections.Bounds = New System.Drawing.Rectangle(0, 0, 42, 27)
        Me.TSBtnSmartSelections.DefaultItem = Nothing
        Me.TSBtnSmartSelections.DisplayName = "CommandBarSplitButton1"
        Me.TSBtnSmartSelections.Image = CType(resources.GetObject("TSBtnSmartSelections.Image"), System.Drawing.Image)
        Me.TSBtnSmartSelections.Items.AddRange(New Telerik.WinControls.RadItem() {Me.TSBtnSmartSelections_MagicWand, Me.TSBtnSmartSelections_SuperWand, Me.TSBtnSmartSelections_MagneticSelection, Me.TSBtnSmartSelections_MagicSelectionBrush})
        Me.TSBtnSmartSelections.Name = "TSBtnSmartSelections"
        Me.TSBtnSmartSelections.StretchHorizontally = False
        Me.TSBtnSmartSelections.StretchVertically = False
        Me.TSBtnSmartSelections.Text = "Smart Selections"
        Me.TSBtnSmartSelections.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnSmartSelections_MagicWand
        '
        Me.TSBtnSmartSelections_MagicWand.AccessibleDescription = "and"
        Me.TSBtnSmartSelections_MagicWand.AccessibleName = "and"
        Me.TSBtnSmartSelections_MagicWand.Name = "TSBtnSmartSelections_MagicWand"
        Me.TSBtnSmartSelections_MagicWand.Text = "Magic Wand"
        Me.TSBtnSmartSelections_MagicWand.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnSmartSelections_SuperWand
        '
        Me.TSBtnSmartSelections_SuperWand.AccessibleDescription = "Super Wand"
        Me.TSBtnSmartSelections_SuperWand.AccessibleName = "Super Wand"
        Me.TSBtnSmartSelections_SuperWand.Name = "TSBtnSmartSelections_SuperWand"
        Me.TSBtnSmartSelections_SuperWand.Text = "Super Wand"
        Me.TSBtnSmartSelections_SuperWand.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnSmartSelections_MagneticSelection
        '
        Me.TSBtnSmartSelections_MagneticSelection.AccessibleDescription = "Magnetic Selection"
        Me.TSBtnSmartSelections_MagneticSelection.AccessibleName = "Magnetic Selection"
        Me.TSBtnSmartSelections_MagneticSelection.Name = "TSBtnSmartSelections_MagneticSelection"
        Me.TSBtnSmartSelections_MagneticSelection.Text = "Magnetic Selection"
        Me.TSBtnSmartSelections_MagneticSelection.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'TSBtnSmartSelections_MagicSelectionBrush
        '
        Me.TSBtnSmartSelections_MagicSelectionBrush.AccessibleDescription = "Magic Selection Brush"
        Me.TSBtnSmartSelections_MagicSelectionBrush.AccessibleName = "Magic Selection Brush"
        Me.TSBtnSmartSelections_MagicSelectionBrush.Name = "TSBtnSmartSelections_MagicSelectionBrush"
        Me.TSBtnSmartSelections_MagicSelectionBrush.Text = "Magic Selection Brush"
        Me.TSBtnSmartSelections_MagicSelectionBrush.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'TSBtnSelectionBrushes
        '
        Me.TSBtnSelectionBrushes.AccessibleDescription = "Selection Brushes"
        Me.TSBtnSelectionBrushes.AccessibleName = "Selection Brushes"
        Me.TSBtnSelectionBrushes.AutoSize = False
        Me.TSBtnSelectionBrushes.Bounds = New System.Drawing.Rectangle(0, 0, 42, 27)
        Me.TSBtnSelectionBrushes.DefaultItem = Nothing
        Me.TSBtnSelectionBrushes.DisplayName = "CommandBarSplitButton1"
        Me.TSBtnSelectionBrushes.Image = CType(resources.GetObject("TSBtnSelectionBrushes.Image"), System.Drawing.Image)
        Me.TSBtnSelectionBrushes.Items.AddRange(New Telerik.WinControls.RadItem() {Me.TSBtnManualSelections_BrushA, Me.TSBtnSmartSelections_MagicSelectionBrushA})
        Me.TSBtnSelectionBrushes.Name = "TSBtnSelectionBrushes"
        Me.TSBtnSelectionBrushes.StretchHorizontally = False
        Me.TSBtnSelectionBrushes.StretchVertically = False
        Me.TSBtnSelectionBrushes.Text = "Selection Brushes"
        Me.TSBtnSelectionBrushes.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnManualSelections_BrushA
        '
        Me.TSBtnManualSelections_BrushA.AccessibleDescription = "Selection Brush"
        Me.TSBtnManualSelections_BrushA.AccessibleName = "Selection Brush"
        Me.TSBtnManualSelections_BrushA.Name = "TSBtnManualSelections_BrushA"
        Me.TSBtnManualSelections_BrushA.Text = "Selection Brush"
        Me.TSBtnManualSelections_BrushA.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnSmartSelections_MagicSelectionBrushA
        '
        Me.TSBtnSmartSelections_MagicSelectionBrushA.AccessibleDescription = "Magic Selection Brush"
        Me.TSBtnSmartSelections_MagicSelectionBrushA.AccessibleName = "Magic Selection Brush"
        Me.TSBtnSmartSelections_MagicSelectionBrushA.Name = "TSBtnSmartSelections_MagicSelectionBrushA"
        Me.TSBtnSmartSelections_MagicSelectionBrushA.Text = "Magic Selection Brush"
        Me.TSBtnSmartSelections_MagicSelectionBrushA.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnSelectionMagnetic2
        '
        Me.TSBtnSelectionMagnetic2.AccessibleDescription = "CommandBarToggleButton1"
        Me.TSBtnSelectionMagnetic2.AccessibleName = "CommandBarToggleButton1"
        Me.TSBtnSelectionMagnetic2.AutoSize = False
        Me.TSBtnSelectionMagnetic2.Bounds = New System.Drawing.Rectangle(0, 0, 25, 27)
        Me.TSBtnSelectionMagnetic2.DisplayName = "CommandBarToggleButton1"
        Me.TSBtnSelectionMagnetic2.Image = CType(resources.GetObject("TSBtnSelectionMagnetic2.Image"), System.Drawing.Image)
        Me.TSBtnSelectionMagnetic2.Name = "TSBtnSelectionMagnetic2"
        Me.TSBtnSelectionMagnetic2.StretchHorizontally = False
        Me.TSBtnSelectionMagnetic2.StretchVertically = False
        Me.TSBtnSelectionMagnetic2.Text = "Magnetic Selection"
        Me.TSBtnSelectionMagnetic2.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarSeparator32
        '
        Me.CommandBarSeparator32.AccessibleDescription = "CommandBarSeparator32"
        Me.CommandBarSeparator32.AccessibleName = "CommandBarSeparator32"
        Me.CommandBarSeparator32.AngleTransform = 90.0!
        Me.CommandBarSeparator32.AutoSize = True
        Me.CommandBarSeparator32.DisplayName = "CommandBarSeparator32"
        Me.CommandBarSeparator32.Name = "CommandBarSeparator32"
        Me.CommandBarSeparator32.StretchVertically = False
        Me.CommandBarSeparator32.Visibility = Telerik.WinControls.ElementVisibility.Visible
        Me.CommandBarSeparator32.VisibleInOverflowMenu = False
        '
        'TSBtnTexts
        '
        Me.TSBtnTexts.AccessibleDescription = "Texts"
        Me.TSBtnTexts.AccessibleName = "Texts"
        Me.TSBtnTexts.AutoSize = False
        Me.TSBtnTexts.Bounds = New System.Drawing.Rectangle(0, 0, 42, 27)
        Me.TSBtnTexts.DefaultItem = Nothing
        Me.TSBtnTexts.DisplayName = "CommandBarSplitButton1"
        Me.TSBtnTexts.Image = CType(resources.GetObject("TSBtnTexts.Image"), System.Drawing.Image)
        Me.TSBtnTexts.Items.AddRange(New Telerik.WinControls.RadItem() {Me.TSBtnTextBlock, Me.TSBtnShapedText, Me.TSBtnTextsBrowser})
        Me.TSBtnTexts.Name = "TSBtnTexts"
        Me.TSBtnTexts.StretchHorizontally = False
        Me.TSBtnTexts.StretchVertically = False
        Me.TSBtnTexts.Text = "Texts"
        Me.TSBtnTexts.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnTextBlock
        '
        Me.TSBtnTextBlock.AccessibleDescription = "Text Block"
        Me.TSBtnTextBlock.AccessibleName = "Text Block"
        Me.TSBtnTextBlock.Name = "TSBtnTextBlock"
        Me.TSBtnTextBlock.Text = "Text Block"
        Me.TSBtnTextBlock.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnShapedText
        '
        Me.TSBtnShapedText.AccessibleDescription = "Shaped Text"
        Me.TSBtnShapedText.AccessibleName = "Shaped Text"
        Me.TSBtnShapedText.Name = "TSBtnShapedText"
        Me.TSBtnShapedText.Text = "Text Over Path"
        Me.TSBtnShapedText.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnTextsBrowser
        '
        Me.TSBtnTextsBrowser.AccessibleDescription = "Texts Browser"
        Me.TSBtnTextsBrowser.AccessibleName = "Texts Browser"
        Me.TSBtnTextsBrowser.Name = "TSBtnTextsBrowser"
        Me.TSBtnTextsBrowser.Text = "Texts Templates Browser"
        Me.TSBtnTextsBrowser.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnShapes
        '
        Me.TSBtnShapes.AccessibleDescription = "Shapes"
        Me.TSBtnShapes.AccessibleName = "Shapes"
        Me.TSBtnShapes.AutoSize = False
        Me.TSBtnShapes.Bounds = New System.Drawing.Rectangle(0, 0, 42, 27)
        Me.TSBtnShapes.DefaultItem = Nothing
        Me.TSBtnShapes.DisplayName = "CommandBarSplitButton1"
        Me.TSBtnShapes.Image = CType(resources.GetObject("TSBtnShapes.Image"), System.Drawing.Image)
        Me.TSBtnShapes.Items.AddRange(New Telerik.WinControls.RadItem() {Me.TSBtnCommonShapes, Me.TSBtnCustomShapes, Me.TSBtnShapesBrowser})
        Me.TSBtnShapes.Name = "TSBtnShapes"
        Me.TSBtnShapes.StretchHorizontally = False
        Me.TSBtnShapes.StretchVertically = False
        Me.TSBtnShapes.Text = "Shapes"
        Me.TSBtnShapes.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnCommonShapes
        '
        Me.TSBtnCommonShapes.AccessibleDescription = "Common/Pre-Made Shapes"
        Me.TSBtnCommonShapes.AccessibleName = "Common/Pre-Made Shapes"
        Me.TSBtnCommonShapes.Name = "TSBtnCommonShapes"
        Me.TSBtnCommonShapes.Text = "Common/Pre-Made Shapes"
        Me.TSBtnCommonShapes.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnCustomShapes
        '
        Me.TSBtnCustomShapes.AccessibleDescription = "Custom Shapes"
        Me.TSBtnCustomShapes.AccessibleName = "Custom Shapes"
        Me.TSBtnCustomShapes.Name = "TSBtnCustomShapes"
        Me.TSBtnCustomShapes.Text = "Custom Shapes"
        Me.TSBtnCustomShapes.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnShapesBrowser
        '
        Me.TSBtnShapesBrowser.AccessibleDescription = "Shapes Templates"
        Me.TSBtnShapesBrowser.AccessibleName = "Shapes Templates"
        Me.TSBtnShapesBrowser.Name = "TSBtnShapesBrowser"
        Me.TSBtnShapesBrowser.Text = "Shapes Templates Browser"
        Me.TSBtnShapesBrowser.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnLinesAndCurves
        '
        Me.TSBtnLinesAndCurves.AccessibleDescription = "Lines && Curves"
        Me.TSBtnLinesAndCurves.AccessibleName = "Lines && Curves"
        Me.TSBtnLinesAndCurves.AutoSize = False
        Me.TSBtnLinesAndCurves.Bounds = New System.Drawing.Rectangle(0, 0, 42, 27)
        Me.TSBtnLinesAndCurves.DefaultItem = Nothing
        Me.TSBtnLinesAndCurves.DisplayName = "CommandBarSplitButton1"
        Me.TSBtnLinesAndCurves.Image = CType(resources.GetObject("TSBtnLinesAndCurves.Image"), System.Drawing.Image)
        Me.TSBtnLinesAndCurves.Items.AddRange(New Telerik.WinControls.RadItem() {Me.TSBtnLines, Me.TsBtnContLines, Me.TSBtnCurves, Me.TSBtnLinesBrowser})
        Me.TSBtnLinesAndCurves.Name = "TSBtnLinesAndCurves"
        Me.TSBtnLinesAndCurves.StretchHorizontally = False
        Me.TSBtnLinesAndCurves.StretchVertically = False
        Me.TSBtnLinesAndCurves.Text = "Lines && Curves"
        Me.TSBtnLinesAndCurves.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnLines
        '
        Me.TSBtnLines.AccessibleDescription = "Lines"
        Me.TSBtnLines.AccessibleName = "Lines"
        Me.TSBtnLines.Name = "TSBtnLines"
        Me.TSBtnLines.Text = "Lines"
        Me.TSBtnLines.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TsBtnContLines
        '
        Me.TsBtnContLines.AccessibleDescription = "Continues Lines"
        Me.TsBtnContLines.AccessibleName = "Continues Lines"
        Me.TsBtnContLines.Name = "TsBtnContLines"
        Me.TsBtnContLines.Text = "Continues Lines"
        Me.TsBtnContLines.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnCurves
        '
        Me.TSBtnCurves.AccessibleDescription = "Curves"
        Me.TSBtnCurves.AccessibleName = "Curves"
        Me.TSBtnCurves.Name = "TSBtnCurves"
        Me.TSBtnCurves.Text = "Curves"
        Me.TSBtnCurves.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnLinesBrowser
        '
        Me.TSBtnLinesBrowser.AccessibleDescription = "Texts Templates"
        Me.TSBtnLinesBrowser.AccessibleName = "Texts Templates"
        Me.TSBtnLinesBrowser.Name = "TSBtnLinesBrowser"
        Me.TSBtnLinesBrowser.Text = "Lines Templates Browser"
        Me.TSBtnLinesBrowser.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarSeparator33
        '
        Me.CommandBarSeparator33.AccessibleDescription = "CommandBarSeparator33"
        Me.CommandBarSeparator33.AccessibleName = "CommandBarSeparator33"
        Me.CommandBarSeparator33.AngleTransform = 90.0!
        Me.CommandBarSeparator33.AutoSize = True
        Me.CommandBarSeparator33.DisplayName = "CommandBarSeparator33"
        Me.CommandBarSeparator33.Name = "CommandBarSeparator33"
        Me.CommandBarSeparator33.StretchVertically = False
        Me.CommandBarSeparator33.Visibility = Telerik.WinControls.ElementVisibility.Visible
        Me.CommandBarSeparator33.VisibleInOverflowMenu = False
        '
        'TSBtnAutoFills
        '
        Me.TSBtnAutoFills.AccessibleDescription = "Auto Fills"
        Me.TSBtnAutoFills.AccessibleName = "Auto Fills"
        Me.TSBtnAutoFills.AutoSize = False
        Me.TSBtnAutoFills.Bounds = New System.Drawing.Rectangle(0, 0, 42, 27)
        Me.TSBtnAutoFills.DefaultItem = Nothing
        Me.TSBtnAutoFills.DisplayName = "CommandBarSplitButton1"
        Me.TSBtnAutoFills.Image = CType(resources.GetObject("TSBtnAutoFills.Image"), System.Drawing.Image)
        Me.TSBtnAutoFills.Items.AddRange(New Telerik.WinControls.RadItem() {Me.TSBtnFloodFill, Me.TSBtnMagicFill})
        Me.TSBtnAutoFills.Name = "TSBtnAutoFills"
        Me.TSBtnAutoFills.StretchHorizontally = False
        Me.TSBtnAutoFills.StretchVertically = False
        Me.TSBtnAutoFills.Text = "Auto Fills"
        Me.TSBtnAutoFills.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnFloodFill
        '
        Me.TSBtnFloodFill.AccessibleDescription = "Flood Fill"
        Me.TSBtnFloodFill.AccessibleName = "Flood Fill"
        Me.TSBtnFloodFill.Name = "TSBtnFloodFill"
        Me.TSBtnFloodFill.Text = "Flood Fill"
        Me.TSBtnFloodFill.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnMagicFill
        '
        Me.TSBtnMagicFill.AccessibleDescription = "Magic Fill/Background Clear"
        Me.TSBtnMagicFill.AccessibleName = "Magic Fill/Background Clear"
        Me.TSBtnMagicFill.Name = "TSBtnMagicFill"
        Me.TSBtnMagicFill.Text = "Magic Fill/Background Clear"
        Me.TSBtnMagicFill.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnPaintBrushes
        '
        Me.TSBtnPaintBrushes.AccessibleDescription = "Paint Brushes"
        Me.TSBtnPaintBrushes.AccessibleName = "Paint Brushes"
        Me.TSBtnPaintBrushes.AutoSize = False
        Me.TSBtnPaintBrushes.Bounds = New System.Drawing.Rectangle(0, 0, 42, 27)
        Me.TSBtnPaintBrushes.DefaultItem = Nothing
        Me.TSBtnPaintBrushes.DisplayName = "CommandBarSplitButton1"
        Me.TSBtnPaintBrushes.DrawText = False
        Me.TSBtnPaintBrushes.Image = CType(resources.GetObject("TSBtnPaintBrushes.Image"), System.Drawing.Image)
        Me.TSBtnPaintBrushes.Items.AddRange(New Telerik.WinControls.RadItem() {Me.TSBtnPaintBrushesGeo, Me.TSBtnPaintAirBrush, Me.TSBtnSprayBrush, Me.TSBtnMarkerBrush, Me.TSBtnChalkBrush, Me.TSBtnPencilBrush, Me.TSBtnPenBrush, Me.TSBtnSinglePixelPenBrush, Me.TSBtnPaintBrushesTemplates})
        Me.TSBtnPaintBrushes.Name = "TSBtnPaintBrushes"
        Me.TSBtnPaintBrushes.StretchHorizontally = False
        Me.TSBtnPaintBrushes.StretchVertically = False
        Me.TSBtnPaintBrushes.Text = "Paint Brushes"
        Me.TSBtnPaintBrushes.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnPaintBrushesGeo
        '
        Me.TSBtnPaintBrushesGeo.AccessibleDescription = "RadMenuItem3"
        Me.TSBtnPaintBrushesGeo.AccessibleName = "RadMenuItem3"
        Me.TSBtnPaintBrushesGeo.Name = "TSBtnPaintBrushesGeo"
        Me.TSBtnPaintBrushesGeo.Text = "Paint Brush"
        Me.TSBtnPaintBrushesGeo.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnPaintAirBrush
        '
        Me.TSBtnPaintAirBrush.AccessibleDescription = "Air Brush"
        Me.TSBtnPaintAirBrush.AccessibleName = "Air Brush"
        Me.TSBtnPaintAirBrush.Name = "TSBtnPaintAirBrush"
        Me.TSBtnPaintAirBrush.Text = "Air Brush"
        Me.TSBtnPaintAirBrush.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnSprayBrush
        '
        Me.TSBtnSprayBrush.AccessibleDescription = "Spray"
        Me.TSBtnSprayBrush.AccessibleName = "Spray"
        Me.TSBtnSprayBrush.Name = "TSBtnSprayBrush"
        Me.TSBtnSprayBrush.Text = "Spray"
        Me.TSBtnSprayBrush.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnMarkerBrush
        '
        Me.TSBtnMarkerBrush.AccessibleDescription = "Marker"
        Me.TSBtnMarkerBrush.AccessibleName = "Marker"
        Me.TSBtnMarkerBrush.Name = "TSBtnMarkerBrush"
        Me.TSBtnMarkerBrush.Text = "Marker"
        Me.TSBtnMarkerBrush.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnChalkBrush
        '
        Me.TSBtnChalkBrush.AccessibleDescription = "Chalk"
        Me.TSBtnChalkBrush.AccessibleName = "Chalk"
        Me.TSBtnChalkBrush.Name = "TSBtnChalkBrush"
        Me.TSBtnChalkBrush.Text = "Chalk"
        Me.TSBtnChalkBrush.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnPencilBrush
        '
        Me.TSBtnPencilBrush.AccessibleDescription = "Pencil"
        Me.TSBtnPencilBrush.AccessibleName = "Pencil"
        Me.TSBtnPencilBrush.Name = "TSBtnPencilBrush"
        Me.TSBtnPencilBrush.Text = "Pencil"
        Me.TSBtnPencilBrush.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnPenBrush
        '
        Me.TSBtnPenBrush.AccessibleDescription = "Pen"
        Me.TSBtnPenBrush.AccessibleName = "Pen"
        Me.TSBtnPenBrush.Name = "TSBtnPenBrush"
        Me.TSBtnPenBrush.Text = "Pen"
        Me.TSBtnPenBrush.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnSinglePixelPenBrush
        '
        Me.TSBtnSinglePixelPenBrush.AccessibleDescription = "Single Pixel Pen"
        Me.TSBtnSinglePixelPenBrush.AccessibleName = "Single Pixel Pen"
        Me.TSBtnSinglePixelPenBrush.Name = "TSBtnSinglePixelPenBrush"
        Me.TSBtnSinglePixelPenBrush.Text = "Single Pixel Pen"
        Me.TSBtnSinglePixelPenBrush.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnPaintBrushesTemplates
        '
        Me.TSBtnPaintBrushesTemplates.AccessibleDescription = "RadMenuItem4"
        Me.TSBtnPaintBrushesTemplates.AccessibleName = "RadMenuItem4"

    End Sub

End Class
