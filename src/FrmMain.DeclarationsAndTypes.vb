' Declares the main form's WithEvents menu items, command-bar controls, image list and timer, so
' Handles clauses can attach to their events. It also defines three helper types: a name-and-byte
' charset pair, a parameterless delegate type, and an enum that selects which of two brushes to
' refresh.
Partial Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    Friend WithEvents MenuCreateNewLayerFromImageFile As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuCreateNewLayerNewEmptyLayer As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuCreateNewLayerCustomized As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuCreateNewLayerFromImageStock As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuHome As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnHome As Telerik.WinControls.UI.CommandBarButton
    Friend WithEvents CommandBarSeparator41 As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents ImgLstTemplatesMenu24px As System.Windows.Forms.ImageList
    Friend WithEvents TimerStickers1 As System.Windows.Forms.Timer
    Friend WithEvents MenuOnlineTools As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuGetPerfectPhotoAI As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuPhotoPosSnap As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents MenuOnlinePhotoCrop As Telerik.WinControls.UI.RadMenuItem

    ''' <summary>
    ''' Pairs a display name with a single-byte value, so the value is limited to 0–255.
    ''' </summary>
    Public Structure ExtendedCharset
        Public CharSetName As String
        Public CharSetValue As Byte
    End Structure

    ''' <summary>
    ''' Takes no arguments, so a handler receives no details of the change.
    ''' </summary>
    Private Delegate Sub OnClipboardChangedEventHandler()

    ''' <summary>
    ''' A RefreshBrushMode variable left unassigned holds 0, which is RefreshBothBrushes.
    ''' </summary>
    Public Enum RefreshBrushMode As Integer
        RefreshBothBrushes = 0
        RefreshForeBrushONLY = 1
        RefreshBackBrushONLY = 2
    End Enum

End Class
