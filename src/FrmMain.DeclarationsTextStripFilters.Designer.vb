Partial Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    Friend WithEvents MenuReduceNoise As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuReduceNoiseAuto As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem22 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents MenuModerateMedianFilter As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuExtremeMedianFilter As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem23 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents MenuNoiseReductionAdvanced As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuEdgesFilters As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuClassicEdgeDetect As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuShenCastan As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem24 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents MenuSobelEdgeDetect As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuMorphingFilters As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuCustomFilters As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuReduceNoiseAutoSuper As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuColorCurves As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnTexts As Telerik.WinControls.UI.CommandBarSplitButton
    Friend WithEvents TSBtnTextBlock As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnShapedText As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnTextsBrowser As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents CommandBarStripTexts As Telerik.WinControls.UI.CommandBarStripElement
    Friend WithEvents TSBtnTextAlignLeft As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnTextAlignCenter As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnTextAlignRight As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnTextBold As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnTextItalic As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnTextUnderline As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnTextStrikeout As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents CommandBarLabelTextFormat As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents SeparatorTextPathShape2 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents TSCmbFontFamilty As Telerik.WinControls.UI.CommandBarDropDownList
    Friend WithEvents TSCmbFontSize As Telerik.WinControls.UI.CommandBarDropDownList
    Friend WithEvents CommandBarTextsGap1 As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarTextsGap2 As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents TSCmbFontCharset As Telerik.WinControls.UI.CommandBarDropDownList
    Friend WithEvents CommandBarTextsGap3 As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents SeparatorTextPathShape3 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents TSBtnTextAntiAlias As Telerik.WinControls.UI.CommandBarDropDownButton
    Friend WithEvents TSBtnTextAntiAliasON As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnTextAntiAliasOFF As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents CommandBarLabelTextShape As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents TSMenuTextShape As Telerik.WinControls.UI.CommandBarDropDownButton
    Friend WithEvents TSMenuTextShapePopular As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSMenuTextShapeMisc As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSMenuTextShape3D As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents SeparatorTextPathShape1 As Telerik.WinControls.UI.CommandBarSeparator

    Friend WithEvents CommandBarHostItemPathInsetPre As Telerik.WinControls.UI.CommandBarHostItem
    Friend WithEvents CommandBarHostItemPathTensPre As Telerik.WinControls.UI.CommandBarHostItem
    Friend WithEvents SeparatorTextPathShape4 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents CtlPathTensPre As PosIpCtl_2010.CtlPosPopupCombSlider
    Friend WithEvents CtlPathInsetPre As PosIpCtl_2010.CtlPosPopupCombSlider
    Friend WithEvents CommandBarTextsGap4 As Telerik.WinControls.UI.CommandBarLabel
End Class
