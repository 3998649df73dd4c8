Partial Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    Friend WithEvents TSBtnAutoFit As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents CommandBarSeparator1 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents CommandBarLabel1 As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents TSDropDownZoom As Telerik.WinControls.UI.CommandBarDropDownList
    Friend WithEvents CommandBarStripObjects As Telerik.WinControls.UI.CommandBarStripElement
    Friend WithEvents TSBtnGroup As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents TSBtnUngroup As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents TSBtnRectSelection As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnSqrSelection As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnEllipseSelection As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnCircSelection As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnTriSelection As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnLozSelection As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnPentSelection As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnHeartSelection As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSLblSelectionShape As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents TSBtnCustomPathSelection As Telerik.WinControls.UI.CommandBarHostItem
    Friend WithEvents CommandBarLabelSpcae1 As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarStripMagicWandSelection As Telerik.WinControls.UI.CommandBarStripElement
    Friend WithEvents TSBtnSmartSelections As Telerik.WinControls.UI.CommandBarSplitButton
    Friend WithEvents CommandBarHostItemMagicWandTolerance As Telerik.WinControls.UI.CommandBarHostItem
    Friend WithEvents CtlMagicWandTolerance As PosIpCtl_2010.CtlPosPopupCombSlider
    Friend WithEvents CommandBarLabelMagicWandSpace1 As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents TSBtnMagicWandMatchMode As Telerik.WinControls.UI.CommandBarDropDownButton
    Friend WithEvents TSMenuMagicWandMatchModeBrightness As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSMenuMagicWandMatchModeRGB As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSMenuMagicWandMatchModeHue As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnMagicWandSelectMode As Telerik.WinControls.UI.CommandBarDropDownButton
    Friend WithEvents TSBtnMagicWandScanMethod As Telerik.WinControls.UI.CommandBarDropDownButton
    Friend WithEvents CommandBarSeparator3 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents TSMenuMagicWandAutoDetectLayer As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSMenuMagicWandActiveOrSelectedLayers As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSMenuMagicWandEntireImage As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSMenuMagicWandScanNormal As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSMenuMagicWandScanAllPixels As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents CtlMagicWandFillHoles As PosIpCtl_2010.CtlPosPopupCombSlider
    Friend WithEvents CommandBarHostItemMagicWandHolesFill As Telerik.WinControls.UI.CommandBarHostItem
    Friend WithEvents CommandBarLabelMagicWandSpace2 As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarSeparator4 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents TSMenuMagicWandSuper As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnManualSelections_Standard As Telerik.WinControls.UI.RadMenuItem
End Class
