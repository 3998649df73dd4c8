''' <summary>
''' Message texts the program shows with MsgBox.
''' </summary>
Public Module MdlPPP_Msgs1

    Public Const Msg_EndProgram As String = "Are you sure you want to exit?"
    ''' <summary>Follows the number of colours (FrmMain.MenuImageAndFilters.vb).</summary>
    Public Const Msg_CountColors As String = "unique colors are used in the current image."
    Public Const Msg_RedEyeSelectAreaNeeded As String = "Please select the area around the red eyes first (use one of the selection tools), then try again."

End Module
