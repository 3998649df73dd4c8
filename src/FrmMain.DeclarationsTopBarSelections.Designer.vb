Partial Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    Friend WithEvents RadMenuSeparatorItem2 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents MenuLogarithmStretch As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuExponentialStretch As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuGammaCorrection As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuGrayScale As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuNegative As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuColdWarm As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents ImgLstTemplatesMenu16px As ImageList
    Friend WithEvents MenuFullScreen As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnPointer As Telerik.WinControls.UI.CommandBarSplitButton
    Friend WithEvents RadMenuItemPointer As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuItemScroll As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnManualSelections As Telerik.WinControls.UI.CommandBarSplitButton
    Friend WithEvents CtlSelectionPathFeather As PosIpCtl_2010.CtlPosPopupCombSlider
    Friend WithEvents TSMenuSelectionPathSmoothFeather As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSMenuSelectionPathSharpFeather As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TsMenuPathSelectionAntiAliasON As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TsMenuPathSelectionAntiAliasOFF As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TsBtnPathSelectionModeKeyboard As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TsBtnPathSelectionModeAdd As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TsBtnPathSelectionModeSub As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadCommandBarUp As Telerik.WinControls.UI.RadCommandBar
    Friend WithEvents CommandBarRowElement1 As Telerik.WinControls.UI.CommandBarRowElement
    Friend WithEvents CommandBarStripShortuts1 As Telerik.WinControls.UI.CommandBarStripElement
    Friend WithEvents TSBtnNew As Telerik.WinControls.UI.CommandBarDropDownButton
    Friend WithEvents TSBtnSave As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents TSBtnSaveAs As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents CommandBarSeparator2 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents TSBtnUndo As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents TSBtnRedo As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents CommandBarRowToolsProperties As Telerik.WinControls.UI.CommandBarRowElement
    Friend WithEvents CommandBarStripSelectionsCommon As Telerik.WinControls.UI.CommandBarStripElement
    Friend WithEvents TSBtnSelectionPathFeather As Telerik.WinControls.UI.CommandBarHostItem
    Friend WithEvents TsBtnPathSelectionSpace2 As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents TSBtnSelectionPathFeatherMode As Telerik.WinControls.UI.CommandBarDropDownButton
    Friend WithEvents TsBtnPathSelectionAntiAlias As Telerik.WinControls.UI.CommandBarDropDownButton
    Friend WithEvents TsBtnPathSelectionMode As Telerik.WinControls.UI.CommandBarDropDownButton
    Friend WithEvents CommandBarStripStandardSelection As Telerik.WinControls.UI.CommandBarStripElement
    Friend WithEvents CommandBarStripToolZoom As Telerik.WinControls.UI.CommandBarStripElement
    Friend WithEvents TSBtnZoomIn As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents TSBtnZoomOut As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents TSBtnActualSize As Telerik.WinControls.UI.CommandBarButton

End Class
