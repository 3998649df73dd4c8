' Routes the main form's layer and object commands (menus, popup menus, toolbar buttons and events
' from the layers panel CtlLayersManage1) to the active image control ActiveCtlPPPImage. Most
' handlers do nothing when no image is active. It also keeps one default object per drawing-tool
' family. SyncObjectsToolbarInterface picks the right default object, or the active selected
' object, and copies its opacity, blend mode, density and feather into the objects toolbar. It
' detaches the toolbar's change handlers while doing so. Edits made in that toolbar flow back
' through SetObjectPropertiesChanges. AutoSelectTool switches the working tool to suit the kind of
' objects selected after actions such as loading.
Imports PosIpCtl_2010
Imports PosIpCtl_2010.CtlPPPImager
Imports Bfr = PosIpCtl_2010.ClsPaintBrush
Imports SkinSoft.VisualStyler

Partial Public Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    'Objects properties
    Friend WithEvents CtlPosPopupObjectOpacity As PosIpCtl_2010.CtlPosPopupCombSlider
    ''' <summary>
    ''' Toolbar items toggled by the Hide/Show routines below; the blend-mode dropdown is also read
    ''' and written during toolbar synchronisation.
    ''' </summary>
    Friend WithEvents CommandBarObjectsCommonLabel1 As Telerik.WinControls.UI.CommandBarLabel
    Friend WithEvents CommandBarDropDownObjectsBlendMode As Telerik.WinControls.UI.CommandBarDropDownList
    Friend WithEvents TSBtnObjectFeatherMode As Telerik.WinControls.UI.CommandBarDropDownButton
    Friend WithEvents CommandBarHostItemRefinerParam1 As Telerik.WinControls.UI.CommandBarHostItem
    Friend WithEvents CommandBarSeparatorRefinerParams As Telerik.WinControls.UI.CommandBarSeparator
    Friend WithEvents CommandBarLabelRefinerSpace1 As Telerik.WinControls.UI.CommandBarLabel

    ''' <summary>
    ''' Created lazily on the first mask request and then reused, so the same dialog instance (and
    ''' whatever it remembers) serves every later mask creation.
    ''' </summary>
    Private l_GlblFrmNewLayerMask As FrmNewLayerMask
    'VObjects common Bfr
    Dim IdlBfr_VOBJCommon As Cls2010VectorialObject
    Dim IdlBfr_VOBJLines As Cls2010VectorialObject
    Dim IdlBfr_VOBJCurves As Cls2010VectorialObject
    Dim IdlBfr_VOBJShapes As Cls2010VectorialObject
    Dim IdlBfr_VOBJFloodFill As Cls2010VectorialObject
    Dim IdlBfr_VOBJClosedCurves As Cls2010VectorialObject
    ''' <summary>
    ''' Brush-type defaults are ClsPaintBrush instances but are still assigned to the same
    ''' Cls2010VectorialObject target in SyncObjectsToolbarInterface.
    ''' </summary>
    Dim IdlBfr_VOBJCloneBrush As ClsPaintBrush
    Dim IdlBfr_VOBJRecoveryBrush As ClsPaintBrush
    Dim IdlBfr_VOBJMagicRecoveryBrush As ClsPaintBrush
    Dim IdlBfr_VOBJFacialRecoveryBrush As ClsPaintBrush
    Dim IdlBfr_VOBJEraserBrush As ClsPaintBrush
    Dim IdlBfr_VOBJRefinerBrush As ClsPaintBrush

    'Control des items de toolstrip
    Private Sub MenuCreateNewLayerFromImageFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCreateNewLayerFromImageFile.Click
        Dim SelectedFilename As String

        ' Exits before the dialog is built, so no file prompt appears when there is no image to
        ' receive the layer.
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        Dim l_FileOpen As New CtlCustFileDlg

        VisualStyler.ApplyExcludeTag(l_FileOpen, True)


        ' The returned string is the chosen path; the dialog is started at LastOpenImageDialogPath
        ' and uses GlblSavePropertiesKey1.
        SelectedFilename = l_FileOpen.OpenImageFileDialog(LastOpenImageDialogPath, True, 0, 10, GlblSavePropertiesKey1)

        ' Len gives 0 for both an empty string and Nothing, so a cancelled dialog with either
        ' result creates no layer.
        If Len(SelectedFilename) > 0 Then
            ' Re-checks existence so a stale or typed-in path does not reach CreateNewLayer.
            If FileIO.FileSystem.FileExists(SelectedFilename) = True Then
                ActiveCtlPPPImage.CreateNewLayer(SelectedFilename)
            End If
        End If
    End Sub
    Private Sub MenuCreateNewLayerFromImageStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCreateNewLayerFromImageStock.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        Dim l_Frm As New FrmDownloadPXBimage

        ' Stock search and the resulting layer creation are left to the download form, which
        ' receives this main form as its first argument.
        l_Frm.SearchPXBstock(Me, True)
    End Sub
    Private Sub MenuCreateNewLayerNewEmptyLayer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCreateNewLayerNewEmptyLayer.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ' Same entry point as the file-based command; here the path argument is empty instead of a
        ' file name.
        ActiveCtlPPPImage.CreateNewLayer("")
    End Sub
    Private Sub MenuCloneLayer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCloneLayer.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ActiveCtlPPPImage.CloneLayer(True, True)
    End Sub
    Private Sub MenuDeselectAllLayersAndObjects_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDeselectAllLayersAndObjects.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ActiveCtlPPPImage.DeselectAllObjectsAndGroups(True, True, True)
    End Sub


    ''' <summary>
    ''' Popup and main menu share the delete logic in RadMenuDeleteObjects_Click; no image check is
    ''' made here, so any check has to live in that handler.
    ''' </summary>
    Private Sub MenuDeleteSelectedLayersObjects_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPUDeleteSelectedLayersObjects.Click, MenuDeleteSelectedLayersObjects.Click
        RadMenuDeleteObjects_Click(sender, e)
    End Sub
    Private Sub MenuSaveLayers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPUSaveLayers.Click, MenuSaveLayers.Click, TBBtnSaveObjects.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub

        ActiveCtlPPPImage.SaveSelectedOrActiveObjectsToFile()
    End Sub
    Private Sub MenuLoadLayers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPULoadLayers.Click, MenuLoadLayers.Click, TSBtnLoadObjects.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ' After objects are loaded, AutoSelectTool may change the working tool to match the new
        ' selection, if the auto-select switch is on.
        ActiveCtlPPPImage.LoadObjectsToFile()
        AutoSelectTool()

    End Sub
    ''' <summary>
    ''' Group and ungroup menus reuse the toolbar button handlers, so all three entry points behave
    ''' identically.
    ''' </summary>
    Private Sub MenuGroupObjects_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPUGroupObjects.Click, MenuGroupObjects.Click
        TSBtnGroup_Click(sender, e)
    End Sub
    Private Sub MenuUngroupObjects_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPUUngroupObjects.Click, MenuUngroupObjects.Click
        TSBtnUngroup_Click(sender, e)
    End Sub
    Private Sub MenuMoveTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuMoveTop.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ' All four z-order commands call ChangeObjectPotision with the same two flags and differ
        ' only in the ChangeLayerPositionAction value.
        ActiveCtlPPPImage.ChangeObjectPotision(ChangeLayerPositionAction.MoveTop, True, True)
    End Sub
    Private Sub MenuMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuMoveUp.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ActiveCtlPPPImage.ChangeObjectPotision(ChangeLayerPositionAction.MoveUp, True, True)
    End Sub
    Private Sub MenuMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuMoveDown.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ActiveCtlPPPImage.ChangeObjectPotision(ChangeLayerPositionAction.MoveDown, True, True)
    End Sub
    Private Sub MenuMoveBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuMoveBottom.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ActiveCtlPPPImage.ChangeObjectPotision(ChangeLayerPositionAction.MoveBottom, True, True)
    End Sub
    ''' <summary>
    ''' Runs as the submenu opens, not on click: it enables the mask-from-selection items only when
    ''' the active image reports a selected area, and disables them when no image is active.
    ''' </summary>
    Private Sub MenuLayerAlphaMask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuLayerAlphaMask.DropDownOpening
        Dim HasSelectedArea As Boolean
        If ActiveCtlPPPImage IsNot Nothing Then
            HasSelectedArea = ActiveCtlPPPImage.SelectedArea
        Else
            HasSelectedArea = False
        End If
        MenuCreateMaskFromSelectionShow.Enabled = HasSelectedArea
        MenuCreateMaskFromSelectionHide.Enabled = HasSelectedArea
    End Sub
    Private Sub MenuCreateNewAlphaMask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCreateNewAlphaMask.Click

        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ' Lazy creation; the dialog is not released here, so it survives between calls.
        If l_GlblFrmNewLayerMask Is Nothing Then l_GlblFrmNewLayerMask = New FrmNewLayerMask

        ActiveCtlPPPImage.CreateNewMask(l_GlblFrmNewLayerMask)

    End Sub
    Private Sub MenuInvertAlphaMask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuInvertAlphaMask.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ActiveCtlPPPImage.SetObjectAlphaMaskInvert(True, True)
    End Sub
    Private Sub MenuDeleteAlphaMask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDeleteAlphaMask.Click

        If ActiveCtlPPPImage Is Nothing Then Exit Sub

        ActiveCtlPPPImage.SetObjectAlphaMaskRemove(True, True)
    End Sub
    Private Sub MenuMergeLayers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPUMergeLayers.Click, MenuMergeLayers.Click

        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ActiveCtlPPPImage.MergeAndFlatSelectedLayers(True, True)
    End Sub
    Private Sub MenuLayerItemInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPULayerItemInfo.Click, MenuLayerItemInfo.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ActiveCtlPPPImage.EditActiveLayerInfo()

    End Sub

    ''' <summary>
    ''' Layers-panel buttons reuse the menu handlers with Nothing for sender and e; the shown menu
    ''' handlers never read those arguments.
    ''' </summary>
    Private Sub CtlLayersManage1_CreateNewLayerFromImageFileClicked() Handles CtlLayersManage1.CreateNewLayerFromImageFileClicked
        MenuCreateNewLayerFromImageFile_Click(Nothing, Nothing)
    End Sub
    Private Sub CtlLayersManage1_CreateFromImageStockClicked() Handles CtlLayersManage1.CreateFromImageStockClicked
        MenuCreateNewLayerFromImageStock_Click(Nothing, Nothing)
    End Sub
    Private Sub CtlLayersManage1_CreateLayerNewEmptyLayerClicked() Handles CtlLayersManage1.CreateLayerNewEmptyLayerClicked
        MenuCreateNewLayerNewEmptyLayer_Click(Nothing, Nothing)
    End Sub
    Private Sub CtlLayersManage1_CreateNewLayerCustomizedClicked() Handles CtlLayersManage1.CreateNewLayerCustomizedClicked
        MenuCreateNewLayer_Click(Nothing, Nothing)

    End Sub
    Private Sub CtlLayersManage1_CreateLayerMaskButtonClicked() Handles CtlLayersManage1.CreateLayerMaskButtonClicked
        MenuCreateNewAlphaMask_Click(Nothing, Nothing)
    End Sub
    Private Sub CtlLayersManage1_DeleteLayerMaskButtonClicked() Handles CtlLayersManage1.DeleteLayerMaskButtonClicked
        MenuDeleteAlphaMask_Click(Nothing, Nothing)
    End Sub


    ''' <summary>
    ''' Effects edited from the layers panel go through the same UI-driven routine as other
    ''' vectorial actions, with the two extra arguments left as Nothing.
    ''' </summary>
    Private Sub CtlLayersManage1_EditEffect(ByVal l_Effect As PosIpCtl_2010.VectorialEffectTypes) Handles CtlLayersManage1.EditEffect
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ApplyVectorialAction_WithUserInterface_ToActiveImage(l_Effect, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The panel only reports which property kind changed; the image control applies it to its
    ''' objects.
    ''' </summary>
    Private Sub CtlLayersManage1_ObjectCommonPropertiesChanged(ByVal PropertyChange As ClsChangeObjectPropertiesActionCommand.ObjectPropertyType) Handles CtlLayersManage1.ObjectCommonPropertiesChanged
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ActiveCtlPPPImage.SetObjectCommonProperties(PropertyChange)
    End Sub

    ' Sélection automatique de l'interface vectoriellle correspondant au type de l'objet
    'Permet de coller le bouton appuyé à l'interface adatpée, et d'activerune interface comportant tous les autres types


    Private Sub AutoSelectTool()

        ' Does nothing unless the auto-select switch is on and an image is active.
        If SwitchProperties_AutoSelectToolAfterRelevantAction = True AndAlso ActiveCtlPPPImage IsNot Nothing Then
            Select Case ActiveCtlPPPImage.DoesAllSelectedObjectAreFromTheSameType
                ' With nothing selected, the current tool is kept rather than reset to the generic
                ' selector.
                Case SelectionObjectType_Extended.NoObjectSelected
                    Exit Sub
                Case SelectionObjectType_Extended.LineSelected
                    AutoSelectWorkingTool(EditingToolType.ToolSelectObjectLine0, ExtraVObjectInterfaceType.None)
                Case SelectionObjectType_Extended.TextSelected
                    AutoSelectWorkingTool(EditingToolType.ToolSelectObjectClosedText, ExtraVObjectInterfaceType.VObjectText)
                Case SelectionObjectType_Extended.CurveSelected
                    AutoSelectWorkingTool(EditingToolType.ToolSelectObjectCurve, ExtraVObjectInterfaceType.None)
                ' Mixed selections fall back to the generic object selection tool; image
                ' selections and unlisted cases do the same.
                Case SelectionObjectType_Extended.MultipleSelectionNoObjectSelected
                    AutoSelectWorkingTool(EditingToolType.ToolSelectObjects, ExtraVObjectInterfaceType.None)
                Case SelectionObjectType_Extended.ShapeSelected
                    AutoSelectWorkingTool(EditingToolType.ToolSelectObjectShape, ExtraVObjectInterfaceType.None)
                Case SelectionObjectType_Extended.ImageSelected
                    AutoSelectWorkingTool(EditingToolType.ToolSelectObjects, ExtraVObjectInterfaceType.None)
                Case SelectionObjectType_Extended.TextureFillPattern
                    AutoSelectWorkingTool(EditingToolType.ToolObjectTexturePattern, ExtraVObjectInterfaceType.None)
                Case SelectionObjectType_Extended.Retouching
                    AutoSelectWorkingTool(EditingToolType.ToolSelectObjects, ExtraVObjectInterfaceType.VObjectText)
                ' Multiple selections whose objects share a start or end type get the curve and
                ' line tools respectively.
                Case SelectionObjectType_Extended.MultipleSelectionObjectsStartType
                    AutoSelectWorkingTool(EditingToolType.ToolSelectObjectCurve, ExtraVObjectInterfaceType.None)
                Case SelectionObjectType_Extended.MultipleSelectionObjectsEndType
                    AutoSelectWorkingTool(EditingToolType.ToolSelectObjectLine, ExtraVObjectInterfaceType.None)
                Case SelectionObjectType_Extended.FacialDetectionObject
                    AutoSelectWorkingTool(EditingToolType.ToolSelectObjectClosedCurve, ExtraVObjectInterfaceType.None)
                Case Else
                    AutoSelectWorkingTool(EditingToolType.ToolSelectObjects, ExtraVObjectInterfaceType.None)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' True collapses the common object-editing items (grouping, frame and style modes, save/load,
    ''' delete), removing them from the toolbar layout rather than just greying them; False makes
    ''' them visible again.
    ''' </summary>
    Private Sub HideIRPaintbrushOptions(ByVal HideIROptions As Boolean)

        CommandBarObjectsCommonSeparator1.Visibility = IIf(HideIROptions, Telerik.WinControls.ElementVisibility.Collapsed, Telerik.WinControls.ElementVisibility.Visible)
        CommandBarObjectsCommonLabel1.Visibility = IIf(HideIROptions, Telerik.WinControls.ElementVisibility.Collapsed, Telerik.WinControls.ElementVisibility.Visible)
        TSBtnGroup.Visibility = IIf(HideIROptions, Telerik.WinControls.ElementVisibility.Collapsed, Telerik.WinControls.ElementVisibility.Visible)
        TSBtnUngroup.Visibility = IIf(HideIROptions, Telerik.WinControls.ElementVisibility.Collapsed, Telerik.WinControls.ElementVisibility.Visible)
        CommandBarObjectsCommonSeparator2.Visibility = IIf(HideIROptions, Telerik.WinControls.ElementVisibility.Collapsed, Telerik.WinControls.ElementVisibility.Visible)
        TSBtnObjectInterfaceSoroundRectMode.Visibility = IIf(HideIROptions, Telerik.WinControls.ElementVisibility.Collapsed, Telerik.WinControls.ElementVisibility.Visible)
        TSBtnStyleTransformRenderingMode.Visibility = IIf(HideIROptions, Telerik.WinControls.ElementVisibility.Collapsed, Telerik.WinControls.ElementVisibility.Visible)
        CommandBarSeparator36.Visibility = IIf(HideIROptions, Telerik.WinControls.ElementVisibility.Collapsed, Telerik.WinControls.ElementVisibility.Visible)
        TBBtnSaveObjects.Visibility = IIf(HideIROptions, Telerik.WinControls.ElementVisibility.Collapsed, Telerik.WinControls.ElementVisibility.Visible)
        TSBtnLoadObjects.Visibility = IIf(HideIROptions, Telerik.WinControls.ElementVisibility.Collapsed, Telerik.WinControls.ElementVisibility.Visible)
        CommandBarObjectsCommonSeparator3.Visibility = IIf(HideIROptions, Telerik.WinControls.ElementVisibility.Collapsed, Telerik.WinControls.ElementVisibility.Visible)
        TSBtnDeleteObjectsDropdown.Visibility = IIf(HideIROptions, Telerik.WinControls.ElementVisibility.Collapsed, Telerik.WinControls.ElementVisibility.Visible)
        TSBtnStyleTransformMode.Visibility = IIf(HideIROptions, Telerik.WinControls.ElementVisibility.Collapsed, Telerik.WinControls.ElementVisibility.Visible)

    End Sub
    ''' <summary>
    ''' Same as the paintbrush variant plus the blend-mode dropdown, so the eraser hides one more
    ''' item; passing False restores all of them.
    ''' </summary>
    Private Sub HideIREraserbrushOptions(ByVal HideIROptions As Boolean)
        HideIRPaintbrushOptions(HideIROptions)
        CommandBarDropDownObjectsBlendMode.Visibility = IIf(HideIROptions, Telerik.WinControls.ElementVisibility.Collapsed, Telerik.WinControls.ElementVisibility.Visible)
    End Sub


    ''' <summary>
    ''' Polarity is the reverse of the Hide routines: True shows the refiner parameter label, host,
    ''' spacer and separator, False collapses them.
    ''' </summary>
    Private Sub ShowHideRefinerParmsInterface(ByVal Param1_InterfaceVisible As Boolean)
        CommandBarLabelRefinerParam1.Visibility = IIf(Param1_InterfaceVisible, Telerik.WinControls.ElementVisibility.Visible, Telerik.WinControls.ElementVisibility.Collapsed)
        CommandBarHostItemRefinerParam1.Visibility = IIf(Param1_InterfaceVisible, Telerik.WinControls.ElementVisibility.Visible, Telerik.WinControls.ElementVisibility.Collapsed)
        CommandBarLabelRefinerSpace1.Visibility = IIf(Param1_InterfaceVisible, Telerik.WinControls.ElementVisibility.Visible, Telerik.WinControls.ElementVisibility.Collapsed)
        CommandBarSeparatorRefinerParams.Visibility = IIf(Param1_InterfaceVisible, Telerik.WinControls.ElementVisibility.Visible, Telerik.WinControls.ElementVisibility.Collapsed)
    End Sub

    ''' <summary>
    ''' Lets the image control ask the main form to refresh its toolbars after changes it makes
    ''' itself.
    ''' </summary>
    Private Sub ActiveCtlPPPImage_RefeshParentToolbars() Handles ActiveCtlPPPImage.RefeshParentToolbars
        UpdateToolbars()
    End Sub
    Private Sub SyncObjectsToolbarInterface()
        ' Handlers are detached first because setting the control values below would otherwise
        ' raise the change events and write the values straight back as property changes. The
        ' detach and re-attach must stay paired; any early exit between them would leave the
        ' toolbar disconnected.
        RemoveHandler CtlPosPopupObjectOpacity.PopupNewValueSelected, AddressOf CtlPosPopupObjectOpacity_PopupNewValueSelected
        RemoveHandler CommandBarDropDownObjectsBlendMode.SelectedIndexChanged, AddressOf CommandBarDropDownObjectsBlendMode_SelectedIndexChanged
        RemoveHandler CtlPosPopupObjectDensity.PopupNewValueSelected, AddressOf CtlPosPopupObjectDensity_PopupNewValueSelected
        RemoveHandler CtlPosPopupObjectFeather.PopupNewValueSelected, AddressOf CtlPosPopupObjectFeather_PopupNewValueSelected

        Dim TargetObj As Cls2010VectorialObject
        ' Chooses the tool's default object, e.g. ToolSelectObjectLine and ToolSelectObjectCurve
        ' both show IdlBfr_VOBJCurves, while ToolSelectObjectLine0 shows IdlBfr_VOBJLines;
        ' unlisted tools show IdlBfr_VOBJCommon.
        Select Case CurrentMainWorkingTool

            Case EditingToolType.ToolSelectObjectLine0 : TargetObj = IdlBfr_VOBJLines
            Case EditingToolType.ToolSelectObjectLine, EditingToolType.ToolSelectObjectCurve : TargetObj = IdlBfr_VOBJCurves
            Case EditingToolType.ToolSelectObjectShape : TargetObj = IdlBfr_VOBJShapes
            Case EditingToolType.ToolObjectFloodFill, EditingToolType.ToolObjectGradientFill : TargetObj = IdlBfr_VOBJFloodFill
            Case EditingToolType.ToolSelectObjectClosedCurve : TargetObj = IdlBfr_VOBJClosedCurves
            Case EditingToolType.ToolSelectObjectClosedText : TargetObj = IdlBfr_VOBJRtfText
            Case EditingToolType.ToolBrushSimulationPaintBrush : TargetObj = IdlBfr_VOBJPaintBrush
            Case EditingToolType.ToolBrushSimulationEraserrBrush : TargetObj = IdlBfr_VOBJEraserBrush
            Case EditingToolType.ToolCloneBrush : TargetObj = IdlBfr_VOBJCloneBrush
            Case EditingToolType.ToolRecoveryBrush : TargetObj = IdlBfr_VOBJRecoveryBrush
            Case EditingToolType.ToolRecoveryMagicBrush : TargetObj = IdlBfr_VOBJMagicRecoveryBrush
            Case EditingToolType.ToolRecoveryFacialBrush : TargetObj = IdlBfr_VOBJFacialRecoveryBrush
            Case EditingToolType.ToolObjectRefinerBrush : TargetObj = IdlBfr_VOBJRefinerBrush

            Case Else : TargetObj = IdlBfr_VOBJCommon
        End Select

        ' With a vector (non-raster) tool and at least one selected object, the active object's
        ' values replace the tool default. With a raster drawing tool active, the tool default is
        ' shown even if objects are selected.
        If ActiveCtlPPPImage IsNot Nothing AndAlso Not ActiveCtlPPPImage.RasterDrawingToolIsActive Then


            If ActiveCtlPPPImage.SelectedObjectsCount > 0 Then TargetObj = ActiveCtlPPPImage.ActiveVObjRef
        End If

        CtlPosPopupObjectOpacity.Value = TargetObj.FillOpacity
        ' The dropdown is set by display text built from the blend mode, so it matches only if
        ' ClsBlendModeItem produces the same string as the dropdown item.
        CommandBarDropDownObjectsBlendMode.Text = New ClsBlendModeItem(TargetObj.BlendMode).ToString
        CtlPosPopupObjectDensity.Value = TargetObj.Density
        CtlPosPopupObjectFeather.Value = TargetObj.Feather

        ' Only a SharpFeather value of 1 shows the sharp icon; every other value shows the smooth
        ' one.
        If TargetObj.SharpFeather = 1 Then
            TSBtnObjectFeatherMode.ImageKey = TSMenuSelectionPathSharpFeather.ImageKey
        Else
            TSBtnObjectFeatherMode.ImageKey = TSMenuSelectionPathSmoothFeather.ImageKey
        End If

        ' Re-attach only after all values are in place, so the user's next change is the first one
        ' to fire.
        AddHandler CtlPosPopupObjectOpacity.PopupNewValueSelected, AddressOf CtlPosPopupObjectOpacity_PopupNewValueSelected
        AddHandler CommandBarDropDownObjectsBlendMode.SelectedIndexChanged, AddressOf CommandBarDropDownObjectsBlendMode_SelectedIndexChanged
        AddHandler CtlPosPopupObjectDensity.PopupNewValueSelected, AddressOf CtlPosPopupObjectDensity_PopupNewValueSelected
        AddHandler CtlPosPopupObjectFeather.PopupNewValueSelected, AddressOf CtlPosPopupObjectFeather_PopupNewValueSelected

    End Sub
    ''' <summary>
    ''' The slider's new value is not forwarded; only the property kind is passed to
    ''' SetObjectPropertiesChanges.
    ''' </summary>
    Private Sub CtlPosPopupObjectOpacity_PopupNewValueSelected(ByVal l_NewValue As Single)
        SetObjectPropertiesChanges(ClsChangeObjectPropertiesActionCommand.ObjectPropertyType.ObjectOpacity)
    End Sub
    ''' <summary>
    ''' Attached and detached by hand in SyncObjectsToolbarInterface rather than through Handles,
    ''' which is what lets the sync suppress it.
    ''' </summary>
    Private Sub CommandBarDropDownObjectsBlendMode_SelectedIndexChanged(sender As Object, e As Telerik.WinControls.UI.Data.PositionChangedEventArgs)
        SetObjectPropertiesChanges(ClsChangeObjectPropertiesActionCommand.ObjectPropertyType.ObjectBlendMode)
    End Sub
    Private Sub CtlPosPopupObjectDensity_PopupNewValueSelected(ByVal l_NewValue As Single)
        SetObjectPropertiesChanges(ClsChangeObjectPropertiesActionCommand.ObjectPropertyType.ObjectStyleDensity)
    End Sub
    Private Sub CtlPosPopupObjectFeather_PopupNewValueSelected(ByVal l_NewValue As Single)
        SetObjectPropertiesChanges(ClsChangeObjectPropertiesActionCommand.ObjectPropertyType.ObjectStyleFeather)
    End Sub
    ''' <summary>
    ''' The button icon is updated before the change is applied so it reflects the chosen mode; this
    ''' Handles-based menu event is not affected by the detach in the sync routine.
    ''' </summary>
    Private Sub TSMenuObjectSharpFeather_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMenuObjectSharpFeather.Click
        TSBtnObjectFeatherMode.ImageKey = TSMenuSelectionPathSharpFeather.ImageKey
        SetObjectPropertiesChanges(ClsChangeObjectPropertiesActionCommand.ObjectPropertyType.ObjectStyleFeatherSharp)
    End Sub
    ''' <summary>
    ''' Mirror of the sharp case: sets the smooth icon, then applies the smooth feather mode to the
    ''' objects.
    ''' </summary>
    Private Sub TSMenuObjectSmoothFeather_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMenuObjectSmoothFeather.Click
        TSBtnObjectFeatherMode.ImageKey = TSMenuSelectionPathSmoothFeather.ImageKey
        SetObjectPropertiesChanges(ClsChangeObjectPropertiesActionCommand.ObjectPropertyType.ObjectStyleFeatherSmooth)

    End Sub

End Class
