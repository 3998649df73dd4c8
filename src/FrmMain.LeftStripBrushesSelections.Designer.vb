Partial Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to zmodyfikować, używając Projektanta formularzy systemu Windows.  
    'Nie należy modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        '
        'TSBtnPaintBrushesTemplates
        '
        Me.TSBtnPaintBrushesTemplates.Name = "TSBtnPaintBrushesTemplates"
        Me.TSBtnPaintBrushesTemplates.Text = "Paint Brushes Browser"
        Me.TSBtnPaintBrushesTemplates.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnErasers
        '
        Me.TSBtnErasers.AccessibleDescription = "Erasers"
        Me.TSBtnErasers.AccessibleName = "Erasers"
        Me.TSBtnErasers.AutoSize = False
        Me.TSBtnErasers.Bounds = New System.Drawing.Rectangle(0, 0, 42, 27)
        Me.TSBtnErasers.DefaultItem = Nothing
        Me.TSBtnErasers.DisplayName = "CommandBarSplitButton1"
        Me.TSBtnErasers.Image = CType(resources.GetObject("TSBtnErasers.Image"), System.Drawing.Image)
        Me.TSBtnErasers.Items.AddRange(New Telerik.WinControls.RadItem() {Me.TSBtnErasersGeo, Me.TSBtnErasersMagic})
        Me.TSBtnErasers.Name = "TSBtnErasers"
        Me.TSBtnErasers.StretchHorizontally = False
        Me.TSBtnErasers.StretchVertically = False
        Me.TSBtnErasers.Text = "Erasers"
        Me.TSBtnErasers.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnErasersGeo
        '
        Me.TSBtnErasersGeo.AccessibleDescription = "Erasers"
        Me.TSBtnErasersGeo.AccessibleName = "Erasers"
        Me.TSBtnErasersGeo.Name = "TSBtnErasersGeo"
        Me.TSBtnErasersGeo.Text = "Erasers"
        Me.TSBtnErasersGeo.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnErasersMagic
        '
        Me.TSBtnErasersMagic.AccessibleDescription = "Magic Eraser"
        Me.TSBtnErasersMagic.AccessibleName = "Magic Eraser"
        Me.TSBtnErasersMagic.Name = "TSBtnErasersMagic"
        Me.TSBtnErasersMagic.Text = "Magic Eraser"
        Me.TSBtnErasersMagic.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnSampler
        '
        Me.TSBtnSampler.AccessibleDescription = "Sampler"
        Me.TSBtnSampler.AccessibleName = "Sampler"
        Me.TSBtnSampler.AutoSize = False
        Me.TSBtnSampler.Bounds = New System.Drawing.Rectangle(0, 0, 42, 27)
        Me.TSBtnSampler.DefaultItem = Nothing
        Me.TSBtnSampler.DisplayName = "CommandBarSplitButton1"
        Me.TSBtnSampler.Image = CType(resources.GetObject("TSBtnSampler.Image"), System.Drawing.Image)
        Me.TSBtnSampler.Items.AddRange(New Telerik.WinControls.RadItem() {Me.TSBtnColorSampler, Me.TSBtnGradientSampler, Me.TSBtnPatternSampler, Me.TSBtnTextureSampler})
        Me.TSBtnSampler.Name = "TSBtnSampler"
        Me.TSBtnSampler.StretchHorizontally = False
        Me.TSBtnSampler.StretchVertically = False
        Me.TSBtnSampler.Text = "Sampler"
        Me.TSBtnSampler.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'TSBtnColorSampler
        '
        Me.TSBtnColorSampler.AccessibleDescription = "Color Sampler"
        Me.TSBtnColorSampler.AccessibleName = "Color Sampler"
        Me.TSBtnColorSampler.Name = "TSBtnColorSampler"
        Me.TSBtnColorSampler.Text = "Color Sampler"
        Me.TSBtnColorSampler.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnGradientSampler
        '
        Me.TSBtnGradientSampler.AccessibleDescription = "Gradient Sampler"
        Me.TSBtnGradientSampler.AccessibleName = "Gradient Sampler"
        Me.TSBtnGradientSampler.Name = "TSBtnGradientSampler"
        Me.TSBtnGradientSampler.Text = "Gradient Sampler"
        Me.TSBtnGradientSampler.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnPatternSampler
        '
        Me.TSBtnPatternSampler.AccessibleDescription = "Pattern Sampler"
        Me.TSBtnPatternSampler.AccessibleName = "Pattern Sampler"
        Me.TSBtnPatternSampler.Name = "TSBtnPatternSampler"
        Me.TSBtnPatternSampler.Text = "Pattern Sampler"
        Me.TSBtnPatternSampler.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnTextureSampler
        '
        Me.TSBtnTextureSampler.AccessibleDescription = "Texture Sampler"
        Me.TSBtnTextureSampler.AccessibleName = "Texture Sampler"
        Me.TSBtnTextureSampler.Name = "TSBtnTextureSampler"
        Me.TSBtnTextureSampler.Text = "Texture Sampler"
        Me.TSBtnTextureSampler.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnColorSampler1
        '
        Me.TSBtnColorSampler1.AccessibleDescription = "Color Sampler"
        Me.TSBtnColorSampler1.AccessibleName = "Color Sampler"
        Me.TSBtnColorSampler1.AutoSize = False
        Me.TSBtnColorSampler1.Bounds = New System.Drawing.Rectangle(0, 0, 25, 27)
        Me.TSBtnColorSampler1.DisplayName = "CommandBarToggleButton1"
        Me.TSBtnColorSampler1.Image = CType(resources.GetObject("TSBtnColorSampler1.Image"), System.Drawing.Image)
        Me.TSBtnColorSampler1.Name = "TSBtnColorSampler1"
        Me.TSBtnColorSampler1.StretchHorizontally = False
        Me.TSBtnColorSampler1.StretchVertically = False
        Me.TSBtnColorSampler1.Text = "Color Sampler"
        Me.TSBtnColorSampler1.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarSeparator34
        '
        Me.CommandBarSeparator34.AccessibleDescription = "CommandBarSeparator34"
        Me.CommandBarSeparator34.AccessibleName = "CommandBarSeparator34"
        Me.CommandBarSeparator34.AngleTransform = 90.0!
        Me.CommandBarSeparator34.AutoSize = True
        Me.CommandBarSeparator34.DisplayName = "CommandBarSeparator34"
        Me.CommandBarSeparator34.Name = "CommandBarSeparator34"
        Me.CommandBarSeparator34.StretchVertically = False
        Me.CommandBarSeparator34.Visibility = Telerik.WinControls.ElementVisibility.Visible
        Me.CommandBarSeparator34.VisibleInOverflowMenu = False
        '
        'TSBtnCloneBrush1
        '
        Me.TSBtnCloneBrush1.AccessibleDescription = "Clone Brush"
        Me.TSBtnCloneBrush1.AccessibleName = "Clone Brush"
        Me.TSBtnCloneBrush1.AutoSize = False
        Me.TSBtnCloneBrush1.Bounds = New System.Drawing.Rectangle(0, 0, 25, 27)
        Me.TSBtnCloneBrush1.DisplayName = "CommandBarToggleButton1"
        Me.TSBtnCloneBrush1.Image = CType(resources.GetObject("TSBtnCloneBrush1.Image"), System.Drawing.Image)
        Me.TSBtnCloneBrush1.Name = "TSBtnCloneBrush1"
        Me.TSBtnCloneBrush1.StretchHorizontally = False
        Me.TSBtnCloneBrush1.StretchVertically = False
        Me.TSBtnCloneBrush1.Text = "Clone Brush"
        Me.TSBtnCloneBrush1.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnSpecialBrushes
        '
        Me.TSBtnSpecialBrushes.AccessibleDescription = "Special Brushes"
        Me.TSBtnSpecialBrushes.AccessibleName = "Special Brushes"
        Me.TSBtnSpecialBrushes.AutoSize = False
        Me.TSBtnSpecialBrushes.Bounds = New System.Drawing.Rectangle(0, 0, 42, 27)
        Me.TSBtnSpecialBrushes.DefaultItem = Nothing
        Me.TSBtnSpecialBrushes.DisplayName = "CommandBarSplitButton1"
        Me.TSBtnSpecialBrushes.Image = CType(resources.GetObject("TSBtnSpecialBrushes.Image"), System.Drawing.Image)
        Me.TSBtnSpecialBrushes.Items.AddRange(New Telerik.WinControls.RadItem() {Me.TSBtnCloneBrush, Me.TSBtnRecoveryBrush, Me.TSBtnMagicRecoveryBrush, Me.TSBtnFacialRecoveryBrush})
        Me.TSBtnSpecialBrushes.Name = "TSBtnSpecialBrushes"
        Me.TSBtnSpecialBrushes.StretchHorizontally = False
        Me.TSBtnSpecialBrushes.StretchVertically = False
        Me.TSBtnSpecialBrushes.Text = "Special Brushes"
        Me.TSBtnSpecialBrushes.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnCloneBrush
        '
        Me.TSBtnCloneBrush.AccessibleDescription = "Clone Brush"
        Me.TSBtnCloneBrush.AccessibleName = "Clone Brush"
        Me.TSBtnCloneBrush.Name = "TSBtnCloneBrush"
        Me.TSBtnCloneBrush.Text = "Clone Brush"
        Me.TSBtnCloneBrush.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'TSBtnRecoveryBrush
        '
        Me.TSBtnRecoveryBrush.AccessibleDescription = "Recovery Brush"
        Me.TSBtnRecoveryBrush.AccessibleName = "Recovery Brush"
        Me.TSBtnRecoveryBrush.Name = "TSBtnRecoveryBrush"
        Me.TSBtnRecoveryBrush.Text = "Recovery Brush"
        Me.TSBtnRecoveryBrush.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnMagicRecoveryBrush
        '
        Me.TSBtnMagicRecoveryBrush.AccessibleDescription = "Magic Recovery Brush"
        Me.TSBtnMagicRecoveryBrush.AccessibleName = "Magic Recovery Brush"
        Me.TSBtnMagicRecoveryBrush.Name = "TSBtnMagicRecoveryBrush"
        Me.TSBtnMagicRecoveryBrush.Text = "Magic Camouflage Brush"
        Me.TSBtnMagicRecoveryBrush.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnFacialRecoveryBrush
        '
        Me.TSBtnFacialRecoveryBrush.AccessibleDescription = "Facial Recovery Brush"
        Me.TSBtnFacialRecoveryBrush.AccessibleName = "Facial Recovery Brush"
        Me.TSBtnFacialRecoveryBrush.Name = "TSBtnFacialRecoveryBrush"
        Me.TSBtnFacialRecoveryBrush.Text = "Facial Recovery Brush"
        Me.TSBtnFacialRecoveryBrush.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnRefinersBrushes
        '
        Me.TSBtnRefinersBrushes.AccessibleDescription = "Refiners Brushes"
        Me.TSBtnRefinersBrushes.AccessibleName = "Refiners Brushes"
        Me.TSBtnRefinersBrushes.AutoSize = False
        Me.TSBtnRefinersBrushes.Bounds = New System.Drawing.Rectangle(0, 0, 42, 27)
        Me.TSBtnRefinersBrushes.DefaultItem = Nothing
        Me.TSBtnRefinersBrushes.DisplayName = "CommandBarSplitButton2"
        Me.TSBtnRefinersBrushes.Image = CType(resources.GetObject("TSBtnRefinersBrushes.Image"), System.Drawing.Image)
        Me.TSBtnRefinersBrushes.Items.AddRange(New Telerik.WinControls.RadItem() {Me.TSBtnRefinersBrushe_RedEyeReduction, Me.TSBtnRefinersBrushe_RefineBrightness, Me.TSBtnRefinersBrushe_RefineContrast, Me.TSBtnRefinersBrushe_RefineSaturation, Me.TSBtnRefinersBrushe_RefineLuminance, Me.TSBtnRefinersBrushe_RefineHue, Me.TSBtnRefinersBrushe_Sharpen, Me.TSBtnRefinersBrushe_Soften})
        Me.TSBtnRefinersBrushes.Name = "TSBtnRefinersBrushes"
        Me.TSBtnRefinersBrushes.StretchHorizontally = False
        Me.TSBtnRefinersBrushes.StretchVertically = False
        Me.TSBtnRefinersBrushes.Text = "Refiners Brushes"
        Me.TSBtnRefinersBrushes.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnRefinersBrushe_RedEyeReduction
        '
        Me.TSBtnRefinersBrushe_RedEyeReduction.AccessibleDescription = "Red Eye Reduction"
        Me.TSBtnRefinersBrushe_RedEyeReduction.AccessibleName = "Red Eye Reduction"
        Me.TSBtnRefinersBrushe_RedEyeReduction.Name = "TSBtnRefinersBrushe_RedEyeReduction"
        Me.TSBtnRefinersBrushe_RedEyeReduction.Text = "Anti Red-Eye Brush"
        Me.TSBtnRefinersBrushe_RedEyeReduction.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnRefinersBrushe_RefineBrightness
        '
        Me.TSBtnRefinersBrushe_RefineBrightness.AccessibleDescription = "Refine Brightness"
        Me.TSBtnRefinersBrushe_RefineBrightness.AccessibleName = "Refine Brightness"
        Me.TSBtnRefinersBrushe_RefineBrightness.Name = "TSBtnRefinersBrushe_RefineBrightness"
        Me.TSBtnRefinersBrushe_RefineBrightness.Text = "Refine Brightness Brush"
        Me.TSBtnRefinersBrushe_RefineBrightness.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnRefinersBrushe_RefineContrast
        '
        Me.TSBtnRefinersBrushe_RefineContrast.AccessibleDescription = "Refine Contrast"
        Me.TSBtnRefinersBrushe_RefineContrast.AccessibleName = "Refine Contrast"
        Me.TSBtnRefinersBrushe_RefineContrast.Name = "TSBtnRefinersBrushe_RefineContrast"
        Me.TSBtnRefinersBrushe_RefineContrast.Text = "Refine Contrast Brush"
        Me.TSBtnRefinersBrushe_RefineContrast.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnRefinersBrushe_RefineSaturation
        '
        Me.TSBtnRefinersBrushe_RefineSaturation.AccessibleDescription = "Refine Saturation"
        Me.TSBtnRefinersBrushe_RefineSaturation.AccessibleName = "Refine Saturation"
        Me.TSBtnRefinersBrushe_RefineSaturation.Name = "TSBtnRefinersBrushe_RefineSaturation"
        Me.TSBtnRefinersBrushe_RefineSaturation.Text = "Refine Saturation Brush"
        Me.TSBtnRefinersBrushe_RefineSaturation.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnRefinersBrushe_RefineLuminance
        '
        Me.TSBtnRefinersBrushe_RefineLuminance.AccessibleDescription = "Refine Luminance"
        Me.TSBtnRefinersBrushe_RefineLuminance.AccessibleName = "Refine Luminance"
        Me.TSBtnRefinersBrushe_RefineLuminance.Name = "TSBtnRefinersBrushe_RefineLuminance"
        Me.TSBtnRefinersBrushe_RefineLuminance.Text = "Refine Luminance Brush"
        Me.TSBtnRefinersBrushe_RefineLuminance.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnRefinersBrushe_RefineHue
        '
        Me.TSBtnRefinersBrushe_RefineHue.AccessibleDescription = "Refine Hue"
        Me.TSBtnRefinersBrushe_RefineHue.AccessibleName = "Refine Hue"
        Me.TSBtnRefinersBrushe_RefineHue.Name = "TSBtnRefinersBrushe_RefineHue"
        Me.TSBtnRefinersBrushe_RefineHue.Text = "Refine Hue Brush"
        Me.TSBtnRefinersBrushe_RefineHue.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnRefinersBrushe_Sharpen
        '
        Me.TSBtnRefinersBrushe_Sharpen.AccessibleDescription = "Sharpen"
        Me.TSBtnRefinersBrushe_Sharpen.AccessibleName = "Sharpen"
        Me.TSBtnRefinersBrushe_Sharpen.Name = "TSBtnRefinersBrushe_Sharpen"
        Me.TSBtnRefinersBrushe_Sharpen.Text = "Sharpen Refine Brush"
        Me.TSBtnRefinersBrushe_Sharpen.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnRefinersBrushe_Soften
        '
        Me.TSBtnRefinersBrushe_Soften.AccessibleDescription = "Soften"
        Me.TSBtnRefinersBrushe_Soften.AccessibleName = "Soften"
        Me.TSBtnRefinersBrushe_Soften.Name = "TSBtnRefinersBrushe_Soften"
        Me.TSBtnRefinersBrushe_Soften.Text = "Soften Refine Brush"
        Me.TSBtnRefinersBrushe_Soften.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnEffectsBrushes
        '
        Me.TSBtnEffectsBrushes.AccessibleDescription = "Effects Brushes"
        Me.TSBtnEffectsBrushes.AccessibleName = "Effects Brushes"
        Me.TSBtnEffectsBrushes.AutoSize = False
        Me.TSBtnEffectsBrushes.Bounds = New System.Drawing.Rectangle(0, 0, 42, 25)
        Me.TSBtnEffectsBrushes.DefaultItem = Nothing
        Me.TSBtnEffectsBrushes.DisplayName = "CommandBarSplitButton1"
        Me.TSBtnEffectsBrushes.Image = CType(resources.GetObject("TSBtnEffectsBrushes.Image"), System.Drawing.Image)
        Me.TSBtnEffectsBrushes.Items.AddRange(New Telerik.WinControls.RadItem() {Me.TSBtnEffectBrush_Flame, Me.TSBtnEffectBrush_Flare, Me.TSBtnEffectBrush_Burn, Me.TSBtnEffectBrush_Emboss, Me.TSBtnEffectBrush_WindBlur, Me.TSBtnEffectBrush_Push, Me.TSBtnEffectBrush_Blow, Me.TSBtnEffectBrush_Hair, Me.TSBtnEffectBrush_Pinch})
        Me.TSBtnEffectsBrushes.Name = "TSBtnEffectsBrushes"
        Me.TSBtnEffectsBrushes.StretchHorizontally = False
        Me.TSBtnEffectsBrushes.StretchVertically = False
        Me.TSBtnEffectsBrushes.Text = "Effects Brushes"
        Me.TSBtnEffectsBrushes.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnEffectBrush_Flame
        '
        Me.TSBtnEffectBrush_Flame.AccessibleDescription = "Flame Effect Brush"
        Me.TSBtnEffectBrush_Flame.AccessibleName = "Flame Effect Brush"
        Me.TSBtnEffectBrush_Flame.Name = "TSBtnEffectBrush_Flame"
        Me.TSBtnEffectBrush_Flame.Text = "Flame Effect Brush"
        Me.TSBtnEffectBrush_Flame.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnEffectBrush_Flare
        '
        Me.TSBtnEffectBrush_Flare.AccessibleDescription = "Flare Effect Brush"
        Me.TSBtnEffectBrush_Flare.AccessibleName = "Flare Effect Brush"
        Me.TSBtnEffectBrush_Flare.Name = "TSBtnEffectBrush_Flare"
        Me.TSBtnEffectBrush_Flare.Text = "Flare Effect Brush"
        Me.TSBtnEffectBrush_Flare.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnEffectBrush_Burn
        '
        Me.TSBtnEffectBrush_Burn.AccessibleDescription = "Burn Effect Brush"
        Me.TSBtnEffectBrush_Burn.AccessibleName = "Burn Effect Brush"
        Me.TSBtnEffectBrush_Burn.Name = "TSBtnEffectBrush_Burn"
        Me.TSBtnEffectBrush_Burn.Text = "Burn Effect Brush"
        Me.TSBtnEffectBrush_Burn.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnEffectBrush_Emboss
        '
        Me.TSBtnEffectBrush_Emboss.AccessibleDescription = "Emboss Effect Brush"
        Me.TSBtnEffectBrush_Emboss.AccessibleName = "Emboss Effect Brush"
        Me.TSBtnEffectBrush_Emboss.Name = "TSBtnEffectBrush_Emboss"
        Me.TSBtnEffectBrush_Emboss.Text = "Emboss Effect Brush"
        Me.TSBtnEffectBrush_Emboss.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnEffectBrush_WindBlur
        '
        Me.TSBtnEffectBrush_WindBlur.AccessibleDescription = "Wind Blur Effect Brush"
        Me.TSBtnEffectBrush_WindBlur.AccessibleName = "Wind Blur Effect Brush"
        Me.TSBtnEffectBrush_WindBlur.Name = "TSBtnEffectBrush_WindBlur"
        Me.TSBtnEffectBrush_WindBlur.Text = "Wind Blur Effect Brush"
        Me.TSBtnEffectBrush_WindBlur.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnEffectBrush_Push
        '
        Me.TSBtnEffectBrush_Push.AccessibleDescription = "Push Effect Brush"
        Me.TSBtnEffectBrush_Push.AccessibleName = "Push Effect Brush"
        Me.TSBtnEffectBrush_Push.Name = "TSBtnEffectBrush_Push"
        Me.TSBtnEffectBrush_Push.Text = "Push Effect Brush"
        Me.TSBtnEffectBrush_Push.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnEffectBrush_Blow
        '
        Me.TSBtnEffectBrush_Blow.AccessibleDescription = "Blow Effect Brush"
        Me.TSBtnEffectBrush_Blow.AccessibleName = "Blow Effect Brush"
        Me.TSBtnEffectBrush_Blow.Name = "TSBtnEffectBrush_Blow"
        Me.TSBtnEffectBrush_Blow.Text = "Blow Effect Brush"
        Me.TSBtnEffectBrush_Blow.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnEffectBrush_Hair
        '
        Me.TSBtnEffectBrush_Hair.AccessibleDescription = "Hair Effect Brush"
        Me.TSBtnEffectBrush_Hair.AccessibleName = "Hair Effect Brush"
        Me.TSBtnEffectBrush_Hair.Name = "TSBtnEffectBrush_Hair"
        Me.TSBtnEffectBrush_Hair.Text = "Hair Effect Brush"
        Me.TSBtnEffectBrush_Hair.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnEffectBrush_Pinch
        '
        Me.TSBtnEffectBrush_Pinch.AccessibleDescription = "Pinch"
        Me.TSBtnEffectBrush_Pinch.AccessibleName = "Pinch"
        Me.TSBtnEffectBrush_Pinch.Name = "TSBtnEffectBrush_Pinch"
        Me.TSBtnEffectBrush_Pinch.Text = "Pinch"
        Me.TSBtnEffectBrush_Pinch.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnStickers1
        '
        Me.TSBtnStickers1.AccessibleDescription = "Stickers and Stamps"
        Me.TSBtnStickers1.AccessibleName = "Stickers and Stamps"
        Me.TSBtnStickers1.AutoSize = False
        Me.TSBtnStickers1.Bounds = New System.Drawing.Rectangle(0, 0, 25, 27)
        Me.TSBtnStickers1.DisplayName = "CommandBarToggleButton1"
        Me.TSBtnStickers1.Image = CType(resources.GetObject("TSBtnStickers1.Image"), System.Drawing.Image)
        Me.TSBtnStickers1.Name = "TSBtnStickers1"
        Me.TSBtnStickers1.StretchHorizontally = False
        Me.TSBtnStickers1.StretchVertically = False
        Me.TSBtnStickers1.Text = "Stickers and Stamps"
        Me.TSBtnStickers1.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'BtnToggleSTAM
        '
        Me.BtnToggleSTAM.AccessibleDescription = "CommandBarToggleButton1"
        Me.BtnToggleSTAM.AccessibleName = "CommandBarToggleButton1"
        Me.BtnToggleSTAM.DisplayName = "CommandBarToggleButton1"
        Me.BtnToggleSTAM.Image = CType(resources.GetObject("BtnToggleSTAM.Image"), System.Drawing.Image)
        Me.BtnToggleSTAM.Name = "BtnToggleSTAM"
        Me.BtnToggleSTAM.StretchHorizontally = False
        Me.BtnToggleSTAM.StretchVertically = False
        Me.BtnToggleSTAM.Text = "CommandBarToggleButton1"
        Me.BtnToggleSTAM.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
        Me.BtnToggleSTAM.Visibility = Telerik.WinControls.ElementVisibility.Hidden
        '
        'RadCommandLeft
        '
        Me.RadCommandLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.RadCommandLeft.Location = New System.Drawing.Point(0, 80)
        Me.RadCommandLeft.Name = "RadCommandLeft"
        Me.RadCommandLeft.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadCommandLeft.Rows.AddRange(New Telerik.WinControls.UI.CommandBarRowElement() {Me.CommandBarRowElement2})
        Me.RadCommandLeft.Size = New System.Drawing.Size(46, 687)
        Me.RadCommandLeft.TabIndex = 14
        Me.RadCommandLeft.Text = "RadCommandBar1"
        '
        'TSMenuSelectionPathSmoothFeather
        '
        Me.TSMenuSelectionPathSmoothFeather.AccessibleDescription = "Smooth Feather"
        Me.TSMenuSelectionPathSmoothFeather.AccessibleName = "Smooth Feather"
        Me.TSMenuSelectionPathSmoothFeather.CheckOnClick = True
        Me.TSMenuSelectionPathSmoothFeather.IsChecked = True
        Me.TSMenuSelectionPathSmoothFeather.Name = "TSMenuSelectionPathSmoothFeather"
        Me.TSMenuSelectionPathSmoothFeather.Text = "Smooth Feather"
        Me.TSMenuSelectionPathSmoothFeather.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
        Me.TSMenuSelectionPathSmoothFeather.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSMenuSelectionPathSharpFeather
        '
        Me.TSMenuSelectionPathSharpFeather.AccessibleDescription = "Sharp Feather"
        Me.TSMenuSelectionPathSharpFeather.AccessibleName = "Sharp Feather"
        Me.TSMenuSelectionPathSharpFeather.CheckOnClick = True
        Me.TSMenuSelectionPathSharpFeather.Name = "TSMenuSelectionPathSharpFeather"
        Me.TSMenuSelectionPathSharpFeather.Text = "Sharp Feather"
        Me.TSMenuSelectionPathSharpFeather.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TsMenuPathSelectionAntiAliasON
        '
        Me.TsMenuPathSelectionAntiAliasON.AccessibleDescription = "Antialias ON"
        Me.TsMenuPathSelectionAntiAliasON.AccessibleName = "Antialias ON"
        Me.TsMenuPathSelectionAntiAliasON.Name = "TsMenuPathSelectionAntiAliasON"
        Me.TsMenuPathSelectionAntiAliasON.Text = "Antialias ON"
        Me.TsMenuPathSelectionAntiAliasON.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TsMenuPathSelectionAntiAliasOFF
        '
        Me.TsMenuPathSelectionAntiAliasOFF.AccessibleDescription = "Antialias OFF"
        Me.TsMenuPathSelectionAntiAliasOFF.AccessibleName = "Antialias OFF"
        Me.TsMenuPathSelectionAntiAliasOFF.Name = "TsMenuPathSelectionAntiAliasOFF"
        Me.TsMenuPathSelectionAntiAliasOFF.Text = "Antialias OFF"
        Me.TsMenuPathSelectionAntiAliasOFF.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TsBtnPathSelectionModeKeyboard
        '
        Me.TsBtnPathSelectionModeKeyboard.AccessibleDescription = "Replace\Keyboard"
        Me.TsBtnPathSelectionModeKeyboard.AccessibleName = "Replace\Keyboard"
        Me.TsBtnPathSelectionModeKeyboard.Name = "TsBtnPathSelectionModeKeyboard"
        Me.TsBtnPathSelectionModeKeyboard.Text = "Replace\Keyboard"
        Me.TsBtnPathSelectionModeKeyboard.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TsBtnPathSelectionModeAdd
        '
        Me.TsBtnPathSelectionModeAdd.AccessibleDescription = "Add"
        Me.TsBtnPathSelectionModeAdd.AccessibleName = "Add"
        Me.TsBtnPathSelectionModeAdd.Name = "TsBtnPathSelectionModeAdd"
        Me.TsBtnPathSelectionModeAdd.Text = "Add"
        Me.TsBtnPathSelectionModeAdd.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TsBtnPathSelectionModeSub
        '
        Me.TsBtnPathSelectionModeSub.AccessibleDescription = "Subtract"
        Me.TsBtnPathSelectionModeSub.AccessibleName = "Subtract"
        Me.TsBtnPathSelectionModeSub.Name = "TsBtnPathSelectionModeSub"
        Me.TsBtnPathSelectionModeSub.Text = "Subtract"
        Me.TsBtnPathSelectionModeSub.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSelections
        '
        Me.MenuSelections.AccessibleDescription = "Selections"
        Me.MenuSelections.AccessibleName = "Selections"
        Me.MenuSelections.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuSelectAll, Me.MenuSelectNone, Me.MenuSelectionInvert, Me.RadMenuSeparatorItem35, Me.MenuSelectionResize, Me.MenuSelectionRotate, Me.MenuSelectionExpandContract, Me.MenuSelectionFindContour, Me.MenuSelectionFeather, Me.MenuSelectionAntialias, Me.RadMenuSeparatorItem9, Me.MenuCropSelection, Me.MenuHideSelection, Me.RadMenuSeparatorItem11, Me.MenuSelectedAreaDelOptions, Me.MenuSelectLayersImage, Me.MenuSelectLayersTransAreas, Me.MenuCreateMaskFromSelection})
        Me.MenuSelections.Name = "MenuSelections"
        Me.MenuSelections.Text = "&Selections"
        Me.MenuSelections.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSelectAll
        '
        Me.MenuSelectAll.AccessibleDescription = "Select All"
        Me.MenuSelectAll.AccessibleName = "Select All"
        Me.MenuSelectAll.Name = "MenuSelectAll"
        Me.MenuSelectAll.Text = "Select All"
        Me.MenuSelectAll.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSelectNone
        '
        Me.MenuSelectNone.AccessibleDescription = "Select None"
        Me.MenuSelectNone.AccessibleName = "Select None"
        Me.MenuSelectNone.Name = "MenuSelectNone"
        Me.MenuSelectNone.Text = "Select None"
        Me.MenuSelectNone.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSelectionInvert
        '
        Me.MenuSelectionInvert.AccessibleDescription = "Selection Invert"
        Me.MenuSelectionInvert.AccessibleName = "Selection Invert"
        Me.MenuSelectionInvert.Name = "MenuSelectionInvert"
        Me.MenuSelectionInvert.Text = "Selection Invert"
        Me.MenuSelectionInvert.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem35
        '
        Me.RadMenuSeparatorItem35.AccessibleDescription = "RadMenuSeparatorItem35"
        Me.RadMenuSeparatorItem35.AccessibleName = "RadMenuSeparatorItem35"
        Me.RadMenuSeparatorItem35.Name = "RadMenuSeparatorItem35"
        Me.RadMenuSeparatorItem35.Text = "RadMenuSeparatorItem35"
        Me.RadMenuSeparatorItem35.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSelectionResize
        '
        Me.MenuSelectionResize.AccessibleDescription = "&Resize (Increase/Decrease)..."
        Me.MenuSelectionResize.AccessibleName = "&Resize (Increase/Decrease)..."
        Me.MenuSelectionResize.Name = "MenuSelectionResize"
        Me.MenuSelectionResize.Text = "&Resize (Increase/Decrease)..."
        Me.MenuSelectionResize.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSelectionRotate
        '
        Me.MenuSelectionRotate.AccessibleDescription = "&Rotate..."
        Me.MenuSelectionRotate.AccessibleName = "&Rotate..."
        Me.MenuSelectionRotate.Name = "MenuSelectionRotate"
        Me.MenuSelectionRotate.Text = "&Rotate..."
        Me.MenuSelectionRotate.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSelectionExpandContract
        '
        Me.MenuSelectionExpandContract.AccessibleDescription = "&Expand/Contract..."
        Me.MenuSelectionExpandContract.AccessibleName = "&Expand/Contract..."
        Me.MenuSelectionExpandContract.Name = "MenuSelectionExpandContract"
        Me.MenuSelectionExpandContract.Text = "&Expand/Contract..."
        Me.MenuSelectionExpandContract.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSelectionFindContour
        '
        Me.MenuSelectionFindContour.AccessibleDescription = "&Find Contour..."
        Me.MenuSelectionFindContour.AccessibleName = "&Find Contour..."
        Me.MenuSelectionFindContour.Name = "MenuSelectionFindContour"
        Me.MenuSelectionFindContour.Text = "&Find Contour..."
        Me.MenuSelectionFindContour.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSelectionFeather
        '
        Me.MenuSelectionFeather.AccessibleDescription = "Fea&ther..."
        Me.MenuSelectionFeather.AccessibleName = "Fea&ther..."
        Me.MenuSelectionFeather.Name = "MenuSelectionFeather"
        Me.MenuSelectionFeather.Text = "Fea&ther..."
        Me.MenuSelectionFeather.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSelectionAntialias
        '
        Me.MenuSelectionAntialias.AccessibleDescription = "S&mooth (Antialias)"
        Me.MenuSelectionAntialias.AccessibleName = "S&mooth (Antialias)"
        Me.MenuSelectionAntialias.Name = "MenuSelectionAntialias"
        Me.MenuSelectionAntialias.Text = "S&mooth (Antialias)"
        Me.MenuSelectionAntialias.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem9
        '
        Me.RadMenuSeparatorItem9.AccessibleDescription = "RadMenuSeparatorItem9"
        Me.RadMenuSeparatorItem9.AccessibleName = "RadMenuSeparatorItem9"
        Me.RadMenuSeparatorItem9.Name = "RadMenuSeparatorItem9"
        Me.RadMenuSeparatorItem9.Text = "RadMenuSeparatorItem9"
        Me.RadMenuSeparatorItem9.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuCropSelection
        '
        Me.MenuCropSelection.AccessibleDescription = "Crop Selection"
        Me.MenuCropSelection.AccessibleName = "Crop Selection"
        Me.MenuCropSelection.Name = "MenuCropSelection"
        Me.MenuCropSelection.Text = "Crop Selection"
        Me.MenuCropSelection.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuHideSelection
        '
        Me.MenuHideSelection.AccessibleDescription = "&Hide Selection Marks"
        Me.MenuHideSelection.AccessibleName = "&Hide Selection Marks"
        Me.MenuHideSelection.Name = "MenuHideSelection"
        Me.MenuHideSelection.Text = "&Hide Selection Marks"
        Me.MenuHideSelection.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem11
        '
        Me.RadMenuSeparatorItem11.AccessibleDescription = "RadMenuSeparatorItem11"
        Me.RadMenuSeparatorItem11.AccessibleName = "RadMenuSeparatorItem11"
        Me.RadMenuSeparatorItem11.Name = "RadMenuSeparatorItem11"
        Me.RadMenuSeparatorItem11.Text = "RadMenuSeparatorItem11"
        Me.RadMenuSeparatorItem11.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSelectedAreaDelOptions
        '
        Me.MenuSelectedAreaDelOptions.AccessibleDescription = "RadMenuItem1"
        Me.MenuSelectedAreaDelOptions.AccessibleName = "RadMenuItem1"
        Me.MenuSelectedAreaDelOptions.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuSelectionsDeleteSelectedArea, Me.RadMenuSeparatorItem10, Me.MenuSelectionsClearSelectedAreaFillForeStyle, Me.MenuSelectionsClearSelectedAreaFillBGStyle})
        Me.MenuSelectedAreaDelOptions.Name = "MenuSelectedAreaDelOptions"
        Me.MenuSelectedAreaDelOptions.Text = "Delete/Clear Selected Area"
        Me.MenuSelectedAreaDelOptions.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.MenuSelectedAreaDelOptions.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSelectionsDeleteSelectedArea
        '
        Me.MenuSelectionsDeleteSelectedArea.AccessibleDescription = "RadMenuItem2"
        Me.MenuSelectionsDeleteSelectedArea.AccessibleName = "RadMenuItem2"
        Me.MenuSelectionsDeleteSelectedArea.Name = "MenuSelectionsDeleteSelectedArea"
        Me.MenuSelectionsDeleteSelectedArea.Text = "Delete Selected Area"
        Me.MenuSelectionsDeleteSelectedArea.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem10
        '
        Me.RadMenuSeparatorItem10.AccessibleDescription = "RadMenuSeparatorItem10"
        Me.RadMenuSeparatorItem10.AccessibleName = "RadMenuSeparatorItem10"
        Me.RadMenuSeparatorItem10.Name = "RadMenuSeparatorItem10"
        Me.RadMenuSeparatorItem10.Text = "RadMenuSeparatorItem10"
        Me.RadMenuSeparatorItem10.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSelectionsClearSelectedAreaFillForeStyle
        '
        Me.MenuSelectionsClearSelectedAreaFillForeStyle.AccessibleDescription = "RadMenuItem3"
        Me.MenuSelectionsClearSelectedAreaFillForeStyle.AccessibleName = "RadMenuItem3"
        Me.MenuSelectionsClearSelectedAreaFillForeStyle.Name = "MenuSelectionsClearSelectedAreaFillForeStyle"
        Me.MenuSelectionsClearSelectedAreaFillForeStyle.Text = "Clear Selected Area (Fill With Fore Style)"
        Me.MenuSelectionsClearSelectedAreaFillForeStyle.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSelectionsClearSelectedAreaFillBGStyle
        '
        Me.MenuSelectionsClearSelectedAreaFillBGStyle.AccessibleDescription = "RadMenuItem4"
        Me.MenuSelectionsClearSelectedAreaFillBGStyle.AccessibleName = "RadMenuItem4"
        Me.MenuSelectionsClearSelectedAreaFillBGStyle.Name = "MenuSelectionsClearSelectedAreaFillBGStyle"
        Me.MenuSelectionsClearSelectedAreaFillBGStyle.Text = "Clear Selected Area (Fill With Back Style)"
        Me.MenuSelectionsClearSelectedAreaFillBGStyle.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSelectLayersImage
        '
        Me.MenuSelectLayersImage.AccessibleDescription = "Select Layers(s) &Image"
        Me.MenuSelectLayersImage.AccessibleName = "Select Layers(s) &Image"
        Me.MenuSelectLayersImage.Name = "MenuSelectLayersImage"
        Me.MenuSelectLayersImage.Text = "Select Layers(s) &Image"
        Me.MenuSelectLayersImage.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSelectLayersTransAreas
        '
        Me.MenuSelectLayersTransAreas.AccessibleDescription = "Select Layers(s) &Transparent Areas"
        Me.MenuSelectLayersTransAreas.AccessibleName = "Select Layers(s) &Transparent Areas"
        Me.MenuSelectLayersTransAreas.Name = "MenuSelectLayersTransAreas"
        Me.MenuSelectLayersTransAreas.Text = "Select Layers(s) &Transparent Areas"
        Me.MenuSelectLayersTransAreas.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuCreateMaskFromSelection
        '
        Me.MenuCreateMaskFromSelection.AccessibleDescription = "Create Mask From Selecti&on"
        Me.MenuCreateMaskFromSelection.AccessibleName = "Create Mask From Selecti&on"
        Me.MenuCreateMaskFromSelection.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuCreateMaskFromSelectionShow1, Me.MenuCreateMaskFromSelectionHide1})
        Me.MenuCreateMaskFromSelection.Name = "MenuCreateMaskFromSelection"
        Me.MenuCreateMaskFromSelection.Text = "Create Mask From Selecti&on"
        Me.MenuCreateMaskFromSelection.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuCreateMaskFromSelectionShow1
        '
        Me.MenuCreateMaskFromSelectionShow1.AccessibleDescription = "&Show Selection"
        Me.MenuCreateMaskFromSelectionShow1.AccessibleName = "&Show Selection"
        Me.MenuCreateMaskFromSelectionShow1.Name = "MenuCreateMaskFromSelectionShow1"
        Me.MenuCreateMaskFromSelectionShow1.Text = "&Show Selection"
        Me.MenuCreateMaskFromSelectionShow1.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuCreateMaskFromSelectionHide1
        '
        Me.MenuCreateMaskFromSelectionHide1.AccessibleDescription = "&Hide Selection"
        Me.MenuCreateMaskFromSelectionHide1.AccessibleName = "&Hide Selection"
        Me.MenuCreateMaskFromSelectionHide1.Name = "MenuCreateMaskFromSelectionHide1"
        Me.MenuCreateMaskFromSelectionHide1.Text = "&Hide Selection"
        Me.MenuCreateMaskFromSelectionHide1.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'ImgLstTemplatesMenu16px
        '
        Me.ImgLstTemplatesMenu16px.ImageStream = CType(resources.GetObject("ImgLstTemplatesMenu16px.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgLstTemplatesMenu16px.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgLstTemplatesMenu16px.Images.SetKeyName(0, "Collages")
        Me.ImgLstTemplatesMenu16px.Images.SetKeyName(1, "Frames")
        Me.ImgLstTemplatesMenu16px.Images.SetKeyName(2, "Effects")
        Me.ImgLstTemplatesMenu16px.Images.SetKeyName(3, "Greeting Cards")
        Me.ImgLstTemplatesMenu16px.Images.SetKeyName(4, "Business Cards")
        Me.ImgLstTemplatesMenu16px.Images.SetKeyName(5, "Other")
        '
        'CommandBarRowElement1
        '
        Me.CommandBarRowElement1.MinSize = New System.Drawing.Size(25, 25)
        Me.CommandBarRowElement1.Strips.AddRange(New Telerik.WinControls.UI.CommandBarStripElement() {Me.CommandBarStripShortuts1, Me.CommandBarStripCommonEditFunctions})
        Me.CommandBarRowElement1.Text = ""
        '
        'CommandBarStripShortuts1
        '
        Me.CommandBarStripShortuts1.DisplayName = "Files Related Shortcuts Toolbar"
        Me.CommandBarStripShortuts1.EnableFloating = True
        Me.CommandBarStripShortuts1.Items.AddRange(New Telerik.WinControls.UI.RadCommandBarBaseItem() {Me.TSBtnHome, Me.CommandBarSeparator41, Me.TSBtnNew, Me.TSBtnOpen, Me.TSBtnSave, Me.TSBtnSaveAs, Me.CommandBarSeparator2, Me.TSBtnUndo, Me.TSBtnRedo, Me.CommandBarSeparator5, Me.TSBtnCut, Me.TSBtnCopy, Me.TSBtnCopyMerged, Me.TSBtnPasteAsNewImage, Me.TSBtnPasteIntoCurrentImage, Me.CommandBarSeparator10, Me.TSBtnFullScreen, Me.CommandBarSeparator11, Me.TSBtnToggleGrid, Me.TSBtnToggleRulers, Me.TSBtnToggleAxisLines, Me.CommandBarSeparator26, Me.TSBtnDragFileMode, Me.TSBtnUnits, Me.CommandBarSeparator22, Me.CommandBarButton1})
        Me.CommandBarStripShortuts1.Name = "CommandBarStripElement1"
        '
        'TSBtnHome
        '
        Me.TSBtnHome.AccessibleDescription = "Home"
        Me.TSBtnHome.AccessibleName = "Home"
        Me.TSBtnHome.DisplayName = "CommandBarButton2"
        Me.TSBtnHome.Image = CType(resources.GetObject("TSBtnHome.Image"), System.Drawing.Image)
        Me.TSBtnHome.Name = "TSBtnHome"
        Me.TSBtnHome.Text = "Home"
        Me.TSBtnHome.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        '
        'CommandBarSeparator41
        '
        Me.CommandBarSeparator41.AccessibleDescription = "CommandBarSeparator41"
        Me.CommandBarSeparator41.AccessibleName = "CommandBarSeparator41"
        Me.CommandBarSeparator41.DisplayName = "CommandBarSeparator41"
        Me.CommandBarSeparator41.Name = "CommandBarSeparator41"
        Me.CommandBarSeparator41.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        Me.CommandBarSeparator41.VisibleInOverflowMenu = False
        '
        'TSBtnNew
        '
        Me.TSBtnNew.AccessibleDescription = "New"
        Me.TSBtnNew.AccessibleName = "New"
        Me.TSBtnNew.AutoSize = False
        Me.TSBtnNew.AutoToolTip = True
        Me.TSBtnNew.Bounds = New System.Drawing.Rectangle(0, 0, 41, 26)
        Me.TSBtnNew.DisplayName = "CommandBarDropDownButton1"
        Me.TSBtnNew.Image = CType(resources.GetObject("TSBtnNew.Image"), System.Drawing.Image)
        Me.TSBtnNew.Items.AddRange(New Telerik.WinControls.RadItem() {Me.TSMenuNewBlankImage})
        Me.TSBtnNew.Name = "TSBtnNew"
        Me.TSBtnNew.Text = "New"
        Me.TSBtnNew.ToolTipText = "New"
        Me.TSBtnNew.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnOpen
        '
        Me.TSBtnOpen.AccessibleDescription = "Open"
        Me.TSBtnOpen.AccessibleName = "Open"
        Me.TSBtnOpen.DisplayName = "CommandBarDropDownButton1"
        Me.TSBtnOpen.Image = CType(resources.GetObject("TSBtnOpen.Image"), System.Drawing.Image)
        Me.TSBtnOpen.Items.AddRange(New Telerik.WinControls.RadItem() {Me.TSOpenFile, Me.TSOpenFreeImageStock, Me.TSOpenFromURL})
        Me.TSBtnOpen.Name = "TSBtnOpen"
        Me.TSBtnOpen.Text = "Open"
        Me.TSBtnOpen.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSOpenFile
        '
        Me.TSOpenFile.AccessibleDescription = "Image File..."
        Me.TSOpenFile.AccessibleName = "Image File..."
        Me.TSOpenFile.Name = "TSOpenFile"
        Me.TSOpenFile.Text = "Image File..."
        Me.TSOpenFile.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSOpenFreeImageStock
        '
        Me.TSOpenFreeImageStock.AccessibleDescription = "Free Image Stock..."
        Me.TSOpenFreeImageStock.AccessibleName = "Free Image Stock..."
        Me.TSOpenFreeImageStock.Name = "TSOpenFreeImageStock"
        Me.TSOpenFreeImageStock.Text = "Free Image Stock..."
        Me.TSOpenFreeImageStock.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSOpenFromURL
        '
        Me.TSOpenFromURL.AccessibleDescription = "Download From Web..."
        Me.TSOpenFromURL.AccessibleName = "Download From Web..."
        Me.TSOpenFromURL.Name = "TSOpenFromURL"
        Me.TSOpenFromURL.Text = "Download From Web..."
        Me.TSOpenFromURL.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnSave
        '
        Me.TSBtnSave.AccessibleDescription = "Save"
        Me.TSBtnSave.AccessibleName = "Save"
        Me.TSBtnSave.AutoSize = False
        Me.TSBtnSave.AutoToolTip = True
        Me.TSBtnSave.Bounds = New System.Drawing.Rectangle(0, 0, 25, 26)
        Me.TSBtnSave.DisplayName = "CommandBarButton1"
        Me.TSBtnSave.Image = CType(resources.GetObject("TSBtnSave.Image"), System.Drawing.Image)
        Me.TSBtnSave.Name = "TSBtnSave"
        Me.TSBtnSave.Text = "Save"
        Me.TSBtnSave.ToolTipText = "Save"
        Me.TSBtnSave.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnSaveAs
        '
        Me.TSBtnSaveAs.AccessibleDescription = "Save As"
        Me.TSBtnSaveAs.AccessibleName = "Save As"
        Me.TSBtnSaveAs.AutoSize = False
        Me.TSBtnSaveAs.AutoToolTip = True
        Me.TSBtnSaveAs.Bounds = New System.Drawing.Rectangle(0, 0, 25, 26)
        Me.TSBtnSaveAs.DisplayName = "CommandBarButton1"
        Me.TSBtnSaveAs.Image = CType(resources.GetObject("TSBtnSaveAs.Image"), System.Drawing.Image)
        Me.TSBtnSaveAs.Name = "TSBtnSaveAs"
        Me.TSBtnSaveAs.Text = "Save As"
        Me.TSBtnSaveAs.ToolTipText = "Save As"
        Me.TSBtnSaveAs.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarSeparator2
        '
        Me.CommandBarSeparator2.AccessibleDescription = "CommandBarSeparator2"
        Me.CommandBarSeparator2.AccessibleName = "CommandBarSeparator2"
        Me.CommandBarSeparator2.AutoSize = True
        Me.CommandBarSeparator2.DisplayName = "CommandBarSeparator2"
        Me.CommandBarSeparator2.Name = "CommandBarSeparator2"
        Me.CommandBarSeparator2.Visibility = Telerik.WinControls.ElementVisibility.Visible
        Me.CommandBarSeparator2.VisibleInOverflowMenu = False
        '
        'TSBtnUndo
        '
        Me.TSBtnUndo.AccessibleDescription = "CommandBarButton1"
        Me.TSBtnUndo.AccessibleName = "CommandBarButton1"
        Me.TSBtnUndo.AutoSize = False
        Me.TSBtnUndo.AutoToolTip = True
        Me.TSBtnUndo.Bounds = New System.Drawing.Rectangle(0, 0, 25, 26)
        Me.TSBtnUndo.DisplayName = "CommandBarButton1"
        Me.TSBtnUndo.DrawText = False
        Me.TSBtnUndo.Image = CType(resources.GetObject("TSBtnUndo.Image"), System.Drawing.Image)
        Me.TSBtnUndo.Name = "TSBtnUndo"
        Me.TSBtnUndo.Text = "Undo"
        Me.TSBtnUndo.ToolTipText = "Undo"
        Me.TSBtnUndo.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnRedo
        '
        Me.TSBtnRedo.AccessibleDescription = "CommandBarButton2"
        Me.TSBtnRedo.AccessibleName = "CommandBarButton2"
        Me.TSBtnRedo.AutoSize = False
        Me.TSBtnRedo.AutoToolTip = True
        Me.TSBtnRedo.Bounds = New System.Drawing.Rectangle(0, 0, 25, 26)
        Me.TSBtnRedo.DisplayName = "CommandBarButton2"
        Me.TSBtnRedo.Image = CType(resources.GetObject("TSBtnRedo.Image"), System.Drawing.Image)
        Me.TSBtnRedo.Name = "TSBtnRedo"
        Me.TSBtnRedo.Text = "Redo"
        Me.TSBtnRedo.ToolTipText = "Redo"
    End Sub

End Class
