Partial Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    Friend WithEvents CommandBarLabelShapeCorners As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarDropDownShapeCorners As Telerik.WinControls.UI.CommandBarDropDownList
    Friend WithEvents TSBtnShapes As Telerik.WinControls.UI.CommandBarSplitButton
    Friend WithEvents TSBtnCommonShapes As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnCustomShapes As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents CommandBarSeparatorClosedCurveFillMode As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents TSBtnClosedCurveTypeFilled As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnClosedCurveTypeOutlined As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnClosedCurveTypeFilledAndOutlined As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnShapeDrawDirectlyOnLayer As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnLineCurveDrawDirectlyOnLayer As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnAutoFills As Telerik.WinControls.UI.CommandBarSplitButton
    Friend WithEvents TSBtnFloodFill As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnMagicFill As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents CommandBarSeparatorFloodFill1 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents TsBtnFloodFillAntiAlias As Telerik.WinControls.UI.CommandBarDropDownButton
    Friend WithEvents TsMenuFloodFillAntiAliasON As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TsMenuFloodFillAntiAliasOFF As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TsBtnFloodFillAsContinuesPattern As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnUnits As Telerik.WinControls.UI.CommandBarDropDownButton
    Friend WithEvents CommandBarSeparator22 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents TSBtnUnitsPixels As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnUnitsInches As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnUnitsCentimeters As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnCrop As Telerik.WinControls.UI.CommandBarSplitButton
    Friend WithEvents TSBtnCropManual As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnLeveler As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents CommandBarStripCrop As Telerik.WinControls.UI.CommandBarStripElement
    Friend WithEvents CommandBarLabelCropTitle As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarDropDownCropRatio As Telerik.WinControls.UI.CommandBarDropDownList
    Friend WithEvents CommandBarLabelCropSize As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarTextBoxCropWi As Telerik.WinControls.UI.CommandBarTextBox
    Friend WithEvents CommandBarLabelCrop1 As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarLabelCropUnits As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarSeparator23 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents CommandBarLabelCropAngle As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarTextBoxCropAngle As Telerik.WinControls.UI.CommandBarTextBox
    Friend WithEvents CommandBarTextBoxCropHe As Telerik.WinControls.UI.CommandBarTextBox
    Friend WithEvents CommandBarSeparator24 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents TSBtnCropAutoTrim As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents TSBtnCropApplyCrop As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents CommandBarLabel10 As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents TSBtnSampler As Telerik.WinControls.UI.CommandBarSplitButton
End Class
