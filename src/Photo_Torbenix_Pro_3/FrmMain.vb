Imports Telerik.WinControls
Imports PosIpCtl_2010
Imports PosIpCtl_2010.CtlLayersManage
Imports PosIpCtl_2010.CtlPPPPStarterInterface
Imports PosIpCtl_2010.MdlMain
Imports System.IO
Imports TorbenixMessageLib.NET

Partial Public Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm


    ''' <summary>
    ''' Root folder for templates, set during InitPPP to the Templates subfolder of the application
    ''' data root.
    ''' </summary>
    Private l_TemplatesRootDir As String


    ''' <summary>
    ''' Rotator created in InitPPP; its temp save path and MAC-address flag are set there before any
    ''' banner timer starts.
    ''' </summary>
    Public MessageRotator As ClsRotator






    ''' <summary>
    ''' Startup setup. It settles the icon size, points the imaging library at the data folders,
    ''' builds the layer manager and both style pickers in code, fills the charset table, clears
    ''' history files, and then resolves the version type. The banner timer at the end depends on
    ''' that version type.
    ''' </summary>
    Private Sub InitPPP()

        AppBrandName = "Photo Torbenix Pro"
        AppOfficialBuiled = 47
        ' With build 47 this yields "Official Build (47)", which is later embedded in the EXIF
        ' software tag.
        AppAditionalVersionString = "Official Build (" & AppOfficialBuiled & ")"
        PPPSettings.LoadSettings(My.Settings.PPPMainSettings)
        ' The stored value is compared as text, so only "16" or "24" match. The default "0", or
        ' any other text, falls through to a choice based on screen width.
        Select Case GetSetting(AppGlobalRegEntryKey, "MdlMain", "EditorIconSize", CStr(0))
            Case "16" : AppIconSize = AppIconsSize.IconsSize_16x16 : MenuSetIconSize16.IsChecked = True
            Case "24" : AppIconSize = AppIconsSize.IconsSize_24x24 : MenuSetIconSize24.IsChecked = True
            Case Else
                ' Example: a screen 2560 pixels wide gets 24x24 icons; a screen 1920 wide gets
                ' 16x16. The matching menu check is set so the menu reflects the choice.
                If My.Computer.Screen.Bounds.Size.Width > 2000 Then
                    AppIconSize = AppIconsSize.IconsSize_24x24 : MenuSetIconSize24.IsChecked = True
                Else
                    AppIconSize = AppIconsSize.IconsSize_16x16 : MenuSetIconSize16.IsChecked = True
                End If
        End Select

        ' The toolbar top offset follows the final icon size: 0 for 16x16, 20 for 24x24.
        Select Case AppIconSize
            Case MdlMain.AppIconsSize.IconsSize_16x16
                l_DefTbrTopDelta = 0
            Case MdlMain.AppIconsSize.IconsSize_24x24
                l_DefTbrTopDelta = 20
        End Select

        PosIpCtl_2010.MdlMain.InitApp()
        PosIpCtl_2010.MdlMain.nuSetImageDefPath("syhoanii")
        PosIpCtl_2010.MdlMain.RegKeyBrandUser = AppGlobalRegEntryKey
        PosIpCtl_2010.MdlMain.SpeedControlVSQuqlity = 0
        PosIpCtl_2010.MdlMain.HighMemoryUsageVSLowSpeed = 0
        ' The data folder is created when missing, so the paths assigned below point inside a
        ' folder that exists. Their subfolders are not created here.
        If My.Computer.FileSystem.DirectoryExists(AppDataPath) = False Then My.Computer.FileSystem.CreateDirectory(AppDataPath)

        PosIpCtl_2010.MdlMain.GlblCtl_FrmFileOpenDialog = MdlMain.Glbl_FrmFileOpenDialog
        PosIpCtl_2010.MdlMain.AppDataRoot = AppDataPath
        ' Every content path below is built from AppDataRoot, so the assignment just above must
        ' run before them.
        PosIpCtl_2010.MdlMain.AppMasksImagesPath = AppDataRoot & "\Creative Contents\Masks\Mask Images"
        PosIpCtl_2010.MdlMain.AppMasksStylesPath = AppDataRoot & "\Creative Contents\Masks\Mask Styles"
        PosIpCtl_2010.MdlMain.AppFiltersPath = AppDataRoot & "\Filters\Misc"
        PosIpCtl_2010.MdlMain.AppCurvesPath = AppDataRoot & "\Curves\General"
        PosIpCtl_2010.MdlMain.AppLayerVectorialCurvesPath = AppDataRoot & "\Curves\General"
        PosIpCtl_2010.MdlMain.AppTexturePath = AppDataRoot & "\Textures Bitmaps\Misc"
        PosIpCtl_2010.MdlMain.AppPatternPath = AppDataRoot & "\Pattern Bitmaps\Misc"
        PosIpCtl_2010.MdlMain.Glbl_StylesPath = AppDataRoot & "\Creative Contents\Styles"

        PosIpCtl_2010.MdlMain.AppHistoryPath = AppDataRoot & "\History"
        PosIpCtl_2010.MdlMain.AppScriptsPath = AppDataRoot & "\Scripts\Misc"
        PosIpCtl_2010.MdlMain.AppPaintBrushesPath = AppDataRoot & "\Paint Brushes\Misc"
        ' Copies the texture path, so it has to follow the assignment of AppTexturePath.
        PosIpCtl_2010.MdlMain.Glbl_DlgRasterActions_TexturePath = PosIpCtl_2010.MdlMain.AppTexturePath
        l_TemplatesRootDir = AppDataRoot & "\Templates"
        ' Example result: product name, " v", product version, " Official Build (47) 64 Bit
        ' Version" when running as a 64-bit process, otherwise "32 Bit".
        PosIpCtl_2010.MdlMain.App_SoftwareExifTag = Application.ProductName & " v" & Application.ProductVersion & " " & AppAditionalVersionString & " " & IIf(Environment.Is64BitProcess = True, "64 Bit", "32 Bit") & " Version"
        ' The layer manager is created and added at runtime and starts hidden, with splitter
        ' values of 65 and 50. AfterFirstResizeInits replaces the list splitter value later.
        CtlLayersManage1 = New CtlLayersManage
        Me.Controls.Add(CtlLayersManage1)
        CtlLayersManage1.AutoScroll = True
        CtlLayersManage1.BackColor = System.Drawing.SystemColors.Control
        CtlLayersManage1.GraphSplitterValue = 65
        CtlLayersManage1.LayersListSplitterValue = 50
        CtlLayersManage1.Location = New System.Drawing.Point(451, 166)
        CtlLayersManage1.MinimumSize = New System.Drawing.Size(50, 100)
        CtlLayersManage1.Name = "CtlLayersManage1"
        CtlLayersManage1.Size = New System.Drawing.Size(364, 105)
        CtlLayersManage1.TabIndex = 30
        CtlLayersManage1.Tag = ""
        CtlLayersManage1.Visible = False
        CtlStyleForePicker = New PosIpCtl_2010.CtlStylePicker
        SplitContainerForeColor.Panel1.Controls.Add(CtlStyleForePicker)

        CtlStyleForePicker.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        ' Directory properties are cleared first and then given real paths below.
        CtlStyleForePicker.DropDownDefGradientsDir = Nothing
        CtlStyleForePicker.DropDownDefPatternsDir = Nothing
        CtlStyleForePicker.DropDownDefStyleDir = Nothing
        CtlStyleForePicker.GradientColorSetBrowsePath = Nothing
        CtlStyleForePicker.GradientColorSetBrowseRootPath = Nothing
        CtlStyleForePicker.Location = New System.Drawing.Point(8, 10)
        CtlStyleForePicker.Name = "CtlStyleForePicker"
        CtlStyleForePicker.Size = New System.Drawing.Size(72, 40)
        CtlStyleForePicker.TabIndex = 21
        CtlStyleForePicker.DropDownDefGradientsDir = AppDataRoot & "\Creative Contents\Gradients\Linear"
        CtlStyleForePicker.DropDownDefPatternsDir = AppDataRoot & "\Creative Contents\Patterns\Image Based"
        CtlStyleForePicker.DropDownDefStyleDir = AppDataRoot & "\Creative Contents\Styles\Misc"
        CtlStyleForePicker.GradientColorSetBrowsePath = AppDataRoot & "\Color Sets\Misc"


        ' If the parent path cannot be computed, the exception is swallowed and the browse root
        ' keeps the Nothing assigned above.
        Try
            CtlStyleForePicker.GradientColorSetBrowseRootPath = My.Computer.FileSystem.GetParentPath(CtlStyleForePicker.GradientColorSetBrowsePath)
        Catch ex As Exception

        End Try
        CtlStyleForePicker.AdvancedAutoPopuoLocation = False


        ' The background picker is configured the same way as the foreground picker, but it lives
        ' in the other split container's second panel.
        CtlStyleBackPicker = New PosIpCtl_2010.CtlStylePicker
        SplitContainerBackColor.Panel2.Controls.Add(CtlStyleBackPicker)
        CtlStyleBackPicker.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        CtlStyleBackPicker.DropDownDefGradientsDir = Nothing
        CtlStyleBackPicker.DropDownDefPatternsDir = Nothing
        CtlStyleBackPicker.DropDownDefStyleDir = Nothing
        CtlStyleBackPicker.GradientColorSetBrowsePath = Nothing
        CtlStyleBackPicker.GradientColorSetBrowseRootPath = Nothing
        CtlStyleBackPicker.Location = New System.Drawing.Point(1, 10)
        CtlStyleBackPicker.Name = "CtlStyleBackPicker"
        CtlStyleBackPicker.Size = New System.Drawing.Size(69, 40)
        CtlStyleBackPicker.TabIndex = 22
        CtlStyleBackPicker.DropDownDefGradientsDir = AppDataRoot & "\Creative Contents\Gradients\Linear"
        CtlStyleBackPicker.DropDownDefPatternsDir = AppDataRoot & "\Creative Contents\Patterns\Image Based"
        CtlStyleBackPicker.DropDownDefStyleDir = AppDataRoot & "\Creative Contents\Styles\Misc"
        CtlStyleBackPicker.GradientColorSetBrowsePath = AppDataRoot & "\Color Sets\Misc"
        Try
            CtlStyleBackPicker.GradientColorSetBrowseRootPath = My.Computer.FileSystem.GetParentPath(CtlStyleBackPicker.GradientColorSetBrowsePath)
        Catch ex As Exception

        End Try
        CtlStyleBackPicker.AdvancedAutoPopuoLocation = False

        PosIpCtl_2010.MdlMain.ApplySkin(PanelStylesPickers, True)

        Dim CharsetListStr As String
        Dim CharSetListArr() As String
        Dim CharSetListPair() As String
        Dim i As Integer
        ' Pairs of name=value separated by commas. HANGEUL and HANGUL share 129, so two names map
        ' to one value. There are 20 pairs, giving indices 0 to 19.
        CharsetListStr = "ANSI=0,DEFAULT=1,SYMBOL=2,EASTEUROPE=238," &
                "HEBREW=177,ARABIC=178,GREEK=161," &
                "TURKISH=162,VIETNAMESE=163," &
                "THAI=222,RUSSIAN=204,MAC=77," &
                "BALTIC=186,SHIFTJIS=128," &
                "HANGEUL=129,HANGUL=129,GB2312=134," &
                "CHINESEBIG5=136,OEM=255,JOHAB=130"
        i = 0
        CharSetListArr = Split(CharsetListStr, ",")
        For i = 0 To UBound(CharSetListArr)
            ' The array grows by one slot on each pass and keeps earlier entries. For "GREEK=161",
            ' Split on "=" gives the name "GREEK" and the value "161".
            ReDim Preserve CharsetList(i)
            CharSetListPair = Split(CharSetListArr(i), "=")
            CharsetList(i).CharSetName = CharSetListPair(0)
            CharsetList(i).CharSetValue = CharSetListPair(1)
        Next
        InitToolsDefualts()
        LoadFromSettings()
        Me.Icon = My.Resources.MainFormIcon
        ' Leftover .hist files from an earlier run are deleted at startup. Kill raises an error
        ' when nothing matches, and that error is ignored.
        If My.Computer.FileSystem.DirectoryExists(PosIpCtl_2010.MdlMain.AppHistoryPath) = True Then
            Try
                Kill(PosIpCtl_2010.MdlMain.AppHistoryPath & "\*.hist")
            Catch ex As Exception
            End Try
        End If
        MessageRotator = New ClsRotator
        MessageRotator.ClassTempMsgSavePath = PosIpCtl_2010.MdlMain.AppDataRoot
        ' Users are not required to allow ads for the program to run.
        MessageRotator.UserMustAllowAdsInOrderToRunTheSoftware = False

        ' Once the flag is True, the server log call is skipped, even if InitPPP runs again.
        If LoggedPreformed = False Then
            MdlMain.LogPPPToServer()
            LoggedPreformed = True
        End If

        MdlMain.GetPPP3_ServerVars()

        PosIpCtl_2010.MdlMain.relatedEXE_PremiumContentSubscriptionIsValid = MdlMain.PremiumContentSubscriptionIsValid

        ' Only a value of exactly 1 turns on sending the MAC address; any other value turns it
        ' off.
        If MdlMain.EnablePopUpsMacAdrr = 1 Then MessageRotator.MsgSendMacAddr = True Else MessageRotator.MsgSendMacAddr = False
        PosIpCtl_2010.MdlMain.relatedEXE_FrmMsmUpgradeToPremium = FrmMsmUpgradeToPremium
        PosIpCtl_2010.MdlMain.relatedEXE_FrmMsgFireWall = FrmMsgFireWall
        ' This must run before the banner check below, because it sets SoftwareVersionType, which
        ' that check reads.
        InitPremiumSubscription()

        If MdlMain.SoftwareVersionType = PhotoPosProVersionType.Freeware Then
            ' The gap is clamped to between 1 and 60 minutes, then converted to milliseconds.
            ' Example: 0 becomes 1, giving 60000 ms; 90 becomes 60, giving 3600000 ms.
            If MdlMain.BannersTimeGap < 1 Then MdlMain.BannersTimeGap = 1
            If MdlMain.BannersTimeGap > 60 Then MdlMain.BannersTimeGap = 60
            TimerBaners1.Interval = MdlMain.BannersTimeGap * 60000
            TimerBaners1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs after the first resize. It sets the layer manager splitters to 230 for the list and 65
    ''' for the graph, replacing the values from InitPPP. A value is applied only when it is above
    ''' 50.
    ''' </summary>
    Private Sub AfterFirstResizeInits()
        Dim LayersSplitBH_NV As Integer
        Dim LayersSplitGRH_NV As Integer
        LayersSplitBH_NV = 230
        LayersSplitGRH_NV = 65

        If LayersSplitBH_NV > 50 Then
            CtlLayersManage1.LayersListSplitterValue = LayersSplitBH_NV
        End If

        If LayersSplitGRH_NV > 50 Then
            CtlLayersManage1.GraphSplitterValue = LayersSplitGRH_NV
        End If
    End Sub

    ''' <summary>
    ''' Every product link is derived from ProductRootURL.LinkURL, so the two setup calls at the top
    ''' must run first for the root to be set.
    ''' </summary>
    Private Sub InitURLs()
        WatchDogInitPPPRootURL()
        GetBuyNowURL()

        MdlMain.ProductMainRouterURL.LinkText = "Main Router"
        ' The main-router link must be assigned before the templates download link and the actions
        ' manager's download link, because both append query strings to it.
        MdlMain.ProductMainRouterURL.LinkURL = MdlMain.ProductRootURL.LinkURL & "/PhotoPosPro_FreePhotoEditor_v3/cgi-bin/MainRouter1.aspx"


        MdlMain.ProductDonateURL.LinkText = "Donate Us"
        MdlMain.ProductDonateURL.LinkURL = MdlMain.ProductRootURL.LinkURL & "/donateus.asp"

        MdlMain.ProductWhatsNewURL.LinkText = Application.ProductName
        MdlMain.ProductWhatsNewURL.LinkURL = MdlMain.ProductRootURL.LinkURL & "/PhotoPosPro_FreePhotoEditor_v3/PPP3Help.aspx?HelpTopic=WhatsNew"

        MdlMain.ProductUsersGuideURL.LinkText = Application.ProductName
        MdlMain.ProductUsersGuideURL.LinkURL = MdlMain.ProductRootURL.LinkURL & "/PhotoPosPro_FreePhotoEditor_v3/PPP3Help.aspx"

        MdlMain.ProductTutorialsURL.LinkText = Application.ProductName
        MdlMain.ProductTutorialsURL.LinkURL = MdlMain.ProductRootURL.LinkURL & "/PhotoPosPro_FreePhotoEditor_v3/PPP3Help.aspx?HelpTopic=TutorialsMainIndex"


        MdlMain.SupportForumURL.LinkText = Application.ProductName
        MdlMain.SupportForumURL.LinkURL = MdlMain.ProductRootURL.LinkURL & "/PPP3_BS/Support.aspx"

        MdlMain.TemplatesDownloadLink1.LinkText = "Download More..."
        MdlMain.TemplatesDownloadLink1.LinkURL = MdlMain.ProductMainRouterURL.LinkURL & "?NavigatationID=DownlodMoreStuff&Param1=Templates"
        MdlMain.TemplatesHelpLink1.LinkText = "(Click Here For Help)"
        MdlMain.TemplatesHelpLink1.LinkURL = MdlMain.ProductRootURL.LinkURL & "/Help"

        MdlMain.GetPerfectPhotoAIURL.LinkText = Application.ProductName
        MdlMain.GetPerfectPhotoAIURL.LinkURL = MdlMain.ProductRootURL.LinkURL & "/PPP3OnlineEditor/GetPerfectPhoto.aspx"

        MdlMain.PhotoPosSnapURL.LinkText = Application.ProductName
        MdlMain.PhotoPosSnapURL.LinkURL = MdlMain.ProductRootURL.LinkURL & "/PPP3OnlineEditor/Default.aspx"

        MdlMain.OnlinePhotoCrop.LinkText = Application.ProductName
        MdlMain.OnlinePhotoCrop.LinkURL = MdlMain.ProductRootURL.LinkURL & "/PPP3OnlineEditor/Default.aspx?EditorToolsMode=Signle_Tool_Crop"

        PosIpCtl_2010.MdlMain.Glbl_ProductRootURL = MdlMain.ProductRootURL.LinkURL
        PosIpCtl_2010.MdlMain.Glbl_ProductMainRouterURL = MdlMain.ProductMainRouterURL.LinkURL

        PosIpCtl_2010.MdlHelpRelateds.HelpDefURL = MdlMain.ProductRootURL.LinkURL & "/PhotoPosPro_FreePhotoEditor_v3/PPP3Help.aspx"

        CtlPosActionsManager1.EnableDownloadMore = True
        CtlPosActionsManager1.DownloadMoreLink = MdlMain.ProductMainRouterURL.LinkURL & "?NavigatationID=DownlodMoreStuff&Param1=CommandScripts"


        MdlMain.FreewareSaveLimitGetFreeKey.LinkText = "Get Free Save Key"
        ' The free save-key link carries the machine's MAC address as a query parameter.
        MdlMain.FreewareSaveLimitGetFreeKey.LinkURL = MdlMain.ProductRootURL.LinkURL & "/PhotoPosPro_FreePhotoEditor_v3/cgi-bin/MainRouter1.aspx?NavigatationID=FreewareSaveLimitGetFreeKey&Mac_Adrr=" & MdlMain.getMacAddress()

        MdlMain.PhotoPosProAPI1_aspx.LinkText = ""
        MdlMain.PhotoPosProAPI1_aspx.LinkURL = MdlMain.ProductRootURL.LinkURL & "/PPP3_BS/PhotoPosProAPI1.aspx"

    End Sub
    ''' <summary>
    ''' Decides between freeware and premium from Alv, then sets donate and premium buttons to
    ''' match. Alv -1 compares a hash against a registry value, 0 forces freeware and resets that
    ''' value, and 10 forces premium. Any other Alv leaves the version type as it was.
    ''' </summary>
    Private Sub InitPremiumSubscription()
        If Alv = -1 Then
            Dim str_orgv As String
            ' The input string is the trimmed MAC address followed by a fixed suffix. It is
            ' checked against the stored registry value, which defaults to "123" when the key is
            ' missing.
            str_orgv = Trim(getMacAddress) & "_syhoanii"
            Dim tmp_rkval As String
            tmp_rkval = GetSetting(MdlMain.AppGlobalRegEntryKey, "Vars", "rkval", "123")
            If Validate_SH1_Hash(str_orgv, tmp_rkval) Then
                MdlMain.SoftwareVersionType = PhotoPosProVersionType.PremiumVersion
            End If

        ElseIf MdlMain.Alv = 0 Then
            MdlMain.SoftwareVersionType = PhotoPosProVersionType.Freeware
            ' Writes the default "123" back to the stored value, so a later run with Alv -1 needs
            ' a new matching value.
            SaveSetting(MdlMain.AppGlobalRegEntryKey, "Vars", "rkval", "123")

        ElseIf MdlMain.Alv = 10 Then
            MdlMain.SoftwareVersionType = PhotoPosProVersionType.PremiumVersion
        End If

        ' The starter interface buttons are made visible first, so each run starts from a known
        ' state before the premium and donate rules collapse them.
        PPPNoviceEditorFrm.CtlPPPPStarterInterface1.TSBtnDonate_Visibility = ElementVisibility.Visible
        PPPNoviceEditorFrm.CtlPPPPStarterInterface1.TSBtnPremiumSubscription_Visibility = ElementVisibility.Visible

        If MdlMain.SoftwareVersionType = PhotoPosProVersionType.PremiumVersion Then
            CommandBarSeparator39.Visibility = ElementVisibility.Collapsed

            MenuHelpDonate.Visibility = ElementVisibility.Collapsed
            TSBtnHelpDonate.Visibility = ElementVisibility.Collapsed
            MenuHelpPremiumSubscription.Visibility = ElementVisibility.Collapsed
            TSBtnPremiumSubscription.Visibility = ElementVisibility.Collapsed

            '-****Hide PPPNovice****
            PPPNoviceEditorFrm.CtlPPPPStarterInterface1.TSBtnDonate_Visibility = ElementVisibility.Collapsed
            PPPNoviceEditorFrm.CtlPPPPStarterInterface1.TSBtnPremiumSubscription_Visibility = ElementVisibility.Collapsed

        End If

        ' Applies to every version type: a value of 0 hides the donate entries even when premium
        ' hiding has not run.
        If MdlMain.Freeware_ShowDonateButton = 0 Then
            MenuHelpDonate.Visibility = ElementVisibility.Collapsed
            TSBtnHelpDonate.Visibility = ElementVisibility.Collapsed
            '-****Hide PPPNovice****
            PPPNoviceEditorFrm.CtlPPPPStarterInterface1.TSBtnDonate_Visibility = ElementVisibility.Collapsed
        End If

        If MdlMain.SoftwareVersionType = PhotoPosProVersionType.Freeware Then
            ' This check comes after the button visibility rules, so a version promoted here still
            ' shows donate and premium buttons unless the rule above hid them.
            If Trm = 1 Then 'Turn FreeSoftware to Premium
                MdlMain.SoftwareVersionType = PhotoPosProVersionType.PremiumVersion
            End If
        End If

        If MdlMain.SoftwareVersionType = PhotoPosProVersionType.Freeware Then 'Enforce Version Upgrade
            ' Only freeware builds older than the minimum version reach the prompt. Premium
            ' versions skip the check entirely.
            If CallerAppVersion() < PPP3_FreewareMinVer Then
                UpdateSoftwareURL.LinkText = "Check For Updates..."
                UpdateSoftwareURL.LinkURL = ProductRootURL.LinkURL & "/photopospro_update.asp"
                If MsgBox("The current version is no longer supported. Please update to version " & PPP3_FreewareMinVer & " or higher. The latest version can be downloaded from:" & vbNewLine & UpdateSoftwareURL.LinkURL & vbNewLine & vbNewLine & "Do you wish to update?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Try
                        Process.Start(UpdateSoftwareURL.LinkURL)
                    Catch ex As Exception
                        ' The page cannot be opened (Mono without a browser): its message shows, and the program still ends.
                        MsgBox(ex.Message, MsgBoxStyle.Critical)
                    End Try
                End If
                ' The program ends whether the user answers Yes or No, and whether or not the
                ' update page opened.
                EndProgram()
            End If
        End If

    End Sub
End Class

