' Stand-in for the imaging engine PosIpCtl_2010: module MdlDeclare1 (the StdFont record).

Public Module MdlDeclare1
    ''' <summary>
    ''' A font description: Style holds FontStyle flags (1 bold, 2 italic, 4 underline, 8 strikeout).
    ''' </summary>
    Public Structure StdFont
        Public Name As FontFamily
        Public Size As Single
        Public Style As Integer
    End Structure
End Module
