' Stand-in for the imaging engine PosIpCtl_2010: module MdlPosStyler (style kinds).

Public Module MdlPosStyler
    ' The three spellings of a single solid colour share one value.
    Public Enum PosStyleType
        PosSolidColorFill = 0
        PosStyelType_SingleColor = 0
        posStyleType_SolidColor = 0
    End Enum
End Module
