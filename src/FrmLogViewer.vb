Public Class FrmLogViewer

    Private Sub BtnCopyToClipboard_Click(sender As System.Object, e As System.EventArgs) Handles BtnCopyToClipboard.Click
        ' Clipboard.SetText throws when TxtLogInfo holds no text.
        Clipboard.SetText(TxtLogInfo.Text)
    End Sub

End Class
