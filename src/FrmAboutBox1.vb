Imports System.Windows.Forms
Imports PosIpCtl_2010.MdlMain
Public Class FrmAboutBox1
    Private Sub FrmAboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = My.Resources.MainFormIcon
        Me.Text = "About " & Application.ProductName & IIf(SoftwareVersionType = PosIpCtl_2010.MdlMain.PhotoPosProVersionType.PremiumVersion, " Premium Version", " Free Version") & IIf(Trm = 1, " (Trial)", "")
        ' F2 always gives two decimals with the current culture's separator, e.g. 3.5 becomes
        ' "3.50".
        LblVersion.Text = Application.ProductName & " v" & CallerAppVersion.ToString("F2") & " " & AppAditionalVersionString & " " & IIf(Environment.Is64BitProcess, "64 Bit", "32 Bit") & " Version"
        LblCopyright.Text = "Copyright (c) 2003-2025 Contoso Imaging Inc."
        LblHomePage.Text = ProductRootURL.LinkURL
        LblOSVersion.Text = "OS: " & My.Computer.Info.OSFullName & " (v" & My.Computer.Info.OSVersion & " " & My.Computer.Info.OSPlatform & ")"
        TxtMacAddr.Text = getMacAddress()
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        ' Ends the dialog by its result rather than closing, so the instance is not disposed and
        ' Load does not run again if it is shown later; the owner is enabled again.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub LblHomePage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblHomePage.Click
        Process.Start(ProductRootURL.LinkURL)
    End Sub
End Class
