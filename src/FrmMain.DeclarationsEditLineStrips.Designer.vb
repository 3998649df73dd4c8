Partial Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    Friend WithEvents MenuFlipV_SelectedLayers As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuFlipV_AllLayers As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuFlipV_SelectedArea As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuFlipHV_SelectedLayers As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuFlipHV_AllLayers As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuFlipHV_SelectedArea As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuImageRotate As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem15 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents MenuAdjustCanvas As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuResize As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents CommandBarStripCommonEditFunctions As Telerik.WinControls.UI.CommandBarStripElement
    Friend WithEvents TSBtnRotateCounterClockwise As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents TSBtnRotateClockwise As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents TSBtnRotate As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents CommandBarSeparator13 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents TSBtnFlipH As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents TSBtnFlipV As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents CommandBarSeparator14 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents TBBrightnessContrast As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents TSBtnHSL As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents TSBtnColdWarm As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents CommandBarSeparator15 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents TSBtnSharpen As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents TSBtnBlur As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents CommandBarSeparator16 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents TSBtnAutoWhiteBalance As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents TSBtnGrayscale As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents TSBtnNegative As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents TSBtnLinesAndCurves As Telerik.WinControls.UI.CommandBarSplitButton
    Friend WithEvents TSBtnLines As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnCurves As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents CommandBarStripLines As Telerik.WinControls.UI.CommandBarStripElement
    Friend WithEvents CommandBarHostLineThickness As Telerik.WinControls.UI.CommandBarHostItem
    Friend WithEvents CommandBarLabelLineType As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarDropDownLineSCap As Telerik.WinControls.UI.CommandBarDropDownList
    Friend WithEvents CommandBarDropDownLineDashStyle As Telerik.WinControls.UI.CommandBarDropDownList
    Friend WithEvents CommandBarDropDownLineECap As Telerik.WinControls.UI.CommandBarDropDownList
    Friend WithEvents CtlLineThickness As PosIpCtl_2010.CtlPosPopupCombSlider
    Friend WithEvents CommandBarHostObjectOpacity As Telerik.WinControls.UI.CommandBarHostItem
    Friend WithEvents CommandBarHostObjectDensity As Telerik.WinControls.UI.CommandBarHostItem
    Friend WithEvents CommandBarHostObjectFeather As Telerik.WinControls.UI.CommandBarHostItem
    Friend WithEvents CommandBarObjectsCommonSeparator1 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents CtlPosPopupObjectFeather As PosIpCtl_2010.CtlPosPopupCombSlider
    Friend WithEvents CtlPosPopupObjectDensity As PosIpCtl_2010.CtlPosPopupCombSlider
End Class
