Partial Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    Friend WithEvents RadMenuSeparatorItem9 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents MenuSelectedAreaDelOptions As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSelectionsDeleteSelectedArea As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem10 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents MenuSelectionsClearSelectedAreaFillForeStyle As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSelectionsClearSelectedAreaFillBGStyle As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuLayersAndObjects As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents CtlHistoryManage1 As PosIpCtl_2010.CtlHistoryManage
    Friend WithEvents CommandBarButton1 As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents TSBtnStyleTransformMode As Telerik.WinControls.UI.CommandBarDropDownButton
    Friend WithEvents MenuStyleTransformAuto As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuStyleTransformFillStyle As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuStyleTransformOutlineStyle As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuStyleTransformAlphaMaskStyle As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuCreateNewLayer As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuCloneLayer As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuBlur As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuCustomBlur As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuGaussianBlur As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuLightBlur As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuMediumBlur As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuExtremeBlur As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSoften As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSoftenMore As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem12 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents RadMenuSeparatorItem13 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents MenuSharpen As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSharpLight As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSharpMedium As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSharpExtreme As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSharpCustom As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem14 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents MenuUnsharpMask As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSuperSharp As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuMacroEnhance As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuFlipH As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuFlipV As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuFlipHV As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuFlipH_SelectedLayers As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuFlipH_AllLayers As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuFlipH_SelectedArea As Telerik.WinControls.UI.RadMenuItem
End Class
