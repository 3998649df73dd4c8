' Wires the active image control's requests and notifications to the form, and turns toolbar and
' submenu clicks into the current editing tool. Brush-request events are answered by handing back
' brush objects the form holds, so every request of one kind gets the same shared instance.
' Colour-sampler events push the picked colour into the fore or back style picker and into two
' preview text boxes. Tool handlers follow one pattern: call UncheckAllTools, then set
' CurrentMainWorkingTool, CurrentMainWorkingToolExtraInterface and any tool-property flags, then
' check the parent split button through ToggleTransformButton. Submenu items also become the
' parent button's DefaultItem, and some of them first pass a freeware feature check.
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports PosIpCtl_2010

Partial Public Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

#Region "Images Events"

    ''' <summary>
    ''' The imager raises this event with a ByRef brush and uses whatever the handler writes into
    ''' it. Assigning the form's buffered eraser brush hands back that object itself, not a new one.
    ''' The five handlers below work the same way, each for its own brush kind.
    ''' </summary>
    Private Sub ActiveCtlPPPImage_EraserBrushNeeded(ByRef pEraserBrush As ClsPaintBrush) Handles ActiveCtlPPPImage.EraserBrushNeeded

        pEraserBrush = IdlBfr_VOBJEraserBrush

    End Sub
    Private Sub ActiveCtlPPPImage_CloneBrushNeeded(ByRef pCloneBrush As ClsPaintBrush) Handles ActiveCtlPPPImage.CloneBrushNeeded

        pCloneBrush = IdlBfr_VOBJCloneBrush

    End Sub

    Private Sub RecoveryBrushNeeded(ByRef pRecoveryBrush As ClsPaintBrush) Handles ActiveCtlPPPImage.RecoveryBrushNeeded

        pRecoveryBrush = IdlBfr_VOBJRecoveryBrush

    End Sub

    Private Sub MagicRecoveryBrushNeeded(ByRef pMagicRecoveryBrush As ClsPaintBrush) Handles ActiveCtlPPPImage.MagicRecoveryBrushNeeded

        pMagicRecoveryBrush = IdlBfr_VOBJMagicRecoveryBrush

    End Sub

    Private Sub FacialRecoveryBrushNeeded(ByRef pFacialRecoveryBrush As ClsPaintBrush) Handles ActiveCtlPPPImage.FacialRecoveryBrushNeeded

        pFacialRecoveryBrush = IdlBfr_VOBJFacialRecoveryBrush

    End Sub

    Private Sub RefineRecoveryBrushNeeded(ByRef pRefinerRecoveryBrush As ClsPaintBrush) Handles ActiveCtlPPPImage.RefineRecoveryBrushNeeded

        pRefinerRecoveryBrush = IdlBfr_VOBJRefinerBrush

    End Sub
    ''' <summary>
    ''' After a bitmap file is dragged into the current image, AutoSelectTool runs so the active
    ''' tool can follow the newly added content.
    ''' </summary>
    Private Sub ActiveCtlPPPImage_NewDraggedBitmapFileAddedIntoCurrentImage() Handles ActiveCtlPPPImage.NewDraggedBitmapFileAddedIntoCurrentImage

        AutoSelectTool()

    End Sub

    ''' <summary>
    ''' Left click sets the foreground style and right click sets the background style. The picked
    ''' colour, with its alpha, becomes a solid fill. It is also written out as text in the sampler
    ''' preview box, and the text colour is chosen so it stays readable on that background.
    ''' </summary>
    Private Sub ActiveCtlPPPImage_ColorSamplerPicked(ByVal PickedColor As System.Drawing.Color, ByVal MouseRightClicked As Boolean) Handles ActiveCtlPPPImage.ColorSamplerPicked

        ' A temporary style set to solid colour fill. It is only used as the source for
        ' CloneStyleTo, so the picker's own style objects receive the values without being
        ' replaced.
        Dim lTempStyleHolder As New Cls2010Styles(True)
        lTempStyleHolder.PosStyleType_SelectedStyle = MdlPosStyler.PosStyleType.PosSolidColorFill
        lTempStyleHolder.PosStyleType_m_SolidColor = PickedColor
        lTempStyleHolder.PosStyleType_m_Alpha = PickedColor.A


        ' IIf evaluates both pickers and returns Object; the result is converted to CtlStylePicker
        ' here. MouseRightClicked = True selects the back picker.
        Dim lTempStylePicker As CtlStylePicker = IIf(MouseRightClicked, CtlStyleBackPicker, CtlStyleForePicker)

        ' The idle default style and the active style are both overwritten, so the new colour
        ' holds for the current edit and as the default afterwards.
        Dim l_Style As Cls2010Styles = lTempStylePicker.DefaultIdleStyle
        lTempStyleHolder.CloneStyleTo(l_Style)

        Dim l_Style2 As Cls2010Styles = lTempStylePicker.ActiveStyle
        lTempStyleHolder.CloneStyleTo(l_Style2)

        ' Runs only after both styles are cloned, so the update sees the new solid colour.
        lTempStylePicker.UpdateDesObjStyle(True)

        l_Style = Nothing
        l_Style2 = Nothing

        ' Opaque colours leave alpha out of the text. For example, (255,10,20,30) gives
        ' "RGB:10,20,30", while alpha 128 gives "RGBA:10,20,30,128".
        Dim lColorCode As String = ""
        If PickedColor.A = 255 Then
            lColorCode = "RGB:" & PickedColor.R & "," & PickedColor.G & "," & PickedColor.B
        Else
            lColorCode = "RGBA:" & PickedColor.R & "," & PickedColor.G & "," & PickedColor.B & "," & PickedColor.A
        End If

        ' The final text is the HTML form of the colour followed by the numeric form in
        ' parentheses.
        lColorCode = System.Drawing.ColorTranslator.ToHtml(PickedColor) & " (" & lColorCode & ")"

        ' R, G and B are Byte values. CInt on the first operand makes the sum an Integer, so
        ' 200+200+200 = 600 does not overflow Byte. The average is then 600/3 = 200.
        Dim l_Luminosity As Double = (CInt(PickedColor.R) + PickedColor.G + PickedColor.B) / 3

        ' The threshold is 92 on the 0–255 scale. For example, (100,50,30) averages 60, which is
        ' below 92, so the text is white. (120,120,120) averages 120, so the text is black.
        If l_Luminosity < 92 Then
            TextBoxSamplerPreview.ForeColor = Color.White
        Else
            TextBoxSamplerPreview.ForeColor = Color.Black
        End If

        TextBoxSamplerPreview.Text = lColorCode
        ' A new Arial 7 font is only created when the current size differs, so repeated picks
        ' reuse the existing font.
        If TextBoxSamplerPreview.Font.Size <> 7 Then TextBoxSamplerPreview.Font = New Font("Arial", 7)
        ' FromArgb(255, colour) keeps RGB and forces full opacity, so a translucent pick still
        ' shows its solid hue behind the text.
        TextBoxSamplerPreview.BackColor = System.Drawing.Color.FromArgb(255, PickedColor)
        TextBoxSamplerPreview.Refresh()

    End Sub

    ''' <summary>
    ''' Unlike the picked event, this only recolours the snapshot box, opaque as above, and touches
    ''' neither the style pickers nor the text.
    ''' </summary>
    Private Sub ActiveCtlPPPImage_ColorSamplerPreview(ByVal PickedColor As System.Drawing.Color) Handles ActiveCtlPPPImage.ColorSamplerPreview

        TextBoxSamplerSnapshot.BackColor = System.Drawing.Color.FromArgb(255, PickedColor)
        TextBoxSamplerSnapshot.Refresh()

    End Sub
    ''' <summary>
    ''' The layer manager's effects panel is refreshed so it matches effects the user changed on the
    ''' image itself.
    ''' </summary>
    Private Sub ActiveCtlPPPImage_VectorialEffectsChangedViaUserInterface() Handles ActiveCtlPPPImage.VectorialEffectsChangedViaUserInterface

        CtlLayersManage1.UpdateEffectsPanel()

    End Sub

    ''' <summary>
    ''' Shows the general context menu at a screen point. The selection-related items are enabled
    ''' only while the image reports a selected area. Both MenuType branches are empty, so every
    ''' menu type shows the same menu.
    ''' </summary>
    Private Sub ActiveCtlPPPImage_PopupContextMenuGeneral(ByVal PopupScreenPoint As System.Drawing.Point, ByVal MenuType As CtlPPPImager.PopupMenuType) Handles ActiveCtlPPPImage.PopupContextMenuGeneral

        ' Without an active image there is nothing to read SelectedArea from, so no menu is shown.
        If (ActiveCtlPPPImage Is Nothing) Then Exit Sub

        Select Case MenuType

            Case CtlPPPImager.PopupMenuType.GeneralMenu

            Case CtlPPPImager.PopupMenuType.SelectionMenu

        End Select

        ' These five items are all enabled together or all disabled together, depending on the
        ' single SelectedArea flag.
        If (ActiveCtlPPPImage.SelectedArea = True) Then

            RadMenuPUPastePasteIntoCurrentSelectedArea.Enabled = True
            MenuPUSelectNone.Enabled = True
            MenuPUSelectionInvert.Enabled = True
            MenuPUCropSelection.Enabled = True
            MenuPUSelectedAreaDelOptions.Enabled = True

        Else

            RadMenuPUPastePasteIntoCurrentSelectedArea.Enabled = False
            MenuPUSelectNone.Enabled = False
            MenuPUSelectionInvert.Enabled = False
            MenuPUCropSelection.Enabled = False
            MenuPUSelectedAreaDelOptions.Enabled = False

        End If


        ' Items are enabled or disabled before Show, so the menu opens already in the right state.
        ContextMenuGeneral.Show(PopupScreenPoint)

    End Sub

#End Region

#Region "SubMenu Tool Events"


#Region "SubMenu Pointers"

    ''' <summary>
    ''' Split-button click. It only acts while no DefaultItem has been chosen from its submenu.
    ''' After a submenu choice this handler changes nothing, and the chosen item's own handler sets
    ''' the tool.
    ''' </summary>
    Private Sub TSBtnPointer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBtnPointer.Click

        ' With no default, the button acts as the plain pointer: no editing tool and no extra
        ' interface.
        If TSBtnPointer.DefaultItem Is Nothing Then
            UncheckAllTools()
            CurrentMainWorkingTool = CtlPPPImager.EditingToolType.None
            CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
            ToggleTransformButton(True, TSBtnPointer)
        End If

    End Sub

    ''' <summary>
    ''' Picking a submenu item stores it as the split button's DefaultItem and applies its mode.
    ''' Every submenu handler below follows this same sequence.
    ''' </summary>
    Private Sub RadMenuItemPointer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadMenuItemPointer.Click
        UncheckAllTools()
        Dim lMenu_Sender As RadMenuItem = sender

        ' Sender is converted directly to RadMenuItem, so this handler expects to be raised only
        ' by a menu item.
        TSBtnPointer.DefaultItem = lMenu_Sender
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.None
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        ToggleTransformButton(True, TSBtnPointer)

    End Sub

    ''' <summary>
    ''' Same as the pointer item, except the extra interface is PanMoving. The editing tool stays
    ''' None and dragging pans.
    ''' </summary>
    Private Sub RadMenuItemScroll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadMenuItemScroll.Click
        UncheckAllTools()
        Dim lMenu_Sender As RadMenuItem = sender

        TSBtnPointer.DefaultItem = lMenu_Sender
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.None
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.PanMoving
        ToggleTransformButton(True, TSBtnPointer)

    End Sub

#End Region

#Region "SubMenu Zoom"

    ''' <summary>
    ''' Zoom has no submenu. It does not set CurrentMainWorkingToolExtraInterface or call
    ''' ToggleTransformButton, so those keep whatever values they had before this click.
    ''' </summary>
    Private Sub TSBtnZoom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBtnZoom.Click

        UncheckAllTools()
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.Zoom

    End Sub

#End Region

#Region "SubMenu Transform"

    ''' <summary>
    ''' Default transform mode with no extra interface. Here ToggleTransformButton runs before the
    ''' tool is assigned; the submenu handlers do it in the opposite order.
    ''' </summary>
    Private Sub TSBtnTransform_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBtnTransform.Click

        If TSBtnTransform.DefaultItem Is Nothing Then
            UncheckAllTools()
            ToggleTransformButton(True, TSBtnTransform)
            CurrentMainWorkingTool = CtlPPPImager.EditingToolType.Transform
            CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        End If

    End Sub

    ''' <summary>
    ''' MRR transform: Transform tool with no extra interface, so it matches the plain button's
    ''' default.
    ''' </summary>
    Private Sub RadToolMenuMRRTransform_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadToolMenuMRRTransform.Click

        UncheckAllTools()
        Dim lMenu_Sender As RadMenuItem = sender
        TSBtnTransform.DefaultItem = lMenu_Sender
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.Transform
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        ToggleTransformButton(True, TSBtnTransform)

    End Sub
    ''' <summary>
    ''' Style transform: the same Transform tool, with extra interface StyleMode.
    ''' </summary>
    Private Sub RadToolMenuStyleTransform_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadToolMenuStyleTransform.Click

        UncheckAllTools()
        Dim lMenu_Sender As RadMenuItem = sender
        TSBtnTransform.DefaultItem = lMenu_Sender
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.Transform
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.StyleMode
        ToggleTransformButton(True, TSBtnTransform)

    End Sub

    ''' <summary>
    ''' Clip transform: the Transform tool with extra interface CliplMode. All three transform items
    ''' differ only in this extra interface value.
    ''' </summary>
    Private Sub RadToolMenuClipTransform_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadToolMenuClipTransform.Click

        UncheckAllTools()
        Dim lMenu_Sender As RadMenuItem = sender
        TSBtnTransform.DefaultItem = lMenu_Sender
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.Transform
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.CliplMode
        ToggleTransformButton(True, TSBtnTransform)

    End Sub

#End Region

#Region "SubMenu Manual Selections"

    ''' <summary>
    ''' Without a stored DefaultItem this defaults to the rectangular MainSelection tool.
    ''' </summary>
    Private Sub TSBtnManualSelections_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBtnManualSelections.Click

        If TSBtnManualSelections.DefaultItem Is Nothing Then
            UncheckAllTools()
            ToggleTransformButton(True, TSBtnManualSelections)
            CurrentMainWorkingTool = CtlPPPImager.EditingToolType.MainSelection
            CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        End If

    End Sub

    ''' <summary>
    ''' Standard rectangle selection. It sets no tool-property flags, unlike the polygon, free and
    ''' brush items.
    ''' </summary>
    Private Sub TSBtnManualSelections_Standard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnManualSelections_Standard.Click

        UncheckAllTools()
        Dim lMenu_Sender As RadMenuItem = sender

        TSBtnManualSelections.DefaultItem = lMenu_Sender
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.MainSelection
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        ToggleTransformButton(True, TSBtnManualSelections)

    End Sub

    ''' <summary>
    ''' Polygon and Free selection both clear SelectionMagicDetectMode on the shared
    ''' ToolPropetries_CustomAreaSelection object. The magnetic handlers set that same object's flag
    ''' to True.
    ''' </summary>
    Private Sub TSBtnManualSelections_Polygon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBtnManualSelections_Polygon.Click

        UncheckAllTools()
        Dim lMenu_Sender As RadMenuItem = sender

        TSBtnManualSelections.DefaultItem = lMenu_Sender
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.CustomAreaSelection
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        ' The flag is set on the shared object first and the object is then assigned to
        ' Properties_CustomAreaSelection, so the assignment carries the non-magnetic mode.
        ToolPropetries_CustomAreaSelection.SelectionMagicDetectMode = False
        Properties_CustomAreaSelection = ToolPropetries_CustomAreaSelection

        ToggleTransformButton(True, TSBtnManualSelections)

    End Sub

    ''' <summary>
    ''' FreeSelection uses the same custom-area properties object as the polygon tool, with magnetic
    ''' detection off.
    ''' </summary>
    Private Sub TSBtnManualSelections_Free_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBtnManualSelections_Free.Click

        UncheckAllTools()
        Dim lMenu_Sender As RadMenuItem = sender

        TSBtnManualSelections.DefaultItem = lMenu_Sender
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.FreeSelection
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        ToolPropetries_CustomAreaSelection.SelectionMagicDetectMode = False
        Properties_CustomAreaSelection = ToolPropetries_CustomAreaSelection

        ToggleTransformButton(True, TSBtnManualSelections)

    End Sub

    ''' <summary>
    ''' Plain brush selection: the BrushSelection tool with BrushMagicMode cleared on the shared
    ''' brush-area properties.
    ''' </summary>
    Private Sub TSBtnManualSelections_Brush_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBtnManualSelections_Brush.Click

        UncheckAllTools()
        Dim lMenu_Sender As RadMenuItem = sender

        TSBtnManualSelections.DefaultItem = lMenu_Sender
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.BrushSelection
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        ' The magic selection brush handlers set this same flag to True, so whichever handler ran
        ' last decides the mode.
        ToolPropetries_BrushAreaSelection.BrushMagicMode = False
        Propetries_BrushAreaSelection = ToolPropetries_BrushAreaSelection
        ToggleTransformButton(True, TSBtnManualSelections)

    End Sub

#End Region

#Region "Smart Section Secection Sub Menu"

    ''' <summary>
    ''' With no DefaultItem, the smart-selection button falls back to the magic wand tool.
    ''' </summary>
    Private Sub TSBtnSmartSelections_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBtnSmartSelections.Click

        If TSBtnSmartSelections.DefaultItem Is Nothing Then
            UncheckAllTools()
            ToggleTransformButton(True, TSBtnSmartSelections)
            CurrentMainWorkingTool = CtlPPPImager.EditingToolType.MagicSelection
            CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        End If

    End Sub

    Private Sub TSBtnSmartSelections_MagicWand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnSmartSelections_MagicWand.Click

        UncheckAllTools()
        Dim lMenu_Sender As RadMenuItem = sender

        TSBtnSmartSelections.DefaultItem = lMenu_Sender
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.MagicSelection
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        ToggleTransformButton(True, TSBtnSmartSelections)


    End Sub
    ''' <summary>
    ''' Super wand maps to the FreeMagicSelection tool. It sets no tool-property flags.
    ''' </summary>
    Private Sub TSBtnSmartSelections_SuperWand_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBtnSmartSelections_SuperWand.Click

        UncheckAllTools()
        Dim lMenu_Sender As RadMenuItem = sender

        TSBtnSmartSelections.DefaultItem = lMenu_Sender
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.FreeMagicSelection
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        ToggleTransformButton(True, TSBtnSmartSelections)

    End Sub

    ''' <summary>
    ''' Magnetic selection reuses the CustomAreaSelection tool with SelectionMagicDetectMode True.
    ''' It also reveals the magnetic-selection toolbar strip.
    ''' </summary>
    Private Sub TSBtnSmartSelections_MagneticSelection_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBtnSmartSelections_MagneticSelection.Click

        UncheckAllTools()
        Dim lMenu_Sender As RadMenuItem = sender

        TSBtnSmartSelections.DefaultItem = lMenu_Sender
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.CustomAreaSelection
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        ' This flag is what makes this handler differ from the polygon tool, which uses the same
        ' EditingToolType.
        ToolPropetries_CustomAreaSelection.SelectionMagicDetectMode = True
        Properties_CustomAreaSelection = ToolPropetries_CustomAreaSelection

        ToggleTransformButton(True, TSBtnSmartSelections)

        ' The strip is placed 30 units below the default toolbar top delta. For example, with
        ' l_DefTbrTopDelta = 10 it lands at Y = 40, X = 0.
        CommandBarStripMagneticSelection.Visibility = ElementVisibility.Visible
        CommandBarStripMagneticSelection.DesiredLocation = New PointF(0, 30 + l_DefTbrTopDelta)

    End Sub

    ''' <summary>
    ''' Magic selection brush, reached from the smart-selections menu. It is gated for the freeware
    ''' edition and shows the extra brush tolerance and tension controls.
    ''' </summary>
    Private Sub TSBtnSmartSelections_MagicSelectionBrush_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnSmartSelections_MagicSelectionBrush.Click

        UncheckAllTools()
        ' Only the freeware edition with FreewareEnable_MagicSelectionBrush = 0 is blocked.
        ' UncheckAllTools has already run, so after the early exit no new tool, DefaultItem or
        ' flag is set.
        If SoftwareVersionType = PosIpCtl_2010.MdlMain.PhotoPosProVersionType.PhotoPosProFreeWare And FreewareEnable_MagicSelectionBrush = 0 Then
            FreewareUser_PremiumFeatureRequested("MagicSelectionBrush")
            Exit Sub
        End If
        Dim lMenu_Sender As RadMenuItem = sender

        TSBtnSmartSelections.DefaultItem = lMenu_Sender
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.BrushSelection
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None

        ToolPropetries_BrushAreaSelection.BrushMagicMode = True
        Propetries_BrushAreaSelection = ToolPropetries_BrushAreaSelection

        ToggleTransformButton(True, TSBtnSmartSelections)

        ' The six toolbar items are shown only in magic-brush mode; plain brush selection does not
        ' make them visible.
        TSSelectionBrushSeparator1.Visibility = ElementVisibility.Visible
        CommandBarHostItemSelectionBrushTolerance.Visibility = ElementVisibility.Visible
        CommandBarHostItemSelectionBrushTension.Visibility = ElementVisibility.Visible
        TSSelectionBrushLblSpace1.Visibility = ElementVisibility.Visible
        TSSelectionBrushSeparator2.Visibility = ElementVisibility.Visible
        TSBtnMagicSelectionBrushMode.Visibility = ElementVisibility.Visible

    End Sub

    ''' <summary>
    ''' Same effect as the magnetic submenu item, but it does not change any split button's
    ''' DefaultItem and does not call ToggleTransformButton.
    ''' </summary>
    Private Sub TSBtnSelectionMagnetic2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBtnSelectionMagnetic2.Click

        UncheckAllTools()
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.CustomAreaSelection
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        ToolPropetries_CustomAreaSelection.SelectionMagicDetectMode = True
        Properties_CustomAreaSelection = ToolPropetries_CustomAreaSelection

        CommandBarStripMagneticSelection.Visibility = ElementVisibility.Visible
        CommandBarStripMagneticSelection.DesiredLocation = New PointF(0, 30 + l_DefTbrTopDelta)

    End Sub

#End Region

#Region "SubMenu Brush Selections"

    ''' <summary>
    ''' Brush-selections split button. With no stored default it selects plain brush selection, with
    ''' BrushMagicMode cleared.
    ''' </summary>
    Private Sub TSBtnSelectionBrushes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBtnSelectionBrushes.Click

        If TSBtnSelectionBrushes.DefaultItem Is Nothing Then
            UncheckAllTools()
            CurrentMainWorkingTool = CtlPPPImager.EditingToolType.BrushSelection
            CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
            ToolPropetries_BrushAreaSelection.BrushMagicMode = False
            Propetries_BrushAreaSelection = ToolPropetries_BrushAreaSelection

            ToggleTransformButton(True, TSBtnSelectionBrushes)
        End If


    End Sub

    ''' <summary>
    ''' Same as the manual brush item, but it stores itself as the DefaultItem of
    ''' TSBtnSelectionBrushes instead of the manual-selections button.
    ''' </summary>
    Private Sub TSBtnManualSelections_BrushA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnManualSelections_BrushA.Click

        UncheckAllTools()
        Dim lMenu_Sender As RadMenuItem = sender

        TSBtnSelectionBrushes.DefaultItem = lMenu_Sender
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.BrushSelection
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None

        ToolPropetries_BrushAreaSelection.BrushMagicMode = False
        Propetries_BrushAreaSelection = ToolPropetries_BrushAreaSelection

        ToggleTransformButton(True, TSBtnSelectionBrushes)

    End Sub
    ''' <summary>
    ''' Duplicate of the smart-menu magic brush, with the same freeware gate, flag and visible
    ''' controls. It records the choice on TSBtnSelectionBrushes instead.
    ''' </summary>
    Private Sub TSBtnSmartSelections_MagicSelectionBrushA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBtnSmartSelections_MagicSelectionBrushA.Click
        UncheckAllTools()

        ' The gate runs after UncheckAllTools and before DefaultItem is set. A blocked item
        ' therefore never becomes the split button's default.
        If SoftwareVersionType = PosIpCtl_2010.MdlMain.PhotoPosProVersionType.PhotoPosProFreeWare And FreewareEnable_MagicSelectionBrush = 0 Then
            FreewareUser_PremiumFeatureRequested("MagicSelectionBrush")
            Exit Sub
        End If

        Dim lMenu_Sender As RadMenuItem = sender

        TSBtnSelectionBrushes.DefaultItem = lMenu_Sender
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.BrushSelection
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None

        ToolPropetries_BrushAreaSelection.BrushMagicMode = True
        Propetries_BrushAreaSelection = ToolPropetries_BrushAreaSelection

        ToggleTransformButton(True, TSBtnSelectionBrushes)

        TSSelectionBrushSeparator1.Visibility = ElementVisibility.Visible
        CommandBarHostItemSelectionBrushTolerance.Visibility = ElementVisibility.Visible
        CommandBarHostItemSelectionBrushTension.Visibility = ElementVisibility.Visible
        TSSelectionBrushLblSpace1.Visibility = ElementVisibility.Visible
        TSSelectionBrushSeparator2.Visibility = ElementVisibility.Visible
        TSBtnMagicSelectionBrushMode.Visibility = ElementVisibility.Visible
    End Sub

#End Region

#Region "SubMenu Line and Curves"

    ''' <summary>
    ''' With no DefaultItem, the split button defaults to the single-segment Lines tool.
    ''' </summary>
    Private Sub TSBtnLinesAndCurves_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBtnLinesAndCurves.Click
        If TSBtnLinesAndCurves.DefaultItem Is Nothing Then
            UncheckAllTools()
            ToggleTransformButton(True, TSBtnLinesAndCurves)
            CurrentMainWorkingTool = CtlPPPImager.EditingToolType.Lines
            CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        End If


    End Sub

    Private Sub TSBtnLines_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnLines.Click
        UncheckAllTools()
        Dim lMenu_Sender As RadMenuItem = sender

        TSBtnLinesAndCurves.DefaultItem = lMenu_Sender
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.Lines
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        ToggleTransformButton(True, TSBtnLinesAndCurves)


    End Sub

    ''' <summary>
    ''' Continuous lines uses its own tool type; everything else matches the Lines item.
    ''' </summary>
    Private Sub TsBtnContLines_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsBtnContLines.Click
        UncheckAllTools()
        Dim lMenu_Sender As RadMenuItem = sender

        TSBtnLinesAndCurves.DefaultItem = lMenu_Sender
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.ContinousLines
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        ToggleTransformButton(True, TSBtnLinesAndCurves)
    End Sub

    ''' <summary>
    ''' Curves are gated for the freeware edition by FreewareEnable_Curves, in the same way as the
    ''' magic brush.
    ''' </summary>
    Private Sub TSBtnCurves_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnCurves.Click
        UncheckAllTools()
        ' When blocked, the premium request receives the feature key "Curves" and the handler
        ' returns with all tools unchecked.
        If SoftwareVersionType = PosIpCtl_2010.MdlMain.PhotoPosProVersionType.PhotoPosProFreeWare And FreewareEnable_Curves = 0 Then
            FreewareUser_PremiumFeatureRequested("Curves")
            Exit Sub
        End If
        Dim lMenu_Sender As RadMenuItem = sender

        TSBtnLinesAndCurves.DefaultItem = lMenu_Sender
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.Curves
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        ToggleTransformButton(True, TSBtnLinesAndCurves)


    End Sub

    ''' <summary>
    ''' Opens the objects browser on the active image and then runs AutoSelectTool. It does not
    ''' change the current tool directly.
    ''' </summary>
    Private Sub TSBtnLinesBrowser_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TSBtnLinesBrowser.Click

        If (ActiveCtlPPPImage Is Nothing) Then Exit Sub

        ' The numeric argument and the product root link are passed through unchanged. The last
        ' argument is the browser's title text.
        ActiveCtlPPPImage.BrowsePPPCloudObjectsDir(202, ProductRootURL.LinkURL, "Objects Browser")
        AutoSelectTool()

    End Sub

#End Region

#Region "SubMenu Shapes"

    ''' <summary>
    ''' With no DefaultItem, the shapes split button defaults to the common Shapes tool.
    ''' </summary>
    Private Sub TSBtnShapes_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TSBtnShapes.Click
        If TSBtnShapes.DefaultItem Is Nothing Then
            UncheckAllTools()
            ToggleTransformButton(True, TSBtnShapes)
            CurrentMainWorkingTool = CtlPPPImager.EditingToolType.Shapes
            CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        End If
    End Sub

    ''' <summary>
    ''' Common shapes: the Shapes tool stored as the split button's default.
    ''' </summary>
    Private Sub TSBtnCommonShapes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnCommonShapes.Click
        UncheckAllTools()
        Dim lMenu_Sender As RadMenuItem = sender

        TSBtnShapes.DefaultItem = lMenu_Sender
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.Shapes
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        ToggleTransformButton(True, TSBtnShapes)
    End Sub

    ''' <summary>
    ''' Custom shapes switch to the CustomShapes tool after a freeware gate keyed on
    ''' FreewareEnable_CustomShapes.
    ''' </summary>
    Private Sub TSBtnCustomShapes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBtnCustomShapes.Click
        UncheckAllTools()
        ' A blocked freeware user gets the premium request for "CustomShapes". The earlier
        ' UncheckAllTools still leaves no tool checked.
        If SoftwareVersionType = PosIpCtl_2010.MdlMain.PhotoPosProVersionType.PhotoPosProFreeWare And FreewareEnable_CustomShapes = 0 Then
            FreewareUser_PremiumFeatureRequested("CustomShapes")
            Exit Sub
        End If
        Dim lMenu_Sender As RadMenuItem = sender

        TSBtnShapes.DefaultItem = lMenu_Sender
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.CustomShapes
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        ToggleTransformButton(True, TSBtnShapes)
    End Sub

#End Region

#End Region

End Class
