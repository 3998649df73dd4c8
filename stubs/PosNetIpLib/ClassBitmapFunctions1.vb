' Stand-in for PosNetIpLib.ClassBitmapFunctions1 of the engine maker's bitmap library. The program only
' creates one (FrmMain.ToolbarItemsInit.vb, high-contrast icon pass) and calls no member of it.
Public Class ClassBitmapFunctions1
End Class
