Partial Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    Friend WithEvents MenuBubbles As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSpheres As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuBinaryNoise As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuUniformNoise As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuRGBNoise As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuScan As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSelectTwainSource As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem30 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents MenuOptions As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem31 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents RadMenuSeparatorItem32 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents MenuResetView As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem33 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents MenuSaveasBitmapTexture As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSaveasBitmapPattern As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSaveasBitmapBrush As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem34 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents MenuEXIFandInfo As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuMergeLayers As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuLayerItemInfo As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSelectionResize As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSelectionExpandContract As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSelectionFindContour As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSelectionFeather As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSelectionAntialias As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem35 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents MenuHideSelection As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSelectLayersImage As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSelectLayersTransAreas As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuCreateMaskFromSelection As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuCreateMaskFromSelectionShow1 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuCreateMaskFromSelectionHide1 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSelectionRotate As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents CtlPosActionsManager1 As PosIpCtl_2010.CtlPosActionsManager
    Friend WithEvents MenuBatch As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem36 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents TBBtnSaveObjects As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents TSBtnLoadObjects As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents CommandBarSeparator36 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents CommandBarSeparator37 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents TSBtnSaveBrush As Telerik.WinControls.UI.CommandBarButton
End Class
