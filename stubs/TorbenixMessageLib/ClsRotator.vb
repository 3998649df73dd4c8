' Stand-in for the ad/message rotator of TorbenixMessageLib.NET (an ad service: not rebuilt).
' Plain and without network: it shows, in turn, the lines of the file Messages.txt that lies in
' ClassTempMsgSavePath, each in a small window that closes itself; with no such file it shows nothing.
Namespace TorbenixMessageLib.NET
    Public Class ClsRotator
        Public ClassTempMsgSavePath As String = ""
        Public UserMustAllowAdsInOrderToRunTheSoftware As Boolean
        Public MsgSendMacAddr As Boolean
        Public NextAdId As Integer

        Public Sub ShowAutoAdOrMessage(ByVal ProductID As String, ByVal AdId As Object, ByVal AutoClose As Boolean, ByVal TopMost As Boolean, ByVal CompanyID As String, ByVal Flags As Integer, ByVal NonModal As Boolean, ByVal Owner As Object, ByVal CallerVersion As Object, ByVal PremiumType As Object, ByVal WhyURL As String, ByVal Reserved As Boolean)
            Dim l_File As String = System.IO.Path.Combine(ClassTempMsgSavePath, "Messages.txt")
            If Not System.IO.File.Exists(l_File) Then Exit Sub
            Dim l_Lines As String() = System.IO.File.ReadAllLines(l_File).Where(Function(l) l.Trim <> "").ToArray
            If l_Lines.Length = 0 Then Exit Sub
            Dim l_Id As Integer = CInt(AdId) Mod l_Lines.Length
            NextAdId = (l_Id + 1) Mod l_Lines.Length

            Dim l_Frm As New Form With {.Text = ProductID, .Size = New Size(320, 120), .TopMost = TopMost, .ShowInTaskbar = False, .StartPosition = FormStartPosition.CenterScreen}
            l_Frm.Controls.Add(New Label With {.Text = l_Lines(l_Id), .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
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
