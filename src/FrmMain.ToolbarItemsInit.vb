' Sets up the form's top and left command bars at startup: icons, image lists, dropdown contents
' and first selections. Under the high contrast theme it first adjusts the 16 px menu and tool
' image lists icon by icon, keyed by each icon's list key. It then binds either those 16 px lists
' or the 24 px lists to the two bars, depending on the configured icon size; under high contrast,
' or where a 24 px tool icon is missing, the 24 px entries are rebuilt from the adjusted 16 px
' ones. Buttons then get pictures either through ImageKey or as images read from the bound top
' list, so the binding has to come first. Theme-specific key overrides come after the default keys
' they replace, and the routine ends by hiding the property toolbars, resetting defaults and
' filling tooltips.
Imports System.Runtime.InteropServices
Imports System.Xml.Serialization
Imports System.Drawing.Drawing2D
Imports System.Collections.ObjectModel
Imports Photo_Pos_Pro_3.Win32API
Imports System.IO
Imports System.Collections.Generic
Imports Telerik.WinControls.UI
Imports Photo_Pos_Pro_3.MdlSelections
Imports PhotoPosPro
Imports PosIpCtl_2010
Imports Telerik.WinControls
Imports Telerik.WinControls.Themes
Imports Telerik.WinControls.Primitives
Imports Telerik.WinControls.Layouts
Imports Telerik.WinControls.Enumerations
Imports Telerik.WinControls.Themes.Office2016
Imports Telerik.WinControls.Themes.VisualStudio2012
Imports Telerik.WinControls.UI.ViewModels
Imports PosPaintBrush_21

Partial Public Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm


#Region "INITIALIZING TOOLBARS/COMMANDBAR ITEMS/CONTROLS ON STARTUP"
    ''' <summary>
    ''' Order matters throughout: the icon adjustment must finish before the lists are bound and
    ''' before any button reads an image, and the high-contrast key overrides near the end must
    ''' follow the default keys they replace. Nothing here clears the zoom, font, size, charset or
    ''' text-path menus before adding to them. Only the blend mode list is cleared first.
    ''' </summary>
    Private Sub InitToolbarsItems()

        ' Hosted items are added before any image or list work in this routine.
        AddedHostedItems()

        'UGLY HACK IN ORDER TO CONVERT ALL ICONS TO LIGHT CONTRAST ONES IN CASE OF A HIGH CONTRAST THEME IS USED, OTHERWISE THE ICONS ARE NOT VISIBLE
        If EditorTheme = ThemeStyle.HighContrast Then
            Dim basicBitmapFunc As New PosNetIpLib.ClassBitmapFunctions1

            ' GET THE MAIN TOP MENU BACK COLOR TO CALCULATE ITS BRIGHTNESS
            Dim CurrMenuBackColor = MainMenu1.BackColor
            ' Under high contrast the top menu gets a fixed opaque background whatever colour it
            ' had before.
            MainMenu1.BackColor = Color.FromArgb(255, 62, 62, 64)


            '============================INCREASE CONTRAST IN ALL TOP MENU ICONS
            For i = 0 To ImgLstMenus16px.Images.Count - 1

                ' The loop runs by index, and an ImageList's Keys and Images share that index, so
                ' the key read here names the icon being adjusted. Any key not listed in a Case
                ' falls to Case Else, which applies both a brightness/contrast and an HSL pass. An
                ' icon newly added to this list is therefore changed under high contrast unless it
                ' gets a Case of its own.
                Select Case ImgLstMenus16px.Images.Keys(i).ToString
                    Case "FileOpen"
                        ' Where a Case makes both calls, ApplyBrightnessContrast runs first and
                        ' ApplyHSL works on its result. Each Case here keeps that order.
                        ApplyBrightnessContrast(ImgLstMenus16px.Images(i), -20, 25)
                        ApplyHSL(ImgLstMenus16px.Images(i), 5, -5, 0)

                    ' Keys grouped in one Case get the same single call with the same amounts.
                    Case "BrightnessContrast", "FlipH", "FlipV", "RotateCounterClockwise", "RotateClockwise"
                        ApplyBrightnessContrast(ImgLstMenus16px.Images(i), 5, 25)


                    Case "Tutorials", "Units"
                        ApplyBrightnessContrast(ImgLstMenus16px.Images(i), 10, 15)

                    Case "SelectAll", "SelectionInvert", "MoveSelectionWithContent", "MoveSelectionOnly"
                        ApplyBrightnessContrast(ImgLstMenus16px.Images(i), 5, 20)

                    Case "SelectNone"
                        ' SelectNone differs from the selection group above only by the extra
                        ' ApplyHSL call that follows.
                        ApplyBrightnessContrast(ImgLstMenus16px.Images(i), 5, 20)
                        ApplyHSL(ImgLstMenus16px.Images(i), 0, -30, 0)

                    Case "Negative", "AutoWhiteBalance"
                        ApplyBrightnessContrast(ImgLstMenus16px.Images(i), -15, 30)

                    Case "Delete"
                        ApplyBrightnessContrast(ImgLstMenus16px.Images(i), -20, 20)
                        ApplyHSL(ImgLstMenus16px.Images(i), 0, 30, 0)

                    Case "DeleteSelectedArea", "ClearSelectedArea"
                        ApplyBrightnessContrast(ImgLstMenus16px.Images(i), 10, 20)

                        '==========Crop and all new fabric menu icons
                    Case "Crop", "AlignLeft", "AlignCenter", "AlignRight", "Bold", "Italic", "Underline", "StrikeOut"
                        ' The empty arguments skip the optional parameters between the two amounts
                        ' and the blend mode, so those keep their defaults. In this loop only this
                        ' Case passes the Luminosity blend mode.
                        ApplyBrightnessContrast(ImgLstMenus16px.Images(i), 40, 0, , , , VObj_BlendMode.Luminosity)

                        '==========All shapes menu icons
                    Case "RectShape", "SqrShape", "EllipseShape", "CircShape", "TriShape", "LozShape", "PentShape", "HeartShape"
                        ' Shape icons get a negative first amount, the opposite sign to the brush
                        ' icons below. The selection-brush buttons later reuse the SqrShape and
                        ' CircShape keys, so this change shows on them too.
                        ApplyBrightnessContrast(ImgLstMenus16px.Images(i), -30, 0)

                    Case "DrawDirectlyOnLayer"
                        ApplyBrightnessContrast(ImgLstMenus16px.Images(i), 20, 0)

                        '==========All brush menu icons
                    Case "RectPaintBrush1", "CircPaintBrush1", "MiscBrush1", "MiscBrush2", "MiscBrush3", "MiscBrush4", "BrushDynamicsHC"
                        ' BrushDynamicsHC is adjusted here with the brush icons. It is the key the
                        ' brush dynamics button on the top bar switches to under high contrast at
                        ' the end.
                        ApplyBrightnessContrast(ImgLstMenus16px.Images(i), 30, 0)

                        '=========All special brushes icons
                    Case "TriPaintBrush1", "HeartPaintBrush1"
                        ApplyBrightnessContrast(ImgLstMenus16px.Images(i), 50, 0)

                    Case Else
                        ' Default pass for every menu icon not named above: brightness/contrast
                        ' first, then HSL.
                        ApplyBrightnessContrast(ImgLstMenus16px.Images(i), -5, 15)
                        ApplyHSL(ImgLstMenus16px.Images(i), 0, 15, -10)
                End Select

            Next

            '====================================INCREASE CONTRAST IN ALL LEFT TOOLBAR ICONS
            Dim CmdBarSelectedItemList As String = "Pointer,MoveTransform,ClipTransform,Leveler,Crop,TextBlock,TextOverPath,ColorSampler,Lines,ContLines,Curves,LinesTemplates,"
            ' Second pass over the left-bar tool icons, same index-and-key pattern as the menu
            ' loop.
            For i = 0 To ImgLstToolsSetA16px.Images.Count - 1

                Select Case ImgLstToolsSetA16px.Images.Keys(i).ToString
                    ' These keys have an empty Case, so their icons stay exactly as loaded. They
                    ' are among the HC keys assigned to left-bar buttons in the high-contrast
                    ' block at the end. The five keys in the next Case are also HC keys, but they
                    ' do get an adjustment.
                    Case "zoomHC3", "MovingToolHC", "LevelerHC", "Same Size-BothHC", "Shape-Line_Veldaria1HC", "Shape-Line_Veldaria2HC", "Color PickerHC", "CurvesHC"

                    Case "tool_magnetic_polygonal_lassoHC", "tool_eraserHC", "tool_eraser_magicHC", "tool_healingHC", "tool_healing_magicHC"
                        ApplyBrightnessContrast(ImgLstToolsSetA16px.Images(i), 10, -35)

                    Case Else

                        ' Membership test against the comma list: the key plus a trailing comma
                        ' must occur in the string. Example: key "Crop" searches for "Crop," and
                        ' finds it, so it gets the Luminosity pass. A key "Line" would search for
                        ' "Line,", which does not occur because the list holds "Lines,". The
                        ' list's last entry also ends with a comma, so it matches the same way.
                        If InStr(CmdBarSelectedItemList, ImgLstToolsSetA16px.Images.Keys(i).ToString & ",") > 0 Then
                            ApplyBrightnessContrast(ImgLstToolsSetA16px.Images(i), 40, 0, , , , VObj_BlendMode.Luminosity)
                        Else
                            ' Tool icons outside the list get brightness/contrast, then an HSL
                            ' pass.
                            ApplyBrightnessContrast(ImgLstToolsSetA16px.Images(i), 0, 15)
                            ApplyHSL(ImgLstToolsSetA16px.Images(i), 0, 30, 0)
                        End If
                End Select

            Next

        End If

        '=========================================BIND TOP NAV COMMANDBAR
        Select Case MdlMain.AppIconSize
            ' At 16 px both bars take the 16 px lists directly, with high-contrast changes already
            ' applied. There is no Case Else, so any other AppIconSize leaves both bars' ImageList
            ' as it was before this routine.
            Case AppIconsSize.IconsSize_16x16
                Me.RadCommandBarUp.ImageList = Me.ImgLstMenus16px
                Me.RadCommandLeft.ImageList = Me.ImgLstToolsSetA16px
            Case AppIconsSize.IconsSize_24x24
                ' Under high contrast the 24 px menu icons are rebuilt by ToolbarGetSizedIcon from
                ' the already adjusted 16 px icons, so both sizes look alike. Only keys found in
                ' both lists are replaced. A key that exists only in the 16 px menu list is not
                ' added, unlike in the tool list loop below.
                If EditorTheme = ThemeStyle.HighContrast Then
                    For i = 0 To ImgLstMenus16px.Images.Count - 1
                        If ImgLstMenus24px.Images.ContainsKey(ImgLstMenus16px.Images.Keys(i).ToString) Then
                            ' The replacement is written at the index found by IndexOfKey, so the
                            ' entry keeps its position and key.
                            ImgLstMenus24px.Images(ImgLstMenus24px.Images.IndexOfKey(ImgLstMenus16px.Images.Keys(i).ToString)) = ToolbarGetSizedIcon(ImgLstMenus16px.Images(i))
                        End If
                    Next
                End If
                ' The menu list is bound only after its icons have been replaced.
                Me.RadCommandBarUp.ImageList = Me.ImgLstMenus24px
                ' Keys missing from the 24 px tool list are added, each made through
                ' ToolbarGetSizedIcon from its 16 px twin. Icons already present at 24 px are
                ' kept, except under high contrast, where they are replaced the same way. Because
                ' this runs after the high-contrast block, these icons come from the already
                ' adjusted 16 px set.
                For i = 0 To ImgLstToolsSetA16px.Images.Count - 1
                    If Not ImgLstToolsSetA24px.Images.ContainsKey(ImgLstToolsSetA16px.Images.Keys(i).ToString) Then
                        ImgLstToolsSetA24px.Images.Add(ImgLstToolsSetA16px.Images.Keys(i).ToString, ToolbarGetSizedIcon(ImgLstToolsSetA16px.Images(i)))
                    ElseIf EditorTheme = ThemeStyle.HighContrast Then
                        ImgLstToolsSetA24px.Images(ImgLstToolsSetA24px.Images.IndexOfKey(ImgLstToolsSetA16px.Images.Keys(i).ToString)) = ToolbarGetSizedIcon(ImgLstToolsSetA16px.Images(i))
                    End If

                Next
                ' The left bar is bound after the 24 px tool list has been completed.
                Me.RadCommandLeft.ImageList = Me.ImgLstToolsSetA24px
        End Select

        '=====================================STANDARD TOOLBAR ITEMS DO NOT CHANGE BY CHOSEN ICONS THEME---I SEE NO SUCH NEED
        Me.TSBtnHome.ImageKey = "Home"
        Me.TSBtnNew.ImageKey = "NewBlankImage"
        Me.TSMenuNewBlankImage.ImageKey = "NewBlankImage"
        Me.TSBtnOpen.ImageKey = "FileOpen"
        Me.TSBtnSave.ImageKey = "FileSave"
        Me.TSBtnSaveAs.ImageKey = "FileSaveAs"
        Me.TSBtnUndo.ImageKey = "Undo"
        Me.TSBtnRedo.ImageKey = "Redo"
        Me.TSBtnCut.ImageKey = "Cut"
        Me.TSBtnCopy.ImageKey = "Copy"
        Me.TSBtnCopyMerged.ImageKey = "CopyMerged"
        Me.TSBtnPasteAsNewImage.ImageKey = "Paste"
        Me.TSBtnPasteIntoCurrentImage.ImageKey = "PasteIntoCurrentImage"

        'FAVORITES LIST---EDIT/VIEW MODE DROPDOWN BUTTON
        Me.TSBtnDragFileMode.Image = Me.RadCommandBarUp.ImageList.Images("AddIntoCurrentImage")
        Me.RadMenuDragFileModeCreateAsNewImage.Image = Me.RadCommandBarUp.ImageList.Images("CreateAsNewImage")
        Me.RadMenuDragFileModeSetAsObjectStyle.Image = Me.RadCommandBarUp.ImageList.Images("SetAsObjectStyle")
        Me.RadMenuDragFileModeAddIntoCurrentImage.Image = Me.RadCommandBarUp.ImageList.Images("AddIntoCurrentImage")


        'VIEW TOOLBAR ITEMS INITIALIZATION/SET ICONS
        Me.TSBtnFullScreen.ImageKey = "FullScreen"
        Me.TSBtnToggleGrid.ImageKey = "Grid"
        Me.TSBtnToggleRulers.ImageKey = "Rulers"
        Me.TSBtnToggleAxisLines.ImageKey = "AxisLines"
        Me.TSBtnUnits.ImageKey = "Units"

        'MRR TOOLBAR ITEMS INITIALIZATION/SET ICONS
        Me.TSBtnRotateCounterClockwise.Image = Me.RadCommandBarUp.ImageList.Images("RotateCounterClockwise")
        Me.TSBtnRotateClockwise.Image = Me.RadCommandBarUp.ImageList.Images("RotateClockwise")
        Me.TSBtnRotate.Image = Me.RadCommandBarUp.ImageList.Images("Rotate")
        Me.TSBtnFlipH.Image = Me.RadCommandBarUp.ImageList.Images("FlipH")
        Me.TSBtnFlipV.Image = Me.RadCommandBarUp.ImageList.Images("FlipV")

        Me.TBBrightnessContrast.Image = Me.RadCommandBarUp.ImageList.Images("BrightnessContrast")
        Me.TSBtnHSL.Image = Me.RadCommandBarUp.ImageList.Images("HSL")
        Me.TSBtnColdWarm.Image = Me.RadCommandBarUp.ImageList.Images("ColdWarm")
        Me.TSBtnSharpen.Image = Me.RadCommandBarUp.ImageList.Images("Sharpen")
        Me.TSBtnBlur.Image = Me.RadCommandBarUp.ImageList.Images("Blur")
        ' This group mixes the two styles: the first five buttons hold read images, the last three
        ' resolve by key.
        Me.TSBtnAutoWhiteBalance.ImageKey = "AutoWhiteBalance"
        Me.TSBtnGrayscale.ImageKey = "GrayScale"
        Me.TSBtnNegative.ImageKey = "Negative"


        'HELP AND DONATE/PREMIUM
        Me.TSBtnHelpDonate.ImageKey = "Favorites1"
        ' The help and premium buttons reuse the generic Favorites1 and Execute1 keys.
        Me.TSBtnPremiumSubscription.ImageKey = "Execute1"
        Me.TSBtnSwitchToNOVICEInterface.ImageKey = "SwitchToNOVICEInterface"

        '===================================ZOOM ICONS
        Me.TSBtnZoomIn.Image = Me.RadCommandBarUp.ImageList.Images("ZoomIn")
        Me.TSBtnZoomOut.Image = Me.RadCommandBarUp.ImageList.Images("ZoomOut")
        Me.TSBtnActualSize.Image = Me.RadCommandBarUp.ImageList.Images("ActualSize")
        Me.TSBtnAutoFit.Image = Me.RadCommandBarUp.ImageList.Images("AutoFit")

        ' Zoom percentages are kept as one comma string and split into an array of 20 strings.
        ' Each string is added with "%" appended, so the first item is "25%" and the fourth is
        ' "100%". The items are display text; any parsing back to a number happens elsewhere.
        Dim ZoomVals As String = "25,50,75,100,150,200,300,400,500,600,700,800,900,1000,1100,1200,1300,1400,1500,1600"
        Dim arr() As String
        arr = Split(ZoomVals, ",")
        Dim k As Integer
        ' UBound gives the last index, 19 here, so the loop covers all 20 values.
        For k = 0 To UBound(arr)
            Me.TSDropDownZoom.Items.Add(arr(k) & "%")
        Next k

        '=============================================SELECTION ICONS
        Me.TSBtnRectSelection.Image = Me.RadCommandBarUp.ImageList.Images("RectSel")
        Me.TSBtnSqrSelection.Image = Me.RadCommandBarUp.ImageList.Images("SqrSel")
        Me.TSBtnEllipseSelection.Image = Me.RadCommandBarUp.ImageList.Images("EllipseSel")
        Me.TSBtnCircSelection.Image = Me.RadCommandBarUp.ImageList.Images("CircSel")
        Me.TSBtnTriSelection.Image = Me.RadCommandBarUp.ImageList.Images("TriSel")
        Me.TSBtnLozSelection.Image = Me.RadCommandBarUp.ImageList.Images("MynSel")
        Me.TSBtnPentSelection.Image = Me.RadCommandBarUp.ImageList.Images("5RibsSel")
        Me.TSBtnHeartSelection.Image = Me.RadCommandBarUp.ImageList.Images("HeartSel")

        ' The selection-brush buttons reuse the shape keys SqrShape and CircShape rather than keys
        ' of their own.
        Me.TSBtnSelectionBrushRectangular.Image = Me.RadCommandBarUp.ImageList.Images("SqrShape")
        Me.TSBtnSelectionBrushCircular.Image = Me.RadCommandBarUp.ImageList.Images("CircShape")
        Me.TSBtnMagicSelectionBrushMode.Image = Me.RadCommandBarUp.ImageList.Images("MagicBrushMode")

        'New CommandBar
        Me.TSBtnMagicEraserAntiAlias.Image = Me.RadCommandBarUp.ImageList.Images("PathSelectionAntiAliasON")
        Me.TSBtnMagicEraserAntiAliasON.ImageKey = "PathSelectionAntiAliasON"
        Me.TSBtnMagicEraserAntiAliasOFF.ImageKey = "PathSelectionAntiAliasOFF"


        ' Magic wand dropdowns start on Brightness matching, AutoDetectLayer selection and Normal
        ' scan. Each starting picture equals the key of one of its own menu entries.
        Me.TSBtnMagicWandMatchMode.Image = Me.RadCommandBarUp.ImageList.Images("MagicWandMatchModeBrightness")
        Me.TSMenuMagicWandMatchModeBrightness.ImageKey = "MagicWandMatchModeBrightness"
        Me.TSMenuMagicWandMatchModeRGB.ImageKey = "MagicWandMatchModeRGB"
        Me.TSMenuMagicWandMatchModeHue.ImageKey = "MagicWandMatchModeHue"

        Me.TSBtnMagicWandSelectMode.Image = Me.RadCommandBarUp.ImageList.Images("MagicWandAutoDetectLayer")
        Me.TSMenuMagicWandAutoDetectLayer.ImageKey = "MagicWandAutoDetectLayer"
        Me.TSMenuMagicWandActiveOrSelectedLayers.ImageKey = "MagicWandActiveOrSelectedLayers"
        Me.TSMenuMagicWandEntireImage.ImageKey = "MagicWandEntireImage"

        Me.TSBtnMagicWandScanMethod.Image = Me.RadCommandBarUp.ImageList.Images("MagicWandScanNormal")
        Me.TSMenuMagicWandScanNormal.ImageKey = "MagicWandScanNormal"
        Me.TSMenuMagicWandScanAllPixels.ImageKey = "MagicWandScanAllPixels"
        Me.TSMenuMagicWandSuper.ImageKey = "MagicWandSuperScan"

        ' Both wand contour buttons show the same key.
        Me.TSBtnMagicWandSelectOnlyContour.Image = Me.RadCommandBarUp.ImageList.Images("MagicWandSelectOnlyContour")
        Me.TSBtnSuperWandSelectOnlyContour.Image = Me.RadCommandBarUp.ImageList.Images("MagicWandSelectOnlyContour")

        ' ContinuesPattern is also used later by the pattern fill brush button.
        Me.TsBtnFloodFillAsContinuesPattern.Image = Me.RadCommandBarUp.ImageList.Images("ContinuesPattern")
        Me.TsBtnFloodFillAntiAlias.Image = Me.RadCommandBarUp.ImageList.Images("PathSelectionAntiAliasOFF")
        Me.TsMenuFloodFillAntiAliasOFF.ImageKey = "PathSelectionAntiAliasOFF"
        Me.TsMenuFloodFillAntiAliasON.ImageKey = "PathSelectionAntiAliasON"

        'Manual Path Selections
        Me.TsBtnPathSelectionAntiAlias.Image = Me.RadCommandBarUp.ImageList.Images("PathSelectionAntiAliasOFF")
        Me.TsMenuPathSelectionAntiAliasOFF.ImageKey = "PathSelectionAntiAliasOFF"
        Me.TsMenuPathSelectionAntiAliasON.ImageKey = "PathSelectionAntiAliasON"

        ' Feather mode starts on the smooth picture. The object feather dropdown below reuses the
        ' same two keys.
        Me.TSBtnSelectionPathFeatherMode.Image = Me.RadCommandBarUp.ImageList.Images("SelectionPathFeatherSmooth")
        Me.TSMenuSelectionPathSmoothFeather.ImageKey = "SelectionPathFeatherSmooth"
        Me.TSMenuSelectionPathSharpFeather.ImageKey = "SelectionPathFeatherSharp"

        ' Path selection mode starts on the Keyboard picture, with Add and Sub as the other
        ' entries.
        Me.TsBtnPathSelectionMode.Image = Me.RadCommandBarUp.ImageList.Images("SelectionModeKeyboard")
        Me.TsBtnPathSelectionModeKeyboard.ImageKey = "SelectionModeKeyboard"
        Me.TsBtnPathSelectionModeAdd.ImageKey = "SelectionModeAdd"
        Me.TsBtnPathSelectionModeSub.ImageKey = "SelectionModeSub"


        ' The move-options dropdown starts with the same picture as its without-content entry.
        Me.TSBtnSelectedAreaMoveOptions.Image = Me.RadCommandBarUp.ImageList.Images("MoveSelectionOnly")
        Me.RadMenuMoveSelectedWithoutContent.Image = Me.RadCommandBarUp.ImageList.Images("MoveSelectionOnly")
        Me.RadMenuMoveSelectedWITHContent.Image = Me.RadCommandBarUp.ImageList.Images("MoveSelectionWithContent")


        Me.TSBtnSelectAll.Image = Me.RadCommandBarUp.ImageList.Images("SelectAll")
        Me.TSBtnSelectNone.Image = Me.RadCommandBarUp.ImageList.Images("SelectNone")
        Me.TSBtnSelectInvert.Image = Me.RadCommandBarUp.ImageList.Images("SelectionInvert")

        ' The delete dropdown uses the generic Delete picture. Both fill entries share
        ' ClearSelectedArea.
        Me.TSBtnSelectedAreaDelOptions.Image = Me.RadCommandBarUp.ImageList.Images("Delete")
        Me.RadMenuDeleteSelectedArea.Image = Me.RadCommandBarUp.ImageList.Images("DeleteSelectedArea")
        Me.RadMenuClearSelectedAreaFillForeStyle.Image = Me.RadCommandBarUp.ImageList.Images("ClearSelectedArea")
        Me.RadMenuClearSelectedAreaFillBGStyle.Image = Me.RadCommandBarUp.ImageList.Images("ClearSelectedArea")


        '================================APPLY ICONS TO TOOLBAR BUTTONS---FREEFORM SELECTION/SHAPE PROPERTIES
        Me.TSBtnObjectFeatherMode.Image = Me.RadCommandBarUp.ImageList.Images("SelectionPathFeatherSmooth")
        Me.TSMenuObjectSmoothFeather.ImageKey = "SelectionPathFeatherSmooth"
        Me.TSMenuObjectSharpFeather.ImageKey = "SelectionPathFeatherSharp"

        ' Group, ungroup and surround-rect buttons take images read from the bound list.
        Me.TSBtnGroup.Image = Me.RadCommandBarUp.ImageList.Images("Group")
        Me.TSBtnUngroup.Image = Me.RadCommandBarUp.ImageList.Images("Ungroup")
        Me.TSBtnObjectInterfaceSoroundRectMode.Image = Me.RadCommandBarUp.ImageList.Images("ObjectInterfaceSoroundRectMode")

        'MULTI-OBJECT---SAVE/LOAD
        Me.TBBtnSaveObjects.Image = Me.RadCommandBarUp.ImageList.Images("object-save.png")
        Me.TSBtnLoadObjects.Image = Me.RadCommandBarUp.ImageList.Images("object-import.png")

        'APPLY STYLE TRANSFROM
        Me.TSBtnStyleTransformRenderingMode.Image = Me.RadCommandBarUp.ImageList.Images("RenderModeFull")
        Me.RadMenuStyleTransformRenderModeSmart.Image = Me.RadCommandBarUp.ImageList.Images("RenderModeSmart")
        Me.RadMenuStyleTransformRenderModeFull.Image = Me.RadCommandBarUp.ImageList.Images("RenderModeFull")

        'DELETE OBJECTS
        Me.TSBtnDeleteObjectsDropdown.Image = Me.RadCommandBarUp.ImageList.Images("Delete")
        Me.RadMenuDeleteObjects.Image = Me.RadCommandBarUp.ImageList.Images("DeleteObjects")
        Me.RadMenuDeleteSelectedAreaFromDeleteObjects.Image = Me.RadCommandBarUp.ImageList.Images("DeleteSelectedArea")
        Me.RadMenuFillSelectedAreaWithForeStyleFromDeleteObjects.Image = Me.RadCommandBarUp.ImageList.Images("ClearSelectedArea")
        Me.RadMenuFillSelectedAreaWithBGStyleFromDeleteObjects.Image = Me.RadCommandBarUp.ImageList.Images("ClearSelectedArea")

        '=========================================APPLY STYLE TRANSFROM MODES
        Me.TSBtnStyleTransformMode.Image = Me.RadCommandBarUp.ImageList.Images("StyleTransformMode")

        '=========================================FILL RASTER BLEND MODE COLLECTION ONLY FOR DERIVED RASTER LAYER OBJECTS
        FillBlendModeCollectionForRasterActions(Glbl_RasterBlendModeClc)
        ' The dropdown is cleared before filling, so it holds exactly the modes in
        ' Glbl_RasterBlendModeClc. The loop reads that collection from 1 to Count, and each
        ' entry's ToString becomes the visible text.
        Me.CommandBarDropDownObjectsBlendMode.Items.Clear()
        For i = 1 To Glbl_RasterBlendModeClc.Count
            Me.CommandBarDropDownObjectsBlendMode.Items.Add(Glbl_RasterBlendModeClc(i).ToString)
        Next
        ' Selecting index 0 picks the first mode and needs the fill above to have produced at
        ' least one entry.
        Me.CommandBarDropDownObjectsBlendMode.SelectedIndex = 0

        '========================================LINES AND CURVES PROPERTIES (FILLED/OUTLINED/FILLED&OUTLINED/ANTI-ALIAS/DRAW DIRECTLY ON LAYER---INCLUDES ARROW CAPS AND LINE DASHSTYLE)
        Me.TSBtnClosedCurveTypeFilled.Image = Me.RadCommandBarUp.ImageList.Images("ShapeTypeFilled")
        Me.TSBtnClosedCurveTypeOutlined.Image = Me.RadCommandBarUp.ImageList.Images("ShapeTypeOutlined")
        Me.TSBtnClosedCurveTypeFilledAndOutlined.Image = Me.RadCommandBarUp.ImageList.Images("ShapeTypeFilledAndOutlined")

        Me.TSBtnLineAntiAlias.Image = Me.RadCommandBarUp.ImageList.Images("PathSelectionAntiAliasON")
        Me.TSBtnLineAntiAliasON.ImageKey = "PathSelectionAntiAliasON"
        Me.TSBtnLineAntiAliasOFF.ImageKey = "PathSelectionAntiAliasOFF"

        ' DrawDirectlyOnLayer is also used by the shape button below. Under high contrast it got
        ' its own adjustment in the menu pass.
        Me.TSBtnLineCurveDrawDirectlyOnLayer.Image = Me.RadCommandBarUp.ImageList.Images("DrawDirectlyOnLayer")

        '========================================SHAPE PROPERTIES (FILLED/OUTLINED/FILLED&OUTLINED/ANTI-ALIAS/DRAW DIRECTLY ON LAYER)
        Me.TSBtnRectShape.Image = Me.RadCommandBarUp.ImageList.Images("RectShape")
        Me.TSBtnSqrShape.Image = Me.RadCommandBarUp.ImageList.Images("SqrShape")
        Me.TSBtnEllipseShape.Image = Me.RadCommandBarUp.ImageList.Images("EllipseShape")
        Me.TSBtnCircShape.Image = Me.RadCommandBarUp.ImageList.Images("CircShape")
        Me.TSBtnTriShape.Image = Me.RadCommandBarUp.ImageList.Images("TriShape")
        Me.TSBtnLozShape.Image = Me.RadCommandBarUp.ImageList.Images("LozShape")
        Me.TSBtnPentShape.Image = Me.RadCommandBarUp.ImageList.Images("PentShape")
        Me.TSBtnHeartShape.Image = Me.RadCommandBarUp.ImageList.Images("HeartShape")

        Me.TSBtnShapeTypeFilled.Image = Me.RadCommandBarUp.ImageList.Images("ShapeTypeFilled")
        Me.TSBtnShapeTypeOutlined.Image = Me.RadCommandBarUp.ImageList.Images("ShapeTypeOutlined")
        Me.TSBtnShapeTypeFilledAndOutlined.Image = Me.RadCommandBarUp.ImageList.Images("ShapeTypeFilledAndOutlined")

        'SHAPE ANTI-ALIAS
        Me.TSBtnShapeAntiAlias.Image = Me.RadCommandBarUp.ImageList.Images("PathSelectionAntiAliasON")
        Me.TSBtnShapeAntiAliasON.ImageKey = "PathSelectionAntiAliasON"
        Me.TSBtnShapeAntiAliasOFF.ImageKey = "PathSelectionAntiAliasOFF"

        Me.TSBtnShapeDrawDirectlyOnLayer.Image = Me.RadCommandBarUp.ImageList.Images("DrawDirectlyOnLayer")


        '=============================CROP PROPERTIES
        Call FillCropRationList(ViewUnits)
        Me.TSBtnCropAutoTrim.Image = Me.RadCommandBarUp.ImageList.Images("AutoTrim")
        Me.TSBtnCropApplyCrop.Image = Me.RadCommandBarUp.ImageList.Images("Crop")


        '=============================APPLY ICONS TO TOOLBAR BUTTONS---COLOR SAMPLER PROPERTIES
        Call FillColorSamplerSizesList(EnumUnitsName.Pixel)
        Me.CommandBarDropDownSamplerSize.SelectedIndex = 1
        ' The sampler layer mode reuses the magic wand keys but starts on EntireImage, while the
        ' wand starts on AutoDetectLayer.
        Me.TSBtnSamplerLayerMode.Image = Me.RadCommandBarUp.ImageList.Images("MagicWandEntireImage")
        Me.TSMenuSamplerEntireImage.ImageKey = "MagicWandEntireImage"
        Me.TSMenuSamplerActiveOrSelectedLayers.ImageKey = "MagicWandActiveOrSelectedLayers"

        ' The alpha channel mode starts on the Swatches picture, which is its Off entry.
        Me.TSBtnSamplerAlphaChannelMode.Image = Me.RadCommandBarUp.ImageList.Images("Swatches")
        Me.TSMenuSamplerAlphaChannelModeOff.ImageKey = "Swatches"
        Me.TSMenuSamplerAlphaChannelModeOn.ImageKey = "Transparency"

        ' Path types 0 to 13 become menu items whose text comes from
        ' TextOverPath_GetPathFriendlyNameForView. The item is constructed with i itself as its
        ' second argument. Type 10 goes to the 3D submenu and the other 13 to the popular submenu.
        ' Every item shares TSMenuPathTextShape_Click, so that handler must tell items apart by
        ' what each one carries, not by a handler of its own.
        For i = 0 To 13
            Dim tSBtn As RadMenuItem = New RadMenuItem(IdlBfr_VOBJTextOverPath.TextOverPath_GetPathFriendlyNameForView(CType(i, Cls2010TextOverPathVectorialObj.TextOverPath_PathType)), i)

            If i = 10 Then
                Me.TSMenuTextShape3D.Items.Add(tSBtn)
            Else
                Me.TSMenuTextShapePopular.Items.Add(tSBtn)
            End If

            AddHandler tSBtn.Click, AddressOf TSMenuPathTextShape_Click
            ' This only clears the local variable. The item stays in its menu's Items with its
            ' Click handler attached.
            tSBtn = Nothing
        Next

        ' Path types 1000 to 1023, 24 items, fill the misc submenu in order.
        For i = 1000 To 1023
            Dim tSBtn As RadMenuItem = New RadMenuItem(IdlBfr_VOBJTextOverPath.TextOverPath_GetPathFriendlyNameForView(CType(i, Cls2010TextOverPathVectorialObj.TextOverPath_PathType)), i)
            Me.TSMenuTextShapeMisc.Items.Add(tSBtn)
            AddHandler tSBtn.Click, AddressOf TSMenuPathTextShape_Click
            tSBtn = Nothing
        Next

        ' Types 2000 to 2023 are appended after type 10 added above, so the 3D submenu ends with
        ' 25 items, type 10 first.
        For i = 2000 To 2023
            Dim tSBtn As RadMenuItem = New RadMenuItem(IdlBfr_VOBJTextOverPath.TextOverPath_GetPathFriendlyNameForView(CType(i, Cls2010TextOverPathVectorialObj.TextOverPath_PathType)), i)
            Me.TSMenuTextShape3D.Items.Add(tSBtn)
            AddHandler tSBtn.Click, AddressOf TSMenuPathTextShape_Click
            tSBtn = Nothing
        Next


        '=============================APPLY ICONS TO TOOLBAR BUTTONS---TEXT PROPERTIES
        Me.TSBtnTextAlignLeft.Image = Me.RadCommandBarUp.ImageList.Images("AlignLeft")
        Me.TSBtnTextAlignCenter.Image = Me.RadCommandBarUp.ImageList.Images("AlignCenter")
        Me.TSBtnTextAlignRight.Image = Me.RadCommandBarUp.ImageList.Images("AlignRight")
        Me.TSBtnTextBold.Image = Me.RadCommandBarUp.ImageList.Images("Bold")
        Me.TSBtnTextItalic.Image = Me.RadCommandBarUp.ImageList.Images("Italic")
        Me.TSBtnTextUnderline.Image = Me.RadCommandBarUp.ImageList.Images("Underline")
        Me.TSBtnTextStrikeout.Image = Me.RadCommandBarUp.ImageList.Images("StrikeOut")

        ' Each installed font family is added by name, then the item just added, found at Count -
        ' 1, gets a preview Font of that family. If building that Font throws, the exception is
        ' swallowed and the item stays in the list with its default font.
        Dim InstalledFonts As System.Drawing.Text.InstalledFontCollection = New System.Drawing.Text.InstalledFontCollection()
        ' Get the array of FontFamily objects.
        Dim InstFontFamilies As FontFamily() = InstalledFonts.Families

        ' Loop through the array of FontFamily objects.
        For Each instFntFmly In InstFontFamilies
            Me.TSCmbFontFamilty.Items.Add(instFntFmly.Name)

            Try
                Me.TSCmbFontFamilty.Items(Me.TSCmbFontFamilty.Items.Count - 1).Font = New System.Drawing.Font(instFntFmly.Name, TSCmbFontFamilty_PreviewFontSize)
            Catch ex As Exception
            End Try

        Next

        ' The first family in the order InstalledFontCollection returns is selected. This needs at
        ' least one installed font.
        Me.TSCmbFontFamilty.SelectedIndex = 0

        ' The zoom array and counter are reused. Split replaces the array with 46 size strings,
        ' added without units, so index 0 selects "6".
        Dim Fonts As String = "6,7,8,9,10,11,12,14,16,18,20,22,24,26,28,32,34,40,44,48,52,56,60,64,68,72,76,80,84,88,92,96,100,104,112,120,140,160,180,200,250,300,350,400,450,500"
        arr = Split(Fonts, ",")
        For k = 0 To UBound(arr)
            Me.TSCmbFontSize.Items.Add(arr(k))
        Next k

        Me.TSCmbFontSize.SelectedIndex = 0

        ' Charset names are added in CharsetList's array order, and the first is selected.
        For k = 0 To UBound(CharsetList)
            Me.TSCmbFontCharset.Items.Add(CharsetList(k).CharSetName)
        Next k
        Me.TSCmbFontCharset.SelectedIndex = 0

        Me.TSBtnTextAntiAlias.Image = Me.RadCommandBarUp.ImageList.Images("PathSelectionAntiAliasON")
        Me.TSBtnTextAntiAliasON.ImageKey = "PathSelectionAntiAliasON"
        Me.TSBtnTextAntiAliasOFF.ImageKey = "PathSelectionAntiAliasOFF"

        '=============================APPLY ICONS TO TOOLBAR BUTTONS---PAINT BRUSHES PROPERTIES
        Me.TSBtnPaintBrushShapeRect.Image = Me.RadCommandBarUp.ImageList.Images("RectPaintBrush1")
        Me.TSBtnPaintBrushShapeCirc.Image = Me.RadCommandBarUp.ImageList.Images("CircPaintBrush1")
        Me.TSBtnPaintBrushShapeTri.Image = Me.RadCommandBarUp.ImageList.Images("TriPaintBrush1")
        Me.TSBtnPaintBrushShapeHeart.Image = Me.RadCommandBarUp.ImageList.Images("HeartPaintBrush1")

        Me.TSBtnPaintBrushShapeMisc1.Image = Me.RadCommandBarUp.ImageList.Images("MiscBrush1")
        Me.TSBtnPaintBrushShapeMisc2.Image = Me.RadCommandBarUp.ImageList.Images("MiscBrush2")
        Me.TSBtnPaintBrushShapeMisc3.Image = Me.RadCommandBarUp.ImageList.Images("MiscBrush3")
        Me.TSBtnPaintBrushShapeMisc4.Image = Me.RadCommandBarUp.ImageList.Images("MiscBrush4")

        Me.TSBtnPaintBrushFlipH.Image = Me.RadCommandBarUp.ImageList.Images("PaintBrushFlipH")
        Me.TSBtnPaintBrushFlipV.Image = Me.RadCommandBarUp.ImageList.Images("PaintBrushFlipV")
        Me.TSBtnPaintBrushInvert.Image = Me.RadCommandBarUp.ImageList.Images("BrushInvert")
        Me.TSBtnPaintBrushDefaultBrushEffect.Image = Me.RadCommandBarUp.ImageList.Images("DefaultBrushEffect")
        Me.TSBtnPaintBrushEffectOutline.Image = Me.RadCommandBarUp.ImageList.Images("EffectOutline")
        Me.TSBtnPaintBrushEffectWetEdge.Image = Me.RadCommandBarUp.ImageList.Images("EffectWetEdge")
        Me.TSBtnPatternFillBrush.Image = Me.RadCommandBarUp.ImageList.Images("ContinuesPattern")


        ' The brush source input mode reuses the magic wand AutoDetectLayer picture.
        Me.TSBtnPaintBrushSorceInputMode.Image = Me.RadCommandBarUp.ImageList.Images("MagicWandAutoDetectLayer")

        Me.TSBtnPaintBrushAntiAlias.Image = Me.RadCommandBarUp.ImageList.Images("PathSelectionAntiAliasON")
        Me.TSBtnPaintBrushAntiAliasON.ImageKey = "PathSelectionAntiAliasON"
        Me.TSBtnPaintBrushAntiAliasOFF.ImageKey = "PathSelectionAntiAliasOFF"

        ' BrushDynamics is the default key. Under high contrast it is switched to BrushDynamicsHC
        ' at the end.
        Me.TSBtnBrushDynamics.ImageKey = "BrushDynamics"
        Me.TSBtnSaveBrush.ImageKey = "SaveBrush"
        Me.TSBtnLoadBrush.ImageKey = "LoadBrush"
        Me.TSBtnShowBrushShade.ImageKey = "BrushShade"

        ' The top bar is refreshed once all its images and lists are set.
        Me.RadCommandBarUp.Refresh()

        '===================================LEFT TOOLBAR
        '============================APPLY ICONS
        Me.TSBtnPointer.ImageKey = "Pointer"
        Me.RadMenuItemPointer.ImageKey = "Pointer"
        Me.RadMenuItemScroll.ImageKey = "Scroll"

        Me.TSBtnZoom.ImageKey = "Zoom"

        ' Clone gives the transform button an Image object separate from the list entry. The
        ' high-contrast block clones again when it replaces this picture.
        Me.TSBtnTransform.Image = CType(Me.RadCommandLeft.ImageList.Images("MoveTransform").Clone(), Image)
        Me.RadToolMenuMRRTransform.ImageKey = "MoveTransform"
        Me.RadToolMenuStyleTransform.ImageKey = "StyleTransform"
        Me.RadToolMenuClipTransform.ImageKey = "ClipTransform"


        Me.TSBtnManualSelections.ImageKey = "ManualSel"

        Me.TSBtnManualSelections_Standard.ImageKey = "ManualSel"
        Me.TSBtnManualSelections_Polygon.ImageKey = "Selection_Polygon"
        Me.TSBtnManualSelections_Free.ImageKey = "Selection_Free"
        Me.TSBtnManualSelections_Brush.ImageKey = "SelectionBrush"

        Me.TSBtnSmartSelections.ImageKey = "MagicWand"
        Me.TSBtnSmartSelections_MagicWand.ImageKey = "MagicWand"
        Me.TSBtnSmartSelections_SuperWand.ImageKey = "SuperWand"
        Me.TSBtnSmartSelections_MagneticSelection.ImageKey = "Selection_Magnetic"
        Me.TSBtnSmartSelections_MagicSelectionBrush.ImageKey = "MagicSelectionBrush"

        Me.TSBtnSelectionMagnetic2.ImageKey = "Selection_Magnetic"
        Me.TSBtnSelectionBrushes.ImageKey = "SelectionBrush"
        Me.TSBtnManualSelections_BrushA.ImageKey = "SelectionBrush"
        Me.TSBtnSmartSelections_MagicSelectionBrushA.ImageKey = "MagicSelectionBrush"
        Me.TSBtnSelectionBrushes.ImageKey = "MagicSelectionBrush"


        Me.TSBtnLinesAndCurves.ImageKey = "Lines"
        Me.TSBtnLines.ImageKey = "Lines"
        Me.TsBtnContLines.ImageKey = "ContLines"
        Me.TSBtnCurves.ImageKey = "Curves"
        Me.TSBtnLinesBrowser.ImageKey = "LinesTemplates"

        ' Parent dropdown buttons hold an Image read from the left list, while their entries use
        ' keys. Under high contrast the erasers and special brushes parents are given new images
        ' at the end.
        Me.TSBtnShapes.Image = CType(Me.RadCommandLeft.ImageList.Images("Shapes"), Image)
        Me.TSBtnCommonShapes.ImageKey = "Shapes"
        Me.TSBtnCustomShapes.ImageKey = "ShapesCustom"
        Me.TSBtnShapesBrowser.ImageKey = "ShapesTemplates"

        Me.TSBtnAutoFills.Image = CType(Me.RadCommandLeft.ImageList.Images("FloodFill"), Image)
        Me.TSBtnFloodFill.ImageKey = "FloodFill"

        Me.TSBtnMagicFill.ImageKey = "MagicFill"

        Me.TSBtnCrop.Image = CType(Me.RadCommandLeft.ImageList.Images("Crop"), Image)
        Me.TSBtnCropManual.ImageKey = "Crop"
        Me.TSBtnLeveler.ImageKey = "Leveler"

        Me.TSBtnCrop2.ImageKey = "Crop"
        Me.TSBtnLeveler2.ImageKey = "Leveler"


        Me.TSBtnSampler.Image = CType(Me.RadCommandLeft.ImageList.Images("ColorSampler"), Image)
        Me.TSBtnColorSampler.ImageKey = "ColorSampler"
        Me.TSBtnGradientSampler.ImageKey = "GradientSampler"
        Me.TSBtnPatternSampler.ImageKey = "PatternSampler"
        Me.TSBtnTextureSampler.ImageKey = "TextureSampler"
        Me.TSBtnColorSampler1.ImageKey = "ColorSampler"

        Me.TSBtnTexts.Image = CType(Me.RadCommandLeft.ImageList.Images("TextBlock"), Image)
        Me.TSBtnTextBlock.ImageKey = "TextBlock"
        Me.TSBtnShapedText.ImageKey = "TextOverPath"
        Me.TSBtnTextsBrowser.ImageKey = "TextTemplates"

        Me.TSBtnPaintBrushes.Image = CType(Me.RadCommandLeft.ImageList.Images("PaintBrush"), Image)
        Me.TSBtnPaintBrushesGeo.ImageKey = "PaintBrush"
        Me.TSBtnPaintAirBrush.ImageKey = "Airbrush"
        Me.TSBtnSprayBrush.ImageKey = "Spray"
        Me.TSBtnMarkerBrush.ImageKey = "Marker"
        Me.TSBtnChalkBrush.ImageKey = "Chalk"
        Me.TSBtnPencilBrush.ImageKey = "Pencil2"
        Me.TSBtnPenBrush.ImageKey = "Pen"
        Me.TSBtnSinglePixelPenBrush.ImageKey = "SinglePixelPen"
        Me.TSBtnPaintBrushesTemplates.ImageKey = "PaintBrushTemplates"

        Me.TSBtnErasers.Image = CType(Me.RadCommandLeft.ImageList.Images("Eraser"), Image)
        Me.TSBtnErasersGeo.ImageKey = "Eraser"
        Me.TSBtnErasersMagic.ImageKey = "MagicEraser"

        Me.TSBtnCloneBrush1.Image = CType(Me.RadCommandLeft.ImageList.Images("CloneBrush"), Image)

        Me.TSBtnSpecialBrushes.Image = CType(Me.RadCommandLeft.ImageList.Images("HealingBrush"), Image)

        Me.TSBtnCloneBrush.ImageKey = "CloneBrush"
        Me.TSBtnRecoveryBrush.ImageKey = "HealingBrush"
        Me.TSBtnMagicRecoveryBrush.ImageKey = "MagicHealingBrush"
        Me.TSBtnFacialRecoveryBrush.ImageKey = "FacialRecoveryBrush"

        ' The refiners parent uses the same key as its red-eye entry.
        Me.TSBtnRefinersBrushes.ImageKey = "RedEye1"
        Me.TSBtnRefinersBrushe_RedEyeReduction.ImageKey = "RedEye1"
        Me.TSBtnRefinersBrushe_RefineBrightness.ImageKey = "Brightness1"
        Me.TSBtnRefinersBrushe_RefineContrast.ImageKey = "Contrast1"
        Me.TSBtnRefinersBrushe_RefineSaturation.ImageKey = "Saturation1"
        Me.TSBtnRefinersBrushe_RefineLuminance.ImageKey = "Luminance1"
        Me.TSBtnRefinersBrushe_RefineHue.ImageKey = "Hue1"
        Me.TSBtnRefinersBrushe_Sharpen.ImageKey = "Sharpen1"
        Me.TSBtnRefinersBrushe_Soften.ImageKey = "Soften1"

        ' The effects parent shows the Refiner picture, which its Push entry also uses.
        Me.TSBtnEffectsBrushes.Image = CType(Me.RadCommandLeft.ImageList.Images("Refiner"), Image)
        Me.TSBtnEffectBrush_Flame.ImageKey = "Flame1"
        Me.TSBtnEffectBrush_Flare.ImageKey = "Flare1"
        Me.TSBtnEffectBrush_Burn.ImageKey = "BurnEffect1"
        Me.TSBtnEffectBrush_Emboss.ImageKey = "EmbossEffect1"
        Me.TSBtnEffectBrush_WindBlur.ImageKey = "WindBlur1"
        Me.TSBtnEffectBrush_Push.ImageKey = "Refiner"
        Me.TSBtnEffectBrush_Blow.ImageKey = "Blow1"
        Me.TSBtnEffectBrush_Hair.ImageKey = "Hair1"
        Me.TSBtnEffectBrush_Pinch.ImageKey = "Pinch1"

        Me.TSBtnStickers1.ImageKey = "Stickers"
        Me.MenuEffectsStickers.Image = CType(Me.RadCommandLeft.ImageList.Images("Stickers"), Image)

        ' These overrides run after all the default keys and images above, so under high contrast
        ' they are what the buttons end up with. Most of these keys were left unadjusted in the
        ' tool pass, and the eraser, healing and magnetic lasso ones got their own adjustment
        ' there.
        Select Case MdlMain.EditorTheme
            Case ThemeStyle.HighContrast
                ' The brush dynamics button is on the top bar, so its HC key resolves against the
                ' menu list, where it was adjusted with the brush icons.
                Me.TSBtnBrushDynamics.ImageKey = "BrushDynamicsHC"
                Me.TSBtnZoom.ImageKey = "zoomHC3"

                ' The transform parent gets a clone of the HC moving icon, the same way as its
                ' default picture.
                Me.TSBtnTransform.Image = CType(Me.RadCommandLeft.ImageList.Images("MovingToolHC").Clone(), Image)
                Me.RadToolMenuMRRTransform.ImageKey = "MovingToolHC"
                Me.RadToolMenuClipTransform.ImageKey = "Same Size-BothHC"
                Me.TSBtnLeveler.ImageKey = "LevelerHC"
                Me.TSBtnLeveler2.ImageKey = "LevelerHC"

                Me.TSBtnSmartSelections_MagneticSelection.ImageKey = "tool_magnetic_polygonal_lassoHC"
                Me.TSBtnSelectionMagnetic2.ImageKey = "tool_magnetic_polygonal_lassoHC"
                Me.TSBtnLinesAndCurves.ImageKey = "Shape-Line_Veldaria1HC"
                Me.TSBtnLines.ImageKey = "Shape-Line_Veldaria1HC"
                Me.TsBtnContLines.ImageKey = "Shape-Line_Veldaria2HC"
                Me.TSBtnCurves.ImageKey = "CurvesHC"
                Me.TSBtnColorSampler1.ImageKey = "Color PickerHC"

                ' The erasers and special brushes parents get images read from the left list,
                ' matching the HC keys given to their first entries.
                Me.TSBtnErasers.Image = CType(Me.RadCommandLeft.ImageList.Images("tool_eraserHC"), Image)
                Me.TSBtnErasersGeo.ImageKey = "tool_eraserHC"
                Me.TSBtnErasersMagic.ImageKey = "tool_eraser_magicHC"

                Me.TSBtnSpecialBrushes.Image = CType(Me.RadCommandLeft.ImageList.Images("tool_healingHC"), Image)
                Me.TSBtnRecoveryBrush.ImageKey = "tool_healingHC"
                Me.TSBtnMagicRecoveryBrush.ImageKey = "tool_healing_magicHC"

                'MAIN TOP COMMAND BAR ITEMS
                For K = 0 To Me.CommandBarDropDownShapeOutlineDashStyle.Items.Count - 1
                    ApplyNegative(Me.CommandBarDropDownShapeOutlineDashStyle.Items(K).Image)
                    ApplyBrightnessContrast(Me.CommandBarDropDownShapeOutlineDashStyle.Items(K).Image, 63, 0)
                Next


                For K = 0 To Me.CommandBarDropDownLineDashStyle.Items.Count - 1
                    ApplyNegative(Me.CommandBarDropDownLineDashStyle.Items(K).Image)
                    ApplyBrightnessContrast(Me.CommandBarDropDownLineDashStyle.Items(K).Image, 63, 0)
                Next

                For K = 0 To Me.CommandBarDropDownLineSCap.Items.Count - 1
                    ApplyNegative(Me.CommandBarDropDownLineSCap.Items(K).Image)
                    ApplyBrightnessContrast(Me.CommandBarDropDownLineSCap.Items(K).Image, 63, 0)
                Next

                For K = 0 To Me.CommandBarDropDownLineECap.Items.Count - 1
                    ApplyNegative(Me.CommandBarDropDownLineECap.Items(K).Image)
                    ApplyBrightnessContrast(Me.CommandBarDropDownLineECap.Items(K).Image, 63, 0)
                Next


        End Select

        ' The left bar is refreshed after the high-contrast overrides, so it shows the final keys.
        Me.RadCommandLeft.Refresh()

        '============== SET ALL VECTORIAL OBJECT PROPERTIES TOOLBARS INVISIBLE (HideOnClose) ON PROGRAM STARTUP
        HideToolsPropertiesToolbars()

        '============== RESET INDIVIDUAL TOOLBAR ITEMS
        ResetToolbarsDefualts()

        'FILL ANY TOOLBARS STUFF MISSED IN THE DESINGER
        InitToolbarsTooltips()

    End Sub
#End Region

End Class
