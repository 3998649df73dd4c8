' Stand-in for the ad/message rotator of TorbenixMessageLib.NET (an ad service: not rebuilt).
' It asks the program's server (the address the program gave the engine, Glbl_ProductRootURL; the
' local stand-in server under stubs/PPPWebServer) for message AdId and shows its text in a small
' window that closes itself; when the server gives no text it shows nothing.
Imports System.Net

Namespace TorbenixMessageLib.NET
    Public Class ClsRotator
        Public ClassTempMsgSavePath As String = ""
        Public UserMustAllowAdsInOrderToRunTheSoftware As Boolean
        Public MsgSendMacAddr As Boolean
        Public NextAdId As Integer

        Public Sub ShowAutoAdOrMessage(ByVal ProductID As String, ByVal AdId As Object, ByVal AutoClose As Boolean, ByVal TopMost As Boolean, ByVal CompanyID As String, ByVal Flags As Integer, ByVal NonModal As Boolean, ByVal Owner As Object, ByVal CallerVersion As Object, ByVal PremiumType As Object, ByVal WhyURL As String, ByVal Reserved As Boolean)
            Dim l_Text As String = ""
            Try
                Using l_Client As New WebClient With {.Encoding = System.Text.Encoding.UTF8}
                    l_Text = l_Client.DownloadString(PosIpCtl_2010.MdlMain.Glbl_ProductRootURL & "/TorbenixMessages/GetMessage.aspx?ProductID=" & Uri.EscapeDataString(ProductID) & "&CompanyID=" & Uri.EscapeDataString(CompanyID) & "&AdId=" & CInt(AdId) & "&PremiumType=" & CLng(PremiumType) & "&Version=" & CStr(CallerVersion))
                End Using
            Catch ex As Exception
            End Try
            If Trim(l_Text) = "" Then Exit Sub
            NextAdId = CInt(AdId) + 1

            Dim l_Frm As New Form With {.Text = ProductID, .Size = New Size(320, 120), .TopMost = TopMost, .ShowInTaskbar = False, .StartPosition = FormStartPosition.CenterScreen}
            l_Frm.Controls.Add(New Label With {.Text = l_Text, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
            If AutoClose Then
                Dim l_Timer As New Timer With {.Interval = 8000}
                AddHandler l_Timer.Tick, Sub()
                                              l_Timer.Dispose()
                                              l_Frm.Close()
                                          End Sub
                l_Timer.Start()
            End If
            If NonModal Then l_Frm.Show() Else l_Frm.ShowDialog()
        End Sub
    End Class
End Namespace
