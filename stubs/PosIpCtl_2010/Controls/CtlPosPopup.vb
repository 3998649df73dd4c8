' Stand-in for the engine's popup base CtlPosPopup: a drop-down that hosts one control under an anchor control.
Public Class CtlPosPopup
    Inherits ToolStripDropDown

    Public Enum ePlacement
        None = 0
        BottomLeftOfAnchor = 1
    End Enum

    Private l_Host As ToolStripControlHost

    Public Sub New(ByVal l_Content As Control)
        l_Host = New ToolStripControlHost(l_Content)
        l_Host.AutoSize = False
        l_Host.Size = l_Content.Size
        l_Host.Margin = Padding.Empty
        Me.Padding = Padding.Empty
        Me.Items.Add(l_Host)
    End Sub

    ' None opens right under the anchor as well; BottomLeftOfAnchor aligns the popup's left edge to the anchor's.
    Public Sub ShowAt(ByVal l_Anchor As Control, ByVal l_Placement As ePlacement)
        l_Host.Size = l_Host.Control.Size
        Dim l_X As Integer = 0
        If l_Placement = ePlacement.None Then l_X = Math.Max(0, l_Anchor.Width - l_Host.Width)
        Me.Show(l_Anchor, New Point(l_X, l_Anchor.Height))
        ' Mono places the hosted control lower than its item, out of the popup's sight.
        l_Host.Control.Location = Point.Empty
    End Sub

End Class
