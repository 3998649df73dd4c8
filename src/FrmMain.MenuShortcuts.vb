' Binds keyboard shortcuts to the form's menu items by adding RadShortcut entries to each item's
' Shortcuts collection, so the Telerik menu can fire the item from the keyboard. Most bindings
' pair the Control modifier with one key; full screen uses a bare key, and three items reuse
' shortcut objects held by the form.
Imports Telerik.WinControls
Imports Telerik.WinControls.UI

Partial Public Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    Private Sub InitMenuShortcuts()
        'Menu Shortcut keys
        MenuNewBlankImage.Shortcuts.Add(New RadShortcut(Keys.Control, Keys.N))
        MenuOpen.Shortcuts.Add(New RadShortcut(Keys.Control, Keys.O))
        MenuSave.Shortcuts.Add(New RadShortcut(Keys.Control, Keys.S))
        MenuPrint.Shortcuts.Add(New RadShortcut(Keys.Control, Keys.P))
        MenuUndo.Shortcuts.Add(New RadShortcut(Keys.Control, Keys.Z))
        MenuRedo.Shortcuts.Add(New RadShortcut(Keys.Control, Keys.Y))
        MenuCut.Shortcuts.Add(New RadShortcut(Keys.Control, Keys.X))
        MenuCopy.Shortcuts.Add(New RadShortcut(Keys.Control, Keys.C))
        MenuPasteAsNewImage.Shortcuts.Add(New RadShortcut(Keys.Control, Keys.V))
        MenuPasteIntoCurrentImage.Shortcuts.Add(New RadShortcut(Keys.Control, Keys.F))
        MenuActualSize.Shortcuts.Add(New RadShortcut(Keys.Control, Keys.T))
        ' F12 is given with no modifier, so the key alone triggers full screen.
        MenuFullScreen.Shortcuts.Add(New RadShortcut(Keys.F12))
        ' Zoom in and zoom out take the form's ShiftI and ShiftO values as they stand rather than
        ' building a new RadShortcut here.
        MenuZoomIn.Shortcuts.Add(ShiftI)
        MenuZoomOut.Shortcuts.Add(ShiftO)
        MenuImageRotate.Shortcuts.Add(New RadShortcut(Keys.Control, Keys.R))
        MenuResize.Shortcuts.Add(New RadShortcut(Keys.Control, Keys.W))
        MenuAdjustCanvas.Shortcuts.Add(New RadShortcut(Keys.Control, Keys.B))
        MenuHistogramView.Shortcuts.Add(New RadShortcut(Keys.Control, Keys.H))
        ' The colour adjustments pair Control with function keys F1 to F8, and F4 and F6 are left
        ' unassigned in this series.
        MenuBrightnessContrast.Shortcuts.Add(New RadShortcut(Keys.Control, Keys.F1))
        MenuRGB.Shortcuts.Add(New RadShortcut(Keys.Control, Keys.F2))
        MenuHSL.Shortcuts.Add(New RadShortcut(Keys.Control, Keys.F3))
        MenuGrayScale.Shortcuts.Add(New RadShortcut(Keys.Control, Keys.F5))
        MenuColorCurves.Shortcuts.Add(New RadShortcut(Keys.Control, Keys.F7))
        MenuColorReplace.Shortcuts.Add(New RadShortcut(Keys.Control, Keys.F8))
        MenuSelectAll.Shortcuts.Add(ShiftA)
        MenuSelectNone.Shortcuts.Add(New RadShortcut(Keys.Control, Keys.E))
        MenuSelectionInvert.Shortcuts.Add(New RadShortcut(Keys.Control, Keys.I))
    End Sub

End Class
