Partial Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    Friend WithEvents TSBtnManualSelections_Polygon As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnManualSelections_Free As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnManualSelections_Brush As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnSmartSelections_MagicWand As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnSmartSelections_SuperWand As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnSmartSelections_MagicSelectionBrush As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnSmartSelections_MagneticSelection As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnMagicWandSelectOnlyContour As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents CtlSuperWandTolerance As PosIpCtl_2010.CtlPosPopupCombSlider
    Friend WithEvents CommandBarHostItemSuperWandTolerance As Telerik.WinControls.UI.CommandBarHostItem
    Friend WithEvents TSBtnSuperWandSelectOnlyContour As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents RadMenuViewSeparator1 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents MenuCopyMerged As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuCopy As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuPaste As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuPasteIntoCurrentImage As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents Timer_ActiveWindowChanged As System.Windows.Forms.Timer
    Friend WithEvents MenuPasteAsNewImage As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents CommandBarSeparator5 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents TSBtnCut As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents TSBtnCopy As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents TSBtnCopyMerged As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents TSBtnPasteAsNewImage As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents TSBtnPasteIntoCurrentImage As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents MenuCut As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem3 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents MenuClearClipboard As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnFullScreen As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents CommandBarObjectsCommonSeparator2 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents TSBtnDeleteObjectsDropdown As Telerik.WinControls.UI.CommandBarDropDownButton
    Friend WithEvents RadMenuDeleteObjects As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem4 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents RadMenuDeleteSelectedAreaFromDeleteObjects As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuFillSelectedAreaWithBGStyleFromDeleteObjects As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuFillSelectedAreaWithForeStyleFromDeleteObjects As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents CommandBarSeparator7 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents TSBtnSelectedAreaDelOptions As Telerik.WinControls.UI.CommandBarDropDownButton
End Class
