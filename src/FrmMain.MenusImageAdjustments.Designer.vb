Partial Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        '
        'MenuThemeHighContrast
        '
        Me.MenuThemeHighContrast.Name = "MenuThemeHighContrast"
        Me.MenuThemeHighContrast.Text = "High Contrast Black"
        Me.MenuThemeHighContrast.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuThemeSilver
        '
        Me.MenuThemeSilver.AccessibleDescription = "High Contrast"
        Me.MenuThemeSilver.AccessibleName = "High Contrast"
        Me.MenuThemeSilver.Name = "MenuThemeSilver"
        Me.MenuThemeSilver.Text = "Silver"
        Me.MenuThemeSilver.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuIconSize
        '
        Me.MenuIconSize.AccessibleDescription = "Toolbars Icons Size"
        Me.MenuIconSize.AccessibleName = "Toolbars Icons Size"
        Me.MenuIconSize.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuSetIconSize16, Me.MenuSetIconSize24})
        Me.MenuIconSize.Name = "MenuIconSize"
        Me.MenuIconSize.Text = "Toolbars Icons and Texts Size"
        Me.MenuIconSize.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSetIconSize16
        '
        Me.MenuSetIconSize16.AccessibleDescription = "Small (16x16)"
        Me.MenuSetIconSize16.AccessibleName = "Small (16x16)"
        Me.MenuSetIconSize16.Name = "MenuSetIconSize16"
        Me.MenuSetIconSize16.Text = "Small (16x16)"
        Me.MenuSetIconSize16.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSetIconSize24
        '
        Me.MenuSetIconSize24.AccessibleDescription = "Medium (24x24)"
        Me.MenuSetIconSize24.AccessibleName = "Medium (24x24)"
        Me.MenuSetIconSize24.Name = "MenuSetIconSize24"
        Me.MenuSetIconSize24.Text = "Medium (24x24)"
        Me.MenuSetIconSize24.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuResetView
        '
        Me.MenuResetView.AccessibleDescription = "Re&set View..."
        Me.MenuResetView.AccessibleName = "Re&set View..."
        Me.MenuResetView.Name = "MenuResetView"
        Me.MenuResetView.Text = "Re&set View..."
        Me.MenuResetView.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuImage
        '
        Me.MenuImage.AccessibleDescription = "Image"
        Me.MenuImage.AccessibleName = "Image"
        Me.MenuImage.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuFlipH, Me.MenuFlipV, Me.MenuFlipHV, Me.MenuImageRotate, Me.RadMenuSeparatorItem15, Me.MenuAdjustCanvas, Me.MenuResize, Me.RadMenuSeparatorItem20, Me.MenuColorReplace, Me.MenuColorCurves, Me.MenuColorChannels, Me.MenuColorDepth, Me.MenuHistogram, Me.RadMenuSeparatorItem33, Me.MenuSaveasBitmapTexture, Me.MenuSaveasBitmapPattern, Me.MenuSaveasBitmapBrush, Me.RadMenuSeparatorItem34, Me.MenuEXIFandInfo})
        Me.MenuImage.Margin = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.MenuImage.Name = "MenuImage"
        Me.MenuImage.Text = "&Image"
        Me.MenuImage.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuFlipH
        '
        Me.MenuFlipH.AccessibleDescription = "Flip &Horizontally (Mirror)"
        Me.MenuFlipH.AccessibleName = "Flip &Horizontally (Mirror)"
        Me.MenuFlipH.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuFlipH_SelectedLayers, Me.MenuFlipH_AllLayers, Me.MenuFlipH_SelectedArea})
        Me.MenuFlipH.Name = "MenuFlipH"
        Me.MenuFlipH.Text = "Flip &Horizontally (Mirror)"
        Me.MenuFlipH.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuFlipH_SelectedLayers
        '
        Me.MenuFlipH_SelectedLayers.AccessibleDescription = "&Selected Layers && Objects"
        Me.MenuFlipH_SelectedLayers.AccessibleName = "&Selected Layers && Objects"
        Me.MenuFlipH_SelectedLayers.Name = "MenuFlipH_SelectedLayers"
        Me.MenuFlipH_SelectedLayers.Text = "&Selected Layers && Objects"
        Me.MenuFlipH_SelectedLayers.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuFlipH_AllLayers
        '
        Me.MenuFlipH_AllLayers.AccessibleDescription = "&Entire Image (Canvas)"
        Me.MenuFlipH_AllLayers.AccessibleName = "&Entire Image (Canvas)"
        Me.MenuFlipH_AllLayers.Name = "MenuFlipH_AllLayers"
        Me.MenuFlipH_AllLayers.Text = "&Entire Image (Canvas)"
        Me.MenuFlipH_AllLayers.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuFlipH_SelectedArea
        '
        Me.MenuFlipH_SelectedArea.AccessibleDescription = "Selected A&rea"
        Me.MenuFlipH_SelectedArea.AccessibleName = "Selected A&rea"
        Me.MenuFlipH_SelectedArea.Name = "MenuFlipH_SelectedArea"
        Me.MenuFlipH_SelectedArea.Text = "Selected A&rea"
        Me.MenuFlipH_SelectedArea.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuFlipV
        '
        Me.MenuFlipV.AccessibleDescription = "Flip &Vertically"
        Me.MenuFlipV.AccessibleName = "Flip &Vertically"
        Me.MenuFlipV.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuFlipV_SelectedLayers, Me.MenuFlipV_AllLayers, Me.MenuFlipV_SelectedArea})
        Me.MenuFlipV.Name = "MenuFlipV"
        Me.MenuFlipV.Text = "Flip &Vertically"
        Me.MenuFlipV.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuFlipV_SelectedLayers
        '
        Me.MenuFlipV_SelectedLayers.AccessibleDescription = "&Selected Layers && Objects"
        Me.MenuFlipV_SelectedLayers.AccessibleName = "&Selected Layers && Objects"
        Me.MenuFlipV_SelectedLayers.Name = "MenuFlipV_SelectedLayers"
        Me.MenuFlipV_SelectedLayers.Text = "&Selected Layers && Objects"
        Me.MenuFlipV_SelectedLayers.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuFlipV_AllLayers
        '
        Me.MenuFlipV_AllLayers.AccessibleDescription = "&Entire Image (Canvas)"
        Me.MenuFlipV_AllLayers.AccessibleName = "&Entire Image (Canvas)"
        Me.MenuFlipV_AllLayers.Name = "MenuFlipV_AllLayers"
        Me.MenuFlipV_AllLayers.Text = "&Entire Image (Canvas)"
        Me.MenuFlipV_AllLayers.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuFlipV_SelectedArea
        '
        Me.MenuFlipV_SelectedArea.AccessibleDescription = "Selected A&rea"
        Me.MenuFlipV_SelectedArea.AccessibleName = "Selected A&rea"
        Me.MenuFlipV_SelectedArea.Name = "MenuFlipV_SelectedArea"
        Me.MenuFlipV_SelectedArea.Text = "Selected A&rea"
        Me.MenuFlipV_SelectedArea.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuFlipHV
        '
        Me.MenuFlipHV.AccessibleDescription = "Flip &Both"
        Me.MenuFlipHV.AccessibleName = "Flip &Both"
        Me.MenuFlipHV.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuFlipHV_SelectedLayers, Me.MenuFlipHV_AllLayers, Me.MenuFlipHV_SelectedArea})
        Me.MenuFlipHV.Name = "MenuFlipHV"
        Me.MenuFlipHV.Text = "Flip &Both"
        Me.MenuFlipHV.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuFlipHV_SelectedLayers
        '
        Me.MenuFlipHV_SelectedLayers.AccessibleDescription = "&Selected Layers && Objects"
        Me.MenuFlipHV_SelectedLayers.AccessibleName = "&Selected Layers && Objects"
        Me.MenuFlipHV_SelectedLayers.Name = "MenuFlipHV_SelectedLayers"
        Me.MenuFlipHV_SelectedLayers.Text = "&Selected Layers && Objects"
        Me.MenuFlipHV_SelectedLayers.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuFlipHV_AllLayers
        '
        Me.MenuFlipHV_AllLayers.AccessibleDescription = "&Entire Image (Canvas)"
        Me.MenuFlipHV_AllLayers.AccessibleName = "&Entire Image (Canvas)"
        Me.MenuFlipHV_AllLayers.Name = "MenuFlipHV_AllLayers"
        Me.MenuFlipHV_AllLayers.Text = "&Entire Image (Canvas)"
        Me.MenuFlipHV_AllLayers.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuFlipHV_SelectedArea
        '
        Me.MenuFlipHV_SelectedArea.AccessibleDescription = "Selected A&rea"
        Me.MenuFlipHV_SelectedArea.AccessibleName = "Selected A&rea"
        Me.MenuFlipHV_SelectedArea.Name = "MenuFlipHV_SelectedArea"
        Me.MenuFlipHV_SelectedArea.Text = "Selected A&rea"
        Me.MenuFlipHV_SelectedArea.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuImageRotate
        '
        Me.MenuImageRotate.AccessibleDescription = "Rotate..."
        Me.MenuImageRotate.AccessibleName = "Rotate..."
        Me.MenuImageRotate.Name = "MenuImageRotate"
        Me.MenuImageRotate.Text = "&Rotate..."
        Me.MenuImageRotate.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem15
        '
        Me.RadMenuSeparatorItem15.AccessibleDescription = "RadMenuSeparatorItem15"
        Me.RadMenuSeparatorItem15.AccessibleName = "RadMenuSeparatorItem15"
        Me.RadMenuSeparatorItem15.Name = "RadMenuSeparatorItem15"
        Me.RadMenuSeparatorItem15.Text = "RadMenuSeparatorItem15"
        Me.RadMenuSeparatorItem15.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuAdjustCanvas
        '
        Me.MenuAdjustCanvas.AccessibleDescription = "Adjust &Canvas Size && Resolution..."
        Me.MenuAdjustCanvas.AccessibleName = "Adjust &Canvas Size && Resolution..."
        Me.MenuAdjustCanvas.Name = "MenuAdjustCanvas"
        Me.MenuAdjustCanvas.Text = "Adjust &Canvas Size && Resolution..."
        Me.MenuAdjustCanvas.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuResize
        '
        Me.MenuResize.AccessibleDescription = "Resize..."
        Me.MenuResize.AccessibleName = "Resize..."
        Me.MenuResize.Name = "MenuResize"
        Me.MenuResize.Text = "R&esize..."
        Me.MenuResize.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem20
        '
        Me.RadMenuSeparatorItem20.AccessibleDescription = "RadMenuSeparatorItem20"
        Me.RadMenuSeparatorItem20.AccessibleName = "RadMenuSeparatorItem20"
        Me.RadMenuSeparatorItem20.Name = "RadMenuSeparatorItem20"
        Me.RadMenuSeparatorItem20.Text = "RadMenuSeparatorItem20"
        Me.RadMenuSeparatorItem20.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuColorReplace
        '
        Me.MenuColorReplace.AccessibleDescription = "Color &Replace..."
        Me.MenuColorReplace.AccessibleName = "Color &Replace..."
        Me.MenuColorReplace.Name = "MenuColorReplace"
        Me.MenuColorReplace.Text = "Color &Replace..."
        Me.MenuColorReplace.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuColorCurves
        '
        Me.MenuColorCurves.AccessibleDescription = "Color Curve&s..."
        Me.MenuColorCurves.AccessibleName = "Color Curve&s..."
        Me.MenuColorCurves.Name = "MenuColorCurves"
        Me.MenuColorCurves.Text = "Color Curve&s..."
        Me.MenuColorCurves.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuColorChannels
        '
        Me.MenuColorChannels.AccessibleDescription = "Channe&ls"
        Me.MenuColorChannels.AccessibleName = "Channe&ls"
        Me.MenuColorChannels.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuSplittoRGB, Me.MenuCombineFromRGB})
        Me.MenuColorChannels.Name = "MenuColorChannels"
        Me.MenuColorChannels.Text = "Channe&ls"
        Me.MenuColorChannels.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSplittoRGB
        '
        Me.MenuSplittoRGB.AccessibleDescription = "&Split to RGB"
        Me.MenuSplittoRGB.AccessibleName = "&Split to RGB"
        Me.MenuSplittoRGB.Name = "MenuSplittoRGB"
        Me.MenuSplittoRGB.Text = "&Split to RGB"
        Me.MenuSplittoRGB.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuCombineFromRGB
        '
        Me.MenuCombineFromRGB.AccessibleDescription = "Combine from RGB..."
        Me.MenuCombineFromRGB.AccessibleName = "Combine from RGB..."
        Me.MenuCombineFromRGB.Name = "MenuCombineFromRGB"
        Me.MenuCombineFromRGB.Text = "Combine from RGB..."
        Me.MenuCombineFromRGB.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuColorDepth
        '
        Me.MenuColorDepth.AccessibleDescription = "Color &Depth"
        Me.MenuColorDepth.AccessibleName = "Color &Depth"
        Me.MenuColorDepth.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuConvertToBWDithering, Me.MenuConvertToBWFine, Me.MenuConvertToBWAutoTH, Me.MenuConvertToBWCustom, Me.RadMenuSeparatorItem21, Me.MenuCustomizeNumberOfColors, Me.MenuCountNumberOfColors})
        Me.MenuColorDepth.Name = "MenuColorDepth"
        Me.MenuColorDepth.Text = "Color &Depth"
        Me.MenuColorDepth.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuConvertToBWDithering
        '
        Me.MenuConvertToBWDithering.AccessibleDescription = "Convert to B/W (&Dithering Order)"
        Me.MenuConvertToBWDithering.AccessibleName = "Convert to B/W (&Dithering Order)"
        Me.MenuConvertToBWDithering.Name = "MenuConvertToBWDithering"
        Me.MenuConvertToBWDithering.Text = "Convert to B/W (&Dithering Order)"
        Me.MenuConvertToBWDithering.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuConvertToBWFine
        '
        Me.MenuConvertToBWFine.AccessibleDescription = "Convert to B/W (&Fine Order)"
        Me.MenuConvertToBWFine.AccessibleName = "Convert to B/W (&Fine Order)"
        Me.MenuConvertToBWFine.Name = "MenuConvertToBWFine"
        Me.MenuConvertToBWFine.Text = "Convert to B/W (&Fine Order)"
        Me.MenuConvertToBWFine.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuConvertToBWAutoTH
        '
        Me.MenuConvertToBWAutoTH.AccessibleDescription = "Convert to B/W (&Auto T.H.)"
        Me.MenuConvertToBWAutoTH.AccessibleName = "Convert to B/W (&Auto T.H.)"
        Me.MenuConvertToBWAutoTH.Name = "MenuConvertToBWAutoTH"
        Me.MenuConvertToBWAutoTH.Text = "Convert to B/W (&Auto T.H.)"
        Me.MenuConvertToBWAutoTH.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuConvertToBWCustom
        '
        Me.MenuConvertToBWCustom.AccessibleDescription = "Convert to B/W &Customize..."
        Me.MenuConvertToBWCustom.AccessibleName = "Convert to B/W &Customize..."
        Me.MenuConvertToBWCustom.Name = "MenuConvertToBWCustom"
        Me.MenuConvertToBWCustom.Text = "Convert to B/W &Customize..."
        Me.MenuConvertToBWCustom.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem21
        '
        Me.RadMenuSeparatorItem21.AccessibleDescription = "RadMenuSeparatorItem21"
        Me.RadMenuSeparatorItem21.AccessibleName = "RadMenuSeparatorItem21"
        Me.RadMenuSeparatorItem21.Name = "RadMenuSeparatorItem21"
        Me.RadMenuSeparatorItem21.Text = "RadMenuSeparatorItem21"
        Me.RadMenuSeparatorItem21.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuCustomizeNumberOfColors
        '
        Me.MenuCustomizeNumberOfColors.AccessibleDescription = "Customize &Number of Colors..."
        Me.MenuCustomizeNumberOfColors.AccessibleName = "Customize &Number of Colors..."
        Me.MenuCustomizeNumberOfColors.Name = "MenuCustomizeNumberOfColors"
        Me.MenuCustomizeNumberOfColors.Text = "Customize &Number of Colors..."
        Me.MenuCustomizeNumberOfColors.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuCountNumberOfColors
        '
        Me.MenuCountNumberOfColors.AccessibleDescription = "C&ount Number of Colors..."
        Me.MenuCountNumberOfColors.AccessibleName = "C&ount Number of Colors..."
        Me.MenuCountNumberOfColors.Name = "MenuCountNumberOfColors"
        Me.MenuCountNumberOfColors.Text = "C&ount Number of Colors..."
        Me.MenuCountNumberOfColors.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuHistogram
        '
        Me.MenuHistogram.AccessibleDescription = "H&istogram (View, Stretch, Equalize)..."
        Me.MenuHistogram.AccessibleName = "H&istogram (View, Stretch, Equalize)..."
        Me.MenuHistogram.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuHistogramView, Me.MenuHistogramAdjustsSaturationAndLuminance, Me.MenuHistogramAutoEqualize})
        Me.MenuHistogram.Name = "MenuHistogram"
        Me.MenuHistogram.Text = "H&istogram"
        Me.MenuHistogram.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuHistogramView
        '
        Me.MenuHistogramView.AccessibleDescription = "H&istogram (View, Stretch, Equalize)..."
        Me.MenuHistogramView.AccessibleName = "H&istogram (View, Stretch, Equalize)..."
        Me.MenuHistogramView.Name = "MenuHistogramView"
        Me.MenuHistogramView.Text = "H&istogram (View, Stretch, Equalize)..."
        Me.MenuHistogramView.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuHistogramAdjustsSaturationAndLuminance
        '
        Me.MenuHistogramAdjustsSaturationAndLuminance.AccessibleDescription = "&Adjusts Saturation && Luminance Histogram..."
        Me.MenuHistogramAdjustsSaturationAndLuminance.AccessibleName = "&Adjusts Saturation && Luminance Histogram..."
        Me.MenuHistogramAdjustsSaturationAndLuminance.Name = "MenuHistogramAdjustsSaturationAndLuminance"
        Me.MenuHistogramAdjustsSaturationAndLuminance.Text = "&Adjusts Saturation && Luminance Histogram..."
        Me.MenuHistogramAdjustsSaturationAndLuminance.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuHistogramAutoEqualize
        '
        Me.MenuHistogramAutoEqualize.AccessibleDescription = "Auto &Equalize"
        Me.MenuHistogramAutoEqualize.AccessibleName = "Auto &Equalize"
        Me.MenuHistogramAutoEqualize.Name = "MenuHistogramAutoEqualize"
        Me.MenuHistogramAutoEqualize.Text = "Auto &Equalize"
        Me.MenuHistogramAutoEqualize.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem33
        '
        Me.RadMenuSeparatorItem33.AccessibleDescription = "RadMenuSeparatorItem33"
        Me.RadMenuSeparatorItem33.AccessibleName = "RadMenuSeparatorItem33"
        Me.RadMenuSeparatorItem33.Name = "RadMenuSeparatorItem33"
        Me.RadMenuSeparatorItem33.Text = "RadMenuSeparatorItem33"
        Me.RadMenuSeparatorItem33.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSaveasBitmapTexture
        '
        Me.MenuSaveasBitmapTexture.AccessibleDescription = "Save as Bitmap Te&xture......"
        Me.MenuSaveasBitmapTexture.AccessibleName = "Save as Bitmap Te&xture......"
        Me.MenuSaveasBitmapTexture.Name = "MenuSaveasBitmapTexture"
        Me.MenuSaveasBitmapTexture.Text = "Save as Bitmap Te&xture......"
        Me.MenuSaveasBitmapTexture.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSaveasBitmapPattern
        '
        Me.MenuSaveasBitmapPattern.AccessibleDescription = "Save as Bitmap Pa&ttern..."
        Me.MenuSaveasBitmapPattern.AccessibleName = "Save as Bitmap Pa&ttern..."
        Me.MenuSaveasBitmapPattern.Name = "MenuSaveasBitmapPattern"
        Me.MenuSaveasBitmapPattern.Text = "Save as Bitmap Pa&ttern..."
        Me.MenuSaveasBitmapPattern.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSaveasBitmapBrush
        '
        Me.MenuSaveasBitmapBrush.AccessibleDescription = "Save as Bitmap Br&ush..."
        Me.MenuSaveasBitmapBrush.AccessibleName = "Save as Bitmap Br&ush..."
        Me.MenuSaveasBitmapBrush.Name = "MenuSaveasBitmapBrush"
        Me.MenuSaveasBitmapBrush.Text = "Save as Bitmap Br&ush..."
        Me.MenuSaveasBitmapBrush.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem34
        '
        Me.RadMenuSeparatorItem34.AccessibleDescription = "RadMenuSeparatorItem34"
        Me.RadMenuSeparatorItem34.AccessibleName = "RadMenuSeparatorItem34"
        Me.RadMenuSeparatorItem34.Name = "RadMenuSeparatorItem34"
        Me.RadMenuSeparatorItem34.Text = "RadMenuSeparatorItem34"
        Me.RadMenuSeparatorItem34.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuEXIFandInfo
        '
        Me.MenuEXIFandInfo.AccessibleDescription = "Image File In&formation and EXIF..."
        Me.MenuEXIFandInfo.AccessibleName = "Image File In&formation and EXIF..."
        Me.MenuEXIFandInfo.Name = "MenuEXIFandInfo"
        Me.MenuEXIFandInfo.Text = "Image File In&formation and EXIF..."
        Me.MenuEXIFandInfo.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuAdjustments
        '
        Me.MenuAdjustments.AccessibleDescription = "Adjustments"
        Me.MenuAdjustments.AccessibleName = "Adjustments"
        Me.MenuAdjustments.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuAutoCorrections, Me.MenuAutoBalance, Me.RadMenuSeparatorItem1, Me.MenuBrightnessContrast, Me.MenuRGB, Me.MenuRGBabs, Me.MenuHSL, Me.MenuHSV, Me.MenuColdWarm, Me.RadMenuSeparatorItem2, Me.MenuLogarithmStretch, Me.MenuExponentialStretch, Me.MenuColorEnhance, Me.MenuGammaCorrection, Me.MenuAdjustTemperature, Me.MenuGrayScale, Me.MenuNegative, Me.RadMenuSeparatorItem41, Me.MenuRetouchMask})
        Me.MenuAdjustments.Margin = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.MenuAdjustments.Name = "MenuAdjustments"
        Me.MenuAdjustments.Text = "&Adjustments"
        Me.MenuAdjustments.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuAutoCorrections
        '
        Me.MenuAutoCorrections.AccessibleDescription = "Auto Corrections"
        Me.MenuAutoCorrections.AccessibleName = "Auto Corrections"
        Me.MenuAutoCorrections.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuAutoBrightness, Me.MenuAutoContrast, Me.MenuAutoCorrectDarkPicture, Me.MenuAutoCrop, Me.MenuAutoMacroEnhance, Me.MenuAutoColors})
        Me.MenuAutoCorrections.Name = "MenuAutoCorrections"
        Me.MenuAutoCorrections.Text = "&Auto Corrections"
        Me.MenuAutoCorrections.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuAutoBrightness
        '
        Me.MenuAutoBrightness.AccessibleDescription = "Auto Brightness"
        Me.MenuAutoBrightness.AccessibleName = "Auto Brightness"
        Me.MenuAutoBrightness.Name = "MenuAutoBrightness"
        Me.MenuAutoBrightness.Text = "Auto &Brightness"
        Me.MenuAutoBrightness.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuAutoContrast
        '
        Me.MenuAutoContrast.AccessibleDescription = "RadMenuItem2"
        Me.MenuAutoContrast.AccessibleName = "RadMenuItem2"
        Me.MenuAutoContrast.Name = "MenuAutoContrast"
        Me.MenuAutoContrast.Text = "Auto &Contrast"
        Me.MenuAutoContrast.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuAutoCorrectDarkPicture
        '
        Me.MenuAutoCorrectDarkPicture.AccessibleDescription = "RadMenuItem3"
        Me.MenuAutoCorrectDarkPicture.AccessibleName = "RadMenuItem3"
        Me.MenuAutoCorrectDarkPicture.Name = "MenuAutoCorrectDarkPicture"
        Me.MenuAutoCorrectDarkPicture.Text = "Auto Correct &Dark Picture"
        Me.MenuAutoCorrectDarkPicture.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuAutoCrop
        '
        Me.MenuAutoCrop.AccessibleDescription = "Auto Crop (Trim)"
        Me.MenuAutoCrop.AccessibleName = "Auto Crop (Trim)"
        Me.MenuAutoCrop.Name = "MenuAutoCrop"
        Me.MenuAutoCrop.Text = "Auto Crop (&Trim)"
        Me.MenuAutoCrop.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuAutoMacroEnhance
        '
        Me.MenuAutoMacroEnhance.AccessibleDescription = "Auto &Macro Enhance"
        Me.MenuAutoMacroEnhance.AccessibleName = "Auto &Macro Enhance"
        Me.MenuAutoMacroEnhance.Name = "MenuAutoMacroEnhance"
        Me.MenuAutoMacroEnhance.Text = "Auto &Macro Enhance"
        Me.MenuAutoMacroEnhance.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuAutoColors
        '
        Me.MenuAutoColors.AccessibleDescription = "Auto Co&lors"
        Me.MenuAutoColors.AccessibleName = "Auto Co&lors"
        Me.MenuAutoColors.Name = "MenuAutoColors"
        Me.MenuAutoColors.Text = "Auto Co&lors"
        Me.MenuAutoColors.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuAutoBalance
        '
        Me.MenuAutoBalance.AccessibleDescription = "Auto &Balance"
        Me.MenuAutoBalance.AccessibleName = "Auto &Balance"
        Me.MenuAutoBalance.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuAutoWhiteBalance, Me.MenuPPPAutoWhiteBalance, Me.MenuAutoBlackWhiteBalance, Me.MenuWhiteBalanceGrayWorld})
        Me.MenuAutoBalance.Name = "MenuAutoBalance"
        Me.MenuAutoBalance.Text = "Auto &Balance"
        Me.MenuAutoBalance.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuAutoWhiteBalance
        '
        Me.MenuAutoWhiteBalance.AccessibleDescription = "Auto &White Balance"
        Me.MenuAutoWhiteBalance.AccessibleName = "Auto &White Balance"
        Me.MenuAutoWhiteBalance.Name = "MenuAutoWhiteBalance"
        Me.MenuAutoWhiteBalance.Text = "Auto &White Balance"
        Me.MenuAutoWhiteBalance.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPPPAutoWhiteBalance
        '
        Me.MenuPPPAutoWhiteBalance.AccessibleDescription = "&Classic White Balance"
        Me.MenuPPPAutoWhiteBalance.AccessibleName = "&Classic White Balance"
        Me.MenuPPPAutoWhiteBalance.Name = "MenuPPPAutoWhiteBalance"
        Me.MenuPPPAutoWhiteBalance.Text = "&Classic White Balance"
        Me.MenuPPPAutoWhiteBalance.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuAutoBlackWhiteBalance
        '
        Me.MenuAutoBlackWhiteBalance.AccessibleDescription = "Auto &Black && White Balance"
        Me.MenuAutoBlackWhiteBalance.AccessibleName = "Auto &Black && White Balance"
        Me.MenuAutoBlackWhiteBalance.Name = "MenuAutoBlackWhiteBalance"
        Me.MenuAutoBlackWhiteBalance.Text = "Auto &Black && White Balance"
        Me.MenuAutoBlackWhiteBalance.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuWhiteBalanceGrayWorld
        '
        Me.MenuWhiteBalanceGrayWorld.AccessibleDescription = "&Temperature Balance"
        Me.MenuWhiteBalanceGrayWorld.AccessibleName = "&Temperature Balance"
        Me.MenuWhiteBalanceGrayWorld.Name = "MenuWhiteBalanceGrayWorld"
        Me.MenuWhiteBalanceGrayWorld.Text = "&Temperature White Balance"
        Me.MenuWhiteBalanceGrayWorld.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem1
        '
        Me.RadMenuSeparatorItem1.AccessibleDescription = "RadMenuSeparatorItem1"
        Me.RadMenuSeparatorItem1.AccessibleName = "RadMenuSeparatorItem1"
        Me.RadMenuSeparatorItem1.Name = "RadMenuSeparatorItem1"
        Me.RadMenuSeparatorItem1.Text = "RadMenuSeparatorItem1"
        Me.RadMenuSeparatorItem1.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuBrightnessContrast
        '
        Me.MenuBrightnessContrast.AccessibleDescription = "RadMenuItem1"
        Me.MenuBrightnessContrast.AccessibleName = "RadMenuItem1"
        Me.MenuBrightnessContrast.Name = "MenuBrightnessContrast"
        Me.MenuBrightnessContrast.Text = "&Brightness/Contrast..."
        Me.MenuBrightnessContrast.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuRGB
        '
        Me.MenuRGB.AccessibleDescription = "RadMenuItem1"
        Me.MenuRGB.AccessibleName = "RadMenuItem1"
        Me.MenuRGB.Name = "MenuRGB"
        Me.MenuRGB.Text = "&RGB (Red/Green/Blue)..."
        Me.MenuRGB.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuRGBabs
        '
        Me.MenuRGBabs.AccessibleDescription = "RadMenuItem2"
        Me.MenuRGBabs.AccessibleName = "RadMenuItem2"
        Me.MenuRGBabs.Name = "MenuRGBabs"
        Me.MenuRGBabs.Text = "R&GB Absolute (Red/Green/Blue)..."
        Me.MenuRGBabs.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuHSL
        '
        Me.MenuHSL.AccessibleDescription = "HSL (Hue/Saturation/Luminosity)..."
        Me.MenuHSL.AccessibleName = "HSL (Hue/Saturation/Luminosity)..."
        Me.MenuHSL.Name = "MenuHSL"
        Me.MenuHSL.Text = "&HSL (Hue/Saturation/Luminosity)..."
        Me.MenuHSL.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuHSV
        '
        Me.MenuHSV.AccessibleDescription = "H&SV (Hue/Saturation/Value)..."
        Me.MenuHSV.AccessibleName = "H&SV (Hue/Saturation/Value)..."
        Me.MenuHSV.Name = "MenuHSV"
        Me.MenuHSV.Text = "H&SV (Hue/Saturation/Value)..."
        Me.MenuHSV.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuColdWarm
        '
        Me.MenuColdWarm.AccessibleDescription = "Cold/Warm Picture..."
        Me.MenuColdWarm.AccessibleName = "Cold/Warm Picture..."
        Me.MenuColdWarm.Name = "MenuColdWarm"
        Me.MenuColdWarm.Text = "Correct Cold/Warm Picture..."
        Me.MenuColdWarm.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem2
        '
        Me.RadMenuSeparatorItem2.AccessibleDescription = "RadMenuSeparatorItem2"
        Me.RadMenuSeparatorItem2.AccessibleName = "RadMenuSeparatorItem2"
        Me.RadMenuSeparatorItem2.Name = "RadMenuSeparatorItem2"
        Me.RadMenuSeparatorItem2.Text = "RadMenuSeparatorItem2"
        Me.RadMenuSeparatorItem2.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuLogarithmStretch
        '
        Me.MenuLogarithmStretch.AccessibleDescription = "Logarithm Stretch..."
        Me.MenuLogarithmStretch.AccessibleName = "Logarithm Stretch..."
        Me.MenuLogarithmStretch.Name = "MenuLogarithmStretch"
        Me.MenuLogarithmStretch.Text = "&Logarithm Stretch..."
        Me.MenuLogarithmStretch.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuExponentialStretch
        '
        Me.MenuExponentialStretch.AccessibleDescription = "Exponential Stretch..."
        Me.MenuExponentialStretch.AccessibleName = "Exponential Stretch..."
        Me.MenuExponentialStretch.Name = "MenuExponentialStretch"
        Me.MenuExponentialStretch.Text = "&Exponential Stretch..."
        Me.MenuExponentialStretch.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuColorEnhance
        '
        Me.MenuColorEnhance.AccessibleDescription = "Co&lor Enhance..."
        Me.MenuColorEnhance.AccessibleName = "Co&lor Enhance..."
        Me.MenuColorEnhance.Name = "MenuColorEnhance"
        Me.MenuColorEnhance.Text = "Co&lor Enhance..."
        Me.MenuColorEnhance.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuGammaCorrection
        '
        Me.MenuGammaCorrection.AccessibleDescription = "Gamma Correction..."
        Me.MenuGammaCorrection.AccessibleName = "Gamma Correction..."
        Me.MenuGammaCorrection.Name = "MenuGammaCorrection"
        Me.MenuGammaCorrection.Text = "Ga&mma Correction..."
        Me.MenuGammaCorrection.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuAdjustTemperature
        '
        Me.MenuAdjustTemperature.AccessibleDescription = "Adjust &Temperature..."
        Me.MenuAdjustTemperature.AccessibleName = "Adjust &Temperature..."
        Me.MenuAdjustTemperature.Name = "MenuAdjustTemperature"
        Me.MenuAdjustTemperature.Text = "Adjust &Temperature..."
        Me.MenuAdjustTemperature.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuGrayScale
        '
        Me.MenuGrayScale.AccessibleDescription = "GrayScale (Black && White Photograph)"
        Me.MenuGrayScale.AccessibleName = "GrayScale (Black && White Photograph)"
        Me.MenuGrayScale.Name = "MenuGrayScale"
        Me.MenuGrayScale.Text = "Gra&yScale (Black && White Photograph)"
        Me.MenuGrayScale.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuNegative
        '
        Me.MenuNegative.AccessibleDescription = "Negative"
        Me.MenuNegative.AccessibleName = "Negative"
        Me.MenuNegative.Name = "MenuNegative"
        Me.MenuNegative.Text = "&Negative"
        Me.MenuNegative.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem41
        '
        Me.RadMenuSeparatorItem41.AccessibleDescription = "RadMenuSeparatorItem41"
        Me.RadMenuSeparatorItem41.AccessibleName = "RadMenuSeparatorItem41"
        Me.RadMenuSeparatorItem41.Name = "RadMenuSeparatorItem41"
        Me.RadMenuSeparatorItem41.Text = "RadMenuSeparatorItem41"
        Me.RadMenuSeparatorItem41.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuRetouchMask
        '
        Me.MenuRetouchMask.AccessibleDescription = "Retouch Mas&k"
        Me.MenuRetouchMask.AccessibleName = "Retouch Mas&k"
        Me.MenuRetouchMask.Name = "MenuRetouchMask"
        Me.MenuRetouchMask.Text = "Retouch Mas&k"
        Me.MenuRetouchMask.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSharpen
        '
        Me.MenuSharpen.AccessibleDescription = "RadMenuItem1"
        Me.MenuSharpen.AccessibleName = "RadMenuItem1"
        Me.MenuSharpen.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuSharpLight, Me.MenuSharpMedium, Me.MenuSharpExtreme, Me.MenuSharpCustom, Me.RadMenuSeparatorItem14, Me.MenuUnsharpMask, Me.MenuSuperSharp, Me.MenuMacroEnhance})
        Me.MenuSharpen.Name = "MenuSharpen"
        Me.MenuSharpen.Text = "S&harpen"
        Me.MenuSharpen.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSharpLight
        '
        Me.MenuSharpLight.AccessibleDescription = "&Light"
        Me.MenuSharpLight.AccessibleName = "&Light"
        Me.MenuSharpLight.Name = "MenuSharpLight"
        Me.MenuSharpLight.Text = "&Light"
        Me.MenuSharpLight.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSharpMedium
        '
        Me.MenuSharpMedium.AccessibleDescription = "&Medium"
        Me.MenuSharpMedium.AccessibleName = "&Medium"
        Me.MenuSharpMedium.Name = "MenuSharpMedium"
        Me.MenuSharpMedium.Text = "&Medium"
        Me.MenuSharpMedium.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSharpExtreme
        '
        Me.MenuSharpExtreme.AccessibleDescription = "&Extreme"
        Me.MenuSharpExtreme.AccessibleName = "&Extreme"
        Me.MenuSharpExtreme.Name = "MenuSharpExtreme"
        Me.MenuSharpExtreme.Text = "&Extreme"
        Me.MenuSharpExtreme.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSharpCustom
        '
        Me.MenuSharpCustom.AccessibleDescription = "&Custom..."
        Me.MenuSharpCustom.AccessibleName = "&Custom..."
        Me.MenuSharpCustom.Name = "MenuSharpCustom"
        Me.MenuSharpCustom.Text = "&Custom..."
        Me.MenuSharpCustom.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem14
        '
        Me.RadMenuSeparatorItem14.AccessibleDescription = "RadMenuSeparatorItem14"
        Me.RadMenuSeparatorItem14.AccessibleName = "RadMenuSeparatorItem14"
        Me.RadMenuSeparatorItem14.Name = "RadMenuSeparatorItem14"
        Me.RadMenuSeparatorItem14.Text = "RadMenuSeparatorItem14"
        Me.RadMenuSeparatorItem14.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuUnsharpMask
        '
        Me.MenuUnsharpMask.AccessibleDescription = "Unsharp Mask..."
        Me.MenuUnsharpMask.AccessibleName = "Unsharp Mask..."
        Me.MenuUnsharpMask.Name = "MenuUnsharpMask"
        Me.MenuUnsharpMask.Text = "&Unsharp Mask..."
        Me.MenuUnsharpMask.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSuperSharp
        '
        Me.MenuSuperSharp.AccessibleDescription = "&Super Mask..."
        Me.MenuSuperSharp.AccessibleName = "&Super Mask..."
        Me.MenuSuperSharp.Name = "MenuSuperSharp"
        Me.MenuSuperSharp.Text = "&Super Sharp..."
        Me.MenuSuperSharp.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuMacroEnhance
        '
        Me.MenuMacroEnhance.AccessibleDescription = "M&acro Enhance..."
        Me.MenuMacroEnhance.AccessibleName = "M&acro Enhance..."
        Me.MenuMacroEnhance.Name = "MenuMacroEnhance"
        Me.MenuMacroEnhance.Text = "M&acro Enhance..."
        Me.MenuMacroEnhance.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuBlur
        '
        Me.MenuBlur.AccessibleDescription = "Blur"
        Me.MenuBlur.AccessibleName = "Blur"
        Me.MenuBlur.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuSoften, Me.MenuSoftenMore, Me.RadMenuSeparatorItem12, Me.MenuLightBlur, Me.MenuMediumBlur, Me.MenuExtremeBlur, Me.MenuCustomBlur, Me.RadMenuSeparatorItem13, Me.MenuGaussianBlur})
        Me.MenuBlur.Name = "MenuBlur"
        Me.MenuBlur.Text = "Bl&ur"
        Me.MenuBlur.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSoften
        '
        Me.MenuSoften.AccessibleDescription = "Soften"
        Me.MenuSoften.AccessibleName = "Soften"
        Me.MenuSoften.Name = "MenuSoften"
        Me.MenuSoften.Text = "&Soften"
        Me.MenuSoften.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSoftenMore
        '
        Me.MenuSoftenMore.AccessibleDescription = "Soften More"
        Me.MenuSoftenMore.AccessibleName = "Soften More"
        Me.MenuSoftenMore.Name = "MenuSoftenMore"
        Me.MenuSoftenMore.Text = "Soften &More"
        Me.MenuSoftenMore.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem12
        '
        Me.RadMenuSeparatorItem12.AccessibleDescription = "RadMenuSeparatorItem12"
        Me.RadMenuSeparatorItem12.AccessibleName = "RadMenuSeparatorItem12"
        Me.RadMenuSeparatorItem12.Name = "RadMenuSeparatorItem12"
        Me.RadMenuSeparatorItem12.Text = "RadMenuSeparatorItem12"
        Me.RadMenuSeparatorItem12.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuLightBlur
        '
        Me.MenuLightBlur.AccessibleDescription = "Light Blur"
        Me.MenuLightBlur.AccessibleName = "Light Blur"
        Me.MenuLightBlur.Name = "MenuLightBlur"
        Me.MenuLightBlur.Text = "&Light Blur"
        Me.MenuLightBlur.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuMediumBlur
        '
        Me.MenuMediumBlur.AccessibleDescription = "Medium Blur"
        Me.MenuMediumBlur.AccessibleName = "Medium Blur"
        Me.MenuMediumBlur.Name = "MenuMediumBlur"
        Me.MenuMediumBlur.Text = "&Medium Blur"
        Me.MenuMediumBlur.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuExtremeBlur
        '
        Me.MenuExtremeBlur.AccessibleDescription = "Extreme Blur"
        Me.MenuExtremeBlur.AccessibleName = "Extreme Blur"
        Me.MenuExtremeBlur.Name = "MenuExtremeBlur"
        Me.MenuExtremeBlur.Text = "&Extreme Blur"
        Me.MenuExtremeBlur.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuCustomBlur
        '
        Me.MenuCustomBlur.AccessibleDescription = "Custom Blur..."
        Me.MenuCustomBlur.AccessibleName = "Custom Blur..."
        Me.MenuCustomBlur.Name = "MenuCustomBlur"
        Me.MenuCustomBlur.Text = "&Custom Blur..."
        Me.MenuCustomBlur.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem13
        '
        Me.RadMenuSeparatorItem13.AccessibleDescription = "RadMenuSeparatorItem13"
        Me.RadMenuSeparatorItem13.AccessibleName = "RadMenuSeparatorItem13"
        Me.RadMenuSeparatorItem13.Name = "RadMenuSeparatorItem13"
        Me.RadMenuSeparatorItem13.Text = "RadMenuSeparatorItem13"
        Me.RadMenuSeparatorItem13.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuGaussianBlur
        '
        Me.MenuGaussianBlur.AccessibleDescription = "Gaussian Blur..."
        Me.MenuGaussianBlur.AccessibleName = "Gaussian Blur..."
        Me.MenuGaussianBlur.Name = "MenuGaussianBlur"
        Me.MenuGaussianBlur.Text = "&Gaussian Blur..."
        Me.MenuGaussianBlur.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'ImgLstMenus16px
        '
        Me.ImgLstMenus16px.ImageStream = CType(resources.GetObject("ImgLstMenus16px.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgLstMenus16px.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgLstMenus16px.Images.SetKeyName(0, "NewBlankImage")
        Me.ImgLstMenus16px.Images.SetKeyName(1, "FileOpen")
        Me.ImgLstMenus16px.Images.SetKeyName(2, "FileSave")
        Me.ImgLstMenus16px.Images.SetKeyName(3, "FileSaveAs")
        Me.ImgLstMenus16px.Images.SetKeyName(4, "ZoomIn")
        Me.ImgLstMenus16px.Images.SetKeyName(5, "ZoomOut")
        Me.ImgLstMenus16px.Images.SetKeyName(6, "ActualSize")
        Me.ImgLstMenus16px.Images.SetKeyName(7, "AutoFit")
        Me.ImgLstMenus16px.Images.SetKeyName(8, "Undo")
        Me.ImgLstMenus16px.Images.SetKeyName(9, "Redo")
        Me.ImgLstMenus16px.Images.SetKeyName(10, "AutoCorrections")
        Me.ImgLstMenus16px.Images.SetKeyName(11, "AutoBrightness")
        Me.ImgLstMenus16px.Images.SetKeyName(12, "AutoContrast")
        Me.ImgLstMenus16px.Images.SetKeyName(13, "AutoCorrectDarkPicture")
        Me.ImgLstMenus16px.Images.SetKeyName(14, "AutoWhiteBalance")
        Me.ImgLstMenus16px.Images.SetKeyName(15, "BrightnessContrast")
        Me.ImgLstMenus16px.Images.SetKeyName(16, "RGB")
        Me.ImgLstMenus16px.Images.SetKeyName(17, "HSL")
        Me.ImgLstMenus16px.Images.SetKeyName(18, "ColdWarm")
        Me.ImgLstMenus16px.Images.SetKeyName(19, "Gamma")
        Me.ImgLstMenus16px.Images.SetKeyName(20, "GrayScale")
        Me.ImgLstMenus16px.Images.SetKeyName(21, "Negative")
        Me.ImgLstMenus16px.Images.SetKeyName(22, "Group")
        Me.ImgLstMenus16px.Images.SetKeyName(23, "Ungroup")
        Me.ImgLstMenus16px.Images.SetKeyName(24, "RectSel")
        Me.ImgLstMenus16px.Images.SetKeyName(25, "SqrSel")
        Me.ImgLstMenus16px.Images.SetKeyName(26, "EllipseSel")
        Me.ImgLstMenus16px.Images.SetKeyName(27, "CircSel")
        Me.ImgLstMenus16px.Images.SetKeyName(28, "TriSel")
        Me.ImgLstMenus16px.Images.SetKeyName(29, "MynSel")
        Me.ImgLstMenus16px.Images.SetKeyName(30, "5RibsSel")
        Me.ImgLstMenus16px.Images.SetKeyName(31, "HeartSel")
        Me.ImgLstMenus16px.Images.SetKeyName(32, "SelectionPathFeatherSharp")
        Me.ImgLstMenus16px.Images.SetKeyName(33, "SelectionPathFeatherSmooth")
        Me.ImgLstMenus16px.Images.SetKeyName(34, "SelectionModeKeyboard")
        Me.ImgLstMenus16px.Images.SetKeyName(35, "SelectionModeAdd")
        Me.ImgLstMenus16px.Images.SetKeyName(36, "SelectionModeSub")
        Me.ImgLstMenus16px.Images.SetKeyName(37, "MagicWandMatchModeBrightness")
        Me.ImgLstMenus16px.Images.SetKeyName(38, "MagicWandMatchModeRGB")
        Me.ImgLstMenus16px.Images.SetKeyName(39, "MagicWandMatchModeHue")
        Me.ImgLstMenus16px.Images.SetKeyName(40, "MagicWandAutoDetectLayer")
        Me.ImgLstMenus16px.Images.SetKeyName(41, "MagicWandActiveOrSelectedLayers")
        Me.ImgLstMenus16px.Images.SetKeyName(42, "MagicWandEntireImage")
        Me.ImgLstMenus16px.Images.SetKeyName(43, "MagicWandScanNormal")
        Me.ImgLstMenus16px.Images.SetKeyName(44, "MagicWandScanAllPixels")
        Me.ImgLstMenus16px.Images.SetKeyName(45, "MagicWandSuperScan")
        Me.ImgLstMenus16px.Images.SetKeyName(46, "MagicWandSelectOnlyContour")
        Me.ImgLstMenus16px.Images.SetKeyName(47, "Cut")
        Me.ImgLstMenus16px.Images.SetKeyName(48, "Copy")
        Me.ImgLstMenus16px.Images.SetKeyName(49, "CopyMerged")
        Me.ImgLstMenus16px.Images.SetKeyName(50, "Paste")
        Me.ImgLstMenus16px.Images.SetKeyName(51, "PasteIntoCurrentImage")
        Me.ImgLstMenus16px.Images.SetKeyName(52, "FullScreen")
        Me.ImgLstMenus16px.Images.SetKeyName(53, "Delete")
        Me.ImgLstMenus16px.Images.SetKeyName(54, "DeleteObjects")
        Me.ImgLstMenus16px.Images.SetKeyName(55, "DeleteSelectedArea")
        Me.ImgLstMenus16px.Images.SetKeyName(56, "ClearSelectedArea")
        Me.ImgLstMenus16px.Images.SetKeyName(57, "MoveSelectionWithContent")
        Me.ImgLstMenus16px.Images.SetKeyName(58, "MoveSelectionOnly")
        Me.ImgLstMenus16px.Images.SetKeyName(59, "ObjectInterfaceSoroundRectMode")
        Me.ImgLstMenus16px.Images.SetKeyName(60, "RenderModeSmart")
        Me.ImgLstMenus16px.Images.SetKeyName(61, "RenderModeFull")
        Me.ImgLstMenus16px.Images.SetKeyName(62, "CreateAsNewImage")
        Me.ImgLstMenus16px.Images.SetKeyName(63, "SetAsObjectStyle")
        Me.ImgLstMenus16px.Images.SetKeyName(64, "AddIntoCurrentImage")
        Me.ImgLstMenus16px.Images.SetKeyName(65, "SelectAll")
        Me.ImgLstMenus16px.Images.SetKeyName(66, "SelectionInvert")
        Me.ImgLstMenus16px.Images.SetKeyName(67, "StyleTransformMode")
        Me.ImgLstMenus16px.Images.SetKeyName(68, "FlipH")
        Me.ImgLstMenus16px.Images.SetKeyName(69, "FlipV")
        Me.ImgLstMenus16px.Images.SetKeyName(70, "FlipHV")
        Me.ImgLstMenus16px.Images.SetKeyName(71, "Rotate")
        Me.ImgLstMenus16px.Images.SetKeyName(72, "CanvasSize")
        Me.ImgLstMenus16px.Images.SetKeyName(73, "Resize")
        Me.ImgLstMenus16px.Images.SetKeyName(74, "RotateCounterClockwise")
        Me.ImgLstMenus16px.Images.SetKeyName(75, "RotateClockwise")
        Me.ImgLstMenus16px.Images.SetKeyName(76, "Sharpen")
        Me.ImgLstMenus16px.Images.SetKeyName(77, "Blur")
        Me.ImgLstMenus16px.Images.SetKeyName(78, "ShapeTypeFilled")
        Me.ImgLstMenus16px.Images.SetKeyName(79, "ShapeTypeOutlined")
        Me.ImgLstMenus16px.Images.SetKeyName(80, "ShapeTypeFilledAndOutlined")
        Me.ImgLstMenus16px.Images.SetKeyName(81, "RectShape")
        Me.ImgLstMenus16px.Images.SetKeyName(82, "SqrShape")
        Me.ImgLstMenus16px.Images.SetKeyName(83, "EllipseShape")
        Me.ImgLstMenus16px.Images.SetKeyName(84, "CircShape")
        Me.ImgLstMenus16px.Images.SetKeyName(85, "TriShape")
        Me.ImgLstMenus16px.Images.SetKeyName(86, "LozShape")
        Me.ImgLstMenus16px.Images.SetKeyName(87, "PentShape")
        Me.ImgLstMenus16px.Images.SetKeyName(88, "HeartShape")
        Me.ImgLstMenus16px.Images.SetKeyName(89, "DrawDirectlyOnLayer")
        Me.ImgLstMenus16px.Images.SetKeyName(90, "ContinuesPattern")
        Me.ImgLstMenus16px.Images.SetKeyName(91, "Units")
        Me.ImgLstMenus16px.Images.SetKeyName(92, "AutoTrim")
        Me.ImgLstMenus16px.Images.SetKeyName(93, "Crop")
        Me.ImgLstMenus16px.Images.SetKeyName(94, "Color-Solid")
        Me.ImgLstMenus16px.Images.SetKeyName(95, "Transparency")
        Me.ImgLstMenus16px.Images.SetKeyName(96, "Swatches")

    End Sub

End Class
