Partial Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    Friend WithEvents ImgLstToolsSetA16px As ImageList
    Friend WithEvents TSBtnSelectionMagnetic2 As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnLeveler2 As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnCrop2 As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnCloneBrush1 As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnMagicRecoveryBrush As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnFacialRecoveryBrush As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnColorSampler1 As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents CommandBarSeparator35 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents TSBtnBrushDynamics As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents TSBtnPaintAirBrush As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnSprayBrush As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnMarkerBrush As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnChalkBrush As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnPencilBrush As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnPenBrush As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnSinglePixelPenBrush As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnRefinersBrushe_RedEyeReduction As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnRefinersBrushe_RefineBrightness As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnRefinersBrushe_RefineContrast As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnRefinersBrushe_RefineSaturation As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnRefinersBrushe_RefineLuminance As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnRefinersBrushe_RefineHue As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnRefinersBrushe_Sharpen As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnRefinersBrushe_Soften As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnEffectsBrushes As Telerik.WinControls.UI.CommandBarSplitButton
    Friend WithEvents TSBtnEffectBrush_Flame As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnEffectBrush_Flare As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnEffectBrush_Burn As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnEffectBrush_Emboss As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnEffectBrush_WindBlur As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnEffectBrush_Push As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnEffectBrush_Blow As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnEffectBrush_Hair As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents CommandBarLabelRefinerParam1 As Telerik.WinControls.UI.CommandBarLabel
End Class
