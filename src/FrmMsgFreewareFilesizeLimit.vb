''' <summary>
''' Modal dialog that offers an upgrade, a free save key, resize-and-save or cancel, and reports the
''' choice to its caller. ShowFreewareFilesizeLimitDialod clears Res, shows the form modally and
''' returns Res once the form closes. Each button sets Res before calling Close, and upgrade or
''' cancel leave Res empty.
''' </summary>
Public Class FrmMsgFreewareFilesizeLimit

    Private Res As String = ""

    Public Function ShowFreewareFilesizeLimitDialod(ByRef CallerForm As Object) As String
        ' Reset so that a reused instance cannot return the choice from its previous showing.
        Res = ""
        Me.ShowDialog(CallerForm)
        Return Res
    End Function

    Private Sub FrmMsgFreewareFilesizeLimit_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.Icon = My.Resources.MainFormIcon

        Me.LblDescription.Text = Replace(Me.LblDescription.Text, "~", Freeware_MaxSaveWiHe)
        Me.BtnResizeAndSave.Text = Replace(Me.BtnResizeAndSave.Text, "~", Freeware_MaxSaveWiHe)

        ' Only a value of 1 shows the button.
        Me.BtnResizeAndSave.Visible = IIf(Freeware_ShowResizeAndSaveBtn = 1, True, False)

    End Sub

    Private Sub BtnUpgradeNow_Click(sender As System.Object, e As System.EventArgs) Handles BtnUpgradeNow.Click, PictureBox1.Click
        ' Tags the URL with the clicked control, e.g.
        ' Param1=FrmMsgFreewareFilesizeLimit_PictureBox1 when the picture is clicked.
        OpenLink(ProductBuyNowDirectURL.LinkURL & "&Param1=FrmMsgFreewareFilesizeLimit_" & sender.name)
        Me.Close()
    End Sub

    Private Sub BtnGetFreeSaveKey_Click(sender As System.Object, e As System.EventArgs) Handles BtnGetFreeSaveKey.Click
        OpenLink(FreewareSaveLimitGetFreeKey.LinkURL & "&Param1=FrmMsgFreewareFilesizeLimit_" & sender.name)
        ' Set even if no browser opened, because OpenLink catches that error.
        Res = "PromptForKey"
        Me.Close()
    End Sub

    ''' <summary>Where no web browser opens the page, its address is shown instead.</summary>
    Private Sub OpenLink(ByVal l_URL As String)
        Try
            Process.Start(l_URL)
        Catch ex As Exception
            MsgBox("Please open this address in your web browser:" & vbCrLf & l_URL)
        End Try
    End Sub

    Private Sub CtlPosCancelBtn1_Click(sender As System.Object, e As System.EventArgs) Handles CtlPosCancelBtn1.Click
        Me.Close()
    End Sub

    Private Sub BtnResizeAndSave_Click(sender As System.Object, e As System.EventArgs) Handles BtnResizeAndSave.Click
        Res = "ResizeAndSave"
        Me.Close()
    End Sub

End Class
