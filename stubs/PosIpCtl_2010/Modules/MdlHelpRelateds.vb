' Stand-in for the imaging engine PosIpCtl_2010: module MdlHelpRelateds (the help address).

Public Module MdlHelpRelateds
    ' Set by the program at start-up to its online help page.
    Public HelpDefURL As String = ""
End Module
