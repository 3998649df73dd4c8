Imports Telerik.WinControls.UI

Partial Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    Friend WithEvents MenuNeonLight As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuDeselectAllLayersAndObjects As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuDeleteSelectedLayersObjects As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem19 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents MenuGroupObjects As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuUngroupObjects As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuWaveFlag As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuChangeItemsPosition As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuMoveTop As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuMoveUp As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuMoveDown As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuMoveBottom As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem20 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents MenuColorChannels As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuColorDepth As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuHistogram As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSplittoRGB As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuCombineFromRGB As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuHSV As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuHistogramView As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuHistogramAutoEqualize As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuHistogramAdjustsSaturationAndLuminance As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuAdjustTemperature As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuAutoBalance As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuAutoWhiteBalance As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuPPPAutoWhiteBalance As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuWhiteBalanceGrayWorld As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuAutoBlackWhiteBalance As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuConvertToBWDithering As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuCustomizeNumberOfColors As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuConvertToBWFine As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuConvertToBWAutoTH As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuConvertToBWCustom As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem21 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents MenuCountNumberOfColors As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuColorReplace As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuFilters As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuRedEyeReduction As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuAutoRedEyeReduction As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuAdvancedRedEyeReduction As Telerik.WinControls.UI.RadMenuItem

End Class
