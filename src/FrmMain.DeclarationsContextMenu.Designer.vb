Partial Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    Friend WithEvents TSBtnLoadBrush As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents ContextMenuGeneral As Telerik.WinControls.UI.RadContextMenu
    Friend WithEvents RadMenuPUActualSize As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuPUZoomIn As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuPUZoomOut As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem8 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents RadMenuPUResize As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuPUBoardSize As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem37 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents RadMenuPUCut As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuPUCopy As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuPUCopyMerged As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuPUCopyObjectProperties As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuPUPaste As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuPUCopyObjectStyle As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuPUCopyObjectEffects As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuPUCopyObjectStyleandEffects As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuPUPasteAsNewImage As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuPUPasteIntoCurrentImage As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuPUPasteAsCurrentObjectsStyleEffects As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuPUPastePasteasNewAreaSelection As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuPUPastePasteIntoCurrentSelectedArea As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem38 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents MenuPUSaveLayers As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuPULoadLayers As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuPUGroupObjects As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuPUUngroupObjects As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuPULayerItemInfo As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuPUMergeLayers As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuPUDeleteSelectedLayersObjects As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem39 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents MenuPUSelectedAreaDelOptions As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuPUSelectAll As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuPUSelectNone As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuPUSelectionInvert As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuPUCropSelection As Telerik.WinControls.UI.RadMenuItem
End Class
