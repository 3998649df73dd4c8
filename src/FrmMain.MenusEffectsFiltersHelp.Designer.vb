Partial Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart13()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Dim InputBinding2 As Telerik.WinControls.Keyboard.InputBinding = New Telerik.WinControls.Keyboard.InputBinding()
        Dim Chord2 As Telerik.WinControls.Keyboard.Chord = New Telerik.WinControls.Keyboard.Chord()
        Dim ChordModifier2 As Telerik.WinControls.Keyboard.ChordModifier = New Telerik.WinControls.Keyboard.ChordModifier()
        Dim ActivateMenuItemCommand2 As Telerik.WinControls.UI.ActivateMenuItemCommand = New Telerik.WinControls.UI.ActivateMenuItemCommand()
        CType(Me.MenuMosiac, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuFishEye, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuEffectsMotion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuMotionBlur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuWindBlur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuZoomBlur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuRadialBlur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuSpiralBlur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuCustomMotionBlurEffect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuEffectsMagical, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuSparkels, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuOnFire, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuStars, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuStarDust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuFireworks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuBubbles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuSpheres, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuEffectsNoise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuBinaryNoise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuUniformNoise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuRGBNoise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuEffectsMore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuPaint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuInline, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuOutline, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuBevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuEmboss, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuBumpMap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Menu3D, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuCircularCoordinates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuEffectStamp1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuEffectStamp2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuPixelate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadMenuItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuFilters, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuRedEyeReduction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuAutoRedEyeReduction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuAdvancedRedEyeReduction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuReduceNoise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuReduceNoiseAuto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuReduceNoiseAutoSuper, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadMenuSeparatorItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuModerateMedianFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuExtremeMedianFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadMenuSeparatorItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuNoiseReductionAdvanced, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuEdgesFilters, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuClassicEdgeDetect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuShenCastan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadMenuSeparatorItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuSobelEdgeDetect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuMorphingFilters, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuCustomFilters, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuHelpDonate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuHelpPremiumSubscription, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuTipOfTheDay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuHelpUsersGuide, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuTutorials, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuWhatsNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadMenuSeparatorItem28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuSupportForum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuHomePage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadMenuSeparatorItem29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuAbout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuHome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuOnlineTools, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuGetPerfectPhotoAI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuPhotoPosSnap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuOnlinePhotoCrop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContextMenuGeneral, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadMenuPUActualSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadMenuPUZoomIn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadMenuPUZoomOut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadMenuSeparatorItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadMenuPUResize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadMenuPUBoardSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadMenuSeparatorItem37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadMenuPUCut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadMenuPUCopy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadMenuPUCopyMerged, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadMenuPUCopyObjectProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadMenuPUCopyObjectStyle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadMenuPUCopyObjectEffects, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadMenuPUCopyObjectStyleandEffects, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadMenuPUPaste, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadMenuPUPasteAsNewImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadMenuPUPasteIntoCurrentImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadMenuPUPasteAsCurrentObjectsStyleEffects, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadMenuPUPastePasteasNewAreaSelection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadMenuPUPastePasteIntoCurrentSelectedArea, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadMenuSeparatorItem38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuPUSaveLayers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuPULoadLayers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuPUGroupObjects, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'MenuMosiac
        '
        Me.MenuMosiac.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuFishEye
        '
        Me.MenuFishEye.AccessibleDescription = "&Fish Eye..."
        Me.MenuFishEye.AccessibleName = "&Fish Eye..."
        Me.MenuFishEye.Name = "MenuFishEye"
        Me.MenuFishEye.Text = "&Fish Eye..."
        Me.MenuFishEye.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuEffectsMotion
        '
        Me.MenuEffectsMotion.AccessibleDescription = "RadMenuItem1"
        Me.MenuEffectsMotion.AccessibleName = "RadMenuItem1"
        Me.MenuEffectsMotion.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuMotionBlur, Me.MenuWindBlur, Me.MenuZoomBlur, Me.MenuRadialBlur, Me.MenuSpiralBlur, Me.MenuCustomMotionBlurEffect})
        Me.MenuEffectsMotion.Name = "MenuEffectsMotion"
        Me.MenuEffectsMotion.Text = "&Motion"
        Me.MenuEffectsMotion.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuMotionBlur
        '
        Me.MenuMotionBlur.AccessibleDescription = "&Motion Blur"
        Me.MenuMotionBlur.AccessibleName = "&Motion Blur"
        Me.MenuMotionBlur.Name = "MenuMotionBlur"
        Me.MenuMotionBlur.Text = "&Motion Blur..."
        Me.MenuMotionBlur.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuWindBlur
        '
        Me.MenuWindBlur.AccessibleDescription = "&Wind Blur"
        Me.MenuWindBlur.AccessibleName = "&Wind Blur"
        Me.MenuWindBlur.Name = "MenuWindBlur"
        Me.MenuWindBlur.Text = "&Wind Blur..."
        Me.MenuWindBlur.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuZoomBlur
        '
        Me.MenuZoomBlur.AccessibleDescription = "&Zoom Blur"
        Me.MenuZoomBlur.AccessibleName = "&Zoom Blur"
        Me.MenuZoomBlur.Name = "MenuZoomBlur"
        Me.MenuZoomBlur.Text = "&Zoom Blur..."
        Me.MenuZoomBlur.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuRadialBlur
        '
        Me.MenuRadialBlur.AccessibleDescription = "&Radial Blur"
        Me.MenuRadialBlur.AccessibleName = "&Radial Blur"
        Me.MenuRadialBlur.Name = "MenuRadialBlur"
        Me.MenuRadialBlur.Text = "&Radial Blur..."
        Me.MenuRadialBlur.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSpiralBlur
        '
        Me.MenuSpiralBlur.AccessibleDescription = "&Spiral Blur"
        Me.MenuSpiralBlur.AccessibleName = "&Spiral Blur"
        Me.MenuSpiralBlur.Name = "MenuSpiralBlur"
        Me.MenuSpiralBlur.Text = "&Spiral Blur..."
        Me.MenuSpiralBlur.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuCustomMotionBlurEffect
        '
        Me.MenuCustomMotionBlurEffect.AccessibleDescription = "&Custom Motion Blur Effect"
        Me.MenuCustomMotionBlurEffect.AccessibleName = "&Custom Motion Blur Effect"
        Me.MenuCustomMotionBlurEffect.Name = "MenuCustomMotionBlurEffect"
        Me.MenuCustomMotionBlurEffect.Text = "&Custom Motion Blur Effect..."
        Me.MenuCustomMotionBlurEffect.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuEffectsMagical
        '
        Me.MenuEffectsMagical.AccessibleDescription = "Ma&gical"
        Me.MenuEffectsMagical.AccessibleName = "Ma&gical"
        Me.MenuEffectsMagical.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuSparkels, Me.MenuOnFire, Me.MenuStars, Me.MenuStarDust, Me.MenuFireworks, Me.MenuBubbles, Me.MenuSpheres})
        Me.MenuEffectsMagical.Name = "MenuEffectsMagical"
        Me.MenuEffectsMagical.Text = "Ma&gical"
        Me.MenuEffectsMagical.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSparkels
        '
        Me.MenuSparkels.AccessibleDescription = "S&parkels..."
        Me.MenuSparkels.AccessibleName = "S&parkels..."
        Me.MenuSparkels.Name = "MenuSparkels"
        Me.MenuSparkels.Text = "S&parkels..."
        Me.MenuSparkels.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuOnFire
        '
        Me.MenuOnFire.AccessibleDescription = "On &Fire..."
        Me.MenuOnFire.AccessibleName = "On &Fire..."
        Me.MenuOnFire.Name = "MenuOnFire"
        Me.MenuOnFire.Text = "On &Fire..."
        Me.MenuOnFire.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuStars
        '
        Me.MenuStars.AccessibleDescription = "&Stars..."
        Me.MenuStars.AccessibleName = "&Stars..."
        Me.MenuStars.Name = "MenuStars"
        Me.MenuStars.Text = "&Stars..."
        Me.MenuStars.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuStarDust
        '
        Me.MenuStarDust.AccessibleDescription = "Star &Dust..."
        Me.MenuStarDust.AccessibleName = "Star &Dust..."
        Me.MenuStarDust.Name = "MenuStarDust"
        Me.MenuStarDust.Text = "Star &Dust..."
        Me.MenuStarDust.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuFireworks
        '
        Me.MenuFireworks.AccessibleDescription = "Fire&works..."
        Me.MenuFireworks.AccessibleName = "Fire&works..."
        Me.MenuFireworks.Name = "MenuFireworks"
        Me.MenuFireworks.Text = "Fire&works..."
        Me.MenuFireworks.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuBubbles
        '
        Me.MenuBubbles.AccessibleDescription = "Bubbles..."
        Me.MenuBubbles.AccessibleName = "Bubbles..."
        Me.MenuBubbles.Name = "MenuBubbles"
        Me.MenuBubbles.Text = "Bubbles..."
        Me.MenuBubbles.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSpheres
        '
        Me.MenuSpheres.AccessibleDescription = "Sp&heres..."
        Me.MenuSpheres.AccessibleName = "Sp&heres..."
        Me.MenuSpheres.Name = "MenuSpheres"
        Me.MenuSpheres.Text = "Sp&heres..."
        Me.MenuSpheres.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuEffectsNoise
        '
        Me.MenuEffectsNoise.AccessibleDescription = "&Noise"
        Me.MenuEffectsNoise.AccessibleName = "&Noise"
        Me.MenuEffectsNoise.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuBinaryNoise, Me.MenuUniformNoise, Me.MenuRGBNoise})
        Me.MenuEffectsNoise.Name = "MenuEffectsNoise"
        Me.MenuEffectsNoise.Text = "&Noise"
        Me.MenuEffectsNoise.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuBinaryNoise
        '
        Me.MenuBinaryNoise.AccessibleDescription = "&Binary..."
        Me.MenuBinaryNoise.AccessibleName = "&Binary..."
        Me.MenuBinaryNoise.Name = "MenuBinaryNoise"
        Me.MenuBinaryNoise.Text = "&Binary..."
        Me.MenuBinaryNoise.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuUniformNoise
        '
        Me.MenuUniformNoise.AccessibleDescription = "&Uniform..."
        Me.MenuUniformNoise.AccessibleName = "&Uniform..."
        Me.MenuUniformNoise.Name = "MenuUniformNoise"
        Me.MenuUniformNoise.Text = "&Uniform..."
        Me.MenuUniformNoise.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuRGBNoise
        '
        Me.MenuRGBNoise.AccessibleDescription = "&RGB..."
        Me.MenuRGBNoise.AccessibleName = "&RGB..."
        Me.MenuRGBNoise.Name = "MenuRGBNoise"
        Me.MenuRGBNoise.Text = "&RGB..."
        Me.MenuRGBNoise.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuEffectsMore
        '
        Me.MenuEffectsMore.AccessibleDescription = "Mo&re"
        Me.MenuEffectsMore.AccessibleName = "Mo&re"
        Me.MenuEffectsMore.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuPaint, Me.MenuInline, Me.MenuOutline, Me.MenuBevel, Me.MenuEmboss, Me.MenuBumpMap, Me.Menu3D, Me.MenuCircularCoordinates, Me.MenuEffectStamp1, Me.MenuEffectStamp2, Me.MenuPixelate})
        Me.MenuEffectsMore.Name = "MenuEffectsMore"
        Me.MenuEffectsMore.Text = "Mo&re"
        Me.MenuEffectsMore.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPaint
        '
        Me.MenuPaint.AccessibleDescription = "Paint..."
        Me.MenuPaint.AccessibleName = "Paint..."
        Me.MenuPaint.Name = "MenuPaint"
        Me.MenuPaint.Text = "&Paint..."
        Me.MenuPaint.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuInline
        '
        Me.MenuInline.AccessibleDescription = "Inline..."
        Me.MenuInline.AccessibleName = "Inline..."
        Me.MenuInline.Name = "MenuInline"
        Me.MenuInline.Text = "&Inline..."
        Me.MenuInline.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuOutline
        '
        Me.MenuOutline.AccessibleDescription = "Outline..."
        Me.MenuOutline.AccessibleName = "Outline..."
        Me.MenuOutline.Name = "MenuOutline"
        Me.MenuOutline.Text = "&Outline..."
        Me.MenuOutline.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuBevel
        '
        Me.MenuBevel.AccessibleDescription = "Bevel..."
        Me.MenuBevel.AccessibleName = "Bevel..."
        Me.MenuBevel.Name = "MenuBevel"
        Me.MenuBevel.Text = "&Bevel..."
        Me.MenuBevel.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuEmboss
        '
        Me.MenuEmboss.AccessibleDescription = "Emboss..."
        Me.MenuEmboss.AccessibleName = "Emboss..."
        Me.MenuEmboss.Name = "MenuEmboss"
        Me.MenuEmboss.Text = "&Emboss..."
        Me.MenuEmboss.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuBumpMap
        '
        Me.MenuBumpMap.AccessibleDescription = "Bump Map..."
        Me.MenuBumpMap.AccessibleName = "Bump Map..."
        Me.MenuBumpMap.Name = "MenuBumpMap"
        Me.MenuBumpMap.Text = "&Bump Map..."
        Me.MenuBumpMap.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'Menu3D
        '
        Me.Menu3D.AccessibleDescription = "3D..."
        Me.Menu3D.AccessibleName = "3D..."
        Me.Menu3D.Name = "Menu3D"
        Me.Menu3D.Text = "&3D..."
        Me.Menu3D.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuCircularCoordinates
        '
        Me.MenuCircularCoordinates.AccessibleDescription = "Circular Coordinates..."
        Me.MenuCircularCoordinates.AccessibleName = "Circular Coordinates..."
        Me.MenuCircularCoordinates.Name = "MenuCircularCoordinates"
        Me.MenuCircularCoordinates.Text = "&Circular Coordinates..."
        Me.MenuCircularCoordinates.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuEffectStamp1
        '
        Me.MenuEffectStamp1.AccessibleDescription = "&Stamp (1)"
        Me.MenuEffectStamp1.AccessibleName = "&Stamp (1)"
        Me.MenuEffectStamp1.Name = "MenuEffectStamp1"
        Me.MenuEffectStamp1.Text = "&Stamp (1)..."
        Me.MenuEffectStamp1.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuEffectStamp2
        '
        Me.MenuEffectStamp2.AccessibleDescription = "S&tamp (2)"
        Me.MenuEffectStamp2.AccessibleName = "S&tamp (2)"
        Me.MenuEffectStamp2.Name = "MenuEffectStamp2"
        Me.MenuEffectStamp2.Text = "S&tamp (2)..."
        Me.MenuEffectStamp2.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPixelate
        '
        Me.MenuPixelate.AccessibleDescription = "Pi&xelate..."
        Me.MenuPixelate.AccessibleName = "Pi&xelate..."
        Me.MenuPixelate.Name = "MenuPixelate"
        Me.MenuPixelate.Text = "Pi&xelate..."
        Me.MenuPixelate.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuItem1
        '
        Me.RadMenuItem1.AccessibleDescription = "Many more to come soon!"
        Me.RadMenuItem1.AccessibleName = "Many more to come soon!"
        Me.RadMenuItem1.Name = "RadMenuItem1"
        Me.RadMenuItem1.Text = "Many more to come soon!"
        Me.RadMenuItem1.Visibility = Telerik.WinControls.ElementVisibility.Hidden
        '
        'MenuFilters
        '
        Me.MenuFilters.AccessibleDescription = "Filter&s"
        Me.MenuFilters.AccessibleName = "Filter&s"
        Me.MenuFilters.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuRedEyeReduction, Me.MenuReduceNoise, Me.MenuSharpen, Me.MenuBlur, Me.MenuEdgesFilters, Me.MenuMorphingFilters, Me.MenuCustomFilters})
        Me.MenuFilters.Name = "MenuFilters"
        Me.MenuFilters.Text = "Filter&s"
        Me.MenuFilters.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuRedEyeReduction
        '
        Me.MenuRedEyeReduction.AccessibleDescription = "&Red Eye Reduction"
        Me.MenuRedEyeReduction.AccessibleName = "&Red Eye Reduction"
        Me.MenuRedEyeReduction.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuAutoRedEyeReduction, Me.MenuAdvancedRedEyeReduction})
        Me.MenuRedEyeReduction.Name = "MenuRedEyeReduction"
        Me.MenuRedEyeReduction.Text = "&Red Eye Reduction"
        Me.MenuRedEyeReduction.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuAutoRedEyeReduction
        '
        Me.MenuAutoRedEyeReduction.AccessibleDescription = "&Auto Reduction"
        Me.MenuAutoRedEyeReduction.AccessibleName = "&Auto Reduction"
        Me.MenuAutoRedEyeReduction.Name = "MenuAutoRedEyeReduction"
        Me.MenuAutoRedEyeReduction.Text = "&Auto Reduction"
        Me.MenuAutoRedEyeReduction.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuAdvancedRedEyeReduction
        '
        Me.MenuAdvancedRedEyeReduction.AccessibleDescription = "A&dvanced"
        Me.MenuAdvancedRedEyeReduction.AccessibleName = "A&dvanced"
        Me.MenuAdvancedRedEyeReduction.Name = "MenuAdvancedRedEyeReduction"
        Me.MenuAdvancedRedEyeReduction.Text = "A&dvanced..."
        Me.MenuAdvancedRedEyeReduction.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuReduceNoise
        '
        Me.MenuReduceNoise.AccessibleDescription = "R&educe Noise"
        Me.MenuReduceNoise.AccessibleName = "R&educe Noise"
        Me.MenuReduceNoise.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuReduceNoiseAuto, Me.MenuReduceNoiseAutoSuper, Me.RadMenuSeparatorItem22, Me.MenuModerateMedianFilter, Me.MenuExtremeMedianFilter, Me.RadMenuSeparatorItem23, Me.MenuNoiseReductionAdvanced})
        Me.MenuReduceNoise.Name = "MenuReduceNoise"
        Me.MenuReduceNoise.Text = "Reduce &Noise"
        Me.MenuReduceNoise.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuReduceNoiseAuto
        '
        Me.MenuReduceNoiseAuto.AccessibleDescription = "&Auto Reduce"
        Me.MenuReduceNoiseAuto.AccessibleName = "&Auto Reduce"
        Me.MenuReduceNoiseAuto.Name = "MenuReduceNoiseAuto"
        Me.MenuReduceNoiseAuto.Text = "&Normal Auto Reduce"
        Me.MenuReduceNoiseAuto.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuReduceNoiseAutoSuper
        '
        Me.MenuReduceNoiseAutoSuper.AccessibleDescription = "&Super Auto Reduce"
        Me.MenuReduceNoiseAutoSuper.AccessibleName = "&Super Auto Reduce"
        Me.MenuReduceNoiseAutoSuper.Name = "MenuReduceNoiseAutoSuper"
        Me.MenuReduceNoiseAutoSuper.Text = "&Super Auto Reduce"
        Me.MenuReduceNoiseAutoSuper.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem22
        '
        Me.RadMenuSeparatorItem22.AccessibleDescription = "RadMenuSeparatorItem22"
        Me.RadMenuSeparatorItem22.AccessibleName = "RadMenuSeparatorItem22"
        Me.RadMenuSeparatorItem22.Name = "RadMenuSeparatorItem22"
        Me.RadMenuSeparatorItem22.Text = "RadMenuSeparatorItem22"
        Me.RadMenuSeparatorItem22.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuModerateMedianFilter
        '
        Me.MenuModerateMedianFilter.AccessibleDescription = "M&oderate Median Filter..."
        Me.MenuModerateMedianFilter.AccessibleName = "M&oderate Median Filter..."
        Me.MenuModerateMedianFilter.Name = "MenuModerateMedianFilter"
        Me.MenuModerateMedianFilter.Text = "M&oderate Median Filter..."
        Me.MenuModerateMedianFilter.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuExtremeMedianFilter
        '
        Me.MenuExtremeMedianFilter.AccessibleDescription = "&Extreme Median Filter"
        Me.MenuExtremeMedianFilter.AccessibleName = "&Extreme Median Filter"
        Me.MenuExtremeMedianFilter.Name = "MenuExtremeMedianFilter"
        Me.MenuExtremeMedianFilter.Text = "&Extreme Median Filter"
        Me.MenuExtremeMedianFilter.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem23
        '
        Me.RadMenuSeparatorItem23.AccessibleDescription = "RadMenuSeparatorItem23"
        Me.RadMenuSeparatorItem23.AccessibleName = "RadMenuSeparatorItem23"
        Me.RadMenuSeparatorItem23.Name = "RadMenuSeparatorItem23"
        Me.RadMenuSeparatorItem23.Text = "RadMenuSeparatorItem23"
        Me.RadMenuSeparatorItem23.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuNoiseReductionAdvanced
        '
        Me.MenuNoiseReductionAdvanced.AccessibleDescription = "A&dvanced..."
        Me.MenuNoiseReductionAdvanced.AccessibleName = "A&dvanced..."
        Me.MenuNoiseReductionAdvanced.Name = "MenuNoiseReductionAdvanced"
        Me.MenuNoiseReductionAdvanced.Text = "A&dvanced..."
        Me.MenuNoiseReductionAdvanced.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuEdgesFilters
        '
        Me.MenuEdgesFilters.AccessibleDescription = "&Edges Filters"
        Me.MenuEdgesFilters.AccessibleName = "&Edges Filters"
        Me.MenuEdgesFilters.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuClassicEdgeDetect, Me.MenuShenCastan, Me.RadMenuSeparatorItem24, Me.MenuSobelEdgeDetect})
        Me.MenuEdgesFilters.Name = "MenuEdgesFilters"
        Me.MenuEdgesFilters.Text = "&Edges Filters"
        Me.MenuEdgesFilters.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuClassicEdgeDetect
        '
        Me.MenuClassicEdgeDetect.AccessibleDescription = "&Classic Edge Detect..."
        Me.MenuClassicEdgeDetect.AccessibleName = "&Classic Edge Detect..."
        Me.MenuClassicEdgeDetect.Name = "MenuClassicEdgeDetect"
        Me.MenuClassicEdgeDetect.Text = "&Classic Edge Detect..."
        Me.MenuClassicEdgeDetect.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuShenCastan
        '
        Me.MenuShenCastan.AccessibleDescription = "S&hen Castan Edge Detect..."
        Me.MenuShenCastan.AccessibleName = "S&hen Castan Edge Detect..."
        Me.MenuShenCastan.Name = "MenuShenCastan"
        Me.MenuShenCastan.Text = "S&hen Castan Edge Detect..."
        Me.MenuShenCastan.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem24
        '
        Me.RadMenuSeparatorItem24.AccessibleDescription = "RadMenuSeparatorItem24"
        Me.RadMenuSeparatorItem24.AccessibleName = "RadMenuSeparatorItem24"
        Me.RadMenuSeparatorItem24.Name = "RadMenuSeparatorItem24"
        Me.RadMenuSeparatorItem24.Text = "RadMenuSeparatorItem24"
        Me.RadMenuSeparatorItem24.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSobelEdgeDetect
        '
        Me.MenuSobelEdgeDetect.AccessibleDescription = "&Sobel Edge Detect"
        Me.MenuSobelEdgeDetect.AccessibleName = "&Sobel Edge Detect"
        Me.MenuSobelEdgeDetect.Name = "MenuSobelEdgeDetect"
        Me.MenuSobelEdgeDetect.Text = "&Sobel Edge Detect"
        Me.MenuSobelEdgeDetect.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuMorphingFilters
        '
        Me.MenuMorphingFilters.AccessibleDescription = "&Morphing Filters..."
        Me.MenuMorphingFilters.AccessibleName = "&Morphing Filters..."
        Me.MenuMorphingFilters.Name = "MenuMorphingFilters"
        Me.MenuMorphingFilters.Text = "&Morphing Filters..."
        Me.MenuMorphingFilters.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuCustomFilters
        '
        Me.MenuCustomFilters.AccessibleDescription = "Custom Filters..."
        Me.MenuCustomFilters.AccessibleName = "Custom Filters..."
        Me.MenuCustomFilters.Name = "MenuCustomFilters"
        Me.MenuCustomFilters.Text = "Custom Filters..."
        Me.MenuCustomFilters.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuHelp
        '
        Me.MenuHelp.AccessibleDescription = "&Help"
        Me.MenuHelp.AccessibleName = "&Help"
        Me.MenuHelp.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuHelpDonate, Me.MenuHelpPremiumSubscription, Me.MenuTipOfTheDay, Me.MenuHelpUsersGuide, Me.MenuTutorials, Me.MenuWhatsNew, Me.RadMenuSeparatorItem28, Me.MenuSupportForum, Me.MenuHomePage, Me.RadMenuSeparatorItem29, Me.MenuAbout})
        Me.MenuHelp.Name = "MenuHelp"
        Me.MenuHelp.Text = "&Help"
        Me.MenuHelp.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuHelpDonate
        '
        Me.MenuHelpDonate.AccessibleDescription = "&Help us make Photo Pos Pro the best free photo editor..."
        Me.MenuHelpDonate.AccessibleName = "&Help us make Photo Pos Pro the best free photo editor..."
        Me.MenuHelpDonate.Name = "MenuHelpDonate"
        Me.MenuHelpDonate.Text = "&Help us make Photo Pos Pro the best free photo editor..."
        Me.MenuHelpDonate.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuHelpPremiumSubscription
        '
        Me.MenuHelpPremiumSubscription.AccessibleDescription = "&Premium Version..."
        Me.MenuHelpPremiumSubscription.AccessibleName = "&Premium Version..."
        Me.MenuHelpPremiumSubscription.Name = "MenuHelpPremiumSubscription"
        Me.MenuHelpPremiumSubscription.Text = "&Premium Version..."
        Me.MenuHelpPremiumSubscription.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuTipOfTheDay
        '
        Me.MenuTipOfTheDay.AccessibleDescription = "Ti&p of the Day..."
        Me.MenuTipOfTheDay.AccessibleName = "Ti&p of the Day..."
        Me.MenuTipOfTheDay.Name = "MenuTipOfTheDay"
        Me.MenuTipOfTheDay.Text = "Ti&p of the Day..."
        Me.MenuTipOfTheDay.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuHelpUsersGuide
        '
        Me.MenuHelpUsersGuide.AccessibleDescription = "&User's Guide..."
        Me.MenuHelpUsersGuide.AccessibleName = "&User's Guide..."
        Me.MenuHelpUsersGuide.Name = "MenuHelpUsersGuide"
        Me.MenuHelpUsersGuide.Text = "&User's Guide..."
        Me.MenuHelpUsersGuide.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuTutorials
        '
        Me.MenuTutorials.AccessibleDescription = "&Tutorials"
        Me.MenuTutorials.AccessibleName = "&Tutorials"
        Me.MenuTutorials.Name = "MenuTutorials"
        Me.MenuTutorials.Text = "&Tutorials"
        Me.MenuTutorials.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuWhatsNew
        '
        Me.MenuWhatsNew.AccessibleDescription = "&What's New..."
        Me.MenuWhatsNew.AccessibleName = "&What's New..."
        Me.MenuWhatsNew.Name = "MenuWhatsNew"
        Me.MenuWhatsNew.Text = "&What's New..."
        Me.MenuWhatsNew.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem28
        '
        Me.RadMenuSeparatorItem28.AccessibleDescription = "RadMenuSeparatorItem28"
        Me.RadMenuSeparatorItem28.AccessibleName = "RadMenuSeparatorItem28"
        Me.RadMenuSeparatorItem28.Name = "RadMenuSeparatorItem28"
        Me.RadMenuSeparatorItem28.Text = "RadMenuSeparatorItem28"
        Me.RadMenuSeparatorItem28.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSupportForum
        '
        Me.MenuSupportForum.AccessibleDescription = "&Support & Information..."
        Me.MenuSupportForum.AccessibleName = "&Support & Information..."
        Me.MenuSupportForum.Name = "MenuSupportForum"
        Me.MenuSupportForum.Text = "&Support && Information..."
        Me.MenuSupportForum.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuHomePage
        '
        Me.MenuHomePage.AccessibleDescription = "&Website..."
        Me.MenuHomePage.AccessibleName = "&Website..."
        Me.MenuHomePage.Name = "MenuHomePage"
        Me.MenuHomePage.Text = "&Website..."
        Me.MenuHomePage.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem29
        '
        Me.RadMenuSeparatorItem29.AccessibleDescription = "RadMenuSeparatorItem29"
        Me.RadMenuSeparatorItem29.AccessibleName = "RadMenuSeparatorItem29"
        Me.RadMenuSeparatorItem29.Name = "RadMenuSeparatorItem29"
        Me.RadMenuSeparatorItem29.Text = "RadMenuSeparatorItem29"
        Me.RadMenuSeparatorItem29.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuAbout
        '
        Me.MenuAbout.AccessibleDescription = "&About Photo Pos Pro..."
        Me.MenuAbout.AccessibleName = "&About Photo Pos Pro..."
        Me.MenuAbout.Name = "MenuAbout"
        Me.MenuAbout.Text = "&About Photo Pos Pro..."
        Me.MenuAbout.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TimerRefreshBrush
        '
        Me.TimerRefreshBrush.Interval = 500
        '
        'ImgLstToolsSetA16px
        '
        Me.ImgLstToolsSetA16px.ImageStream = CType(resources.GetObject("ImgLstToolsSetA16px.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgLstToolsSetA16px.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgLstToolsSetA16px.Images.SetKeyName(0, "Pointer")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(1, "Scroll")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(2, "Zoom")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(3, "MoveTransform")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(4, "StyleTransform")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(5, "ClipTransform")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(6, "ManualSel")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(7, "Selection_Polygon")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(8, "Selection_Free")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(9, "MagicWand")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(10, "SuperWand1")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(11, "SuperWand")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(12, "SelectionBrush")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(13, "MagicSelectionBrush")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(14, "Selection_Magnetic1")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(15, "Selection_Magnetic")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(16, "Lines")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(17, "ContLines")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(18, "Curves")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(19, "LinesTemplates")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(20, "Shapes")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(21, "ShapesCustom")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(22, "ShapesTemplates")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(23, "FloodFill")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(24, "MagicFill")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(25, "Crop")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(26, "Leveler1")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(27, "Leveler")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(28, "ColorSampler")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(29, "GradientSampler")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(30, "PatternSampler")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(31, "TextureSampler")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(32, "TextBlock")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(33, "TextOverPath")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(34, "TextTemplates")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(35, "PaintBrush")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(36, "Airbrush")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(37, "Spray")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(38, "Marker")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(39, "Chalk")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(40, "Pencil1")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(41, "Pencil2")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(42, "Pen")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(43, "SinglePixelPen")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(44, "PaintBrushTemplates")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(45, "Eraser1")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(46, "Eraser")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(47, "MagicEraser1")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(48, "MagicEraser")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(49, "CloneBrush1")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(50, "CloneBrush")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(51, "SuperMagicBrush1")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(52, "HealingBrush")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(53, "MagicHealingBrush")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(54, "FacialRecoveryBrush")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(55, "Refiner")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(56, "RedEye1")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(57, "RedEye2")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(58, "RedEye3")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(59, "Brightness1")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(60, "Contrast1")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(61, "Saturation1")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(62, "Luminance1")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(63, "Hue1")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(64, "Flame1")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(65, "Flare1")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(66, "BurnEffect1")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(67, "EmbossEffect1")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(68, "Sharpen1")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(69, "Soften1")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(70, "WindBlur1")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(71, "Blow1")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(72, "Pinch1")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(73, "Hair1")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(74, "zoomHC3")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(75, "MovingToolHC")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(76, "LevelerHC")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(77, "tool_magnetic_polygonal_lassoHC")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(78, "tool_eraserHC")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(79, "tool_eraser_magicHC")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(80, "tool_healingHC")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(81, "tool_healing_magicHC")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(82, "Same Size-BothHC")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(83, "Shape-Line_Kim1HC")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(84, "Shape-Line_Kim2HC")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(85, "CurvesHC")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(86, "Color PickerHC")
        Me.ImgLstToolsSetA16px.Images.SetKeyName(87, "Stickers")
        '
        'MainMenu1
        '
        ChordModifier2.AltModifier = False
        ChordModifier2.ControlModifier = True
        ChordModifier2.ShiftModifier = False
        Chord2.ChordModifier = ChordModifier2
        Chord2.Keys = "Ctrl+N"
        InputBinding2.Chord = Chord2
        ActivateMenuItemCommand2.ContextType = Nothing
        ActivateMenuItemCommand2.ImageList = Nothing
        ActivateMenuItemCommand2.Name = "ActivateMenuItemCommand"
        ActivateMenuItemCommand2.OwnerType = GetType(Telerik.WinControls.UI.RadMenuItem)
        ActivateMenuItemCommand2.Text = "This command activates the selected menu item."
        ActivateMenuItemCommand2.Type = ""
        InputBinding2.Command = ActivateMenuItemCommand2
        InputBinding2.CommandContext = Me.MenuNew
        Me.MainMenu1.CommandBindings.AddRange(New Telerik.WinControls.Keyboard.InputBinding() {InputBinding2})
        Me.MainMenu1.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuHome, Me.MenuFile, Me.MenuEdit, Me.MenuView, Me.MenuImage, Me.MenuAdjustments, Me.MenuFilters, Me.MenuEffects, Me.MenuLayersAndObjects, Me.MenuSelections, Me.MenuOnlineTools, Me.MenuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(1264, 20)
        Me.MainMenu1.TabIndex = 0
        Me.MainMenu1.Tag = ""
        Me.MainMenu1.Text = "RadMenu1"
        '
        'MenuHome
        '
        Me.MenuHome.AccessibleDescription = "&Home"
        Me.MenuHome.AccessibleName = "&Home"
        Me.MenuHome.Image = My.Resources.Resources.Home
        Me.MenuHome.Name = "MenuHome"
        Me.MenuHome.Padding = New System.Windows.Forms.Padding(12, 1, 8, 1)
        Me.MenuHome.Text = " "
        Me.MenuHome.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuOnlineTools
        '
        Me.MenuOnlineTools.AccessibleDescription = "&Online Tools"
        Me.MenuOnlineTools.AccessibleName = "&Online Tools"
        Me.MenuOnlineTools.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuGetPerfectPhotoAI, Me.MenuPhotoPosSnap, Me.MenuOnlinePhotoCrop})
        Me.MenuOnlineTools.Name = "MenuOnlineTools"
        Me.MenuOnlineTools.Text = "&Online Tools"
        Me.MenuOnlineTools.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuGetPerfectPhotoAI
        '
        Me.MenuGetPerfectPhotoAI.AccessibleDescription = "&Get Perfect Photo AI Tool"
        Me.MenuGetPerfectPhotoAI.AccessibleName = "&Get Perfect Photo AI Tool"
        Me.MenuGetPerfectPhotoAI.Name = "MenuGetPerfectPhotoAI"
        Me.MenuGetPerfectPhotoAI.Text = "&Get Perfect Photo AI Tool"
        Me.MenuGetPerfectPhotoAI.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPhotoPosSnap
        '
        Me.MenuPhotoPosSnap.AccessibleDescription = "Photo Pos &SNAP!"
        Me.MenuPhotoPosSnap.AccessibleName = "Photo Pos &SNAP!"
        Me.MenuPhotoPosSnap.Name = "MenuPhotoPosSnap"
        Me.MenuPhotoPosSnap.Text = "Photo Pos &SNAP!"
        Me.MenuPhotoPosSnap.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuOnlinePhotoCrop
        '
        Me.MenuOnlinePhotoCrop.AccessibleDescription = "Online Photo &Crop"
        Me.MenuOnlinePhotoCrop.AccessibleName = "Online Photo &Crop"
        Me.MenuOnlinePhotoCrop.Name = "MenuOnlinePhotoCrop"
        Me.MenuOnlinePhotoCrop.Text = "Online Photo &Crop"
        Me.MenuOnlinePhotoCrop.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'ContextMenuGeneral
        '
        Me.ContextMenuGeneral.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadMenuPUActualSize, Me.RadMenuPUZoomIn, Me.RadMenuPUZoomOut, Me.RadMenuSeparatorItem8, Me.RadMenuPUResize, Me.RadMenuPUBoardSize, Me.RadMenuSeparatorItem37, Me.RadMenuPUCut, Me.RadMenuPUCopy, Me.RadMenuPUCopyMerged, Me.RadMenuPUCopyObjectProperties, Me.RadMenuPUPaste, Me.RadMenuSeparatorItem38, Me.MenuPUSaveLayers, Me.MenuPULoadLayers, Me.MenuPUGroupObjects, Me.MenuPUUngroupObjects, Me.MenuPULayerItemInfo, Me.MenuPUMergeLayers, Me.MenuPUDeleteSelectedLayersObjects, Me.RadMenuSeparatorItem39, Me.MenuPUSelectAll, Me.MenuPUSelectNone, Me.MenuPUSelectionInvert, Me.MenuPUCropSelection, Me.MenuPUSelectedAreaDelOptions})
        '
        'RadMenuPUActualSize
        '
        Me.RadMenuPUActualSize.AccessibleDescription = "Actual Size (1:1)"
        Me.RadMenuPUActualSize.AccessibleName = "Actual Size (1:1)"
        Me.RadMenuPUActualSize.Name = "RadMenuPUActualSize"
        Me.RadMenuPUActualSize.Text = "Actual Size (1:1)"
        Me.RadMenuPUActualSize.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuPUZoomIn
        '
        Me.RadMenuPUZoomIn.AccessibleDescription = "Zoom In (+)"
        Me.RadMenuPUZoomIn.AccessibleName = "Zoom In (+)"
        Me.RadMenuPUZoomIn.Name = "RadMenuPUZoomIn"
        Me.RadMenuPUZoomIn.Text = "Zoom In (+)"
        Me.RadMenuPUZoomIn.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuPUZoomOut
        '
        Me.RadMenuPUZoomOut.AccessibleDescription = "Zoom Out (-)"
        Me.RadMenuPUZoomOut.AccessibleName = "Zoom Out (-)"
        Me.RadMenuPUZoomOut.Name = "RadMenuPUZoomOut"
        Me.RadMenuPUZoomOut.Text = "Zoom Out (-)"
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
        Me.RadMenuPUResize.AccessibleDescription = "Resize..."
        Me.RadMenuPUResize.AccessibleName = "Resize..."
        Me.RadMenuPUResize.Name = "RadMenuPUResize"
        Me.RadMenuPUResize.Text = "Resize..."
        Me.RadMenuPUResize.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuPUBoardSize
        '
        Me.RadMenuPUBoardSize.AccessibleDescription = "Adjust Board  Size && Resolution..."
        Me.RadMenuPUBoardSize.AccessibleName = "Adjust Board  Size && Resolution..."
        Me.RadMenuPUBoardSize.Name = "RadMenuPUBoardSize"
        Me.RadMenuPUBoardSize.Text = "Adjust Board  Size && Resolution..."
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
        Me.RadMenuPUCut.AccessibleDescription = "Cut"
        Me.RadMenuPUCut.AccessibleName = "Cut"
        Me.RadMenuPUCut.Name = "RadMenuPUCut"
        Me.RadMenuPUCut.Text = "Cut"
        Me.RadMenuPUCut.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuPUCopy
        '
        Me.RadMenuPUCopy.AccessibleDescription = "Copy"
        Me.RadMenuPUCopy.AccessibleName = "Copy"
        Me.RadMenuPUCopy.Name = "RadMenuPUCopy"
        Me.RadMenuPUCopy.Text = "Copy"
        Me.RadMenuPUCopy.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuPUCopyMerged
        '
        Me.RadMenuPUCopyMerged.AccessibleDescription = "Copy Merged"
        Me.RadMenuPUCopyMerged.AccessibleName = "Copy Merged"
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
        Me.RadMenuPUPaste.AccessibleDescription = "Paste"
        Me.RadMenuPUPaste.AccessibleName = "Paste"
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
        Me.MenuPUSaveLayers.AccessibleDescription = "Save Selected Layers && Objects to File"
        Me.MenuPUSaveLayers.AccessibleName = "Save Selected Layers && Objects to File"
        Me.MenuPUSaveLayers.Name = "MenuPUSaveLayers"
        Me.MenuPUSaveLayers.Text = "Save Selected Layers && Objects to File"
        Me.MenuPUSaveLayers.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPULoadLayers
        '
        Me.MenuPULoadLayers.AccessibleDescription = "Load Layers && Objects from File"
        Me.MenuPULoadLayers.AccessibleName = "Load Layers && Objects from File"
        Me.MenuPULoadLayers.Name = "MenuPULoadLayers"
        Me.MenuPULoadLayers.Text = "Load Layers && Objects from File"
        Me.MenuPULoadLayers.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPUGroupObjects
        '
        Me.MenuPUGroupObjects.AccessibleDescription = "Group Selected Layers & Objects"
        Me.MenuPUGroupObjects.AccessibleName = "Group Selected Layers & Objects"
        Me.MenuPUGroupObjects.Name = "MenuPUGroupObjects"
        Me.MenuPUGroupObjects.Text = "Group Selected Layers && Objects"
        Me.MenuPUGroupObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuPUUngroupObjects
        '
        Me.MenuPUUngroupObjects.AccessibleDescription = "Ungroup Selected Objects"
        '
        'FrmMain
        '
        CType(Me.MenuMosiac, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuFishEye, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuEffectsMotion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuMotionBlur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuWindBlur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuZoomBlur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuRadialBlur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuSpiralBlur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuCustomMotionBlurEffect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuEffectsMagical, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuSparkels, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuOnFire, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuStars, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuStarDust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuFireworks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuBubbles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuSpheres, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuEffectsNoise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuBinaryNoise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuUniformNoise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuRGBNoise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuEffectsMore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuPaint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuInline, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuOutline, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuBevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuEmboss, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuBumpMap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Menu3D, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuCircularCoordinates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuEffectStamp1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuEffectStamp2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuPixelate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadMenuItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuFilters, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuRedEyeReduction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuAutoRedEyeReduction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuAdvancedRedEyeReduction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuReduceNoise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuReduceNoiseAuto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuReduceNoiseAutoSuper, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadMenuSeparatorItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuModerateMedianFilter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuExtremeMedianFilter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadMenuSeparatorItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuNoiseReductionAdvanced, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuEdgesFilters, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuClassicEdgeDetect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuShenCastan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadMenuSeparatorItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuSobelEdgeDetect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuMorphingFilters, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuCustomFilters, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuHelpDonate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuHelpPremiumSubscription, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuTipOfTheDay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuHelpUsersGuide, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuTutorials, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuWhatsNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadMenuSeparatorItem28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuSupportForum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuHomePage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadMenuSeparatorItem29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuAbout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuHome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuOnlineTools, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuGetPerfectPhotoAI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuPhotoPosSnap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuOnlinePhotoCrop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContextMenuGeneral, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadMenuPUActualSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadMenuPUZoomIn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadMenuPUZoomOut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadMenuSeparatorItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadMenuPUResize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadMenuPUBoardSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadMenuSeparatorItem37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadMenuPUCut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadMenuPUCopy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadMenuPUCopyMerged, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadMenuPUCopyObjectProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadMenuPUCopyObjectStyle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadMenuPUCopyObjectEffects, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadMenuPUCopyObjectStyleandEffects, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadMenuPUPaste, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadMenuPUPasteAsNewImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadMenuPUPasteIntoCurrentImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadMenuPUPasteAsCurrentObjectsStyleEffects, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadMenuPUPastePasteasNewAreaSelection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadMenuPUPastePasteIntoCurrentSelectedArea, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadMenuSeparatorItem38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuPUSaveLayers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuPULoadLayers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuPUGroupObjects, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
