''' <summary>
''' The licence dialog. A key is stored (registry Vars\rkval) only when it passes the same check
''' InitPremiumSubscription makes at start; anything else is refused and nothing is stored. The
''' caller then reads the server variables again and sets up the premium state.
''' </summary>
Public Class FrmRegApp

    Private Sub FrmRegApp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.MainFormIcon
        TxtLicenceID.Text = Trim(getMacAddress())
        Me.ActiveControl = TxtKey
    End Sub

    Private Sub BtnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRegister.Click
        Dim l_Key As String = Trim(TxtKey.Text)
        If l_Key <> "" AndAlso Validate_SH1_Hash(Trim(getMacAddress()) & "_syhoanii", l_Key) Then
            SaveSetting(AppGlobalRegEntryKey, "Vars", "rkval", l_Key)
            MsgBox("Thank you. The premium version is now registered on this computer.")
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            MsgBox("The licence key is not valid for this computer's licence ID.")
            TxtKey.Focus()
        End If
    End Sub

    Private Sub BtnBuyNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuyNow.Click
        Process.Start(ProductBuyNowURL.LinkURL)
    End Sub

End Class
