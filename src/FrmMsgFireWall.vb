''' <summary>
''' Tells the user a feature needs a connection and that firewall or antivirus settings may be
''' blocking the application, and titles the window with the product name.
''' </summary>
Public Class FrmMsgFireWall

    Private Sub FrmMsgFireWall_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.Text = Application.ProductName
        Me.LblDescription.Text = "You must be online in order to use this feature." + vbCrLf + _
            "If you are using a firewall program and/or Windows XP/Vista/7/8/10/Etc. firewall, make sure to enable Photo Pos Pro on both firewalls and try again" + vbCrLf + vbCrLf + _
            "IT ALSO MIGHT BE THAT your antivirus program blocks Photo Pos Pro or one of the app's services as PPPNET471service.exe service)"

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Hides instead of closing, so the form instance stays usable for another Show.
        Me.Hide()
    End Sub
End Class
