Public Class FrmLogViewer

    Private Sub BtnCopyToClipboard_Click(sender As System.Object, e As System.EventArgs) Handles BtnCopyToClipboard.Click
        ' Clipboard.SetText throws on empty text, so an empty log copies nothing.
        If Not String.IsNullOrEmpty(TxtLogInfo.Text) Then Clipboard.SetText(TxtLogInfo.Text)
    End Sub

End Class
