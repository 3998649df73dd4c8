Partial Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    Friend WithEvents MenuAutoColors As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuColorEnhance As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuPasteAsNewOutlineSelection As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuPasteIntoCurrentSelectedArea As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuToggleGrid As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuToggleRulers As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuToggleAxisLines As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem18 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents MenuUnits As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuUnitsPixels As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuUnitsInches As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuUnitsCentimeters As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnToggleGrid As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnToggleRulers As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnToggleAxisLines As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents CommandBarSeparator26 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents MenuEffects As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuEffectsStickers As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuEffectsDeformations As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuPerspective As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuShear As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSpin As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSpinWave As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuEffectsColors As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSolarize As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuColorize As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuXolorize As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuPosterize As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuFadetoGray As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuMetalize As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuRGBtoBGR As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuDuotone As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuBlackandWhitePhotograph As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSepia As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuEffectsLight As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuShadow As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuInnerShadow As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuGlow As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuInnerGlow As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuHighlight As Telerik.WinControls.UI.RadMenuItem
End Class
