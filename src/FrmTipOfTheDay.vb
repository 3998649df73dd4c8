''' <summary>
''' Shows one tip at a time with Previous/Next. The tip number is the one the home screen uses
''' (registry Vars\CurTipID), so both move on together. With a server connection the tip text comes
''' from the server; otherwise, or when the server gives nothing, from the built-in list.
''' </summary>
Public Class FrmTipOfTheDay
    Dim CurTipID As Long = 0

    Dim BuiltInTips() As String = {
        "Press F12 to preview all open images full screen. The arrow keys move between them and Esc returns to the editor.",
        "Ctrl+V pastes the clipboard as a new image, and Ctrl+F pastes it into the current image.",
        "Double-click an empty area of the workspace to open an image file.",
        "Ctrl+B adjusts the canvas size and resolution, and Ctrl+W resizes the image.",
        "Ctrl+H opens the histogram, where the image's colors can be viewed, stretched or equalized.",
        "Every change is kept in the History panel. Ctrl+Z undoes the last change and Ctrl+Y redoes it.",
        "File > Dragging Files Options chooses what happens to image files dragged onto an open image: open them as new images, set them as object content, or add them into the current image.",
        "View > Units switches the rulers and tool sizes between pixels, inches and centimeters."}

    ''' <summary>
    ''' Shows the next tip next to the owner window; the window stays open while the editor is used.
    ''' </summary>
    Public Sub ShowTips(ByVal l_Owner As Form)
        ChkShowOnStartup.Checked = (GetSetting(AppGlobalRegEntryKey, "FrmTipOfTheDay", "ShowOnStartup", "1") = "1")
        CurTipID = Val(GetSetting(AppGlobalRegEntryKey, "Vars", "CurTipID", "0"))
        ShowTip(1)
        Me.Show(l_Owner)
    End Sub

    ''' <summary>
    ''' Moves by l_Step tips, stores the new number and shows its text.
    ''' </summary>
    Private Sub ShowTip(ByVal l_Step As Integer)
        CurTipID += l_Step
        SaveSetting(AppGlobalRegEntryKey, "Vars", "CurTipID", CurTipID)
        Dim l_Text As String = ""
        If Glbl_ServerConnectionEstablidhed Then
            ' The server sends the tip as a small HTML page; only its text is shown.
            l_Text = RUN_URL_GET(ProductRootURL.LinkURL & "/PhotoPosPro_FreePhotoEditor_v3/cgi-bin/TipOfTheDay/GetTip.aspx?TipID=" & CurTipID)
            l_Text = System.Net.WebUtility.HtmlDecode(System.Text.RegularExpressions.Regex.Replace(l_Text, "<[^>]*>", " "))
            l_Text = Trim(System.Text.RegularExpressions.Regex.Replace(l_Text, "\s+", " "))
        End If
        If l_Text = "" Then
            l_Text = BuiltInTips(((CurTipID Mod BuiltInTips.Length) + BuiltInTips.Length) Mod BuiltInTips.Length)
        End If
        TxtTip.Text = l_Text
    End Sub

    Private Sub BtnNextTip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNextTip.Click
        ShowTip(1)
    End Sub

    Private Sub BtnPrevTip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrevTip.Click
        ShowTip(-1)
    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

    Private Sub ChkShowOnStartup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkShowOnStartup.CheckedChanged
        SaveSetting(AppGlobalRegEntryKey, "FrmTipOfTheDay", "ShowOnStartup", IIf(ChkShowOnStartup.Checked, "1", "0"))
    End Sub

End Class
