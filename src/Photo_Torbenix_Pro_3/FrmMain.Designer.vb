Partial Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    Friend WithEvents CommandBarLabel2 As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarLabel3 As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents TSMenuObjectSmoothFeather As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSMenuObjectSharpFeather As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents CommandBarLabel5 As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarSeparatorCurves1 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents CommandBarLabel6 As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents TSBtnLineAntiAliasON As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnLineAntiAliasOFF As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnCurveLessControlPoints As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents TSBtnCurveMoreControlPoints As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents CommandBarSeparator19 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents CommandBarCurveControlPointsCount As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarLabelCurveControlPointsTitle As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarLabelCurveTensTitle As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarHostCurveTens As Telerik.WinControls.UI.CommandBarHostItem
    Friend WithEvents CtlCurveTens As PosIpCtl_2010.CtlPosPopupCombSlider
    Friend WithEvents CommandBarSeparatorCurves2 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents CommandBarLabelShapeTitle As Telerik.WinControls.UI.CommandBarLabel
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
    Friend WithEvents CommandBarHostShapeOutlineThickness As Telerik.WinControls.UI.CommandBarHostItem
    Friend WithEvents CommandBarLabel8 As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarSeparator21 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents CommandBarLabel9 As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents TsBtnContLines As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents CommandBarLabelCurveJoinMode As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarDropDownCurveJoinMode As Telerik.WinControls.UI.CommandBarDropDownList
    Friend WithEvents CommandBarSeparatorCurves3 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents CommandBarLabelSpaceCurveLineJoin As Telerik.WinControls.UI.CommandBarLabel
End Class
