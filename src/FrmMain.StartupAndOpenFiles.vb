Imports PosIpCtl_2010

Partial Public Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

#Region "Must declarations (property backing fields, active image)"

    ''' <summary>
    ''' The brush RefreshBrushes picked for the current tool; LoadBrush reuses it.
    ''' </summary>
    Dim ForeBrush As PosIpCtl_2010.ClsPaintBrush

    Dim l_CurrentMainWorkingTool As CtlPPPImager.EditingToolType
    Dim l_ViewUnits As EnumUnitsName
    Dim l_HideSelectionAreaMarks As Boolean = False
    ''' <summary>
    ''' 1-based list of ClsCropRatioField, refilled by FillCropRationList for the current units.
    ''' </summary>
    Dim l_GlblCropRatioList As New Collection
    Dim l_GlblFrmBoardSize As FrmBoardSize

    ''' <summary>
    ''' The image window whose imager is ActiveCtlPPPImage. Set by Timer_ActiveWindowChanged_Tick and
    ''' by the image window itself when it is activated.
    ''' </summary>
    Friend pActiveImgFrm As FrmImage

    ''' <summary>
    ''' Counts the image windows created, so each gets a unique Name ("FrmImage1", "FrmImage2"...).
    ''' The dock names its document window after it, and the name leads back to the form through
    ''' Application.OpenForms.
    ''' </summary>
    Dim l_FrmImageCounter As Integer = 0

#End Region

#Region "Start, resize, activate and shutdown"

    ''' <summary>
    ''' The start order matters: InitPPP creates the layers panel and pickers, reads the server and
    ''' the licence state; the URLs need the server root; the menus and toolbars need both; the dock
    ''' needs the panels. The home screen is then docked as the first document.
    ''' </summary>
    Private Sub FrmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadFormSizeAndLocation(Me, True, True)

        InitPPP()
        ' A forced update (InitPPP) may have ended the program: its forms are gone then, and Mono
        ' would still ask this one for its window to show it maximized.
        If MdiIsClosing Then WindowState = FormWindowState.Normal : Exit Sub
        InitURLs()
        InitMenuItems()
        InitToolbarsItems()
        InitRadDock()
        ' The title and the status bar start as they are with no image open.
        ActiveCtlPPPImage_Disposed(Nothing, Nothing)
        SetToolHelpText()

        ' The dock takes the MDI child over as the document "FrmHomeScreen~!~DockContainer".
        Dim l_FrmHomeScreen As New FrmHomeScreen
        l_FrmHomeScreen.MdiParent = Me
        l_FrmHomeScreen.LoadHomeScreen(Me)
        l_FrmHomeScreen.Show()

        TimerCommandLine.Enabled = True
        If GetSetting(AppGlobalRegEntryKey, "FrmTipOfTheDay", "ShowOnStartup", "1") = "1" Then TimerTipOfTheDay.Enabled = True
        If SoftwareVersionType = PosIpCtl_2010.MdlMain.PhotoPosProVersionType.Freeware Then
            ' The first message comes after one gap; TimerMessager_Tick clamps the gap to 1..30.
            TimerMessager.Interval = Math.Min(Math.Max(AdsTimeGap, 1), 30) * 60000
            TimerMessager.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The first resize after the layers panel exists sets its splitters. Resizes raised while the
    ''' designer code runs come before InitPPP has created the panel and are skipped.
    ''' </summary>
    Private Sub FrmMain_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        If FirstResizeInit = False And CtlLayersManage1 IsNot Nothing Then
            FirstResizeInit = True
            AfterFirstResizeInits()
        End If
    End Sub

    ''' <summary>
    ''' The clipboard may have changed while another program had the focus, so the paste commands
    ''' are recomputed on return.
    ''' </summary>
    Private Sub FrmMain_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        If MdiIsClosing Or CtlLayersManage1 Is Nothing Then Exit Sub
        Try
            ClipBoardChanged()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking the empty workspace opens an image, like double-clicking an empty dock panel.
    ''' </summary>
    Private Sub FrmMain_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        OpenImageFromFile_ViaFileOpenDialog()
    End Sub

    ''' <summary>
    ''' Unsaved images are asked about first; a Cancel there keeps the program open. Closes started
    ''' by EndProgram itself (MdiIsClosing) pass straight through.
    ''' </summary>
    Private Sub FrmMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If MdiIsClosing Then Exit Sub
        If Me.Controls("RadDock1") IsNot Nothing Then
            ContinueShutDown = True
            MainShutdown()
            If ContinueShutDown = False Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        EndProgram()
    End Sub

    ''' <summary>
    ''' Saves the main window's settings (when it was loaded) and the program settings, then closes
    ''' every form, the novice window included, and so ends the application. Runs once; if a form
    ''' cancels the exit, it can run again later.
    ''' </summary>
    Public Sub EndProgram()
        If MdiIsClosing Then Exit Sub
        MdiIsClosing = True
        If Me.Controls("RadDock1") IsNot Nothing Then SaveFormSettings()
        My.Settings.PPPMainSettings = PPPSettings.SaveSettings()
        ' Mono writes a setting never assigned as empty: the server address is assigned to be kept.
        My.Settings.PPPServerRootURL = My.Settings.PPPServerRootURL
        My.Settings.Save()

        Dim l_Cancel As New System.ComponentModel.CancelEventArgs
        Application.Exit(l_Cancel)
        If l_Cancel.Cancel Then MdiIsClosing = False
    End Sub

    ''' <summary>
    ''' Opens the image files named on the command line, once, after the window is up.
    ''' </summary>
    Private Sub TimerCommandLine_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCommandLine.Tick
        TimerCommandLine.Enabled = False
        Dim l_Args() As String = Environment.GetCommandLineArgs()
        For l_Cntr As Integer = 1 To UBound(l_Args)
            If FileIO.FileSystem.FileExists(l_Args(l_Cntr)) Then OpenImageFromFile(l_Args(l_Cntr), True)
        Next
    End Sub

#End Region

#Region "Open image files"

    ''' <summary>
    ''' Opens the file in a new image window. With l_AddToRecentFiles the path goes to the top of
    ''' the recent files list.
    ''' </summary>
    Public Sub OpenImageFromFile(ByVal l_FilePath As String, ByVal l_AddToRecentFiles As Boolean)
        If OpenImageDocument(l_FilePath) And l_AddToRecentFiles Then PPPSettings.AddRecentFile(l_FilePath)
    End Sub

    Public Sub OpenImageFromFile_ViaFileOpenDialog()
        Dim l_FileOpen As New CtlCustFileDlg
        Dim SelectedFilename As String = l_FileOpen.OpenImageFileDialog(LastOpenImageDialogPath, True, 0, 10, GlblSavePropertiesKey1)
        If Len(SelectedFilename) > 0 Then OpenImageFromFile(SelectedFilename, True)
    End Sub

    ''' <summary>
    ''' Downloads the image into the temporary folder and opens the copy. The recent files list gets
    ''' the address, not the copy.
    ''' </summary>
    Public Sub LoadImageFromURL(ByVal l_URL As String, ByVal l_AddToRecentFiles As Boolean)
        Dim l_FilePath As String = DownloadURLToTempFile(l_URL)
        If l_FilePath = "" Then Exit Sub
        If OpenImageDocument(l_FilePath) And l_AddToRecentFiles Then PPPSettings.AddRecentFile(l_URL)
    End Sub

    ''' <summary>
    ''' Returns the downloaded copy's path, or "" (after a message) when the download failed.
    ''' </summary>
    Friend Function DownloadURLToTempFile(ByVal l_URL As String) As String
        Try
            Dim l_Name As String = IO.Path.GetFileName(New Uri(l_URL).LocalPath)
            If l_Name = "" Then l_Name = "image.jpg"
            Dim l_Dir As String = IO.Path.Combine(IO.Path.GetTempPath(), Application.ProductName & " Downloads")
            IO.Directory.CreateDirectory(l_Dir)
            Dim l_FilePath As String = IO.Path.Combine(l_Dir, Format(Now, "yyyyMMddHHmmssfff") & "_" & l_Name)
            My.Computer.Network.DownloadFile(l_URL, l_FilePath)
            Return l_FilePath
        Catch ex As Exception
            MsgBox("The image could not be downloaded from " & l_URL & vbCrLf & ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Creates the image window, loads the file into its imager and shows it.
    ''' </summary>
    Private Function OpenImageDocument(ByVal l_FilePath As String) As Boolean
        If FileIO.FileSystem.FileExists(l_FilePath) = False Then
            MsgBox("File not found: " & l_FilePath)
            Return False
        End If

        Dim l_FrmImage As FrmImage = NewImageDocument(FileIO.FileSystem.GetName(l_FilePath))
        If l_FrmImage.CtlPPPImager1.OpenImageFile(l_FilePath) = False Then
            l_FrmImage.Dispose()
            MsgBox("Unable to open " & l_FilePath)
            Return False
        End If
        ShowImageDocument(l_FrmImage)
        LastOpenImageDialogPath = FileIO.FileSystem.GetParentPath(l_FilePath)
        Return True
    End Function

#End Region

End Class
