''' <summary>
''' Selection helpers of the program. FrmMain.ToolbarItemsInit.vb imports this module; it uses
''' none of its members, so the module is empty.
''' </summary>
Public Module MdlSelections

End Module
