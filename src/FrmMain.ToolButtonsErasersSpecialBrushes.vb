' Handles clicks on the eraser, special-brush, refiner and effect tool buttons of the main form
' and turns each click into a current editing tool. Each click follows the same sequence.
' UncheckAllTools clears the highlight from every tool button, a drop-down menu item becomes its
' split button's DefaultItem, CurrentMainWorkingTool is set with
' CurrentMainWorkingToolExtraInterface reset to 0, and ToggleTransformButton highlights the owning
' split button. Refiner and effect items also preset the retouch brush mode through
' PresetRefinerOrEffectBrush before the tool is switched. SetToolHelpText maps the selected tool
' to a status-bar hint.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

#Region "Tool buttons click"

    ''' <summary>
    ''' Acts only while the split button has no DefaultItem, which is before any eraser has been
    ''' picked from its drop-down. After a menu handler stores a DefaultItem, this handler does
    ''' nothing.
    ''' </summary>
    Private Sub TSBtnErasers_Click(sender As Object, e As EventArgs) Handles TSBtnErasers.Click

        If TSBtnErasers.DefaultItem Is Nothing Then
            ' UncheckAllTools must run before the highlight is applied because it also resets
            ' TSBtnErasers; in the reverse order the new highlight would be cleared at once.
            UncheckAllTools()
            ToggleTransformButton(True, TSBtnErasers)
            CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolErasers
            CurrentMainWorkingToolExtraInterface = 0

        End If

    End Sub
    ''' <summary>
    ''' Geometric eraser menu item. The sender is cast to RadMenuItem, so the handler throws
    ''' InvalidCastException if it is wired to any other kind of control.
    ''' </summary>
    Private Sub TSBtnErasersGeo_Click(sender As Object, e As EventArgs) Handles TSBtnErasersGeo.Click
        UncheckAllTools()
        Dim l_RTItem = DirectCast(sender, Telerik.WinControls.UI.RadMenuItem)
        ' Storing the item as DefaultItem makes TSBtnErasers_Click skip its own setup from then
        ' on.
        TSBtnErasers.DefaultItem = l_RTItem

        CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolErasers
        CurrentMainWorkingToolExtraInterface = 0
        ToggleTransformButton(True, TSBtnErasers)
        ' Shows the selection-brush tolerance and tension host items and their spacing elements
        ' for this tool. Nothing in these handlers hides them again.
        TSSelectionBrushSeparator1.Visibility = Telerik.WinControls.ElementVisibility.Visible
        CommandBarHostItemSelectionBrushTolerance.Visibility = Telerik.WinControls.ElementVisibility.Visible
        CommandBarHostItemSelectionBrushTension.Visibility = Telerik.WinControls.ElementVisibility.Visible
        TSSelectionBrushLblSpace1.Visibility = Telerik.WinControls.ElementVisibility.Visible
    End Sub


    ''' <summary>
    ''' Magic eraser menu item, gated for the freeware edition.
    ''' </summary>
    Private Sub TSBtnErasersMagic_Click(sender As Object, e As EventArgs) Handles TSBtnErasersMagic.Click
        ' UncheckAllTools runs before the edition check, so on the freeware exit path every tool
        ' button is left unhighlighted while the current tool and DefaultItem stay as they were.
        UncheckAllTools()
        ' The non-short-circuit And evaluates both flags. The feature is refused only when the
        ' edition is freeware and FreewareEnable_MagicEraser equals 0; any other value of that
        ' flag lets freeware users through.
        If MdlMain.SoftwareVersionType = PosIpCtl_2010.MdlMain.PhotoPosProVersionType.PhotoPosProFreeware And MdlMain.FreewareEnable_MagicEraser = 0 Then
            FreewareUser_PremiumFeatureRequested("MagicEraser")
            Exit Sub
        End If

        Dim l_RTItem = DirectCast(sender, Telerik.WinControls.UI.RadMenuItem)
        TSBtnErasers.DefaultItem = l_RTItem

        CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolErasersMagic
        CurrentMainWorkingToolExtraInterface = 0
        ToggleTransformButton(True, TSBtnErasers)
        TSSelectionBrushSeparator1.Visibility = Telerik.WinControls.ElementVisibility.Visible
        CommandBarHostItemSelectionBrushTolerance.Visibility = Telerik.WinControls.ElementVisibility.Visible
        CommandBarHostItemSelectionBrushTension.Visibility = Telerik.WinControls.ElementVisibility.Visible
        TSSelectionBrushLblSpace1.Visibility = Telerik.WinControls.ElementVisibility.Visible
    End Sub


    ''' <summary>
    ''' Selects the clone brush without setting a DefaultItem or highlighting any split button, so
    ''' after this click no tool button appears active.
    ''' </summary>
    Private Sub TSBtnCloneBrush1_Click(sender As Object, e As EventArgs) Handles TSBtnCloneBrush1.Click
        UncheckAllTools()
        CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolCloneBrush
        CurrentMainWorkingToolExtraInterface = 0

    End Sub


    ''' <summary>
    ''' Mirrors TSBtnErasers_Click for the special-brushes split button. It only does work while no
    ''' drop-down item has been chosen, and it falls back to EditingToolSpecialBrushes.
    ''' </summary>
    Private Sub TSBtnSpecialBrushes_Click(sender As Object, e As EventArgs) Handles TSBtnSpecialBrushes.Click
        If TSBtnSpecialBrushes.DefaultItem Is Nothing Then
            UncheckAllTools()
            ToggleTransformButton(True, TSBtnSpecialBrushes)
            CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolSpecialBrushes
            CurrentMainWorkingToolExtraInterface = 0
        End If

    End Sub
    ''' <summary>
    ''' Clone brush chosen from the special-brushes drop-down. Unlike TSBtnCloneBrush1_Click, it
    ''' records the item as DefaultItem and highlights TSBtnSpecialBrushes.
    ''' </summary>
    Private Sub TSBtnCloneBrush_Click(sender As Object, e As EventArgs) Handles TSBtnCloneBrush.Click
        UncheckAllTools()

        Dim l_RTItem = DirectCast(sender, Telerik.WinControls.UI.RadMenuItem)
        TSBtnSpecialBrushes.DefaultItem = l_RTItem

        CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolCloneBrush
        CurrentMainWorkingToolExtraInterface = 0
        ToggleTransformButton(True, TSBtnSpecialBrushes)

    End Sub
    ''' <summary>
    ''' Bound to TSBtnRecoveryBrush.Click despite its name. It selects EditingToolSpecialBrushes,
    ''' which SetToolHelpText groups with the clone brush hint.
    ''' </summary>
    Private Sub TSBtnSuperMagicBrush_Click(sender As Object, e As EventArgs) Handles TSBtnRecoveryBrush.Click
        UncheckAllTools()

        Dim l_RTItem = DirectCast(sender, Telerik.WinControls.UI.RadMenuItem)
        TSBtnSpecialBrushes.DefaultItem = l_RTItem

        CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolSpecialBrushes
        CurrentMainWorkingToolExtraInterface = 0
        ToggleTransformButton(True, TSBtnSpecialBrushes)

    End Sub
    ''' <summary>
    ''' Bound to TSBtnMagicRecoveryBrush and gated by the FreewareEnable_CamouflageBrush flag. It
    ''' follows the same check-then-exit pattern as the magic eraser, including the early
    ''' UncheckAllTools call.
    ''' </summary>
    Private Sub TSBtnMagicRecoveryBrush_Click(sender As Object, e As EventArgs) Handles TSBtnMagicRecoveryBrush.Click
        UncheckAllTools()
        If MdlMain.SoftwareVersionType = PosIpCtl_2010.MdlMain.PhotoPosProVersionType.PhotoPosProFreeware And MdlMain.FreewareEnable_CamouflageBrush = 0 Then
            FreewareUser_PremiumFeatureRequested("CamouflageBrush")
            Exit Sub
        End If

        Dim l_RTItem = DirectCast(sender, Telerik.WinControls.UI.RadMenuItem)
        TSBtnSpecialBrushes.DefaultItem = l_RTItem

        CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolMagicRecoveryBrush
        CurrentMainWorkingToolExtraInterface = 0
        ToggleTransformButton(True, TSBtnSpecialBrushes)

    End Sub

    ''' <summary>
    ''' Facial recovery brush item. It has no edition check and shares the recovery-brush help text
    ''' with the magic recovery brush.
    ''' </summary>
    Private Sub TSBtnFacialRecoveryBrush_Click(sender As Object, e As EventArgs) Handles TSBtnFacialRecoveryBrush.Click
        UncheckAllTools()

        Dim l_RTItem = DirectCast(sender, Telerik.WinControls.UI.RadMenuItem)
        TSBtnSpecialBrushes.DefaultItem = l_RTItem

        CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolFacialRecoveryBrush
        CurrentMainWorkingToolExtraInterface = 0
        ToggleTransformButton(True, TSBtnSpecialBrushes)

    End Sub

    ''' <summary>
    ''' With no refiner chosen yet, the plain button click defaults to red-eye reduction. The brush
    ''' mode is preset before the tool is switched, so it is already in place when the retouch tool
    ''' becomes current.
    ''' </summary>
    Private Sub TSBtnRefinersBrushes_Click(sender As Object, e As EventArgs) Handles TSBtnRefinersBrushes.Click
        If TSBtnRefinersBrushes.DefaultItem Is Nothing Then
            PresetRefinerOrEffectBrush(PosIpCtl_2010.PaintBrushRefineEffect.TAM_Refiner_RedEyeReduction)
            UncheckAllTools()
            ToggleTransformButton(True, TSBtnRefinersBrushes)
            CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolRetouchBrushes
            CurrentMainWorkingToolExtraInterface = 0
        End If
    End Sub
    ''' <summary>
    ''' One handler serves all eight refiner menu items. Each If compares the sender by reference
    ''' with one item, so exactly one preset call runs for any of the wired items. An item added to
    ''' the Handles list without a matching If would switch the tool but keep whatever refine mode
    ''' was last set.
    ''' </summary>
    Private Sub TSBtnRefinersBrushes_Menu_Click(sender As Object, e As EventArgs) Handles TSBtnRefinersBrushe_RedEyeReduction.Click, TSBtnRefinersBrushe_Soften.Click, TSBtnRefinersBrushe_Sharpen.Click, TSBtnRefinersBrushe_RefineSaturation.Click, TSBtnRefinersBrushe_RefineLuminance.Click, TSBtnRefinersBrushe_RefineHue.Click, TSBtnRefinersBrushe_RefineContrast.Click, TSBtnRefinersBrushe_RefineBrightness.Click
        ' For example, clicking Sharpen matches only the TAM_Refiner_LocalSharpness line, and
        ' clicking Soften matches only TAM_Refiner_LocalSoftness. The names of the items and the
        ' effects do not line up word for word.
        If sender Is TSBtnRefinersBrushe_RedEyeReduction Then PresetRefinerOrEffectBrush(PosIpCtl_2010.PaintBrushRefineEffect.TAM_Refiner_RedEyeReduction)
        If sender Is TSBtnRefinersBrushe_RefineBrightness Then PresetRefinerOrEffectBrush(PosIpCtl_2010.PaintBrushRefineEffect.TAM_Refiner_Brightness)
        If sender Is TSBtnRefinersBrushe_RefineContrast Then PresetRefinerOrEffectBrush(PosIpCtl_2010.PaintBrushRefineEffect.TAM_Refiner_Contrast)
        If sender Is TSBtnRefinersBrushe_RefineSaturation Then PresetRefinerOrEffectBrush(PosIpCtl_2010.PaintBrushRefineEffect.TAM_Refiner_Saturation)
        If sender Is TSBtnRefinersBrushe_RefineLuminance Then PresetRefinerOrEffectBrush(PosIpCtl_2010.PaintBrushRefineEffect.TAM_Refiner_Luminance)
        If sender Is TSBtnRefinersBrushe_RefineHue Then PresetRefinerOrEffectBrush(PosIpCtl_2010.PaintBrushRefineEffect.TAM_Refiner_Hue)
        If sender Is TSBtnRefinersBrushe_Sharpen Then PresetRefinerOrEffectBrush(PosIpCtl_2010.PaintBrushRefineEffect.TAM_Refiner_LocalSharpness)
        If sender Is TSBtnRefinersBrushe_Soften Then PresetRefinerOrEffectBrush(PosIpCtl_2010.PaintBrushRefineEffect.TAM_Refiner_LocalSoftness)

        UncheckAllTools()
        Dim l_RTItem = DirectCast(sender, Telerik.WinControls.UI.RadMenuItem)
        TSBtnRefinersBrushes.DefaultItem = l_RTItem

        ' Every refiner shares EditingToolRetouchBrushes. The specific refiner is carried only by
        ' the earlier PresetRefinerOrEffectBrush call, not by the tool type.
        CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolRetouchBrushes
        CurrentMainWorkingToolExtraInterface = 0
        ToggleTransformButton(True, TSBtnRefinersBrushes)
    End Sub
    ''' <summary>
    ''' Effects counterpart of TSBtnRefinersBrushes_Click. Before any effect has been picked, it
    ''' defaults to the push effect.
    ''' </summary>
    Private Sub TSBtnEffectsBrushes_Click(sender As Object, e As EventArgs) Handles TSBtnEffectsBrushes.Click
        If TSBtnEffectsBrushes.DefaultItem Is Nothing Then
            PresetRefinerOrEffectBrush(PosIpCtl_2010.PaintBrushRefineEffect.TAM_Effect_Push)
            UncheckAllTools()
            ToggleTransformButton(True, TSBtnEffectsBrushes)
            CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolRetouchBrushes
            CurrentMainWorkingToolExtraInterface = 0
        End If
    End Sub
    ''' <summary>
    ''' One handler serves all nine effect menu items, with one reference comparison per item. As
    ''' with refiners, the chosen effect reaches the imager only through PresetRefinerOrEffectBrush,
    ''' while the tool type stays EditingToolRetouchBrushes.
    ''' </summary>
    Private Sub TSBtnEffectsBrushes_Menu_Click(sender As Object, e As EventArgs) Handles TSBtnEffectBrush_Pinch.Click, TSBtnEffectBrush_Push.Click, TSBtnEffectBrush_Blow.Click, TSBtnEffectBrush_Emboss.Click, TSBtnEffectBrush_Burn.Click, TSBtnEffectBrush_Flare.Click, TSBtnEffectBrush_Flame.Click, TSBtnEffectBrush_WindBlur.Click, TSBtnEffectBrush_Hair.Click
        If sender Is TSBtnEffectBrush_Flame Then PresetRefinerOrEffectBrush(PosIpCtl_2010.PaintBrushRefineEffect.TAM_Effect_Flaming)
        If sender Is TSBtnEffectBrush_Flare Then PresetRefinerOrEffectBrush(PosIpCtl_2010.PaintBrushRefineEffect.TAM_Effect_Flare)
        If sender Is TSBtnEffectBrush_Burn Then PresetRefinerOrEffectBrush(PosIpCtl_2010.PaintBrushRefineEffect.TAM_Effect_Burn)
        If sender Is TSBtnEffectBrush_Emboss Then PresetRefinerOrEffectBrush(PosIpCtl_2010.PaintBrushRefineEffect.TAM_Effect_Emboss)
        If sender Is TSBtnEffectBrush_WindBlur Then PresetRefinerOrEffectBrush(PosIpCtl_2010.PaintBrushRefineEffect.TAM_Effect_WindBlur)

        If sender Is TSBtnEffectBrush_Push Then PresetRefinerOrEffectBrush(PosIpCtl_2010.PaintBrushRefineEffect.TAM_Effect_Push)
        If sender Is TSBtnEffectBrush_Blow Then PresetRefinerOrEffectBrush(PosIpCtl_2010.PaintBrushRefineEffect.TAM_Effect_Blow)
        If sender Is TSBtnEffectBrush_Hair Then PresetRefinerOrEffectBrush(PosIpCtl_2010.PaintBrushRefineEffect.TAM_Effect_Hair)
        If sender Is TSBtnEffectBrush_Pinch Then PresetRefinerOrEffectBrush(PosIpCtl_2010.PaintBrushRefineEffect.TAM_Effect_Pinch)


        UncheckAllTools()
        Dim l_RTItem = DirectCast(sender, Telerik.WinControls.UI.RadMenuItem)
        TSBtnEffectsBrushes.DefaultItem = l_RTItem

        ' Effects and refiners use the same tool type. SetToolHelpText therefore shows the same
        ' retouch hint for both, and only the highlighted split button (refiners or effects) tells
        ' them apart.
        CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolRetouchBrushes
        CurrentMainWorkingToolExtraInterface = 0
        ToggleTransformButton(True, TSBtnEffectsBrushes)
    End Sub

    ''' <summary>
    ''' Shows a split button as active or inactive and records the state in its Tag as a Boolean.
    ''' The active look is not hard-coded: it is copied from BtnToggleSTAM, so restyling that button
    ''' restyles every active split button.
    ''' </summary>
    Public Sub ToggleTransformButton(ByVal ToggleState As Boolean, ByRef l_Btn As Telerik.WinControls.UI.CommandBarSplitButton)
        l_Btn.Tag = ToggleState

        If ToggleState Then
            ' Both the main body and the arrow part are painted so the whole split button looks
            ' pressed. BorderColor is copied only onto the body.
            l_Btn.BackColor = BtnToggleSTAM.BackColor
            l_Btn.BackColor2 = BtnToggleSTAM.BackColor2
            l_Btn.BackColor3 = BtnToggleSTAM.BackColor3
            l_Btn.GradientStyle = BtnToggleSTAM.GradientStyle
            l_Btn.BorderColor = BtnToggleSTAM.BorderColor

            l_Btn.ArrowPart.BackColor = BtnToggleSTAM.BackColor
            l_Btn.ArrowPart.BackColor2 = BtnToggleSTAM.BackColor2
            l_Btn.ArrowPart.BackColor3 = BtnToggleSTAM.BackColor3
            l_Btn.ArrowPart.GradientStyle = BtnToggleSTAM.GradientStyle
        Else
            ' Clearing the local values instead of assigning colors lets the theme values show
            ' again. This branch resets the same properties the True branch set, so the two
            ' branches stay symmetric.
            l_Btn.ResetValue(Telerik.WinControls.UI.CommandBarTextBox.BackColorProperty, Telerik.WinControls.ValueResetFlags.Local)
            l_Btn.ResetValue(Telerik.WinControls.UI.CommandBarTextBox.BackColor2Property, Telerik.WinControls.ValueResetFlags.Local)
            l_Btn.ResetValue(Telerik.WinControls.UI.CommandBarTextBox.BackColor3Property, Telerik.WinControls.ValueResetFlags.Local)
            l_Btn.ResetValue(Telerik.WinControls.UI.CommandBarTextBox.GradientStyleProperty, Telerik.WinControls.ValueResetFlags.Local)
            l_Btn.ResetValue(Telerik.WinControls.UI.CommandBarTextBox.BorderColorProperty, Telerik.WinControls.ValueResetFlags.Local)

            l_Btn.ArrowPart.ResetValue(Telerik.WinControls.UI.CommandBarTextBox.BackColorProperty, Telerik.WinControls.ValueResetFlags.Local)
            l_Btn.ArrowPart.ResetValue(Telerik.WinControls.UI.CommandBarTextBox.BackColor2Property, Telerik.WinControls.ValueResetFlags.Local)
            l_Btn.ArrowPart.ResetValue(Telerik.WinControls.UI.CommandBarTextBox.BackColor3Property, Telerik.WinControls.ValueResetFlags.Local)
            l_Btn.ArrowPart.ResetValue(Telerik.WinControls.UI.CommandBarTextBox.GradientStyleProperty, Telerik.WinControls.ValueResetFlags.Local)


        End If

    End Sub
    ''' <summary>
    ''' Returns every tool to its unselected look. Tool handlers call this first and then highlight
    ''' the one button they want, which makes sure only one button appears active at a time.
    ''' </summary>
    Private Sub UncheckAllTools()
        Dim l_i As Integer

        ' An empty strip gives a loop of 0 To -1, which runs no iterations. Items that are not
        ' CommandBarToggleButton are left alone.
        For l_i = 0 To CommandBarStripTools1.Items.Count - 1
            ' BtnToggleSTAM is skipped, so the button used as the style source for active split
            ' buttons keeps its own toggle state.
            If TypeOf CommandBarStripTools1.Items(l_i) Is Telerik.WinControls.UI.CommandBarToggleButton AndAlso CommandBarStripTools1.Items(l_i) IsNot BtnToggleSTAM Then
                DirectCast(CommandBarStripTools1.Items(l_i), Telerik.WinControls.UI.CommandBarToggleButton).ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
            End If
        Next

        ' Split buttons are not toggle buttons, so each one is reset by name. A new split button
        ' added to the toolbar must also be listed here, or its highlight will survive a tool
        ' change.
        ToggleTransformButton(False, TSBtnPointer)
        ToggleTransformButton(False, TSBtnTransform)

        ToggleTransformButton(False, TSBtnManualSelections)
        ToggleTransformButton(False, TSBtnSmartSelections)

        ToggleTransformButton(False, TSBtnSelectionBrushes)

        ToggleTransformButton(False, TSBtnLinesAndCurves)
        ToggleTransformButton(False, TSBtnShapes)
        ToggleTransformButton(False, TSBtnAutoFills)

        ToggleTransformButton(False, TSBtnCrop)
        ToggleTransformButton(False, TSBtnSampler)
        ToggleTransformButton(False, TSBtnTexts)

        ToggleTransformButton(False, TSBtnPaintBrushes)
        ToggleTransformButton(False, TSBtnErasers)
        ToggleTransformButton(False, TSBtnSpecialBrushes)

        ToggleTransformButton(False, TSBtnRefinersBrushes)
        ToggleTransformButton(False, TSBtnEffectsBrushes)

    End Sub
    ''' <summary>
    ''' Writes a usage hint for the current tool into the status label, reading the
    ''' l_CurrentMainWorkingTool field.
    ''' </summary>
    Private Sub SetToolHelpText()

        ' Setting the default text first means any tool type without a Case below, such as
        ' EditingToolMagicRecoveryBrush's neighbors not listed, still shows the general F1 hint
        ' instead of the previous tool's text.
        RadLabelElement1.Text = "For help please press F1"

        ' Several tool types share one Case where their mouse usage is the same. For example,
        ' EditingToolErasers and EditingToolErasersMagic both show the erase/un-erase hint.
        Select Case l_CurrentMainWorkingTool
            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolNone
                RadLabelElement1.Text = "For help please press F1"

            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolZoom
                RadLabelElement1.Text = "Left click to zoom in, Right click to zoom out, press F1 for help"

            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolMovePictureObjects
                RadLabelElement1.Text = "Click Left to move/transform image or selection. Press Enter to finish, F1 for help"

            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolCrop
                RadLabelElement1.Text = "Hold down the left button and move the mouse to select an area, press Enter to Crop, Esc to Cancel and F1 for help"
            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolHorizon
                RadLabelElement1.Text = "Hold down the left button and move the mouse to select the horizon or similar, press Enter to Crop, Esc to Cancel and F1 for help"

            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolRectangle, PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolFreeHand, PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolEllipse
                RadLabelElement1.Text = "Hold down the left button (optional +shift/+ctrl keys) and move the mouse to select an area, press F1 for help"

            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolFreeHandLasso
                RadLabelElement1.Text = "Click the left button (optional +shift/+ctrl keys) and move the mouse to select an area, Press Ctrl + Z to cancel last point ,Right click to close the area, press F1 for help"

            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolPointer, PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolPointerObjectsRecompute
                RadLabelElement1.Text = "Left click (optional +shift/+ctrl keys) on the point you wish to select, press F1 for help"

            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolText
                RadLabelElement1.Text = "Hold down the left/right button and move the mouse to draw a text block, next type in your text , press F1 for help"
            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolTextPath
                RadLabelElement1.Text = "Hold down the left/right button and move the mouse to draw the text path, press F1 for help"

            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolShape, PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolShapeCustom
                RadLabelElement1.Text = "Hold down the left/right button and move the mouse to draw a shape, press F1 for help"
            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolLine, PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolPolyLine
                RadLabelElement1.Text = "Hold down the left/right button and move the mouse to draw a line, press F1 for help"
            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolCurve
                RadLabelElement1.Text = "Hold down the left/right button and move the mouse to draw a curve, press F1 for help"
            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolPaintFill, PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolPaintGradientFill
                RadLabelElement1.Text = "Left/Right click on the point you wish to perform fill by, press F1 for help"

            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolPaintColorPenSampler
                RadLabelElement1.Text = "Left click on point to set as fore color, Right click to set as back color, press F1 for help"

            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolPaintBrushes
                RadLabelElement1.Text = "Hold down the left/right button and move the mouse for painting, press F1 for help"

            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolRetouchBrushes
                RadLabelElement1.Text = "Hold down the left/right button and move the mouse to perform retouch effects, press F1 for help"

            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolErasers, PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolErasersMagic
                RadLabelElement1.Text = "Hold down the left/right button and move the mouse for erasing/un-erasing, press F1 for help"

            ' EditingToolSpecialBrushes, which the recovery-brush item selects, gets the clone
            ' hint because it is grouped with EditingToolCloneBrush here.
            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolCloneBrush, PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolSpecialBrushes
                RadLabelElement1.Text = "Right click to select the clone source point, Hold down the left button and move the mouse to clone, press F1 for help"

            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolMagicRecoveryBrush, PosIpCtl_2010.CtlPPPImager.EditingToolType.EditingToolFacialRecoveryBrush
                RadLabelElement1.Text = "Hold down the left button and move the mouse to recover the painted area, press F1 for help"

        End Select

    End Sub
#End Region
End Class
