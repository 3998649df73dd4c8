Partial Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    Friend WithEvents MenuCropSelection As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem11 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents CommandBarStripMagneticSelection As Telerik.WinControls.UI.CommandBarStripElement
    Friend WithEvents CtlMagneticSelectionWinSize As PosIpCtl_2010.CtlPosPopupCombSlider
    Friend WithEvents CtlMagneticSelectionScanSteps As PosIpCtl_2010.CtlPosPopupCombSlider
    Friend WithEvents CtlMagneticSelectionSmoothFactor As PosIpCtl_2010.CtlPosPopupCombSlider
    Friend WithEvents CtlMagneticSelectionMinTH As PosIpCtl_2010.CtlPosPopupCombSlider
    Friend WithEvents CommandBarHostItemMagneticSelectionWinSize As Telerik.WinControls.UI.CommandBarHostItem
    Friend WithEvents CommandBarHostItemMagneticSelectionScanSteps As Telerik.WinControls.UI.CommandBarHostItem
    Friend WithEvents CommandBarHostItemMagneticSelectionSmoothFactor As Telerik.WinControls.UI.CommandBarHostItem
    Friend WithEvents CommandBarHostItemMagneticSelectionMinTH As Telerik.WinControls.UI.CommandBarHostItem
    Friend WithEvents CommandBarLabel11 As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarLabel12 As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents RadMenuSeparatorItem25 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents MenuLayerAlphaMask As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuCreateNewAlphaMask As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuInvertAlphaMask As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuDeleteAlphaMask As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem26 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents MenuCreateMaskFromSelectionShow As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuCreateMaskFromSelectionHide As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSaveLayers As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuLoadLayers As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem27 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents TSBtnLinesBrowser As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnShapesBrowser As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuEffectsMotion As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuMotionBlur As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuWindBlur As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuZoomBlur As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuRadialBlur As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSpiralBlur As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuCustomMotionBlurEffect As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TimerMessager As System.Windows.Forms.Timer
    Friend WithEvents RadMenuItem2 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuItem1 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuHelp As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuHelpDonate As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuWhatsNew As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuHelpUsersGuide As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuTutorials As Telerik.WinControls.UI.RadMenuItem
End Class
