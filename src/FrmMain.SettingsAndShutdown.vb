' Sets up the main form's tool defaults and handles the settings and shutdown work.
' InitToolsDefualts fills the tool property holders and builds the template vectorial objects and
' brushes, partly from the current values of the option controls. LoadFromSettings and
' SaveFormSettings round-trip the fore and back style strings through VB's GetSetting/SaveSetting
' under the same key names. MainShutdown calls UnloadDockedDocuments to ask about unsaved images
' before it closes windows and saves the dock layout, and reports the outcome through
' ContinueShutDown.
Option Strict Off
Option Explicit On

Imports Telerik.WinControls

Partial Public Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

#Region " Defaults Assignments "

    ''' <summary>
    ''' Several values below are read from option controls such as tolerance and window-size
    ''' sliders, so those controls must already hold their values when this runs. It also attaches a
    ''' ToggleStateChanged handler, so calling it a second time would attach that handler twice.
    ''' </summary>
    Private Sub InitToolsDefualts()

        ' Every other default in this method is set independently of the view units.
        ViewUnits = PosIpCtl_2010.EnumUnitsName.posUnitsNamePixel

        '------------------------------------------------- Common Selection ---------------------------------------------------------------------
        With ToolPropetries_StandardSelection
            ' The standard selection draws shape 0 from the built-in path library, with no
            ' feather, no anti-aliasing and no rotation, and it replaces any existing selection.
            .SelectionShapeLib = PosIpCtl_2010.MdlPaths.pathType.posSysPaths_SystemBuiltIn
            .SelectionShapeID = 0
            .SelectionAntiAlias = False
            .SelectionShapeFeatherLevel = 0
            .SelectionSharpFeather = 0
            .SelectionAngle = 0
            .SelectionMode = PosIpCtl_2010.CtlPPPImager.SelectAreaMode.posSelectAreaReplace
        End With

        With ToolPropetries_CustomAreaSelection
            ' An empty point list means no custom path is defined until the user draws one.
            .SelectionPathPoints = ""
            .SelectionFeatherLevel = 0
            .SelectionSharpFeather = 0
            .SelectionAntiAlias = False
            .SelectionAngle = 0
            .SelectionMode = PosIpCtl_2010.CtlPPPImager.SelectAreaMode.posSelectAreaReplace

            .SelectionMagicDetectMode = True
            .SelectionMagicDetectWinSize = CtlMagneticSelectionWinSize.Value
            ' The threshold slider is inverted, so moving the slider up lowers the threshold. For
            ' example, with MaxValue 100 and the slider at 30, SelectionMagicDetectMinTH becomes
            ' 100 - 30 = 70.
            .SelectionMagicDetectMinTH = (CtlMagneticSelectionMinTH.MaxValue - CtlMagneticSelectionMinTH.Value)
            .SelectionMagicDetectSmoothFactor = CtlMagneticSelectionSmoothFactor.Value
            .SelectionMagicDetectScanSetps = CtlMagneticSelectionScanSteps.Value
            .SelectionMagicDetectDynamicPolygonMode = False

        End With


        With ToolPropetries_BrushAreaSelection
            .SelectionFeatherLevel = 0
            .SelectionSharpFeather = 0
            .SelectionAntiAlias = False
            .SelectionAngle = 0

            ' Unlike the other selection tools, which use Replace, the brush selection defaults to
            ' Add, so each stroke extends the existing selection.
            .SelectionMode = PosIpCtl_2010.CtlPPPImager.SelectAreaMode.posSelectAreaAdd

            .BrushWi = 200
            .BrushHe = 200
            .BrushShapeLib = PosIpCtl_2010.MdlPaths.pathType.posSysPaths_SystemBuiltIn
            .BrushShapeID = 2

            .BrushMagicMode = False
            ' BrushMagicMode is off here, but the tolerance and tension are still seeded from the
            ' selection-brush controls. The magic eraser below reads the same two controls.
            .BrushMagicTolerance = CtlSelectionBrushTolerance.Value
            .BrushMagicType = PosIpCtl_2010.CtlPPPImager.MagicBrushType.posMgcBrushAutoDetect
            .MaxFilterWiHe = CtlSelectionBrushTension.Value

        End With


        '------------------------------------------------- Custom Selection ---------------------------------------------------------------------
        With ToolPropetries_MagicWandSelection
            ' The magic wand and flood fill share the same defaults (source match mode,
            ' CtlMagicWandTolerance, Replace method, full-zone selection). Changing one without
            ' the other makes the two tools behave differently.
            .WandMatchMode = PosIpCtl_2010.CtlPPPImager.MagiWandMatchMode.posMagicWandMatch_SrcBWColors_V
            .WandTolerance = CtlMagicWandTolerance.Value
            .WandCloseHolesTreshHold = 0

            .WandSelectAreaBy = PosIpCtl_2010.CtlPPPImager.MagicWandSelectAreaMode.posMagicWandSelectByZone
            .WandSelectMethod = PosIpCtl_2010.CtlPPPImager.MagicWandSelectAreaMethod.posMagicWandMethodReplace

            .WandAntiAlias = False
            .WandFeatherLevel = 0
            .WandSharpFeather = 0

            .WandSelectionMode = PosIpCtl_2010.CtlPPPImager.SelectAreaMode.posSelectAreaReplace

            .WandSelectContourOnly = False
        End With

        With ToolPropetries_SuperWandSelection
            ' The super wand and magic fill are paired the same way: destination match mode,
            ' CtlSuperWandTolerance, the Invert method and contour-only selection.
            .WandMatchMode = PosIpCtl_2010.CtlPPPImager.MagiWandMatchMode.posMagicWandMatch_DstBWColors_V
            .WandTolerance = CtlSuperWandTolerance.Value
            .WandCloseHolesTreshHold = 0

            .WandSelectAreaBy = PosIpCtl_2010.CtlPPPImager.MagicWandSelectAreaMode.posMagicWandSelectByZone
            .WandSelectMethod = PosIpCtl_2010.CtlPPPImager.MagicWandSelectAreaMethod.posMagicWandMethodInvert

            .WandAntiAlias = False
            .WandFeatherLevel = 0
            .WandSharpFeather = 0

            .WandSelectionMode = PosIpCtl_2010.CtlPPPImager.SelectAreaMode.posSelectAreaReplace

            .WandSelectContourOnly = True
        End With

        With ToolPropetries_FloodFill
            .WandMatchMode = PosIpCtl_2010.CtlPPPImager.MagiWandMatchMode.posMagicWandMatch_SrcBWColors_V
            ' This reuses the magic wand's tolerance control rather than a control of its own.
            .WandTolerance = CtlMagicWandTolerance.Value
            .WandCloseHolesTreshHold = 0

            .WandSelectAreaBy = PosIpCtl_2010.CtlPPPImager.MagicWandSelectAreaMode.posMagicWandSelectByZone
            .WandSelectMethod = PosIpCtl_2010.CtlPPPImager.MagicWandSelectAreaMethod.posMagicWandMethodReplace

            .WandAntiAlias = False
            .WandFeatherLevel = 0
            .WandSharpFeather = 0

            .WandSelectionMode = PosIpCtl_2010.CtlPPPImager.SelectAreaMode.posSelectAreaReplace

            .WandSelectContourOnly = False

            ' FillAsContinuesPattren is set only on the flood fill holder. Magic fill below leaves
            ' it untouched.
            .FillAsContinuesPattren = False
        End With


        With ToolPropetries_MagicFill
            .WandMatchMode = PosIpCtl_2010.CtlPPPImager.MagiWandMatchMode.posMagicWandMatch_DstBWColors_V
            .WandTolerance = CtlSuperWandTolerance.Value
            .WandCloseHolesTreshHold = 0

            .WandSelectAreaBy = PosIpCtl_2010.CtlPPPImager.MagicWandSelectAreaMode.posMagicWandSelectByZone
            .WandSelectMethod = PosIpCtl_2010.CtlPPPImager.MagicWandSelectAreaMethod.posMagicWandMethodInvert

            .WandAntiAlias = False
            .WandFeatherLevel = 0
            .WandSharpFeather = 0

            .WandSelectionMode = PosIpCtl_2010.CtlPPPImager.SelectAreaMode.posSelectAreaReplace

            .WandSelectContourOnly = True
        End With


        '------------------------------------------------- Sampler ---------------------------------------------------------------------
        ToolPropetries_Sampler.Tool_SamplerCommon_SampleAllLayers = True
        ' The sampler reads from all layers and ignores alpha, and ToolSamplerSize is set to a 1
        ' by 1 area.
        ToolPropetries_Sampler.Tool_SamplerCommon_SampleWithAlphaChannel = False
        ToolPropetries_Sampler.ToolSamplerSize = New Size(1, 1)
        '------------------------------------------------- pp Lines ---------------------------------------------------------------------
        IdlBfr_VOBJCommon = New PosIpCtl_2010.Cls2010VectorialObject(False)
        ' The common and flood-fill objects are only constructed here. The objects that follow are
        ' each also given an initial shape by a Create call.
        IdlBfr_VOBJFloodFill = New PosIpCtl_2010.Cls2010VectorialObject(False)
        IdlBfr_VOBJLines = New PosIpCtl_2010.Cls2010VectorialObject(False)

        ' This builds the template line that the line tool starts from. The positional arguments
        ' are passed through to the library exactly as written.
        IdlBfr_VOBJLines.CreateVLine(0, 0, 200, 0, 10, 1, 100, 0, 0, 100, System.Drawing.Drawing2D.LineCap.Flat, System.Drawing.Drawing2D.LineCap.Flat, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat, Nothing)

        '------------------------------------------------- pp Curves ---------------------------------------------------------------------
        IdlBfr_VOBJCurves = New PosIpCtl_2010.Cls2010VectorialObject(False)

        IdlBfr_VOBJCurves.CreateVRegularCurve("", 100, 100, 10, 1, 100, 0, 0, 100, System.Drawing.Drawing2D.LineCap.Flat, System.Drawing.Drawing2D.LineCap.Flat, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat, Nothing)

        '------------------------------------------------- pp Shapes ---------------------------------------------------------------------
        IdlBfr_VOBJShapes = New PosIpCtl_2010.Cls2010VectorialObject(False)

        IdlBfr_VOBJShapes.CreateVShape(100, 100, 1, 100, 0, 100, 100, 5, 2, PosIpCtl_2010.MdlPaths.pathType.posSysPaths_SystemBuiltIn, "0", Nothing, Nothing, 0, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat)

        '------------------------------------------------- pp Closed Curves ---------------------------------------------------------------------
        IdlBfr_VOBJClosedCurves = New PosIpCtl_2010.Cls2010VectorialObject(False)

        IdlBfr_VOBJClosedCurves.CreateVPolygonBasedClosedCurve(6, 100, 100, 10, 1, 100, 0, 0, 100, System.Drawing.Drawing2D.LineCap.Flat, System.Drawing.Drawing2D.LineCap.Flat, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat, Nothing)
        ' The tension is assigned after CreateVPolygonBasedClosedCurve, so this value is the one
        ' the template keeps.
        IdlBfr_VOBJClosedCurves.CurveTensValue = 1

        '------------------------------------------------- Rtf Text ---------------------------------------------------------------------
        IdlBfr_VOBJRtfText = New PosIpCtl_2010.Cls2010VectorialObject(False)

        ' The text object starts from a fixed RTF document whose visible text is the placeholder
        ' "[Type Text Here]".
        IdlBfr_VOBJRtfText.CreateVRftText(200, 200, "{\rtf1\fbidis\ansi\ansicpg1255\deff0\deflang1037{\fonttbl{\f0\fswiss\fcharset0 Arial;}{\f1\fswiss\fcharset177{\*\fname Arial;}Arial (Hebrew);}}{\*\generator Msftedit 5.41.15.1515;}\viewkind4\uc1\pard\ltrpar\lang1033\f0\fs32 [Type Text Here]\lang1037\f1\rtlch\fs20\par}", 1, 100, 0, 100, Nothing, 0)

        '------------------------------------------------- Path Text ---------------------------------------------------------------------
        IdlBfr_VOBJTextOverPath = New PosIpCtl_2010.Cls2010VectorialObject(False)

        ' The text-over-path template starts with an empty string for its text argument.
        IdlBfr_VOBJTextOverPath.CreatevTextOverPath(250, 250, "", 1, 100, 0, 100, Nothing, 0)

        '------------------------------------------------- Brushes ---------------------------------------------------------------------
        '------------------------------------------------- Paint Brush ---------------------------------------------------------------------
        IdlBfr_VOBJPaintBrush = New PosIpCtl_2010.ClsPaintBrush

        ' The paint brush, background paint brush and eraser are built with identical CreateVShape
        ' arguments. Only the clone, recovery, magic recovery and facial recovery brushes below
        ' pass different values in the first two and fifth positions.
        IdlBfr_VOBJPaintBrush.CreateVShape(50, 50, 1, 100, 0, 100, 100, 1, 2, PosIpCtl_2010.MdlPaths.pathType.posSysPaths_SystemBuiltIn, 3, Nothing, Nothing, 0, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat)

        ' Each ClsPaintBrush built in this method receives this same Tag1 string.
        IdlBfr_VOBJPaintBrush.Tag1 = "VectorialShapeBrush"

        '------------------------------------------------- Background Paint Brush ---------------------------------------------------------------------
        IdlBfr_VOBJBackPaintBrush = New PosIpCtl_2010.ClsPaintBrush

        IdlBfr_VOBJBackPaintBrush.CreateVShape(50, 50, 1, 100, 0, 100, 100, 1, 2, PosIpCtl_2010.MdlPaths.pathType.posSysPaths_SystemBuiltIn, 3, Nothing, Nothing, 0, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat)

        IdlBfr_VOBJBackPaintBrush.Tag1 = "VectorialShapeBrush"

        ' The paint brush and the eraser are both set to draw on the alpha-layer input source.
        ToolPropetries_Brush.DrawOnInputSource = PosIpCtl_2010.CtlPPPImager.BurhSorceInputMode.posBrushSrcAlphaLayer

        '------------------------------------------------- Eraser Brush ---------------------------------------------------------------------
        IdlBfr_VOBJEraserBrush = New PosIpCtl_2010.ClsPaintBrush

        IdlBfr_VOBJEraserBrush.CreateVShape(50, 50, 1, 100, 0, 100, 100, 1, 2, PosIpCtl_2010.MdlPaths.pathType.posSysPaths_SystemBuiltIn, 3, Nothing, Nothing, 0, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat)

        IdlBfr_VOBJEraserBrush.Tag1 = "VectorialShapeBrush"

        ToolPropetries_Eraser.DrawOnInputSource = PosIpCtl_2010.CtlPPPImager.BurhSorceInputMode.posBrushSrcAlphaLayer
        '------------------------------------------------- magic Eraser ---------------------------------------------------------------------
        With ToolPropetries_MagicEraser
            .SelectionFeatherLevel = 0
            .SelectionSharpFeather = 0
            ' The magic eraser copies the brush-selection settings but turns anti-aliasing on and
            ' BrushMagicMode on.
            .SelectionAntiAlias = 1
            .SelectionAngle = 0

            .BrushWi = 200
            .BrushHe = 200
            .BrushShapeLib = PosIpCtl_2010.MdlPaths.pathType.posSysPaths_SystemBuiltIn
            .BrushShapeID = 2

            .BrushMagicMode = True
            .BrushMagicTolerance = CtlSelectionBrushTolerance.Value
            .BrushMagicType = PosIpCtl_2010.CtlPPPImager.MagicBrushType.posMgcBrushAutoDetect
            .MaxFilterWiHe = CtlSelectionBrushTension.Value

        End With

        ' The toggle is set from the stored switch before the handler is attached. Because of this
        ' order, the initial assignment does not run TSBtnShow_BrushShade_ToggleStateChanged.
        TSBtnShowBrushShade.ToggleState = getRadMenuToggleMode(SwitchProperties_ShowBrushEraserShade)
        AddHandler TSBtnShowBrushShade.ToggleStateChanged, AddressOf TSBtnShow_BrushShade_ToggleStateChanged

        '------------------------------------------------- Clone Brush ---------------------------------------------------------------------
        IdlBfr_VOBJCloneBrush = New PosIpCtl_2010.ClsPaintBrush

        ' The clone brush is the first template that passes non-default values in the first two
        ' and fifth positions: 30, 30 and 10.
        IdlBfr_VOBJCloneBrush.CreateVShape(30, 30, 1, 100, 10, 100, 100, 1, 2, PosIpCtl_2010.MdlPaths.pathType.posSysPaths_SystemBuiltIn, 3, Nothing, Nothing, 0, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat)

        IdlBfr_VOBJCloneBrush.Tag1 = "VectorialShapeBrush"

        '------------------------------------------------- Recovery Brush ---------------------------------------------------------------------
        IdlBfr_VOBJRecoveryBrush = New PosIpCtl_2010.ClsPaintBrush

        ' The recovery brush has the smallest values in the first two positions (6 and 6) and
        ' passes 8 in the fifth.
        IdlBfr_VOBJRecoveryBrush.CreateVShape(6, 6, 1, 100, 8, 100, 100, 1, 2, PosIpCtl_2010.MdlPaths.pathType.posSysPaths_SystemBuiltIn, 3, Nothing, Nothing, 0, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat)

        IdlBfr_VOBJRecoveryBrush.Tag1 = "VectorialShapeBrush"

        '------------------------------------------------- Magic Recovery Brush ---------------------------------------------------------------------
        IdlBfr_VOBJMagicRecoveryBrush = New PosIpCtl_2010.ClsPaintBrush

        ' The magic recovery brush keeps 50, 50 like the paint brush but passes 10 in the fifth
        ' position.
        IdlBfr_VOBJMagicRecoveryBrush.CreateVShape(50, 50, 1, 100, 10, 100, 100, 1, 2, PosIpCtl_2010.MdlPaths.pathType.posSysPaths_SystemBuiltIn, 3, Nothing, Nothing, 0, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat)

        IdlBfr_VOBJMagicRecoveryBrush.Tag1 = "VectorialShapeBrush"


        '------------------------------------------------- Facial Recovery Brush ---------------------------------------------------------------------
        IdlBfr_VOBJFacialRecoveryBrush = New PosIpCtl_2010.ClsPaintBrush

        ' The facial recovery brush passes 8, 8 and 2.
        IdlBfr_VOBJFacialRecoveryBrush.CreateVShape(8, 8, 1, 100, 2, 100, 100, 1, 2, PosIpCtl_2010.MdlPaths.pathType.posSysPaths_SystemBuiltIn, 3, Nothing, Nothing, 0, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat)

        IdlBfr_VOBJFacialRecoveryBrush.Tag1 = "VectorialShapeBrush"

        '------------------------------------------------- Facial Rrfiner Brush ---------------------------------------------------------------------
        IdlBfr_VOBJRefinerBrush = New PosIpCtl_2010.ClsPaintBrush

        ' The refiner brush uses the same CreateVShape arguments as the plain paint brush.
        IdlBfr_VOBJRefinerBrush.CreateVShape(50, 50, 1, 100, 0, 100, 100, 1, 2, PosIpCtl_2010.MdlPaths.pathType.posSysPaths_SystemBuiltIn, 3, Nothing, Nothing, 0, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat)

        IdlBfr_VOBJRefinerBrush.Tag1 = "VectorialShapeBrush"

    End Sub

#End Region

#Region " Load menu options from Settings "

    ''' <summary>
    ''' This restores the foreground and background style pickers from the values SaveFormSettings
    ''' writes. The key names "ForeStye" and "BackStye" must stay identical in both methods, or
    ''' saved styles will silently stop loading.
    ''' </summary>
    Private Sub LoadFromSettings()

        ' GetSetting returns the supplied default "" when the key is missing, as on a first run.
        ' The code treats that empty result as "nothing saved".
        Dim a_ForePropertiesString As String = GetSetting(AppGlobalRegEntryKey, "FrmMain", "ForeStye", "")
        Dim a_BackPropertiesString As String = GetSetting(AppGlobalRegEntryKey, "FrmMain", "BackStye", "")

        If a_ForePropertiesString <> "" Then
            ' The stored string is handed to the style class to parse. RefreshStylePreview is then
            ' called so the picker shows the loaded style.
            CtlStyleForePicker.ActiveStyle.SetClassDataFromString(a_ForePropertiesString, True)
            CtlStyleForePicker.RefreshStylePreview()
        Else
            With CtlStyleForePicker.ActiveStyle
                .PosStyleType_SelectedStyle = PosIpCtl_2010.MdlPosStyler.PosStyleType.posStyleType_SolidColor
                ' Without a saved style, the foreground falls back to solid black.
                .PosStyleType_m_SolidColor = Color.Black
            End With
            CtlStyleForePicker.RefreshStylePreview()
        End If

        If a_BackPropertiesString <> "" Then
            CtlStyleBackPicker.ActiveStyle.SetClassDataFromString(a_BackPropertiesString, True)
            CtlStyleBackPicker.RefreshStylePreview()
        Else
            With CtlStyleBackPicker.ActiveStyle
                .PosStyleType_SelectedStyle = PosIpCtl_2010.MdlPosStyler.PosStyleType.posStyleType_SolidColor
                ' Without a saved style, the background falls back to solid white. This gives the
                ' black-on-white pair on a first run.
                .PosStyleType_m_SolidColor = Color.White
            End With
            CtlStyleBackPicker.RefreshStylePreview()
        End If

    End Sub

#End Region

#Region " Save Settings "

    ''' <summary>
    ''' This persists the form geometry, both style pickers and the two layers-panel splitter
    ''' positions, under the same application key that LoadFromSettings reads.
    ''' </summary>
    Private Sub SaveFormSettings()

        ' The form's size and location are saved through the shared library helper rather than
        ' through SaveSetting.
        PosIpCtl_2010.MdlMain.SaveFormSizeAndLocation(Me)

        ' The style is serialized with a fixed set of five flags. The string read back by
        ' SetClassDataFromString in LoadFromSettings comes from this call, so changing the flags
        ' can change what that parse receives.
        Call SaveSetting(AppGlobalRegEntryKey, "FrmMain",
            "ForeStye",
            CtlStyleForePicker.ActiveStyle.GetClassDataToString(False, True, False, False, False))

        Call SaveSetting(AppGlobalRegEntryKey, "FrmMain",
            "BackStye",
            CtlStyleBackPicker.ActiveStyle.GetClassDataToString(False, True, False, False, False))

        ' Each splitter value is stored under a key spelled from the control and property name,
        ' passed as the setting value without explicit conversion.
        SaveSetting(AppGlobalRegEntryKey, "FrmMain", "CtlLayersManage1.LayersListSplitterValue", CtlLayersManage1.LayersListSplitterValue)
        SaveSetting(AppGlobalRegEntryKey, "FrmMain", "CtlLayersManage1.GraphSplitterValue", CtlLayersManage1.GraphSplitterValue)

    End Sub

#End Region

#Region " Unload Files Handling "

    ''' <summary>
    ''' This walks every dock window and prompts only for images changed since their last save. It
    ''' returns True when shutdown may proceed and False as soon as the user cancels, the freeware
    ''' size check fails, or a requested save leaves the image still modified. With no dock windows
    ''' it returns True without prompting.
    ''' </summary>
    Private Function UnloadDockedDocuments() As Boolean

        Dim MDIRadDock As Telerik.WinControls.UI.Docking.RadDock
        Dim mFrmImage As FrmImage
        Dim ResultValue As MsgBoxResult
        Dim Result As Boolean = True

        ' The dock is looked up by its control name, so renaming "RadDock1" would break this cast.
        MDIRadDock = CType(Me.Controls("RadDock1"), Telerik.WinControls.UI.Docking.RadDock)

        If MDIRadDock.DockWindows.Count > 0 Then
            For Item As Integer = 0 To MDIRadDock.DockWindows.Count - 1
                ' Dock windows not owned by a FrmImage come back as Nothing and are skipped.
                mFrmImage = GetOwnerChiledForm(MDIRadDock.DockWindows(Item))
                If mFrmImage IsNot Nothing Then
                    If mFrmImage.CtlPPPImager1.ImageChangedSinceLastSave Then
                        ' The modified image is brought to the front before the prompt, so the
                        ' user can see which document is being asked about. SaveImage is called
                        ' with no argument while this window is active.
                        MDIRadDock.ActiveWindow = MDIRadDock.DockWindows(Item)
                        ActivateMdiChild(mFrmImage)
                        ' The "~" placeholder is replaced with the file name only. For example, an
                        ' image edited from C:\pics\a.png produces "a.png has been modified"
                        ' followed by "Save changes?".
                        ResultValue = MsgBox(Replace("~ has been modified" & vbCrLf & "Save changes?", "~", FileIO.FileSystem.GetName(mFrmImage.CtlPPPImager1.InEditFilePath)), MsgBoxStyle.YesNoCancel)
                        Select Case ResultValue
                            Case MsgBoxResult.Yes
                                ' When the freeware size limit is exceeded, the image is not saved
                                ' and the whole shutdown is stopped, the same as choosing Cancel.
                                If FreewareFileSizeLimitExceed(True) Then
                                    Result = False
                                    Exit For
                                Else
                                    SaveImage()
                                    ' A save that did not happen (its Save As cancelled) stops the shutdown as Cancel does.
                                    If mFrmImage.CtlPPPImager1.ImageChangedSinceLastSave Then Result = False : Exit For
                                End If
                            Case MsgBoxResult.Cancel
                                Result = False
                                Exit For
                            Case MsgBoxResult.No
                                ' Choosing No discards the edits by disposing the image form, and
                                ' the loop moves on to the next window.
                                mFrmImage.Dispose()
                                mFrmImage = Nothing
                        End Select
                    End If
                End If
            Next
        End If

        ' Result starts as True and is set to False only on the stop paths above. It is never
        ' reset to True.
        Return (Result)

    End Function

#End Region

#Region " Shutdwon, save settings, close files etc "

    ''' <summary>
    ''' Only the single-window dock interface checks for unsaved work here. There, ContinueShutDown
    ''' is set True after UnloadDockedDocuments agrees, or False when it refuses. The MDI interface
    ''' only saves its layout, and any other interface type does nothing.
    ''' </summary>
    Private Sub MainShutdown()

        Dim MDIRadDock As Telerik.WinControls.UI.Docking.RadDock
        Dim mWin As Telerik.WinControls.UI.Docking.DockWindow

        If AppInterfaceType = AppInterfacesType.SingleWinAndDockFloats Then

            MDIRadDock = CType(Me.Controls("RadDock1"), Telerik.WinControls.UI.Docking.RadDock)

            ' If the user cancels, nothing is closed and the layout file is left as it was.
            If UnloadDockedDocuments() Then

                ContinueShutDown = True

                ' Document windows are closed and disposed first. After this, the remaining dock
                ' windows are tool windows.
                MDIRadDock.RemoveAllDocumentWindows(Telerik.WinControls.UI.Docking.DockWindowCloseAction.CloseAndDispose)

                If MDIRadDock.DockWindows.Count > 0 Then
                    ' The loop runs from the last index down so that removing a window does not
                    ' shift the indices still to be visited.
                    For Item As Integer = MDIRadDock.DockWindows.Count - 1 To 0 Step -1
                        mWin = MDIRadDock.DockWindows(Item)
                        If mWin.DockState = Telerik.WinControls.UI.Docking.DockState.Floating Then
                            ' Floating windows are removed before the layout is saved, so they are
                            ' no longer in the dock when SaveToXml writes DockLayout.xml.
                            MDIRadDock.RemoveWindow(mWin)
                        End If
                    Next
                End If
                ' The single-window layout is written to DockLayout.xml under AppDataRoot,
                ' separate from the MDI layout file.
                MDIRadDock.SaveToXml(PosIpCtl_2010.MdlMain.AppDataRoot & "\DockLayout.xml")
            Else
                ContinueShutDown = False
                Exit Sub
            End If

        ElseIf AppInterfaceType = AppInterfacesType.MDIForms Then

            MDIRadDock = CType(Me.Controls("RadDock1"), Telerik.WinControls.UI.Docking.RadDock)
            ' In MDI mode the layout goes to MdiLayout.xml. No unsaved-document prompt is made and
            ' ContinueShutDown is not assigned in this branch.
            MDIRadDock.SaveToXml(PosIpCtl_2010.MdlMain.AppDataRoot & "\MdiLayout.xml")

        End If

    End Sub

#End Region

End Class
