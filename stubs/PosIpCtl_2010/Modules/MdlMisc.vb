' Stand-in for the imaging engine PosIpCtl_2010: modules the program imports without using a member
' (GdiPlusAPI, GenericUtilityModule, ToolsToolBarModule, MdlGraphicsSettings, MdlIpeImaging).

Public Module GdiPlusAPI
End Module

Public Module GenericUtilityModule
End Module

Public Module ToolsToolBarModule
End Module

Public Module MdlGraphicsSettings
End Module

Public Module MdlIpeImaging
End Module
