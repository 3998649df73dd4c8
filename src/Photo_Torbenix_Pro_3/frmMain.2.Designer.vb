Partial Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    Friend WithEvents CtlRefinerParam1 As PosIpCtl_2010.CtlPosPopupCombSlider
    Friend WithEvents TSBtnEffectBrush_Pinch As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuEffectsOptics As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuEffectsMagical As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuEffectsNoise As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuEffectsMore As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuTriangularWave As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSquareWave As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuStepWave As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuZigzagWave As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuPinch As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuLens1 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuLens2 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuCelenderX As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuCelenderY As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuUnderwaterEffect As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuEffectStamp1 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuEffectStamp2 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuRandomEffect As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuOffsetTransform As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuShpere As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuMosiac As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuPaint As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuInline As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuOutline As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuBevel As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuEmboss As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuBumpMap As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents Menu3D As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuCircularCoordinates As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuPixelate As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuFishEye As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MainMenu1 As Telerik.WinControls.UI.RadMenu
    Friend WithEvents MenuSparkels As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuOnFire As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuStars As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuStarDust As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuFireworks As Telerik.WinControls.UI.RadMenuItem
End Class
