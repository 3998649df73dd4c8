' Sets the form's shared CurrentMainWorkingTool and CurrentMainWorkingToolExtraInterface fields
' from the main toolbar's buttons for fills, crop and leveler, color sampling, text, object
' browsing and paint brush presets. Split buttons follow one pattern: the button itself picks its
' tool only while it has no DefaultItem, and each menu item under it calls UncheckAllTools,
' becomes that DefaultItem, sets the tool and calls ToggleTransformButton with the parent button.
' Brush presets first reshape the shared IdlBfr_VOBJPaintBrush and then copy it into
' IdlBfr_VOBJBackPaintBrush with CloneTo. The Marker preset and RestorePreMarkerBlendMode share
' IdlBfr_PreMarkerBlendMode, so a blend mode that Marker replaced with Darken comes back when
' another preset is chosen.
Imports PosIpCtl_2010

Partial Public Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    '   MAIN TOOLS HANDLING


#Region "Shapes & Objects Management"


    ''' <summary>
    ''' Opens the objects browser only when an image is active, then calls AutoSelectTool; with no
    ''' active image the click changes nothing.
    ''' </summary>
    Private Sub TSBtnSahpesBrowser_Click(sender As Object, e As EventArgs) Handles TSBtnShapesBrowser.Click
        If ActiveCtlPPPImage Is Nothing = False Then
            Dim answer As String = ActiveCtlPPPImage.BrowsePPPCloudObjectsDir(201, MdlMain.ProductRootURL.LinkURL, "Objects Browser")
            AutoSelectTool()
        End If

    End Sub


    ''' <summary>
    ''' Acts only while no menu item is this split button's DefaultItem; once TSBtnFloodFill or
    ''' TSBtnMagicFill has been chosen, this handler leaves the current tool as it is.
    ''' </summary>
    Private Sub TSBtnAutoFills_Click(sender As Object, e As EventArgs) Handles TSBtnAutoFills.Click
        If TSBtnAutoFills.DefaultItem Is Nothing = True Then
            UncheckAllTools()
            ToggleTransformButton(True, TSBtnAutoFills)
            CurrentMainWorkingTool = CtlPPPImager.EditingToolType.FloodOrMagicFill
            CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        End If
    End Sub

    ''' <summary>
    ''' Makes the clicked menu item the default, so later clicks on TSBtnAutoFills are ignored by
    ''' the handler above, and then selects the same tool that handler would.
    ''' </summary>
    Private Sub TSBtnFloodFill_Click(sender As Object, e As EventArgs) Handles TSBtnFloodFill.Click
        UncheckAllTools()
        TSBtnAutoFills.DefaultItem = DirectCast(sender, Telerik.WinControls.UI.RadMenuItem)
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.FloodOrMagicFill
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        ToggleTransformButton(True, TSBtnAutoFills)
    End Sub

    ''' <summary>
    ''' Same steps as TSBtnFloodFill_Click but selects AutoFillRegion rather than FloodOrMagicFill,
    ''' so this item and the split button's own click choose different tool types.
    ''' </summary>
    Private Sub TSBtnMagicFill_Click(sender As Object, e As EventArgs) Handles TSBtnMagicFill.Click
        UncheckAllTools()
        TSBtnAutoFills.DefaultItem = DirectCast(sender, Telerik.WinControls.UI.RadMenuItem)
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.AutoFillRegion
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        ToggleTransformButton(True, TSBtnAutoFills)
    End Sub


    ''' <summary>
    ''' Follows the TSBtnAutoFills_Click pattern and selects CropRotate only while TSBtnCrop has no
    ''' DefaultItem.
    ''' </summary>
    Private Sub TSBtnCrop_Click(sender As Object, e As EventArgs) Handles TSBtnCrop.Click
        If TSBtnCrop.DefaultItem Is Nothing = True Then
            UncheckAllTools()
            ToggleTransformButton(True, TSBtnCrop)
            CurrentMainWorkingTool = CtlPPPImager.EditingToolType.CropRotate
            CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        End If
    End Sub
    ''' <summary>
    ''' Selects the same CropRotate tool as the parent button but also sets DefaultItem, after which
    ''' TSBtnCrop_Click stops changing the tool.
    ''' </summary>
    Private Sub TSBtnCropManual_Click(sender As Object, e As EventArgs) Handles TSBtnCropManual.Click
        UncheckAllTools()
        TSBtnCrop.DefaultItem = DirectCast(sender, Telerik.WinControls.UI.RadMenuItem)
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.CropRotate
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        ToggleTransformButton(True, TSBtnCrop)
    End Sub

    Private Sub TSBtnLeveler_Click(sender As Object, e As EventArgs) Handles TSBtnLeveler.Click
        UncheckAllTools()
        ' The colon places Exit Sub inside the single-line If, so the handler stops only when both
        ' comparisons hold; And evaluates both either way. UncheckAllTools has already run by
        ' then, while CurrentMainWorkingTool keeps its earlier value.
        If MdlMain.SoftwareVersionType = PosIpCtl_2010.MdlMain.PhotoPosProVersionType.PPP_FREEWARE_UNREGISTERED And MdlMain.FreewareEnable_Leveler = 0 Then FreewareUser_PremiumFeatureRequested("Leveler") : Exit Sub
        TSBtnCrop.DefaultItem = DirectCast(sender, Telerik.WinControls.UI.RadMenuItem)
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.CropLeveler
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        ToggleTransformButton(True, TSBtnCrop)
    End Sub


    ''' <summary>
    ''' Unlike the menu items under TSBtnCrop, this button sets no DefaultItem and does not call
    ''' ToggleTransformButton; it only calls UncheckAllTools and selects CropRotate.
    ''' </summary>
    Private Sub TSBtnCro2_Click(sender As Object, e As EventArgs) Handles TSBtnCrop2.Click
        UncheckAllTools()
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.CropRotate
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
    End Sub
    Private Sub TSBtnLeveler2_Click(sender As Object, e As EventArgs) Handles TSBtnLeveler2.Click
        UncheckAllTools()
        ' Same gate as in TSBtnLeveler_Click, checked before CropLeveler is selected.
        If MdlMain.SoftwareVersionType = PosIpCtl_2010.MdlMain.PhotoPosProVersionType.PPP_FREEWARE_UNREGISTERED And MdlMain.FreewareEnable_Leveler = 0 Then FreewareUser_PremiumFeatureRequested("Leveler") : Exit Sub
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.CropLeveler
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None

    End Sub

    ''' <summary>
    ''' Same split-button pattern, selecting ColorSelection only while no menu item is the default.
    ''' </summary>
    Private Sub TSBtnSampler_Click(sender As Object, e As EventArgs) Handles TSBtnSampler.Click
        If TSBtnSampler.DefaultItem Is Nothing = True Then
            UncheckAllTools()
            ToggleTransformButton(True, TSBtnSampler)
            CurrentMainWorkingTool = CtlPPPImager.EditingToolType.ColorSelection
            CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        End If
    End Sub

    ''' <summary>
    ''' Becomes TSBtnSampler's default item, so from then on the handler above no longer reselects
    ''' ColorSelection itself.
    ''' </summary>
    Private Sub TSBtnColorSampler_Click(sender As Object, e As EventArgs) Handles TSBtnColorSampler.Click
        UncheckAllTools()
        TSBtnSampler.DefaultItem = DirectCast(sender, Telerik.WinControls.UI.RadMenuItem)
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.ColorSelection
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        ToggleTransformButton(True, TSBtnSampler)
    End Sub

    Private Sub TSBtnGradientSampler_Click(sender As Object, e As EventArgs) Handles TSBtnGradientSampler.Click
        MsgBox("Coming Soon - This feature is not yet available in this Alpha version bullied")
    End Sub
    Private Sub TSBtnPatternSampler_Click(sender As Object, e As EventArgs) Handles TSBtnPatternSampler.Click
        MsgBox("Coming Soon - This feature is not yet available in this Alpha version bullied")
    End Sub
    Private Sub TSBtnTextureSampler_Click(sender As Object, e As EventArgs) Handles TSBtnTextureSampler.Click
        MsgBox("Coming Soon - This feature is not yet available in this Alpha version bullied")
    End Sub
    ''' <summary>
    ''' Like TSBtnCro2_Click, selects ColorSelection without touching TSBtnSampler's DefaultItem or
    ''' calling ToggleTransformButton.
    ''' </summary>
    Private Sub TSBtnColorSampler1_Click(sender As Object, e As EventArgs) Handles TSBtnColorSampler1.Click
        UncheckAllTools()
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.ColorSelection
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
    End Sub

    ''' <summary>
    ''' Same split-button pattern, selecting TextTool only while TSBtnTexts has no default item.
    ''' </summary>
    Private Sub TSBtnTexts_Click(sender As Object, e As EventArgs) Handles TSBtnTexts.Click
        If TSBtnTexts.DefaultItem Is Nothing = True Then
            UncheckAllTools()
            ToggleTransformButton(True, TSBtnTexts)
            CurrentMainWorkingTool = CtlPPPImager.EditingToolType.TextTool
            CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        End If
    End Sub
    Private Sub TSBtnTextBlock_Click(sender As Object, e As EventArgs) Handles TSBtnTextBlock.Click
        UncheckAllTools()
        TSBtnTexts.DefaultItem = DirectCast(sender, Telerik.WinControls.UI.RadMenuItem)
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.TextTool
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        ToggleTransformButton(True, TSBtnTexts)
    End Sub

    ''' <summary>
    ''' Selects ShapedText; once this item is the default, TSBtnTexts_Click no longer picks
    ''' TextTool.
    ''' </summary>
    Private Sub TSBtnShapedText_Click(sender As Object, e As EventArgs) Handles TSBtnShapedText.Click
        UncheckAllTools()
        TSBtnTexts.DefaultItem = DirectCast(sender, Telerik.WinControls.UI.RadMenuItem)
        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.ShapedText
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        ToggleTransformButton(True, TSBtnTexts)

    End Sub

    ''' <summary>
    ''' Same steps as the shapes browser handler, passing 204 instead of 201 as the first argument.
    ''' </summary>
    Private Sub TSBtnTextsBrowser_Click(sender As Object, e As EventArgs) Handles TSBtnTextsBrowser.Click
        If ActiveCtlPPPImage Is Nothing = False Then
            Dim answer As String = ActiveCtlPPPImage.BrowsePPPCloudObjectsDir(204, MdlMain.ProductRootURL.LinkURL, "Objects Browser")
            AutoSelectTool()
        End If
    End Sub

    ''' <summary>
    ''' Working brush that every preset handler reshapes and configures. Neither this field nor the
    ''' next is initialized in its declaration, so both must hold objects before a preset handler
    ''' runs, and the DirectCast calls also need this one to be a Cls2010VectorialObject at run
    ''' time.
    ''' </summary>
    Dim IdlBfr_VOBJPaintBrush As ClsPaintBrush
    ''' <summary>
    ''' Receives a copy of the working brush through CloneTo once each preset has finished its
    ''' settings.
    ''' </summary>
    Dim IdlBfr_VOBJBackPaintBrush As ClsPaintBrush
    ''' <summary>
    ''' Blend mode the brush had before Marker switched it to Darken; Nothing means no mode is
    ''' waiting to be restored.
    ''' </summary>
    Dim IdlBfr_PreMarkerBlendMode As VObj_BlendMode?

    ''' <summary>
    ''' Puts the saved mode back only if the brush is still Darken, then always clears the saved
    ''' value. AndAlso skips the cast when nothing is saved. Example: brush on mode A, Marker saves
    ''' A and sets Darken, Pencil then restores A; if Darken had been changed to mode B in between,
    ''' Pencil keeps B and only drops A.
    ''' </summary>
    Private Sub RestorePreMarkerBlendMode()
        If IdlBfr_PreMarkerBlendMode.HasValue AndAlso DirectCast(IdlBfr_VOBJPaintBrush, PosIpCtl_2010.Cls2010VectorialObject).BlendMode = VObj_BlendMode.Darken Then
            DirectCast(IdlBfr_VOBJPaintBrush, PosIpCtl_2010.Cls2010VectorialObject).BlendMode = IdlBfr_PreMarkerBlendMode.Value
        End If
        IdlBfr_PreMarkerBlendMode = Nothing
    End Sub

#Region "    PAINT BRUSHES"

    ''' <summary>
    ''' Selects PaintBrush with whatever shape the working brush already has, since no preset is
    ''' applied here, and only while no preset item is the default.
    ''' </summary>
    Private Sub TSBtnPaintBrushes_Click(sender As Object, e As EventArgs) Handles TSBtnPaintBrushes.Click
        If TSBtnPaintBrushes.DefaultItem Is Nothing = True Then
            UncheckAllTools()
            ToggleTransformButton(True, TSBtnPaintBrushes)
            CurrentMainWorkingTool = CtlPPPImager.EditingToolType.PaintBrush
            CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        End If
    End Sub

    Private Sub TSBtnPaintBrushesGeo_Click(sender As Object, e As EventArgs) Handles TSBtnPaintBrushesGeo.Click

        ' Presets differ in their CreateVShape arguments; the steps after it set Tag1, turn brush
        ' dynamics off and force Straight intervals before cloning.
        DirectCast(IdlBfr_VOBJPaintBrush, PosIpCtl_2010.Cls2010VectorialObject).CreateVShape(50, 50, 1, 100, 0, 100, 100, 1, PosIpCtl_2010.ShapeDrawStyle.Both, MdlPaths.pathType.rectangle, "3")
        ' Runs after CreateVShape and before CloneTo, so the restored mode is on the working brush
        ' when it is copied to the back brush.
        RestorePreMarkerBlendMode()
        DirectCast(IdlBfr_VOBJPaintBrush, PosIpCtl_2010.Cls2010VectorialObject).Tag1 = "VectorialShapeBrush"
        IdlBfr_VOBJPaintBrush.BrushDynamicProperties.DynamicsEnabled = False
        IdlBfr_VOBJPaintBrush.BrushIntervalMode = PaintBrushIntervalsMode.Straight
        ' Copies last so the back brush takes every setting made above; moving it earlier would
        ' leave the back brush with the previous preset's state.
        IdlBfr_VOBJPaintBrush.CloneTo(IdlBfr_VOBJBackPaintBrush, True, True, True, True)

        UncheckAllTools()
        ' With this item as the default, TSBtnPaintBrushes_Click does nothing afterwards, so this
        ' preset's brush stays in effect.
        TSBtnPaintBrushes.DefaultItem = DirectCast(sender, Telerik.WinControls.UI.RadMenuItem)

        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.PaintBrush
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        ToggleTransformButton(True, TSBtnPaintBrushes)

    End Sub

    Private Sub TSBtnPaintAirBrush_Click(sender As Object, e As EventArgs) Handles TSBtnPaintAirBrush.Click

        ' Same steps as TSBtnPaintBrushesGeo_Click with different CreateVShape arguments.
        DirectCast(IdlBfr_VOBJPaintBrush, PosIpCtl_2010.Cls2010VectorialObject).CreateVShape(10, 10, 1, 100, 60, 50, 100, 1, PosIpCtl_2010.ShapeDrawStyle.Both, MdlPaths.pathType.rectangle, "3")
        RestorePreMarkerBlendMode()
        DirectCast(IdlBfr_VOBJPaintBrush, PosIpCtl_2010.Cls2010VectorialObject).Tag1 = "VectorialShapeBrush"
        IdlBfr_VOBJPaintBrush.BrushDynamicProperties.DynamicsEnabled = False
        IdlBfr_VOBJPaintBrush.BrushIntervalMode = PaintBrushIntervalsMode.Straight
        IdlBfr_VOBJPaintBrush.CloneTo(IdlBfr_VOBJBackPaintBrush, True, True, True, True)

        UncheckAllTools()
        TSBtnPaintBrushes.DefaultItem = DirectCast(sender, Telerik.WinControls.UI.RadMenuItem)

        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.PaintBrush
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        ToggleTransformButton(True, TSBtnPaintBrushes)

    End Sub

    Private Sub TSBtnSprayBrush_Click(sender As Object, e As EventArgs) Handles TSBtnSprayBrush.Click

        ' Same steps as TSBtnPaintBrushesGeo_Click with different CreateVShape arguments.
        DirectCast(IdlBfr_VOBJPaintBrush, PosIpCtl_2010.Cls2010VectorialObject).CreateVShape(40, 40, 1, 1, 20, 50, 100, 1, PosIpCtl_2010.ShapeDrawStyle.Both, MdlPaths.pathType.rectangle, "3")
        RestorePreMarkerBlendMode()
        DirectCast(IdlBfr_VOBJPaintBrush, PosIpCtl_2010.Cls2010VectorialObject).Tag1 = "VectorialShapeBrush"
        IdlBfr_VOBJPaintBrush.BrushDynamicProperties.DynamicsEnabled = False
        IdlBfr_VOBJPaintBrush.BrushIntervalMode = PaintBrushIntervalsMode.Straight
        IdlBfr_VOBJPaintBrush.CloneTo(IdlBfr_VOBJBackPaintBrush, True, True, True, True)

        UncheckAllTools()
        TSBtnPaintBrushes.DefaultItem = DirectCast(sender, Telerik.WinControls.UI.RadMenuItem)

        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.PaintBrush
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        ToggleTransformButton(True, TSBtnPaintBrushes)

    End Sub

    Private Sub TSBtnMarkerBrush_Click(sender As Object, e As EventArgs) Handles TSBtnMarkerBrush.Click

        ' Passes one more value than the other presets after leaving two optional parameters at
        ' their defaults, and skips RestorePreMarkerBlendMode because it sets the blend mode
        ' itself below.
        DirectCast(IdlBfr_VOBJPaintBrush, PosIpCtl_2010.Cls2010VectorialObject).CreateVShape(20, 50, 1, 100, 10, 80, 100, 1, PosIpCtl_2010.ShapeDrawStyle.Both, MdlPaths.pathType.rectangle, "3", , , 30)
        DirectCast(IdlBfr_VOBJPaintBrush, PosIpCtl_2010.Cls2010VectorialObject).Tag1 = "VectorialShapeBrush"
        IdlBfr_VOBJPaintBrush.BrushDynamicProperties.DynamicsEnabled = False
        IdlBfr_VOBJPaintBrush.BrushIntervalMode = PaintBrushIntervalsMode.Straight
        ' Darken is set before the clone so the back brush blends the same way. The other presets
        ' put back the blend mode the brush had before Marker was chosen, unless another one was
        ' picked since.
        If DirectCast(IdlBfr_VOBJPaintBrush, PosIpCtl_2010.Cls2010VectorialObject).BlendMode <> VObj_BlendMode.Darken Then IdlBfr_PreMarkerBlendMode = DirectCast(IdlBfr_VOBJPaintBrush, PosIpCtl_2010.Cls2010VectorialObject).BlendMode
        ' Since the save above is skipped when the mode is already Darken, choosing Marker twice
        ' in a row keeps the first saved mode instead of saving Darken over it.
        DirectCast(IdlBfr_VOBJPaintBrush, PosIpCtl_2010.Cls2010VectorialObject).BlendMode = VObj_BlendMode.Darken
        IdlBfr_VOBJPaintBrush.CloneTo(IdlBfr_VOBJBackPaintBrush, True, True, True, True)

        UncheckAllTools()
        TSBtnPaintBrushes.DefaultItem = DirectCast(sender, Telerik.WinControls.UI.RadMenuItem)

        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.PaintBrush
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        ToggleTransformButton(True, TSBtnPaintBrushes)

    End Sub

    Private Sub TSBtnChalkBrush_Click(sender As Object, e As EventArgs) Handles TSBtnChalkBrush.Click

        ' Same steps as TSBtnPaintBrushesGeo_Click with different CreateVShape arguments.
        DirectCast(IdlBfr_VOBJPaintBrush, PosIpCtl_2010.Cls2010VectorialObject).CreateVShape(20, 20, 1, 30, 0, 40, 100, 1, PosIpCtl_2010.ShapeDrawStyle.Both, MdlPaths.pathType.rectangle, "3")
        RestorePreMarkerBlendMode()
        DirectCast(IdlBfr_VOBJPaintBrush, PosIpCtl_2010.Cls2010VectorialObject).Tag1 = "VectorialShapeBrush"
        IdlBfr_VOBJPaintBrush.BrushDynamicProperties.DynamicsEnabled = False
        IdlBfr_VOBJPaintBrush.BrushIntervalMode = PaintBrushIntervalsMode.Straight
        IdlBfr_VOBJPaintBrush.CloneTo(IdlBfr_VOBJBackPaintBrush, True, True, True, True)

        UncheckAllTools()
        TSBtnPaintBrushes.DefaultItem = DirectCast(sender, Telerik.WinControls.UI.RadMenuItem)

        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.PaintBrush
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        ToggleTransformButton(True, TSBtnPaintBrushes)

    End Sub

    Private Sub TSBtnPencilBrush_Click(sender As Object, e As EventArgs) Handles TSBtnPencilBrush.Click

        ' Same steps as TSBtnPaintBrushesGeo_Click with different CreateVShape arguments.
        DirectCast(IdlBfr_VOBJPaintBrush, PosIpCtl_2010.Cls2010VectorialObject).CreateVShape(5, 5, 1, 70, 0, 80, 100, 1, PosIpCtl_2010.ShapeDrawStyle.Both, MdlPaths.pathType.rectangle, "3")
        RestorePreMarkerBlendMode()
        DirectCast(IdlBfr_VOBJPaintBrush, PosIpCtl_2010.Cls2010VectorialObject).Tag1 = "VectorialShapeBrush"
        IdlBfr_VOBJPaintBrush.BrushDynamicProperties.DynamicsEnabled = False
        IdlBfr_VOBJPaintBrush.BrushIntervalMode = PaintBrushIntervalsMode.Straight
        IdlBfr_VOBJPaintBrush.CloneTo(IdlBfr_VOBJBackPaintBrush, True, True, True, True)

        UncheckAllTools()
        TSBtnPaintBrushes.DefaultItem = DirectCast(sender, Telerik.WinControls.UI.RadMenuItem)

        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.PaintBrush
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        ToggleTransformButton(True, TSBtnPaintBrushes)

    End Sub

    Private Sub TSBtnPenBrush_Click(sender As Object, e As EventArgs) Handles TSBtnPenBrush.Click

        ' Same steps as TSBtnPaintBrushesGeo_Click with different CreateVShape arguments.
        DirectCast(IdlBfr_VOBJPaintBrush, PosIpCtl_2010.Cls2010VectorialObject).CreateVShape(3, 3, 1, 100, 0, 100, 100, 1, PosIpCtl_2010.ShapeDrawStyle.Both, MdlPaths.pathType.rectangle, "3")
        RestorePreMarkerBlendMode()
        DirectCast(IdlBfr_VOBJPaintBrush, PosIpCtl_2010.Cls2010VectorialObject).Tag1 = "VectorialShapeBrush"
        IdlBfr_VOBJPaintBrush.BrushDynamicProperties.DynamicsEnabled = False
        IdlBfr_VOBJPaintBrush.BrushIntervalMode = PaintBrushIntervalsMode.Straight
        IdlBfr_VOBJPaintBrush.CloneTo(IdlBfr_VOBJBackPaintBrush, True, True, True, True)

        UncheckAllTools()
        TSBtnPaintBrushes.DefaultItem = DirectCast(sender, Telerik.WinControls.UI.RadMenuItem)

        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.PaintBrush
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        ToggleTransformButton(True, TSBtnPaintBrushes)

    End Sub


    Private Sub TSBtnSinglePixelPenBrush_Click(sender As Object, e As EventArgs) Handles TSBtnSinglePixelPenBrush.Click

        ' Unlike every other preset, passes 0 as the third argument and "0" as the last one, where
        ' the others pass 1 and "3".
        DirectCast(IdlBfr_VOBJPaintBrush, PosIpCtl_2010.Cls2010VectorialObject).CreateVShape(1, 1, 0, 100, 0, 100, 100, 1, PosIpCtl_2010.ShapeDrawStyle.Both, MdlPaths.pathType.rectangle, "0")
        RestorePreMarkerBlendMode()
        DirectCast(IdlBfr_VOBJPaintBrush, PosIpCtl_2010.Cls2010VectorialObject).Tag1 = "VectorialShapeBrush"
        IdlBfr_VOBJPaintBrush.BrushDynamicProperties.DynamicsEnabled = False
        IdlBfr_VOBJPaintBrush.BrushIntervalMode = PaintBrushIntervalsMode.Straight
        IdlBfr_VOBJPaintBrush.CloneTo(IdlBfr_VOBJBackPaintBrush, True, True, True, True)

        UncheckAllTools()
        TSBtnPaintBrushes.DefaultItem = DirectCast(sender, Telerik.WinControls.UI.RadMenuItem)

        CurrentMainWorkingTool = CtlPPPImager.EditingToolType.PaintBrush
        CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.None
        ToggleTransformButton(True, TSBtnPaintBrushes)

    End Sub

    ''' <summary>
    ''' Opens a browser dialog for brush templates and hands the chosen answer to LoadBrush; an
    ''' empty answer loads nothing.
    ''' </summary>
    Private Sub TSBtnPaintBrushesTemplates_Click(sender As Object, e As EventArgs) Handles TSBtnPaintBrushesTemplates.Click
        Dim Dlg As New FrmObjectsTreeBrowser
        Try
            Dim answer1 As String = Microsoft.VisualBasic.FileIO.FileSystem.GetParentPath(PosIpCtl_2010.MdlMain.AppPaintBrushesPath)
        Catch ex As Exception
        End Try
        Dim answer As String = Dlg.BrowsePPPCloudObjectsDir(206, MdlMain.ProductRootURL.LinkURL, "Paint Brush Browser")

        ' Only answers beginning with http, compared in lower case, go through the premium check;
        ' any other non-empty answer goes straight to LoadBrush.
        If LCase(answer).StartsWith("http") Then
            ' The upgrade dialog opens unless the item is not premium-only, or it is premium-only
            ' while the version is PPP_PREMIUM and PremiumContentSubscriptionIsValid equals 1.
            ' Example: a premium-only item on any other version makes the inner expression False,
            ' Not turns it True, the dialog shows and the handler exits without loading. Or and
            ' And evaluate every operand.
            If Not (Not Dlg.SelectedImageInfo.OptionalRelatedPPPWebItem.PPPWebItemForPremiumOnly Or (Dlg.SelectedImageInfo.OptionalRelatedPPPWebItem.PPPWebItemForPremiumOnly And MdlMain.SoftwareVersionType = PosIpCtl_2010.MdlMain.PhotoPosProVersionType.PPP_PREMIUM And MdlMain.PremiumContentSubscriptionIsValid = 1)) Then
                FrmMsmUpgradeToPremium.ShowDialog()
                Exit Sub
            End If
        End If

        If answer <> "" Then LoadBrush(answer)
        Dlg = Nothing

    End Sub


#End Region

#End Region


End Class
