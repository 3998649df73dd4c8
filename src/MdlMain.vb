Imports System.Net
Imports System.Net.NetworkInformation
Imports System.Security.Cryptography

''' <summary>
''' The program's global module: entry point, licence and server variables, identity and UI
''' settings, link objects and the server helpers. Every `MdlMain.X` written in the program's files
''' is a member of this module; the engine's own module is PosIpCtl_2010.MdlMain.
''' </summary>
Public Module MdlMain

#Region "Types"
    ''' <summary>
    ''' A link shown or opened by the program: its caption and its address.
    ''' </summary>
    Public Class ClsLinkURL
        Public LinkText As String = ""
        Public LinkURL As String = ""
    End Class

    ''' <summary>
    ''' Stored in MdlMain\EditorTheme as 0, 1 or 2 (FrmPPPStarterInterface, FrmMain theme menus).
    ''' </summary>
    Public Enum ThemeStyle
        Classic = 0
        HighContrast = 1
        Silver = 2
    End Enum
    ''' <summary>
    ''' The name the FrmMain theme menus use; same values as ThemeStyle.
    ''' </summary>
    Public Enum EditorThemeEnum
        ClassicTheme = ThemeStyle.Classic
        HighContrast = ThemeStyle.HighContrast
        Silver = ThemeStyle.Silver
    End Enum

    Public Enum AppIconsSize
        IconsSize_16x16 = 16
        IconsSize_24x24 = 24
    End Enum

    ''' <summary>
    ''' The main editor's interface: one main window whose documents and tool panels are docked
    ''' (or floating) in RadDock1, or MDI child windows with the tool panels docked at the side.
    ''' The files name the docking interface SingleScreen, SingleWinAndDockFloats,
    ''' DockingInterface and (in FrmMain.MenuHandlersEditView.vb, whose branches use the dock
    ''' windows) MDIWindowInterface; all carry one value so the code paths meet.
    ''' </summary>
    Public Enum AppInterfacesType
        SingleWinAndDockFloats = 0
        SingleScreen = 0
        MDIForms = 1
    End Enum
    Public Enum AppInterfaceTypes
        DockingInterface = AppInterfacesType.SingleWinAndDockFloats
        MDIForms = AppInterfacesType.MDIForms
    End Enum
    Public Enum InterfaceTypeEnum
        MDIWindowInterface = AppInterfacesType.SingleWinAndDockFloats
        MDIForms = AppInterfacesType.MDIForms
    End Enum
#End Region

#Region "Licence and server variables (freeware defaults, GetPPP3_ServerVars may change them)"
    Public SoftwareVersionType As PosIpCtl_2010.MdlMain.PhotoPosProVersionType = PosIpCtl_2010.MdlMain.PhotoPosProVersionType.Freeware
    ''' <summary>-1 = check the local key, 0 = force freeware, 10 = force premium (InitPremiumSubscription).</summary>
    Public Alv As Integer = -1
    ''' <summary>1 = trial.</summary>
    Public Trm As Integer = 0
    Public PremiumContentSubscriptionIsValid As Integer = 0
    Public PPP3_FreewareMinVer As Double = 0

    Public Freeware_MaxSaveWiHe As Integer = 1024
    Public Freeware_ShowResizeAndSaveBtn As Integer = 1
    Public Freeware_TotalSaveCount As Integer = 0
    Public Freeware_TotalSaveLimitExceedCount As Integer = 0
    Public Freeware_ShowDonateButton As Integer = 1

    ' 0 blocks the feature for freeware users.
    Public FreewareEnable_Leveler As Integer = 0
    Public FreewareEnable_MagicEraser As Integer = 0
    Public FreewareEnable_CamouflageBrush As Integer = 0
    Public FreewareEnable_Curves As Integer = 0
    Public FreewareEnable_CustomShapes As Integer = 0
    Public FreewareEnable_MagicSelectionBrush As Integer = 0
    Public FreewareEnable_ProEffects As Integer = 0
    Public FreewareEnable_RetouchMask As Integer = 0
    Public FreewareEnable_FunctionModeRunOnMask As Integer = 0
    Public FreewareEnable_GroupLayers As Integer = 0
    Public FreewareEnable_CommandActionsEnabled As Integer = 0

    ''' <summary>Minutes between ads and between banners.</summary>
    Public AdsTimeGap As Integer = 10
    Public BannersTimeGap As Integer = 30
    Public EnablePopUpsMacAdrr As Integer = 0

    Public Glbl_ServerConnectionEstablidhed As Boolean = False
#End Region

#Region "Identity and UI settings"
    ''' <summary>AppName of every GetSetting/SaveSetting of the program.</summary>
    Public AppGlobalRegEntryKey As String = "PhotoPosPro3"
    ' Settings section the engine's file dialog keeps its last folder and view under.
    Public GlblSavePropertiesKey1 As String = "FileOpenDialog"
    Public AppBrandName As String
    Public AppOfficialBuiled As Integer = 0
    Public AppAditionalVersionString As String = ""

    Public EditorTheme As ThemeStyle = ThemeStyle.Classic
    Public AppIconSize As AppIconsSize = AppIconsSize.IconsSize_16x16
    Public AppInterfaceType As AppInterfacesType = AppInterfacesType.SingleWinAndDockFloats

    Public PPPMainEditorFrm As FrmMain
    Public PPPNoviceEditorFrm As FrmPPPStarterInterface

    ''' <summary>Handed to the engine's GlblCtl_FrmFileOpenDialog; Nothing lets the engine use its own.</summary>
    Public Glbl_FrmFileOpenDialog As Object = Nothing
#End Region

#Region "Links"
    Public ProductRootURL As New ClsLinkURL
    Public ProductMainRouterURL As New ClsLinkURL
    Public ProductWhatsNewURL As New ClsLinkURL
    Public ProductUsersGuideURL As New ClsLinkURL
    Public ProductTutorialsURL As New ClsLinkURL
    Public SupportForumURL As New ClsLinkURL
    Public ProductDonateURL As New ClsLinkURL
    Public TemplatesDownloadLink1 As New ClsLinkURL
    Public TemplatesHelpLink1 As New ClsLinkURL
    Public GetPerfectPhotoAIURL As New ClsLinkURL
    Public OnlinePhotoCrop As New ClsLinkURL
    Public FreewareSaveLimitGetFreeKey As New ClsLinkURL
    Public PhotoPosSnapURL As New ClsLinkURL
    Public PhotoPosProAPI1_aspx As New ClsLinkURL
    Public ProductBuyNowURL As New ClsLinkURL
    Public ProductBuyNowDirectURL As New ClsLinkURL
    Public UpdateSoftwareURL As New ClsLinkURL
#End Region

#Region "Start"
    ''' <summary>
    ''' Reads the saved theme, icon size and interface choice, creates both editors and runs the
    ''' chosen one. The run ends when the window that is shown last is closed.
    ''' </summary>
    <STAThread()>
    Public Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        AddHandler Application.ThreadException, AddressOf ShowThreadException
        InitProgram()

        ' "Novice" or "Pro", written by the interface chooser; the main editor when nothing is saved.
        If GetSetting(AppGlobalRegEntryKey, "FrmSelectSoftwareInterface", "SelectedInterface", "Pro") = "Novice" Then
            Application.Run(New ClsPPPApplicationContext(PPPNoviceEditorFrm))
        Else
            Application.Run(New ClsPPPApplicationContext(PPPMainEditorFrm))
        End If
    End Sub

    ''' <summary>
    ''' An error that a click or another event of the program lets escape (a web address that cannot
    ''' be opened...): its message is shown and the program goes on, as .NET's default dialog lets it.
    ''' </summary>
    Public Sub ShowThreadException(ByVal sender As System.Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        MsgBox(e.Exception.Message, MsgBoxStyle.Critical)
    End Sub

    ''' <summary>
    ''' Reads the saved theme and icon size, sets the interface and the server address, and creates
    ''' both editor windows.
    ''' </summary>
    Public Sub InitProgram()
        EditorTheme = CInt(Val(GetSetting(AppGlobalRegEntryKey, "MdlMain", "EditorTheme", CStr(ThemeStyle.Classic))))
        Select Case GetSetting(AppGlobalRegEntryKey, "MdlMain", "EditorIconSize", "0")
            Case "16" : AppIconSize = AppIconsSize.IconsSize_16x16
            Case "24" : AppIconSize = AppIconsSize.IconsSize_24x24
            Case Else
                If Screen.PrimaryScreen.Bounds.Width > 2000 Then AppIconSize = AppIconsSize.IconsSize_24x24 Else AppIconSize = AppIconsSize.IconsSize_16x16
        End Select
        ' The theme both editors are drawn with, by the names FrmPPPStarterInterface's Load gives them.
        If EditorTheme >= ThemeStyle.Classic And EditorTheme <= ThemeStyle.Silver Then Telerik.WinControls.ThemeResolutionService.ApplicationThemeName = {"Office2010Silver", "VisualStudio2012Dark", "Office2010Black"}(EditorTheme)
        AppInterfaceType = AppInterfacesType.SingleWinAndDockFloats
        WatchDogInitPPPRootURL()

        PPPMainEditorFrm = New FrmMain
        PPPNoviceEditorFrm = New FrmPPPStarterInterface
    End Sub

    ''' <summary>
    ''' The two editors hide and show each other (FrmPPPStarterInterface.OpenFileInProInterface,
    ''' FrmMain.TSBtnSwitchToNOVICEInterface_Click). The window shown last becomes the main form,
    ''' so closing it ends the program while the hidden one does not keep it alive.
    ''' </summary>
    Private Class ClsPPPApplicationContext
        Inherits ApplicationContext

        Public Sub New(ByVal l_FirstForm As Form)
            MyBase.New(l_FirstForm)
            AddHandler PPPMainEditorFrm.VisibleChanged, AddressOf Editor_VisibleChanged
            AddHandler PPPNoviceEditorFrm.VisibleChanged, AddressOf Editor_VisibleChanged
        End Sub

        Private Sub Editor_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
            If CType(sender, Form).Visible Then Me.MainForm = sender
        End Sub
    End Class
#End Region

#Region "Version, machine id, licence key check"
    ''' <summary>
    ''' The program version as a number: major plus minor hundredths (3.0.x gives 3.00).
    ''' </summary>
    Public Function CallerAppVersion() As Double
        With My.Application.Info.Version
            Return .Major + .Minor / 100
        End With
    End Function

    ''' <summary>
    ''' The physical address of the first network adapter that is not a loopback, as hex digits;
    ''' "" when there is none.
    ''' </summary>
    Public Function getMacAddress() As String
        Dim l_Mac As String = ""
        Try
            For Each l_Nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                If l_Nic.NetworkInterfaceType <> NetworkInterfaceType.Loopback Then
                    l_Mac = l_Nic.GetPhysicalAddress().ToString()
                    If l_Mac <> "" Then Exit For
                End If
            Next
        Catch ex As Exception
        End Try
        Return l_Mac
    End Function

    ''' <summary>
    ''' True when l_Hash is the SHA-1 (hex digits, any case) of l_PlainText.
    ''' </summary>
    Public Function Validate_SH1_Hash(ByVal l_PlainText As String, ByVal l_Hash As String) As Boolean
        Using l_Sha As SHA1 = SHA1.Create()
            Dim l_Bytes() As Byte = l_Sha.ComputeHash(System.Text.Encoding.UTF8.GetBytes(l_PlainText))
            Return String.Equals(BitConverter.ToString(l_Bytes).Replace("-", ""), Trim(l_Hash), StringComparison.OrdinalIgnoreCase)
        End Using
    End Function

    ''' <summary>
    ''' The buy link stored for a company and product, or Nothing when none (or the default) is stored.
    ''' </summary>
    Public Function regGetBuyURL(ByVal l_Company As String, ByVal l_Product As String, ByVal l_Default As String) As Object
        Dim l_URL As String = GetSetting(l_Company, l_Product, "BuyURL", l_Default)
        If l_URL = "" Or l_URL = l_Default Then Return Nothing
        Return l_URL
    End Function
#End Region

#Region "Server"
    ''' <summary>
    ''' HTTP GET of l_URL; the answer's body, or l_Unreached ("" by default) when the server cannot
    ''' be reached or fails.
    ''' </summary>
    Public Function RUN_URL_GET(ByVal l_URL As String, Optional ByVal l_Unreached As String = "") As String
        Try
            Dim l_Request As HttpWebRequest = CType(WebRequest.Create(l_URL), HttpWebRequest)
            l_Request.Timeout = 3000
            l_Request.ReadWriteTimeout = 3000
            If l_Request.RequestUri.IsLoopback Then l_Request.Proxy = Nothing
            Using l_Response As WebResponse = l_Request.GetResponse(), l_Reader As New IO.StreamReader(l_Response.GetResponseStream())
                Return l_Reader.ReadToEnd()
            End Using
        Catch ex As Exception
            Return l_Unreached
        End Try
    End Function

    ''' <summary>
    ''' Sets ProductRootURL from the PPPServerRootURL setting (without a closing "/", as every
    ''' link appends "/...").
    ''' </summary>
    Public Sub WatchDogInitPPPRootURL()
        ProductRootURL.LinkText = AppBrandName
        ProductRootURL.LinkURL = Trim(My.Settings.PPPServerRootURL).TrimEnd("/"c)
    End Sub

    ''' <summary>
    ''' The program's server API: ProductRootURL & "/PPP3_BS/PhotoPosProAPI1.aspx".
    ''' </summary>
    Private Function ServerAPICall(ByVal l_FuncName As String) As String
        If ProductRootURL.LinkURL = "" Then WatchDogInitPPPRootURL()
        Return RUN_URL_GET(ProductRootURL.LinkURL & "/PPP3_BS/PhotoPosProAPI1.aspx?FuncName=" & l_FuncName & "&FuncParam1=" & getMacAddress() & "&FuncParam2=" & CallerAppVersion().ToString("F2", Globalization.CultureInfo.InvariantCulture))
    End Function

    ''' <summary>
    ''' Start-up log. Glbl_ServerConnectionEstablidhed tells whether the server answered.
    ''' </summary>
    Public Sub LogPPPToServer()
        Glbl_ServerConnectionEstablidhed = (ServerAPICall("LogPPP3") <> "")
    End Sub

    ''' <summary>
    ''' Reads the server variables from "name=value" lines of the server's answer. Unknown names
    ''' are skipped; with no answer every variable keeps its value and the connection flag is
    ''' False.
    ''' </summary>
    Public Sub GetPPP3_ServerVars()
        Dim l_Answer As String = ServerAPICall("GetPPP3_ServerVars")
        Glbl_ServerConnectionEstablidhed = (l_Answer <> "")
        For Each l_Line As String In Split(Replace(l_Answer, vbCr, ""), vbLf)
            Dim l_Pos As Integer = InStr(l_Line, "=")
            If l_Pos > 1 Then
                Dim l_Value As Double = Val(Mid(l_Line, l_Pos + 1))
                Select Case LCase(Trim(Left(l_Line, l_Pos - 1)))
                    Case "alv" : Alv = l_Value
                    Case "trm" : Trm = l_Value
                    Case "premiumcontentsubscriptionisvalid" : PremiumContentSubscriptionIsValid = l_Value
                    Case "ppp3_freewareminver" : PPP3_FreewareMinVer = l_Value
                    Case "freeware_maxsavewihe" : Freeware_MaxSaveWiHe = l_Value
                    Case "freeware_showresizeandsavebtn" : Freeware_ShowResizeAndSaveBtn = l_Value
                    Case "freeware_showdonatebutton" : Freeware_ShowDonateButton = l_Value
                    Case "freewareenable_leveler" : FreewareEnable_Leveler = l_Value
                    Case "freewareenable_magiceraser" : FreewareEnable_MagicEraser = l_Value
                    Case "freewareenable_camouflagebrush" : FreewareEnable_CamouflageBrush = l_Value
                    Case "freewareenable_curves" : FreewareEnable_Curves = l_Value
                    Case "freewareenable_customshapes" : FreewareEnable_CustomShapes = l_Value
                    Case "freewareenable_magicselectionbrush" : FreewareEnable_MagicSelectionBrush = l_Value
                    Case "freewareenable_proeffects" : FreewareEnable_ProEffects = l_Value
                    Case "freewareenable_retouchmask" : FreewareEnable_RetouchMask = l_Value
                    Case "freewareenable_functionmoderunonmask" : FreewareEnable_FunctionModeRunOnMask = l_Value
                    Case "freewareenable_grouplayers" : FreewareEnable_GroupLayers = l_Value
                    Case "freewareenable_commandactionsenabled" : FreewareEnable_CommandActionsEnabled = l_Value
                    Case "adstimegap" : AdsTimeGap = l_Value
                    Case "bannerstimegap" : BannersTimeGap = l_Value
                    Case "enablepopupsmacadrr" : EnablePopUpsMacAdrr = l_Value
                End Select
            End If
        Next
    End Sub
#End Region

#Region "Toolbar icons"
    ''' <summary>
    ''' Makes a command bar strip fit 24 px icons: 24 px image scaling, fonts scaled by l_Zoom, an
    ''' l_MarginL margin around each item and an l_ImgW gap after the image of items that also
    ''' show text.
    ''' </summary>
    Public Sub FitRadToolbarTo24PxIconSize(ByVal l_Strip As CommandBarStripElement, ByVal l_MarginL As Integer, ByVal l_ImgW As Integer, ByVal l_Zoom As Single)
        l_Strip.ImageScalingSize = New Size(24, 24)
        For Each l_Item As Object In l_Strip.Items
            If TypeOf l_Item Is ToolStripItem Then
                Dim l_TSItem As ToolStripItem = l_Item
                l_TSItem.Font = New Font(l_TSItem.Font.FontFamily, CInt(l_TSItem.Font.Size * l_Zoom), l_TSItem.Font.Style)
                l_TSItem.Margin = New Padding(l_MarginL \ 2, l_TSItem.Margin.Top, l_MarginL \ 2, l_TSItem.Margin.Bottom)
                If l_TSItem.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText Then l_TSItem.Padding = New Padding(0, 0, l_ImgW, 0)
            End If
        Next
    End Sub

    ''' <summary>
    ''' A copy of l_Img at the current icon size (16 or 24 px), aspect kept and centred.
    ''' </summary>
    Public Function ToolbarGetSizedIcon(ByVal l_Img As Image) As Bitmap
        Dim l_Size As Integer = IIf(AppIconSize = AppIconsSize.IconsSize_24x24, 24, 16)
        Dim l_Bmp As New Bitmap(l_Size, l_Size)
        If l_Img Is Nothing Then Return l_Bmp
        Dim l_Scale As Double = Math.Min(l_Size / l_Img.Width, l_Size / l_Img.Height)
        Dim l_W As Integer = Math.Max(1, CInt(l_Img.Width * l_Scale))
        Dim l_H As Integer = Math.Max(1, CInt(l_Img.Height * l_Scale))
        Using l_G As Graphics = Graphics.FromImage(l_Bmp)
            l_G.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            l_G.DrawImage(l_Img, (l_Size - l_W) \ 2, (l_Size - l_H) \ 2, l_W, l_H)
        End Using
        Return l_Bmp
    End Function
#End Region

End Module
