' Stand-in for the imaging engine PosIpCtl_2010: its main module (engine paths and globals,
' start-up, form size/location memory, crop ratio and blend mode lists).
Imports System.IO

Public Module MdlMain

#Region "Enums"
    ' Spellings of one version share one value, so every test of the program meets.
    Public Enum PhotoPosProVersionType
        Freeware = 0
        Free = 0
        FreeWareVersion = 0
        PhotoPosProFreeWare = 0
        PPP_FREEWARE_UNREGISTERED = 0
        FreeVersion = 0
        ppvt_Freeware = 0
        PremiumVersion = 1
        PPP_PREMIUM = 1
        ppvt_Premium = 1
        PremiumSubscription = 2
    End Enum

    Public Enum PremiumType
        NotPremium = 0
        Premium_Busines = 1
    End Enum

    Public Enum HistoryAddActionType
        ActionStarted_RedoHistoryNotAllowed = 0
        ActionComplete_RedoHistoryNotAllowed = 1
    End Enum
#End Region

#Region "Globals"
    Public MaxBrushWiHe As Integer = 1000
    Public MaxImageWiHe As Integer = 20000

    Public RegKeyBrandUser As String = ""
    Public SpeedControlVSQuqlity As Integer = 0
    Public HighMemoryUsageVSLowSpeed As Integer = 0
    Public GlblCtl_FrmFileOpenDialog As Object
    Public Glbl_ProductRootURL As String = ""
    Public Glbl_ProductMainRouterURL As String = ""
    Public App_SoftwareExifTag As String = ""
    Public relatedEXE_PremiumContentSubscriptionIsValid As Boolean = False
    Public relatedEXE_FrmMsmUpgradeToPremium As Form
    Public relatedEXE_FrmMsgFireWall As Form
    Public Glbl_CopyHelpBuffer As ClsCopyHelpBuffer

    Public AppMasksImagesPath As String
    Public AppMasksStylesPath As String
    Public AppFiltersPath As String
    Public AppCurvesPath As String
    Public AppLayerVectorialCurvesPath As String
    Public AppTexturePath As String
    Public AppPatternPath As String
    Public Glbl_StylesPath As String
    Public AppHistoryPath As String
    Public AppScriptsPath As String
    Public AppPaintBrushesPath As String
    Public Glbl_DlgRasterActions_TexturePath As String

    Private l_AppDataRoot As String = ""
    Private l_ImageDefPathKey As String = ""

    ''' <summary>
    ''' Root of the engine's data folders. Setting it creates the standard sub-folders under it.
    ''' </summary>
    Public Property AppDataRoot() As String
        Get
            AppDataRoot = l_AppDataRoot
        End Get
        Set(ByVal value As String)
            l_AppDataRoot = value
            CreateAppDataFolders()
        End Set
    End Property
#End Region

#Region "Start-up"
    ''' <summary>
    ''' Sets the default data root (LocalAppData\ProductName Major\AppData) and the content paths
    ''' below it, and creates the folders. The program may set other paths afterwards.
    ''' </summary>
    Public Sub InitApp()
        If l_AppDataRoot = "" Then
            l_AppDataRoot = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\" &
                Application.ProductName & " " & Int(Val(Application.ProductVersion)) & "\AppData"
        End If
        AppMasksImagesPath = l_AppDataRoot & "\Creative Contents\Masks\Mask Images"
        AppMasksStylesPath = l_AppDataRoot & "\Creative Contents\Masks\Mask Styles"
        AppFiltersPath = l_AppDataRoot & "\Filters\Misc"
        AppCurvesPath = l_AppDataRoot & "\Curves\General"
        AppLayerVectorialCurvesPath = AppCurvesPath
        AppTexturePath = l_AppDataRoot & "\Textures Bitmaps\Misc"
        AppPatternPath = l_AppDataRoot & "\Pattern Bitmaps\Misc"
        Glbl_StylesPath = l_AppDataRoot & "\Creative Contents\Styles"
        AppHistoryPath = l_AppDataRoot & "\History"
        AppScriptsPath = l_AppDataRoot & "\Scripts\Misc"
        AppPaintBrushesPath = l_AppDataRoot & "\Paint Brushes\Misc"
        Glbl_DlgRasterActions_TexturePath = AppTexturePath
        If RegKeyBrandUser = "" Then RegKeyBrandUser = Application.ProductName
        CreateAppDataFolders()
    End Sub

    Private Sub CreateAppDataFolders()
        If l_AppDataRoot = "" Then Exit Sub
        Dim l_SubDirs() As String = {"Templates", "History", "Creative Contents\Masks\Mask Images", "Creative Contents\Masks\Mask Styles",
            "Creative Contents\Styles\Misc", "Creative Contents\Gradients\Linear", "Creative Contents\Patterns\Image Based",
            "Color Sets\Misc", "Filters\Misc", "Curves\General", "Textures Bitmaps\Misc", "Pattern Bitmaps\Misc",
            "Scripts\Misc", "Paint Brushes\Misc", "PhotoPosPhotographer\InterfaceDynamicIcons"}
        Try
            For Each l_Dir As String In l_SubDirs
                Directory.CreateDirectory((l_AppDataRoot & "\" & l_Dir).Replace("\", Path.DirectorySeparatorChar))
            Next
            ' The program ships its default files (the dock layout, templates...) in AppData beside
            ' the exe, in the sub-folders they go to.
            Dim l_Defaults As String = Path.Combine(Application.StartupPath, "AppData")
            If Directory.Exists(l_Defaults) Then
                For Each l_File As String In Directory.GetFiles(l_Defaults, "*", SearchOption.AllDirectories)
                    Dim l_Target As String = (l_AppDataRoot & "\" & l_File.Substring(l_Defaults.Length + 1)).Replace("\", Path.DirectorySeparatorChar)
                    Directory.CreateDirectory(Path.GetDirectoryName(l_Target))
                    If Not File.Exists(l_Target) Then File.Copy(l_File, l_Target)
                Next
            End If
        Catch ex As Exception
            Debug.WriteLine("AppData folders: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the value the program hands over for the image default path.
    ''' </summary>
    Public Sub nuSetImageDefPath(ByVal l_Value As String)
        l_ImageDefPathKey = l_Value
    End Sub

    ''' <summary>
    ''' Gives a panel and (optionally) all its child controls the plain system colours.
    ''' </summary>
    Public Sub ApplySkin(ByVal l_Container As Control, Optional ByVal l_IncludeChildren As Boolean = True)
        If l_Container Is Nothing Then Exit Sub
        l_Container.BackColor = SystemColors.Control
        l_Container.ForeColor = SystemColors.ControlText
        If l_IncludeChildren Then
            For Each l_Child As Control In l_Container.Controls
                ApplySkin(l_Child, True)
            Next
        End If
    End Sub
#End Region

#Region "Helpers"
    ''' <summary>
    ''' Names (not full paths) of the sub-folders of a folder, sorted; Nothing if it does not exist.
    ''' </summary>
    Public Function GetSubFolders(ByVal l_Path As String) As String()
        If l_Path = "" OrElse Not Directory.Exists(l_Path) Then Return Nothing
        Dim l_Names = Directory.GetDirectories(l_Path).Select(Function(d) Path.GetFileName(d)).OrderBy(Function(n) n).ToArray()
        If l_Names.Length = 0 Then Return Nothing
        Return l_Names
    End Function

    Public Function LimitValue(ByVal l_Value As Double, ByVal l_Min As Double, ByVal l_Max As Double) As Double
        Return Math.Min(Math.Max(l_Value, l_Min), l_Max)
    End Function

    ''' <summary>
    ''' Registry section for a form: the program's key and the form name.
    ''' </summary>
    Private Function FormKey() As String
        Return IIf(RegKeyBrandUser = "", Application.ProductName, RegKeyBrandUser)
    End Function

    Public Sub SaveFormSizeAndLocation(ByVal l_Form As Form)
        If l_Form Is Nothing Then Exit Sub
        Dim l_Bounds As Rectangle = IIf(l_Form.WindowState = FormWindowState.Normal, l_Form.Bounds, l_Form.RestoreBounds)
        SaveSetting(FormKey, l_Form.Name, "Left", l_Bounds.Left)
        SaveSetting(FormKey, l_Form.Name, "Top", l_Bounds.Top)
        SaveSetting(FormKey, l_Form.Name, "Width", l_Bounds.Width)
        SaveSetting(FormKey, l_Form.Name, "Height", l_Bounds.Height)
        SaveSetting(FormKey, l_Form.Name, "WindowState", CInt(IIf(l_Form.WindowState = FormWindowState.Minimized, FormWindowState.Normal, l_Form.WindowState)))
    End Sub

    ''' <summary>
    ''' Restores what SaveFormSizeAndLocation stored. A location that lies on no screen is skipped;
    ''' a window larger than its screen's working area is cut to it and moved onto it.
    ''' </summary>
    Public Sub LoadFormSizeAndLocation(ByVal l_Form As Form, Optional ByVal l_LoadSize As Boolean = True, Optional ByVal l_LoadLocation As Boolean = True)
        If l_Form Is Nothing Then Exit Sub
        Dim l_Wi As Integer = Val(GetSetting(FormKey, l_Form.Name, "Width", "0"))
        Dim l_He As Integer = Val(GetSetting(FormKey, l_Form.Name, "Height", "0"))
        Dim l_Left As Integer = Val(GetSetting(FormKey, l_Form.Name, "Left", "-32000"))
        Dim l_Top As Integer = Val(GetSetting(FormKey, l_Form.Name, "Top", "-32000"))
        If l_LoadSize AndAlso l_Wi > 0 AndAlso l_He > 0 Then l_Form.Size = New Size(l_Wi, l_He)
        If l_LoadLocation AndAlso Screen.AllScreens.Any(Function(s) s.WorkingArea.Contains(l_Left + 20, l_Top + 20)) Then
            l_Form.StartPosition = FormStartPosition.Manual
            l_Form.Location = New Point(l_Left, l_Top)
        End If
        l_Form.WindowState = CType(Val(GetSetting(FormKey, l_Form.Name, "WindowState", CStr(CInt(l_Form.WindowState)))), FormWindowState)
        Dim l_Area As Rectangle = Screen.FromPoint(l_Form.Location).WorkingArea
        If l_Area.Contains(l_Form.Bounds) Then Exit Sub
        Dim l_Size As New Size(Math.Min(l_Form.Width, l_Area.Width), Math.Min(l_Form.Height, l_Area.Height))
        l_Form.StartPosition = FormStartPosition.Manual
        l_Form.Bounds = New Rectangle(Math.Max(l_Area.Left, Math.Min(l_Form.Left, l_Area.Right - l_Size.Width)), Math.Max(l_Area.Top, Math.Min(l_Form.Top, l_Area.Bottom - l_Size.Height)), l_Size.Width, l_Size.Height)
    End Sub

    ''' <summary>
    ''' Fills a 1-based collection with the crop presets. The list is led by the presets of the
    ''' given units: print sizes in inches or centimetres, screen sizes in pixels.
    ''' </summary>
    Public Sub GetCropFieldsList(ByRef l_List As Collection, Optional ByVal l_Units As EnumUnitsName = EnumUnitsName.Pixels)
        If l_List Is Nothing Then l_List = New Collection
        l_List.Clear()
        Dim l_Inches(,) As Single = {{4, 6}, {5, 7}, {8, 10}, {8.5, 11}, {11, 14}}
        Dim l_Cm(,) As Single = {{9, 13}, {10, 15}, {13, 18}, {20, 30}, {21, 29.7}}
        Dim l_Pixels(,) As Single = {{640, 480}, {800, 600}, {1024, 768}, {1280, 720}, {1920, 1080}}
        Dim l_Order As New List(Of EnumUnitsName) From {l_Units}
        For Each l_U As EnumUnitsName In {EnumUnitsName.Pixels, EnumUnitsName.Inches, EnumUnitsName.Centimeter}
            If Not l_Order.Contains(l_U) Then l_Order.Add(l_U)
        Next
        For Each l_U As EnumUnitsName In l_Order
            Dim l_Set(,) As Single = IIf(l_U = EnumUnitsName.Inches, l_Inches, IIf(l_U = EnumUnitsName.Centimeter, l_Cm, l_Pixels))
            For i As Integer = 0 To l_Set.GetUpperBound(0)
                l_List.Add(New ClsCropRatioField(l_Set(i, 0), l_Set(i, 1), l_U))
            Next
        Next
    End Sub

    ''' <summary>
    ''' Fills a 1-based collection with one ClsBlendModeItem per blend mode, Normal first.
    ''' </summary>
    Public Sub FillBlendModeCollectionForRasterActions(ByRef l_Clc As Collection)
        If l_Clc Is Nothing Then l_Clc = New Collection
        l_Clc.Clear()
        For Each l_Mode As VObj_BlendMode In [Enum].GetValues(GetType(VObj_BlendMode))
            l_Clc.Add(New ClsBlendModeItem(l_Mode))
        Next
    End Sub
#End Region

End Module
