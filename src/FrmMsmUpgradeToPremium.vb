''' <summary>
''' Shows a dialog whose title and description depend on SoftwareVersionType: a premium subscriber
''' sees a renewal message and everyone else sees an upgrade offer. SetFormMessage writes that text.
''' It runs from ShowUpgradeToPremiumMsg and again on every activation, so the text matches the
''' current version type each time the form gains focus. The upgrade button opens the purchase link
''' and closes the form, while cancel only closes it.
''' </summary>
Public Class FrmMsmUpgradeToPremium
    Private Function SetFormMessage()
        If SoftwareVersionType = PosIpCtl_2010.MdlMain.PhotoPosProVersionType.PremiumSubscription Then
            Me.Text = "Premium Content Subscription Expired"
            LblDescription.Text = "Your premium content subscription expired" + vbCrLf + vbCrLf +
                                    "Please renew your subscription to enjoy the premium content (The lifetime license is for the software - the full version yours forever. The access for the premium content is timely limited)"
        Else
            Me.Text = "Upgrade to Premium"
            LblDescription.Text = "To use this premium content please upgrade (for free) to the premium version." + vbCrLf + vbCrLf +
                                    "By upgrading to the premium version you'll enjoy the large content libraries for premium subscribers."
        End If

    End Function
    Public Function ShowUpgradeToPremiumMsg() As String
        SetFormMessage()

    End Function

    Private Sub BtnUpgradeNow_Click(sender As Object, e As EventArgs) Handles BtnUpgradeNow.Click
        ' The form name is joined directly to the clicking control's name, so a click from
        ' BtnUpgradeNow appends "&Param1=FrmMsmUpgradeToPremiumBtnUpgradeNow" to the link.
        Process.Start(ProductBuyNowDirectURL.LinkURL + "&Param1=FrmMsmUpgradeToPremium" & sender.name)
        Me.Close()
    End Sub

    Private Sub CtlPosCancelBtn1_Click(sender As Object, e As EventArgs) Handles CtlPosCancelBtn1.Click
        Me.Close()

    End Sub

    Private Sub FrmMsmUpgradeToPremium_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        SetFormMessage()

    End Sub
End Class
