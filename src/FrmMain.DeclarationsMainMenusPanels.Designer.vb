Partial Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    Friend WithEvents MenuFile As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuNew As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuNewBlankImage As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuOpen As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents ImgLstMenus16px As System.Windows.Forms.ImageList
    Friend WithEvents TSMenuNewBlankImage As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents Office2010BlackTheme1 As Telerik.WinControls.Themes.Office2010BlackTheme
    Friend WithEvents PanelStylesPickers As System.Windows.Forms.Panel
    Friend WithEvents RadStatusStrip1 As Telerik.WinControls.UI.RadStatusStrip
    Friend WithEvents SplitContainerForeColor As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainerBackColor As System.Windows.Forms.SplitContainer
    Friend WithEvents ImgLstTools16px As System.Windows.Forms.ImageList
    Friend WithEvents RadCommandLeft As Telerik.WinControls.UI.RadCommandBar
    Friend WithEvents CommandBarRowElement2 As Telerik.WinControls.UI.CommandBarRowElement
    Friend WithEvents CommandBarStripTools1 As Telerik.WinControls.UI.CommandBarStripElement
    Friend WithEvents TSBtnZoom As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnTransform As Telerik.WinControls.UI.CommandBarSplitButton
    Friend WithEvents RadToolMenuMRRTransform As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadToolMenuStyleTransform As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadToolMenuClipTransform As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents BtnToggleSTAM As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents MenuSave As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSaveAs As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSaveAsForWeb As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TimerSelectLastAddedImageTab As System.Windows.Forms.Timer
    Friend WithEvents MenuEdit As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuUndo As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuRedo As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuView As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuActualSize As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuZoomIn As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuZoomOut As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuAutoFit As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuImage As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuAdjustments As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuAutoCorrections As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuAutoBrightness As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuAutoContrast As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuAutoCorrectDarkPicture As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem1 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents MenuBrightnessContrast As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuRGB As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuRGBabs As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuHSL As Telerik.WinControls.UI.RadMenuItem
End Class
