' Stand-in for the engine control CtlPosActionsManager: lists the command scripts of the scripts folder and runs the
' selected one on the hooked image. A script is a text file with one raster action name (CtlPPPImager.RasterActionType)
' per line; blank lines and lines starting with ' are skipped.
Public Class CtlPosActionsManager
    Inherits UserControl

    Public Event NeedScriptsInitPath(ByRef SctiprsInitPath As String)

    Public Property DownloadMoreLink As String = ""

    Public Property EnableDownloadMore As Boolean
        Get
            Return LnkDownloadMore.Visible
        End Get
        Set(ByVal value As Boolean)
            LnkDownloadMore.Visible = value
        End Set
    End Property

    Private l_Imager As CtlPPPImager
    Private WithEvents LstScripts As New ListBox
    Private WithEvents BtnRun As New Button
    Private WithEvents BtnRefresh As New Button
    Private WithEvents LnkDownloadMore As New LinkLabel

    Public Sub New()
        LstScripts.Dock = DockStyle.Fill
        LstScripts.IntegralHeight = False
        Dim l_Buttons As New FlowLayoutPanel
        l_Buttons.Dock = DockStyle.Bottom
        l_Buttons.Height = 30
        BtnRun.Text = "Run" : BtnRun.Width = 50
        BtnRefresh.Text = "Refresh" : BtnRefresh.Width = 60
        LnkDownloadMore.Text = "Download more"
        LnkDownloadMore.AutoSize = True
        LnkDownloadMore.Margin = New Padding(3, 8, 3, 3)
        LnkDownloadMore.Visible = False
        l_Buttons.Controls.AddRange({BtnRun, BtnRefresh, LnkDownloadMore})
        Me.Controls.Add(LstScripts)
        Me.Controls.Add(l_Buttons)
    End Sub

    Public Sub HookToPPPImgCtl(ByVal l_CtlPPPImager As CtlPPPImager)
        l_Imager = l_CtlPPPImager
        BtnRun.Enabled = (l_Imager IsNot Nothing)
        If LstScripts.Items.Count = 0 Then FillScripts()
    End Sub

    Private Function ScriptsPath() As String
        Dim l_Path As String = ""
        RaiseEvent NeedScriptsInitPath(l_Path)
        If l_Path = "" Then l_Path = MdlMain.AppScriptsPath
        Return l_Path
    End Function

    Private Sub FillScripts()
        LstScripts.Items.Clear()
        Dim l_Path As String = ScriptsPath()
        If Not IO.Directory.Exists(l_Path) Then Exit Sub
        For Each l_File As String In IO.Directory.GetFiles(l_Path)
            LstScripts.Items.Add(IO.Path.GetFileName(l_File))
        Next
    End Sub

    Private Sub BtnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click
        FillScripts()
    End Sub

    Private Sub BtnRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRun.Click, LstScripts.DoubleClick
        If l_Imager Is Nothing Or LstScripts.SelectedItem Is Nothing Then Exit Sub
        Dim l_File As String = IO.Path.Combine(ScriptsPath(), LstScripts.SelectedItem.ToString)
        If Not IO.File.Exists(l_File) Then Exit Sub
        ' Scripts are a premium feature: the program's gate is asked first.
        If Not l_Imager.PremiumAllowed("CommandActionsEnabled") Then Exit Sub
        Dim l_HourGlass As New ClsHourGlass
        For Each l_Line As String In IO.File.ReadAllLines(l_File)
            l_Line = l_Line.Trim
            If l_Line = "" OrElse l_Line.StartsWith("'") Then Continue For
            Dim l_Action As CtlPPPImager.RasterActionType
            If Not [Enum].TryParse(l_Line, True, l_Action) Then
                MsgBox("Unknown command in the script: " & l_Line)
                Exit For
            End If
            l_Imager.ApplyRasterAction(l_Action, True, l_Action.ToString, True, Nothing, Nothing, False, 255, 0, 0, 0, 0, 0, 0, RasterActionMode.ApplyactionToSelectedLayer, Nothing, True, True, 0, 0, 0, 0)
        Next
    End Sub

    Private Sub LnkDownloadMore_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkDownloadMore.LinkClicked
        If DownloadMoreLink <> "" Then Process.Start(DownloadMoreLink)
    End Sub

End Class
