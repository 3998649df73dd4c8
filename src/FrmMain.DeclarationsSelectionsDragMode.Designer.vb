Partial Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    Friend WithEvents RadMenuDeleteSelectedArea As Telerik.WinControls.UI.RadMenuItem

    Friend WithEvents RadMenuSeparatorItem5 As Telerik.WinControls.UI.RadMenuSeparatorItem

    Friend WithEvents RadMenuClearSelectedAreaFillForeStyle As Telerik.WinControls.UI.RadMenuItem

    Friend WithEvents RadMenuClearSelectedAreaFillBGStyle As Telerik.WinControls.UI.RadMenuItem

    Friend WithEvents TSBtnSelectedAreaMoveOptions As Telerik.WinControls.UI.CommandBarDropDownButton

    Friend WithEvents RadMenuMoveSelectedWithoutContent As Telerik.WinControls.UI.RadMenuItem

    Friend WithEvents RadMenuMoveSelectedWITHContent As Telerik.WinControls.UI.RadMenuItem

    Friend WithEvents CommandBarSeparator8 As Telerik.WinControls.UI.CommandBarSeparator

    Friend WithEvents TSBtnObjectInterfaceSoroundRectMode As Telerik.WinControls.UI.CommandBarDropDownButton

    Friend WithEvents CommandBarObjectsCommonSeparator3 As Telerik.WinControls.UI.CommandBarSeparator


    Friend WithEvents RadMenuShowObjectsInterfaceBorder As Telerik.WinControls.UI.RadMenuItem

    Friend WithEvents RadMenuHideObjectsInterfaceBorder As Telerik.WinControls.UI.RadMenuItem

    Friend WithEvents TSBtnStyleTransformRenderingMode As Telerik.WinControls.UI.CommandBarDropDownButton

    Friend WithEvents RadMenuStyleTransformRenderModeSmart As Telerik.WinControls.UI.RadMenuItem

    Friend WithEvents RadMenuStyleTransformRenderModeFull As Telerik.WinControls.UI.RadMenuItem

    Friend WithEvents CommandBarSeparator10 As Telerik.WinControls.UI.CommandBarSeparator

    Friend WithEvents TSBtnDragFileMode As Telerik.WinControls.UI.CommandBarDropDownButton

    Friend WithEvents CommandBarSeparator11 As Telerik.WinControls.UI.CommandBarSeparator

    Friend WithEvents RadMenuDragFileModeCreateAsNewImage As Telerik.WinControls.UI.RadMenuItem

    Friend WithEvents RadMenuDragFileModeSetAsObjectStyle As Telerik.WinControls.UI.RadMenuItem

    Friend WithEvents RadMenuDragFileModeAddIntoCurrentImage As Telerik.WinControls.UI.RadMenuItem

    Friend WithEvents RadMenuSeparatorItem7 As Telerik.WinControls.UI.RadMenuSeparatorItem

    Friend WithEvents MenuViewDragFileMode As Telerik.WinControls.UI.RadMenuItem

    Friend WithEvents RadMenuSeparatorItem6 As Telerik.WinControls.UI.RadMenuSeparatorItem

    Friend WithEvents RadMenuViewDragFileModeCreateAsNewImage As Telerik.WinControls.UI.RadMenuItem

    Friend WithEvents RadMenuViewDragFileModeSetAsObjectStyle As Telerik.WinControls.UI.RadMenuItem

    Friend WithEvents RadMenuViewDragFileModeAddIntoCurrentImage As Telerik.WinControls.UI.RadMenuItem

    Friend WithEvents TSBtnSelectAll As Telerik.WinControls.UI.CommandBarButton

    Friend WithEvents TSBtnSelectNone As Telerik.WinControls.UI.CommandBarButton

    Friend WithEvents TSBtnSelectInvert As Telerik.WinControls.UI.CommandBarButton

    Friend WithEvents CommandBarRowElement3 As Telerik.WinControls.UI.CommandBarRowElement

    Friend WithEvents CommandBarSeparator12 As Telerik.WinControls.UI.CommandBarSeparator

    Friend WithEvents MenuViewObjectInterfaceSoroundRectMode As Telerik.WinControls.UI.RadMenuItem

    Friend WithEvents MenuViewShowObjectsInterfaceBorder As Telerik.WinControls.UI.RadMenuItem

    Friend WithEvents MenuViewHideObjectsInterfaceBorder As Telerik.WinControls.UI.RadMenuItem

    Friend WithEvents MenuSelections As Telerik.WinControls.UI.RadMenuItem

    Friend WithEvents MenuSelectAll As Telerik.WinControls.UI.RadMenuItem

    Friend WithEvents MenuSelectNone As Telerik.WinControls.UI.RadMenuItem

    Friend WithEvents MenuSelectionInvert As Telerik.WinControls.UI.RadMenuItem

End Class
