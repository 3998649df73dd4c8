Partial Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    Friend WithEvents TSBtnColorSampler As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnGradientSampler As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnPatternSampler As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnTextureSampler As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents CommandBarStripSampler As Telerik.WinControls.UI.CommandBarStripElement
    Friend WithEvents TSBtnSamplerLayerMode As Telerik.WinControls.UI.CommandBarDropDownButton
    Friend WithEvents TSBtnSamplerAlphaChannelMode As Telerik.WinControls.UI.CommandBarDropDownButton
    Friend WithEvents TSLabelSampler1 As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents TSMenuSamplerEntireImage As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSMenuSamplerActiveOrSelectedLayers As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSMenuSamplerAlphaChannelModeOff As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSMenuSamplerAlphaChannelModeOn As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents CommandBarDropDownSamplerSize As Telerik.WinControls.UI.CommandBarDropDownList
    Friend WithEvents CommandBarLabelSmplaerSize As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarTextBoxSamplerWi As Telerik.WinControls.UI.CommandBarTextBox
    Friend WithEvents TSLabelSampler2 As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarTextBoxSamplerHe As Telerik.WinControls.UI.CommandBarTextBox
    Friend WithEvents CommandBarLabelSamplerUnits As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarSeparator25 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents CommandBarHostItemSamplerPreview As Telerik.WinControls.UI.CommandBarHostItem
    Friend WithEvents TextBoxSamplerPreview As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSamplerSnapshot As System.Windows.Forms.TextBox
    Friend WithEvents CommandBarHostItemSamplerSnapshot As Telerik.WinControls.UI.CommandBarHostItem
    Friend WithEvents CommandBarLabelSamplerSpace1 As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents MenuCopyObjectProperties As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuCopyObjectStyle As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuCopyObjectEffects As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuCopyObjectStyleAndEffects As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuPasteAsCurrentObjectsProperties As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuSetFilePassword As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem16 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents MenuPrint As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuPrintPageSetup As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuPrintPoster As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem17 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents MenuEndProgram As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuRecent1 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuRecent2 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuRecent3 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuRecent4 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuFileRectensSeparator1 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents MenuAutoCrop As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuAutoMacroEnhance As Telerik.WinControls.UI.RadMenuItem
End Class
