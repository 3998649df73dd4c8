Imports Photo_Pos_Pro_3
Namespace Global.Photo_Torbenix_Pro_3
Partial Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    Friend WithEvents CtlTorbenixPopupObjectOpacity As TorbenixIpCtl_2010.CtlTorbenixPopupCombSlider
    Friend WithEvents CommandBarLabel2 As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarLabel3 As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarObjectsCommonLabel1 As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarDropDownObjectsBlendMode As Telerik.WinControls.UI.CommandBarDropDownList
    Friend WithEvents TSBtnObjectFeatherMode As Telerik.WinControls.UI.CommandBarDropDownButton
    Friend WithEvents TSMenuObjectSmoothFeather As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSMenuObjectSharpFeather As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents CommandBarLabel5 As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarSeparatorCurves1 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents CommandBarLabel6 As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents TSBtnLineAntiAlias As Telerik.WinControls.UI.CommandBarDropDownButton
    Friend WithEvents TSBtnLineAntiAliasON As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnLineAntiAliasOFF As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnCurveLessControlPoints As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents TSBtnCurveMoreControlPoints As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents CommandBarSeparator19 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents CommandBarCurveControlPointsCount As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarLabelCurveControlPointsTitle As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarLabelCurveTensTitle As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarHostCurveTens As Telerik.WinControls.UI.CommandBarHostItem
    Friend WithEvents CtlCurveTens As TorbenixIpCtl_2010.CtlTorbenixPopupCombSlider
    Friend WithEvents CommandBarSeparatorCurves2 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents CommandBarStripShapes As Telerik.WinControls.UI.CommandBarStripElement
    Friend WithEvents TSBtnShapeTypeFilled As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnShapeTypeOutlined As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnShapeTypeFilledAndOutlined As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents CommandBarLabelShapeTitle As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents TSBtnRectShape As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnSqrShape As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnEllipseShape As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnCircShape As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnTriShape As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnLozShape As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnPentShape As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnHeartShape As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents CommandBarHostItemCustomPathShape As Telerik.WinControls.UI.CommandBarHostItem
    Friend WithEvents CommandBarSeparator18 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents CommandBarLabel7 As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarDropDownList1 As Telerik.WinControls.UI.CommandBarDropDownList
    Friend WithEvents CommandBarDropDownList2 As Telerik.WinControls.UI.CommandBarDropDownList
    Friend WithEvents CommandBarDropDownList3 As Telerik.WinControls.UI.CommandBarDropDownList
    Friend WithEvents CommandBarDropDownList4 As Telerik.WinControls.UI.CommandBarDropDownList
    Friend WithEvents CommandBarDropDownList5 As Telerik.WinControls.UI.CommandBarDropDownList
    Friend WithEvents CommandBarSeparator20 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents CommandBarLabelShapeOutlineTitle As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarDropDownShapeOutlineDashStyle As Telerik.WinControls.UI.CommandBarDropDownList
    Friend WithEvents CtlShapeOutlineThickness As TorbenixIpCtl_2010.CtlTorbenixPopupCombSlider
    Friend WithEvents CommandBarHostShapeOutlineThickness As Telerik.WinControls.UI.CommandBarHostItem
    Friend WithEvents CommandBarLabel8 As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarSeparator21 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents TSBtnShapeAntiAlias As Telerik.WinControls.UI.CommandBarDropDownButton
    Friend WithEvents TSBtnShapeAntiAliasON As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnShapeAntiAliasOFF As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents CommandBarLabel9 As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents TsBtnContLines As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents CommandBarLabelCurveJoinMode As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarDropDownCurveJoinMode As Telerik.WinControls.UI.CommandBarDropDownList
    Friend WithEvents CommandBarSeparatorCurves3 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents CommandBarLabelSpaceCurveLineJoin As Telerik.WinControls.UI.CommandBarLabel
End Class
End Namespace
