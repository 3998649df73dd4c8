' Handles the main form's selection menus and the toolbars of the magic wand, flood fill, magic
' fill, super wand and path selection tools. Most toolbar and menu events write a setting into one
' or more ToolPropetries_ objects and then assign each edited object back through its matching
' Properties_ member. The wand and flood fill handlers pick their target from
' CurrentMainWorkingTool, while the feather, anti-alias and selection-mode handlers write one
' value into all five selection tools at once. SyncMagicWandAndFloodFillToolbarInterface works the
' other way, copying the current tool's stored settings into the shared wand toolbar. The
' remaining handlers pass selection commands to ActiveCtlPPPImage when an image is active, and
' enable or disable menu items depending on whether that image has a selected area.
Imports PosIpCtl_2010
Imports PosIpCtl_2010.CtlPPPImager
Imports Telerik.WinControls
Imports Telerik.WinControls.Enumerations
Imports Telerik.WinControls.UI

Partial Public Class FrmMain
    Inherits RadForm

    ''' <summary>
    ''' The magic wand and flood fill share this scan-method button, so the setting goes only to
    ''' whichever of the two is the current tool. For any other tool no properties change, but the
    ''' button image below is still updated.
    ''' </summary>
    Private Sub TSMenuMagicWandScanNormal_Click(sender As System.Object, e As System.EventArgs) Handles TSMenuMagicWandScanNormal.Click
        Select Case CurrentMainWorkingTool
            Case EditingToolType.MagicWant
                ToolPropetries_MagicWandSelection.WandSelectMethod = MagicWandSelectAreaMethod.Normal
                ' The edited object is assigned back through Properties_MagicWand rather than only
                ' changed in place, so whatever that member does on assignment sees the updated
                ' values. The same write-back follows every change in this file.
                Properties_MagicWand = ToolPropetries_MagicWandSelection
            Case EditingToolType.FloodFill
                ToolPropetries_FloodFill.WandSelectMethod = MagicWandSelectAreaMethod.Normal
                Properties_FloodFill = ToolPropetries_FloodFill
        End Select
        ' This sits outside the Select Case, so the toolbar button shows the chosen method even
        ' when neither wand-style tool is current.
        TSBtnMagicWandScanMethod.ImageKey = TSMenuMagicWandScanNormal.ImageKey
    End Sub

    ''' <summary>
    ''' Uses the same routing as the normal scan handler, with AllPixels as the method.
    ''' </summary>
    Private Sub TSMenuMagicWandScanAllPixels_Click(sender As System.Object, e As System.EventArgs) Handles TSMenuMagicWandScanAllPixels.Click
        Select Case CurrentMainWorkingTool
            Case EditingToolType.MagicWant
                ToolPropetries_MagicWandSelection.WandSelectMethod = MagicWandSelectAreaMethod.AllPixels
                Properties_MagicWand = ToolPropetries_MagicWandSelection
            Case EditingToolType.FloodFill
                ToolPropetries_FloodFill.WandSelectMethod = MagicWandSelectAreaMethod.AllPixels
                Properties_FloodFill = ToolPropetries_FloodFill
        End Select
        TSBtnMagicWandScanMethod.ImageKey = TSMenuMagicWandScanAllPixels.ImageKey
    End Sub

    ''' <summary>
    ''' Uses the same routing with SuperFill, but only the magic wand and flood fill objects change
    ''' here, not the super wand's own properties.
    ''' </summary>
    Private Sub TSMenuMagicWandSuper_Click(sender As System.Object, e As System.EventArgs) Handles TSMenuMagicWandSuper.Click
        Select Case CurrentMainWorkingTool
            Case EditingToolType.MagicWant
                ToolPropetries_MagicWandSelection.WandSelectMethod = MagicWandSelectAreaMethod.SuperFill
                Properties_MagicWand = ToolPropetries_MagicWandSelection
            Case EditingToolType.FloodFill
                ToolPropetries_FloodFill.WandSelectMethod = MagicWandSelectAreaMethod.SuperFill
                Properties_FloodFill = ToolPropetries_FloodFill
        End Select
        TSBtnMagicWandScanMethod.ImageKey = TSMenuMagicWandSuper.ImageKey
    End Sub

    ''' <summary>
    ''' CInt rounds the Single to the nearest integer with ties to even, so 2.5 is stored as 2 and
    ''' 3.5 as 4. The result becomes the hole threshold of the current wand-style tool only.
    ''' </summary>
    Private Sub CtlMagicWandFillHoles_PopupNewValueSelected(l_NewValue As System.Single) Handles CtlMagicWandFillHoles.PopupNewValueSelected
        Select Case CurrentMainWorkingTool
            Case EditingToolType.MagicWant
                ToolPropetries_MagicWandSelection.WandCloseHolesTreshHold = CInt(l_NewValue)
                Properties_MagicWand = ToolPropetries_MagicWandSelection
            Case EditingToolType.FloodFill
                ToolPropetries_FloodFill.WandCloseHolesTreshHold = CInt(l_NewValue)
                Properties_FloodFill = ToolPropetries_FloodFill
        End Select
    End Sub

    ''' <summary>
    ''' The flag is True only for ToggleState.On; Off or any other state stores False. Like the
    ''' other shared wand controls, it changes only the current tool's settings.
    ''' </summary>
    Private Sub TSBtnMagicWandSelectOnlyContour_ToggleStateChanged(sender As System.Object, e As System.EventArgs) Handles TSBtnMagicWandSelectOnlyContour.ToggleStateChanged
        Select Case CurrentMainWorkingTool
            Case EditingToolType.MagicWant
                ToolPropetries_MagicWandSelection.WandSelectContourOnly = IIf(TSBtnMagicWandSelectOnlyContour.ToggleState = ToggleState.On, True, False)
                Properties_MagicWand = ToolPropetries_MagicWandSelection
            Case EditingToolType.FloodFill
                ToolPropetries_FloodFill.WandSelectContourOnly = IIf(TSBtnMagicWandSelectOnlyContour.ToggleState = ToggleState.On, True, False)
                Properties_FloodFill = ToolPropetries_FloodFill
        End Select
    End Sub

    ''' <summary>
    ''' This is not routed by CurrentMainWorkingTool: flood fill and magic fill always get the same
    ''' continuous-pattern flag, so the two stay in step whichever tool is active.
    ''' </summary>
    Private Sub TsBtnFloodFillAsContinuesPattern_ToggleStateChanged(sender As System.Object, e As Telerik.WinControls.UI.StateChangedEventArgs) Handles TsBtnFloodFillAsContinuesPattern.ToggleStateChanged
        ToolPropetries_FloodFill.FillAsContinuesPattren = IIf(TsBtnFloodFillAsContinuesPattern.ToggleState = ToggleState.On, True, False)
        Properties_FloodFill = ToolPropetries_FloodFill
        ToolPropetries_MagicFill.FillAsContinuesPattren = IIf(TsBtnFloodFillAsContinuesPattern.ToggleState = ToggleState.On, True, False)
        Properties_MagicFill = ToolPropetries_MagicFill
    End Sub

    ''' <summary>
    ''' Fill anti-alias is stored as the integer 1 for on and 0 for off, in both flood fill and
    ''' magic fill. The path selection tools keep a separate anti-alias value, set by the
    ''' TsMenuPathSelectionAntiAlias handlers, and those handlers leave these two objects alone.
    ''' </summary>
    Private Sub TsMenuFloodFillAntiAliasON_Click(sender As System.Object, e As System.EventArgs) Handles TsMenuFloodFillAntiAliasON.Click
        ToolPropetries_FloodFill.WandAntiAlias = 1
        Properties_FloodFill = ToolPropetries_FloodFill
        ToolPropetries_MagicFill.WandAntiAlias = 1
        Properties_MagicFill = ToolPropetries_MagicFill

        TsBtnFloodFillAntiAlias.ImageKey = TsMenuFloodFillAntiAliasON.ImageKey
    End Sub

    ''' <summary>
    ''' Mirrors the ON handler, writing 0 to the same two objects and showing the OFF item's image
    ''' on the button.
    ''' </summary>
    Private Sub TsMenuFloodFillAntiAliasOFF_Click(sender As System.Object, e As System.EventArgs) Handles TsMenuFloodFillAntiAliasOFF.Click
        ToolPropetries_FloodFill.WandAntiAlias = 0
        Properties_FloodFill = ToolPropetries_FloodFill
        ToolPropetries_MagicFill.WandAntiAlias = 0
        Properties_MagicFill = ToolPropetries_MagicFill

        TsBtnFloodFillAntiAlias.ImageKey = TsMenuFloodFillAntiAliasOFF.ImageKey
    End Sub


    ''' <summary>
    ''' The super wand and the magic fill share this tolerance, separate from CtlMagicWandTolerance,
    ''' and it is not switched by CurrentMainWorkingTool.
    ''' </summary>
    Private Sub CtlSuperWandTolerance_PopupNewValueSelected(l_NewValue As System.Single) Handles CtlSuperWandTolerance.PopupNewValueSelected
        ' CInt rounds before storing, so a popup value of 12.5 becomes 12 in both the super wand
        ' and the magic fill.
        ToolPropetries_SuperWandSelection.WandTolerance = CInt(l_NewValue)
        Properties_SuperWand = ToolPropetries_SuperWandSelection
        ToolPropetries_MagicFill.WandTolerance = CInt(l_NewValue)
        Properties_MagicFill = ToolPropetries_MagicFill
    End Sub

    ''' <summary>
    ''' Unlike TSBtnMagicWandSelectOnlyContour, this button always targets the super wand, whatever
    ''' the current tool is, using the same On-only mapping.
    ''' </summary>
    Private Sub TSBtnSuperWandSelectOnlyContour_ToggleStateChanged(sender As System.Object, e As System.EventArgs) Handles TSBtnSuperWandSelectOnlyContour.ToggleStateChanged
        ToolPropetries_SuperWandSelection.WandSelectContourOnly = IIf(TSBtnSuperWandSelectOnlyContour.ToggleState = ToggleState.On, True, False)
        Properties_SuperWand = ToolPropetries_SuperWandSelection
    End Sub

    ''' <summary>
    ''' Precondition: CurrentMainWorkingTool must be MagicWant or FloodFill, because for any other
    ''' tool l_MagicWand stays Nothing when its members are read below. The method copies stored
    ''' values into the shared controls, the reverse of the handlers above.
    ''' </summary>
    Private Sub SyncMagicWandAndFloodFillToolbarInterface()
        Dim l_MagicWand As MagicWandSelectionToolProperties = Nothing
        Select Case CurrentMainWorkingTool
            Case EditingToolType.MagicWant
                l_MagicWand = ToolPropetries_MagicWandSelection
            Case EditingToolType.FloodFill
                l_MagicWand = ToolPropetries_FloodFill
        End Select

        ' The super wand's tolerance lives in CtlSuperWandTolerance and is not synced here; only
        ' the shared wand tolerance control is set.
        CtlMagicWandTolerance.Value = l_MagicWand.WandTolerance
        ' Each Select Case copies the image key of the menu item that matches the stored value
        ' onto the drop-down button. A value with no matching Case leaves the button's current
        ' image as it was.
        Select Case l_MagicWand.WandMatchMode
            Case MagiWandMatchMode.ByLumosity
                TSBtnMagicWandMatchMode.ImageKey = TSMenuMagicWandMatchModeBrightness.ImageKey
            Case MagiWandMatchMode.ByRGB
                TSBtnMagicWandMatchMode.ImageKey = TSMenuMagicWandMatchModeRGB.ImageKey
            Case MagiWandMatchMode.ByHUE
                TSBtnMagicWandMatchMode.ImageKey = TSMenuMagicWandMatchModeHue.ImageKey
        End Select

        Select Case l_MagicWand.WandSelectAreaBy
            Case MagicWandSelectAreaMode.ScanAllLayerAndDrawingLayer
                TSBtnMagicWandSelectMode.ImageKey = TSMenuMagicWandAutoDetectLayer.ImageKey
            Case MagicWandSelectAreaMode.ActiveObject
                TSBtnMagicWandSelectMode.ImageKey = TSMenuMagicWandActiveOrSelectedLayers.ImageKey
            Case MagicWandSelectAreaMode.EntireImage
                TSBtnMagicWandSelectMode.ImageKey = TSMenuMagicWandEntireImage.ImageKey
        End Select


        Select Case l_MagicWand.WandSelectMethod
            Case MagicWandSelectAreaMethod.Normal
                TSBtnMagicWandScanMethod.ImageKey = TSMenuMagicWandScanNormal.ImageKey
            Case MagicWandSelectAreaMethod.AllPixels
                TSBtnMagicWandScanMethod.ImageKey = TSMenuMagicWandScanAllPixels.ImageKey
            Case MagicWandSelectAreaMethod.SuperFill
                TSBtnMagicWandScanMethod.ImageKey = TSMenuMagicWandSuper.ImageKey
        End Select


        CtlMagicWandFillHoles.Value = l_MagicWand.WandCloseHolesTreshHold


        ' IIf maps True to On and False to Off, the reverse of the mapping the contour toggle
        ' handler uses when it stores the flag.
        TSBtnMagicWandSelectOnlyContour.ToggleState = (IIf(l_MagicWand.WandSelectContourOnly, ToggleState.On, ToggleState.Off))
    End Sub

    ''' <summary>
    ''' One feather value goes to all five selection tools. Standard, custom area and brush area use
    ''' Selection* fields (the standard tool's is SelectionShapeFeatherLevel), and the two wands use
    ''' WandFeatherLevel. Flood fill and magic fill are not changed. CInt rounds first, so 4.5 is
    ''' stored as 4.
    ''' </summary>
    Private Sub CtlSelectionPathFeather_PopupNewValueSelected(l_NewValue As System.Single) Handles CtlSelectionPathFeather.PopupNewValueSelected
        ToolPropetries_StandardSelection.SelectionShapeFeatherLevel = CInt(l_NewValue)
        Properties_StandardSelection = ToolPropetries_StandardSelection

        ToolPropetries_CustomAreaSelection.SelectionFeatherLevel = CInt(l_NewValue)
        Properties_CustomAreaSelection = ToolPropetries_CustomAreaSelection

        ToolPropetries_BrushAreaSelection.SelectionFeatherLevel = CInt(l_NewValue)
        ' The brush area tool's write-back member is spelled Propetries_BrushAreaSelection, unlike
        ' its neighbours; this same name is used in every fan-out handler below.
        Propetries_BrushAreaSelection = ToolPropetries_BrushAreaSelection

        ToolPropetries_MagicWandSelection.WandFeatherLevel = CInt(l_NewValue)
        Properties_MagicWand = ToolPropetries_MagicWandSelection

        ToolPropetries_SuperWandSelection.WandFeatherLevel = CInt(l_NewValue)
        Properties_SuperWand = ToolPropetries_SuperWandSelection
    End Sub

    ''' <summary>
    ''' Uses the same five-tool fan-out as the feather handler, with 0 meaning off. The chosen menu
    ''' item's image key is copied to the drop-down button only after all five objects are written.
    ''' </summary>
    Private Sub TsMenuPathSelectionAntiAliasOFF_Click(sender As System.Object, e As System.EventArgs) Handles TsMenuPathSelectionAntiAliasOFF.Click
        ToolPropetries_StandardSelection.SelectionAntiAlias = 0
        Properties_StandardSelection = ToolPropetries_StandardSelection
        ToolPropetries_CustomAreaSelection.SelectionAntiAlias = 0
        Properties_CustomAreaSelection = ToolPropetries_CustomAreaSelection
        ToolPropetries_BrushAreaSelection.SelectionAntiAlias = 0
        Propetries_BrushAreaSelection = ToolPropetries_BrushAreaSelection


        ToolPropetries_MagicWandSelection.WandAntiAlias = 0
        Properties_MagicWand = ToolPropetries_MagicWandSelection
        ToolPropetries_SuperWandSelection.WandAntiAlias = 0
        Properties_SuperWand = ToolPropetries_SuperWandSelection

        TsBtnPathSelectionAntiAlias.ImageKey = TsMenuPathSelectionAntiAliasOFF.ImageKey
    End Sub

    ''' <summary>
    ''' Mirrors the OFF handler, writing 1 to the same five objects.
    ''' </summary>
    Private Sub TsMenuPathSelectionAntiAliasON_Click(sender As System.Object, e As System.EventArgs) Handles TsMenuPathSelectionAntiAliasON.Click
        ToolPropetries_StandardSelection.SelectionAntiAlias = 1
        Properties_StandardSelection = ToolPropetries_StandardSelection
        ToolPropetries_CustomAreaSelection.SelectionAntiAlias = 1
        Properties_CustomAreaSelection = ToolPropetries_CustomAreaSelection
        ToolPropetries_BrushAreaSelection.SelectionAntiAlias = 1
        Propetries_BrushAreaSelection = ToolPropetries_BrushAreaSelection

        ToolPropetries_MagicWandSelection.WandAntiAlias = 1
        Properties_MagicWand = ToolPropetries_MagicWandSelection
        ToolPropetries_SuperWandSelection.WandAntiAlias = 1
        Properties_SuperWand = ToolPropetries_SuperWandSelection

        TsBtnPathSelectionAntiAlias.ImageKey = TsMenuPathSelectionAntiAliasON.ImageKey
    End Sub

    ''' <summary>
    ''' Feather mode is an integer flag, 1 for sharp and 0 for smooth, written to all five selection
    ''' tools. A selection tool added to the feather fan-out needs a matching line in each of these
    ''' mode handlers so the tools stay in agreement.
    ''' </summary>
    Private Sub TSMenuSelectionPathSharpFeather_Click(sender As System.Object, e As System.EventArgs) Handles TSMenuSelectionPathSharpFeather.Click
        ToolPropetries_StandardSelection.SelectionSharpFeather = 1
        Properties_StandardSelection = ToolPropetries_StandardSelection
        ToolPropetries_CustomAreaSelection.SelectionSharpFeather = 1
        Properties_CustomAreaSelection = ToolPropetries_CustomAreaSelection
        ToolPropetries_BrushAreaSelection.SelectionSharpFeather = 1
        Propetries_BrushAreaSelection = ToolPropetries_BrushAreaSelection


        ToolPropetries_MagicWandSelection.WandSharpFeather = 1
        Properties_MagicWand = ToolPropetries_MagicWandSelection
        ToolPropetries_SuperWandSelection.WandSharpFeather = 1
        Properties_SuperWand = ToolPropetries_SuperWandSelection

        TSBtnSelectionPathFeatherMode.ImageKey = TSMenuSelectionPathSharpFeather.ImageKey
    End Sub

    ''' <summary>
    ''' Mirrors the sharp handler, writing 0 to the same five objects.
    ''' </summary>
    Private Sub TSMenuSelectionPathSmoothFeather_Click(sender As System.Object, e As System.EventArgs) Handles TSMenuSelectionPathSmoothFeather.Click
        ToolPropetries_StandardSelection.SelectionSharpFeather = 0
        Properties_StandardSelection = ToolPropetries_StandardSelection
        ToolPropetries_CustomAreaSelection.SelectionSharpFeather = 0
        Properties_CustomAreaSelection = ToolPropetries_CustomAreaSelection
        ToolPropetries_BrushAreaSelection.SelectionSharpFeather = 0
        Propetries_BrushAreaSelection = ToolPropetries_BrushAreaSelection


        ToolPropetries_MagicWandSelection.WandSharpFeather = 0
        Properties_MagicWand = ToolPropetries_MagicWandSelection
        ToolPropetries_SuperWandSelection.WandSharpFeather = 0
        Properties_SuperWand = ToolPropetries_SuperWandSelection

        TSBtnSelectionPathFeatherMode.ImageKey = TSMenuSelectionPathSmoothFeather.ImageKey
    End Sub


    ''' <summary>
    ''' After this handler runs, all five selection tools hold the same keyboard mode, so switching
    ''' between them keeps the chosen mode.
    ''' </summary>
    Private Sub TsBtnPathSelectionModeKeyboard_Click(sender As System.Object, e As System.EventArgs) Handles TsBtnPathSelectionModeKeyboard.Click
        ToolPropetries_StandardSelection.SelectionMode = SelectAreaMode.ByKeyBoard
        Properties_StandardSelection = ToolPropetries_StandardSelection
        ToolPropetries_CustomAreaSelection.SelectionMode = SelectAreaMode.ByKeyBoard
        Properties_CustomAreaSelection = ToolPropetries_CustomAreaSelection
        ToolPropetries_BrushAreaSelection.SelectionMode = SelectAreaMode.ByKeyBoard
        Propetries_BrushAreaSelection = ToolPropetries_BrushAreaSelection

        ToolPropetries_MagicWandSelection.WandSelectionMode = SelectAreaMode.ByKeyBoard
        Properties_MagicWand = ToolPropetries_MagicWandSelection
        ToolPropetries_SuperWandSelection.WandSelectionMode = SelectAreaMode.ByKeyBoard
        Properties_SuperWand = ToolPropetries_SuperWandSelection

        TsBtnPathSelectionMode.ImageKey = TsBtnPathSelectionModeKeyboard.ImageKey
        ' This reassignment must come after the mode fields are written, so the
        ' CurrentMainWorkingTool setter runs again with the new mode already in place.
        CurrentMainWorkingTool = CurrentMainWorkingTool 'to auto change cursor if needed
    End Sub

    ''' <summary>
    ''' Uses the same five-tool fan-out and setter re-run as the keyboard handler, with
    ''' SelectAreaMode.Add.
    ''' </summary>
    Private Sub TsBtnPathSelectionModeAdd_Click(sender As System.Object, e As System.EventArgs) Handles TsBtnPathSelectionModeAdd.Click
        ToolPropetries_StandardSelection.SelectionMode = SelectAreaMode.Add
        Properties_StandardSelection = ToolPropetries_StandardSelection
        ToolPropetries_CustomAreaSelection.SelectionMode = SelectAreaMode.Add
        Properties_CustomAreaSelection = ToolPropetries_CustomAreaSelection
        ToolPropetries_BrushAreaSelection.SelectionMode = SelectAreaMode.Add
        Propetries_BrushAreaSelection = ToolPropetries_BrushAreaSelection

        ToolPropetries_MagicWandSelection.WandSelectionMode = SelectAreaMode.Add
        Properties_MagicWand = ToolPropetries_MagicWandSelection
        ToolPropetries_SuperWandSelection.WandSelectionMode = SelectAreaMode.Add
        Properties_SuperWand = ToolPropetries_SuperWandSelection


        TsBtnPathSelectionMode.ImageKey = TsBtnPathSelectionModeAdd.ImageKey
        CurrentMainWorkingTool = CurrentMainWorkingTool 'to auto change cursor if needed
    End Sub

    ''' <summary>
    ''' Uses the same five-tool fan-out and setter re-run, with SelectAreaMode.Sub.
    ''' </summary>
    Private Sub TsBtnPathSelectionModeSub_Click(sender As System.Object, e As System.EventArgs) Handles TsBtnPathSelectionModeSub.Click
        ToolPropetries_StandardSelection.SelectionMode = SelectAreaMode.Sub
        Properties_StandardSelection = ToolPropetries_StandardSelection
        ToolPropetries_CustomAreaSelection.SelectionMode = SelectAreaMode.Sub
        Properties_CustomAreaSelection = ToolPropetries_CustomAreaSelection
        ToolPropetries_BrushAreaSelection.SelectionMode = SelectAreaMode.Sub
        Propetries_BrushAreaSelection = ToolPropetries_BrushAreaSelection

        ToolPropetries_MagicWandSelection.WandSelectionMode = SelectAreaMode.Sub
        Properties_MagicWand = ToolPropetries_MagicWandSelection
        ToolPropetries_SuperWandSelection.WandSelectionMode = SelectAreaMode.Sub
        Properties_SuperWand = ToolPropetries_SuperWandSelection

        TsBtnPathSelectionMode.ImageKey = TsBtnPathSelectionModeSub.ImageKey
        CurrentMainWorkingTool = CurrentMainWorkingTool 'to auto change cursor if needed
    End Sub


    ''' <summary>
    ''' The item states are recomputed each time the Selections menu opens, so they follow whichever
    ''' image is active at that moment. With no active image, every item listed below is disabled.
    ''' Select All is not touched here.
    ''' </summary>
    Private Sub MenuSelections_DropDownOpening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles MenuSelections.DropDownOpening
        Dim l_HasSelectedArea = False
        If ActiveCtlPPPImage IsNot Nothing Then
            ' SelectedArea is read as a Boolean that says whether the active image currently has a
            ' selection.
            l_HasSelectedArea = ActiveCtlPPPImage.SelectedArea
        Else
            l_HasSelectedArea = False
        End If

        MenuSelectNone.Enabled = l_HasSelectedArea
        MenuSelectionInvert.Enabled = l_HasSelectedArea
        MenuCropSelection.Enabled = l_HasSelectedArea
        MenuHideSelection.Enabled = l_HasSelectedArea
        MenuSelectedAreaDelOptions.Enabled = l_HasSelectedArea


        ' These three items are also set by the delete-options handler below, which uses the same
        ' SelectedArea test.
        MenuSelectionsDeleteSelectedArea.Enabled = l_HasSelectedArea
        MenuSelectionsClearSelectedAreaFillForeStyle.Enabled = l_HasSelectedArea
        MenuSelectionsClearSelectedAreaFillBGStyle.Enabled = l_HasSelectedArea


        MenuSelectionResize.Enabled = l_HasSelectedArea
        MenuSelectionRotate.Enabled = l_HasSelectedArea
        MenuSelectionExpandContract.Enabled = l_HasSelectedArea
        MenuSelectionFindContour.Enabled = l_HasSelectedArea
        MenuSelectionFeather.Enabled = l_HasSelectedArea
        MenuSelectionAntialias.Enabled = l_HasSelectedArea
        MenuSelectLayersImage.Enabled = l_HasSelectedArea
        MenuSelectLayersTransAreas.Enabled = l_HasSelectedArea

        MenuCreateMaskFromSelection.Enabled = l_HasSelectedArea
    End Sub

    ''' <summary>
    ''' One handler serves the toolbar button, the main menu and the popup menu; with no active
    ''' image the click does nothing.
    ''' </summary>
    Private Sub TSBtnSelectAll_Click(sender As System.Object, e As System.EventArgs) Handles TSBtnSelectAll.Click, MenuSelectAll.Click, MenuPUSelectAll.Click
        If ActiveCtlPPPImage IsNot Nothing Then
            ActiveCtlPPPImage.SelectAllArea(True, True)
        End If
    End Sub
    ''' <summary>
    ''' Follows the same pattern as Select All: three click sources, and no action when no image is
    ''' active.
    ''' </summary>
    Private Sub TSBtnSelectNone_Click(sender As System.Object, e As System.EventArgs) Handles TSBtnSelectNone.Click, MenuSelectNone.Click, MenuPUSelectNone.Click
        If ActiveCtlPPPImage IsNot Nothing Then
            ActiveCtlPPPImage.SelectNoneArea(True, True)
        End If
    End Sub
    ''' <summary>
    ''' Follows the same pattern: three click sources, and inverting is skipped when no image is
    ''' active.
    ''' </summary>
    Private Sub TSBtnSelectInvert_Click(sender As System.Object, e As System.EventArgs) Handles TSBtnSelectInvert.Click, MenuSelectionInvert.Click, MenuPUSelectionInvert.Click
        If ActiveCtlPPPImage IsNot Nothing Then
            ActiveCtlPPPImage.SelectionInvert(True, True)
        End If
    End Sub
    ''' <summary>
    ''' Serves the main and popup crop items; the crop runs only on the active image.
    ''' </summary>
    Private Sub MenuCropSelection_Click(sender As System.Object, e As System.EventArgs) Handles MenuCropSelection.Click, MenuPUCropSelection.Click
        If ActiveCtlPPPImage IsNot Nothing Then
            ActiveCtlPPPImage.CropSelectedArea(True, True, True)
        End If
    End Sub

    ''' <summary>
    ''' The setter stores the flag and pushes it to every FrmImage open at the moment of the set. A
    ''' FrmImage opened later is not updated by this setter.
    ''' </summary>
    Public Property HideSelectionAreaMarks() As Boolean
        Get
            Return l_HideSelectionAreaMarks
        End Get
        Set(ByVal value As Boolean)
            l_HideSelectionAreaMarks = value
            Dim TmpIm As FrmImage
            Dim cFrm As Form
            ' Application.OpenForms lists the forms currently open, so the type test skips the
            ' main form and any other form that is not an image window.
            For Each cFrm In Application.OpenForms()
                If TypeOf cFrm Is FrmImage Then
                    TmpIm = cFrm
                    TmpIm.CtlPPPImager1.HideSelectionAreaMarks = l_HideSelectionAreaMarks
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Flips the stored flag and shows the result as the menu check mark, so after a click the
    ''' check always matches the property.
    ''' </summary>
    Private Sub MenuHideSelection_Click(sender As System.Object, e As System.EventArgs) Handles MenuHideSelection.Click
        HideSelectionAreaMarks = Not HideSelectionAreaMarks
        MenuHideSelection.IsChecked = HideSelectionAreaMarks
    End Sub

    'sel options
    Private Sub TSBtnSelectedAreaDelOptions_Click(sender As System.Object, e As System.EventArgs) Handles TSBtnSelectedAreaDelOptions.Click, MenuSelectedAreaDelOptions.DropDownOpened, MenuPUSelectedAreaDelOptions.DropDownOpened
        ' Handles both the toolbar button click and the opening of the two delete-options
        ' drop-downs. It sets the delete, foreground-fill and background-fill items in the main,
        ' popup and Rad menus from one test. With no active image, nothing changes and the items
        ' keep their previous states, unlike MenuSelections_DropDownOpening, which disables them.
        If ActiveCtlPPPImage IsNot Nothing Then

            If ActiveCtlPPPImage.SelectedArea Then
                MenuSelectionsDeleteSelectedArea.Enabled = True
                MenuSelectionsClearSelectedAreaFillForeStyle.Enabled = True
                MenuSelectionsClearSelectedAreaFillBGStyle.Enabled = True
                MenuPUSelectionsDeleteSelectedArea.Enabled = True
                MenuPUSelectionsClearSelectedAreaFillForeStyle.Enabled = True
                MenuPUSelectionsClearSelectedAreaFillBGStyle.Enabled = True

                RadMenuDeleteSelectedArea.Enabled = True
                RadMenuClearSelectedAreaFillForeStyle.Enabled = True
                RadMenuClearSelectedAreaFillBGStyle.Enabled = True

            Else

                MenuSelectionsDeleteSelectedArea.Enabled = False
                MenuSelectionsClearSelectedAreaFillForeStyle.Enabled = False
                MenuSelectionsClearSelectedAreaFillBGStyle.Enabled = False
                MenuPUSelectionsDeleteSelectedArea.Enabled = False
                MenuPUSelectionsClearSelectedAreaFillForeStyle.Enabled = False
                MenuPUSelectionsClearSelectedAreaFillBGStyle.Enabled = False

                RadMenuDeleteSelectedArea.Enabled = False
                RadMenuClearSelectedAreaFillForeStyle.Enabled = False
                RadMenuClearSelectedAreaFillBGStyle.Enabled = False

            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same SelectedArea test to the three selected-area items of the delete-objects
    ''' drop-down. With no active image, they keep their previous states.
    ''' </summary>
    Private Sub TSBtnDeleteObjectsDropdown_Click(sender As System.Object, e As System.EventArgs) Handles TSBtnDeleteObjectsDropdown.Click
        If ActiveCtlPPPImage IsNot Nothing Then

            If ActiveCtlPPPImage.SelectedArea Then
                RadMenuDeleteSelectedAreaFromDeleteObjects.Enabled = True
                RadMenuFillSelectedAreaWithForeStyleFromDeleteObjects.Enabled = True
                RadMenuFillSelectedAreaWithBGStyleFromDeleteObjects.Enabled = True
            Else
                RadMenuDeleteSelectedAreaFromDeleteObjects.Enabled = False
                RadMenuFillSelectedAreaWithForeStyleFromDeleteObjects.Enabled = False
                RadMenuFillSelectedAreaWithBGStyleFromDeleteObjects.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each of these five menu commands passes one SelecionCommandInterfaceType value to
    ''' RunSelectionCommandViaUserInterface on the active image; only that value differs.
    ''' </summary>
    Private Sub MenuSelectionResize_Click(sender As System.Object, e As System.EventArgs) Handles MenuSelectionResize.Click
        If ActiveCtlPPPImage IsNot Nothing Then
            ActiveCtlPPPImage.RunSelectionCommandViaUserInterface(SelecionCommandInterfaceType.ResizeSelection)
        End If
    End Sub

    Private Sub MenuSelectionRotate_Click(sender As System.Object, e As System.EventArgs) Handles MenuSelectionRotate.Click
        If ActiveCtlPPPImage IsNot Nothing Then
            ActiveCtlPPPImage.RunSelectionCommandViaUserInterface(SelecionCommandInterfaceType.RotateSelection)
        End If
    End Sub

    Private Sub MenuSelectionExpandContract_Click(sender As System.Object, e As System.EventArgs) Handles MenuSelectionExpandContract.Click
        If ActiveCtlPPPImage IsNot Nothing Then
            ActiveCtlPPPImage.RunSelectionCommandViaUserInterface(SelecionCommandInterfaceType.ExpandContract)
        End If
    End Sub

    Private Sub MenuSelectionFindContour_Click(sender As System.Object, e As System.EventArgs) Handles MenuSelectionFindContour.Click
        If ActiveCtlPPPImage IsNot Nothing Then
            ActiveCtlPPPImage.RunSelectionCommandViaUserInterface(SelecionCommandInterfaceType.FindContour)
        End If
    End Sub

    Private Sub MenuSelectionFeather_Click(sender As System.Object, e As System.EventArgs) Handles MenuSelectionFeather.Click
        If ActiveCtlPPPImage IsNot Nothing Then
            ActiveCtlPPPImage.RunSelectionCommandViaUserInterface(SelecionCommandInterfaceType.FeatherSelection)
        End If
    End Sub

    ''' <summary>
    ''' The anti-alias item goes through SelectionContractExpandFeatherCountor, the same entry point
    ''' as the two layer-selection items below. It differs only in the action type, here the
    ''' expand-one-pixel general action with an amount of 0.
    ''' </summary>
    Private Sub MenuSelectionAntialias_Click(sender As System.Object, e As System.EventArgs) Handles MenuSelectionAntialias.Click
        If ActiveCtlPPPImage IsNot Nothing Then
            ' TmpHour is constructed before the selection call starts and is not otherwise used in
            ' this method.
            Dim TmpHour As New ClsHourGlass
            ActiveCtlPPPImage.SelectionContractExpandFeatherCountor(True, GeneralActionTypes.gatGeneralOptionActionSelectAreaExapandSelectionOnePixel, 0, True)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same call as the anti-alias item, with the select-layer-objects action and an
    ''' amount of 0.
    ''' </summary>
    Private Sub MenuSelectLayersImage_Click(sender As System.Object, e As System.EventArgs) Handles MenuSelectLayersImage.Click
        If ActiveCtlPPPImage IsNot Nothing Then
            Dim TmpHour As New ClsHourGlass
            ActiveCtlPPPImage.SelectionContractExpandFeatherCountor(True, GeneralActionTypes.gatGeneralOptionActionSelectAreaSelectLayerObjects, 0, True)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same call again, with the select-layer-transparent-areas action.
    ''' </summary>
    Private Sub MenuSelectLayersTransAreas_Click(sender As System.Object, e As System.EventArgs) Handles MenuSelectLayersTransAreas.Click
        If ActiveCtlPPPImage IsNot Nothing Then
            Dim TmpHour As New ClsHourGlass
            ActiveCtlPPPImage.SelectionContractExpandFeatherCountor(True, GeneralActionTypes.gatGeneralOptionActionSelectAreaSelectLayerTransparentAreas, 0, True)
        End If
    End Sub

    ''' <summary>
    ''' The first argument is the only difference from the Hide handler: True here, False there.
    ''' Each handler serves two menu items.
    ''' </summary>
    Private Sub MenuCreateMaskFromSelectionShow_Click(sender As System.Object, e As System.EventArgs) Handles MenuCreateMaskFromSelectionShow.Click, MenuCreateMaskFromSelectionShow1.Click
        If ActiveCtlPPPImage IsNot Nothing Then
            ActiveCtlPPPImage.SetObjectAlphaMaskCreateFromSelection(True, True, True)
        End If
    End Sub

    Private Sub MenuCreateMaskFromSelectionHide_Click(sender As System.Object, e As System.EventArgs) Handles MenuCreateMaskFromSelectionHide.Click, MenuCreateMaskFromSelectionHide1.Click
        If ActiveCtlPPPImage IsNot Nothing Then
            ActiveCtlPPPImage.SetObjectAlphaMaskCreateFromSelection(False, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Any exception from the delete is shown to the user as its message text alone and is not
    ''' rethrown, so a failed delete returns control to the form instead of ending the handler with
    ''' an unhandled error.
    ''' </summary>
    Private Sub RadMenuDeleteObjects_Click(sender As System.Object, e As System.EventArgs) Handles RadMenuDeleteObjects.Click
        If ActiveCtlPPPImage IsNot Nothing Then
            Try
                ActiveCtlPPPImage.DeleteActiveAndSelectedObjects(True, True)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly)
            End Try
        End If
    End Sub
End Class
