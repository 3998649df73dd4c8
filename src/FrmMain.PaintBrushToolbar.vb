' Keeps the brush toolbars in step with the stored brush settings, and passes the user's toolbar
' edits back. SyncSelectionBrushToolbarInterface and SyncPaintBrushToolbarInterface read tool
' state and write it into toggle buttons, text boxes and labels. Pixel sizes are converted to the
' current view units through ClsGeometricUnits, using the active image's DPI or 100 when no image
' is open. The event handlers work the other way: each sets toggle states or text and then calls
' SetPaintBrushPropertyChanges. The paint-brush sync detaches those handlers while it writes and
' attaches them again at the end, so its own writes do not loop back.
Imports Telerik.WinControls
Imports telerik.wincontrols.ui

Partial Public Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    ''' <summary>
    ''' Does nothing unless the current tool is BrushSelection. Each group of mutually exclusive
    ''' buttons is first forced Off and then exactly one is turned On from
    ''' ToolPropetries_BrushAreaSelection, so no button from an earlier state stays lit.
    ''' </summary>
    Private Sub SyncSelectionBrushToolbarInterface()

        If (CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.BrushSelection) Then
            TSBtnSelectionBrushRectangular.ToggleState = Enumerations.ToggleState.Off
            TSBtnSelectionBrushCircular.ToggleState = Enumerations.ToggleState.Off
            ' Only the TIPO_FORMA library with shape ID 0 shows the rectangular button. Every
            ' other case shows circular, including ID 2, any other ID in that library, and any
            ' other library. For example, TIPO_FORMA with ID 5 lights Circular.
            Select Case ToolPropetries_BrushAreaSelection.BrushShapeLib
                Case PosIpCtl_2010.MdlPaths.pathType.TIPO_FORMA
                    Select Case ToolPropetries_BrushAreaSelection.BrushShapeID
                        Case 0
                            TSBtnSelectionBrushRectangular.ToggleState = Enumerations.ToggleState.On
                        Case 2
                            TSBtnSelectionBrushCircular.ToggleState = Enumerations.ToggleState.On
                        Case Else
                            TSBtnSelectionBrushCircular.ToggleState = Enumerations.ToggleState.On
                    End Select

                Case Else
                    TSBtnSelectionBrushCircular.ToggleState = Enumerations.ToggleState.On
            End Select


            ' These raw pixel values are overwritten further down by the unit-converted text, so
            ' the boxes end up showing current units.
            TSBtnSelectionBrushWi.Text = ToolPropetries_BrushAreaSelection.BrushWi
            TSBtnSelectionBrushHe.Text = ToolPropetries_BrushAreaSelection.BrushHe

            ' Tolerance comes from BrushMagicTolerance and the tension control from MaxFilterWiHe.
            CtlSelectionBrushTolerance.Value = ToolPropetries_BrushAreaSelection.BrushMagicTolerance
            CtlSelectionBrushTension.Value = ToolPropetries_BrushAreaSelection.MaxFilterWiHe

            ' All four mode items are cleared first. If BrushMagicType matches none of the four
            ' cases below, every item stays Off and the mode caption keeps its previous text.
            TSBtnMagicSelectionBrushMode_Inside.ToggleState = Enumerations.ToggleState.Off
            TSBtnMagicSelectionBrushMode_Outside.ToggleState = Enumerations.ToggleState.Off
            TSBtnMagicSelectionBrushMode_DirectSelectFillHoles.ToggleState = Enumerations.ToggleState.Off
            TSBtnMagicSelectionBrushMode_DirectSelect.ToggleState = Enumerations.ToggleState.Off


            Select Case ToolPropetries_BrushAreaSelection.BrushMagicType

                Case PosIpCtl_2010.CtlPPPImager.MagicBrushType.BrushInternalArea
                    TSBtnMagicSelectionBrushMode_Inside.ToggleState = Enumerations.ToggleState.On
                    TSBtnMagicSelectionBrushMode.Text = "Mode: Inside"

                Case PosIpCtl_2010.CtlPPPImager.MagicBrushType.BrushExternalArea
                    TSBtnMagicSelectionBrushMode_Outside.ToggleState = Enumerations.ToggleState.On
                    TSBtnMagicSelectionBrushMode.Text = "Mode: Outside"

                Case PosIpCtl_2010.CtlPPPImager.MagicBrushType.BrushDirectFillHoles
                    TSBtnMagicSelectionBrushMode_DirectSelectFillHoles.ToggleState = Enumerations.ToggleState.On
                    TSBtnMagicSelectionBrushMode.Text = "Mode: Direct + Fill Holes"


                Case PosIpCtl_2010.CtlPPPImager.MagicBrushType.BrushDirectPaint
                    TSBtnMagicSelectionBrushMode_DirectSelect.ToggleState = Enumerations.ToggleState.On
                    TSBtnMagicSelectionBrushMode.Text = "Mode: Direct"

            End Select

            ' Converts the brush width and height from pixels into the view units. When no image
            ' is active, DPI falls back to 100 so the conversion still has a resolution to work
            ' with.
            Dim l_ClsGeometricUnits As New PosIpCtl_2010.ClsGeometricUnits
            l_ClsGeometricUnits.Units = ViewUnits
            If Not (ActiveCtlPPPImage Is Nothing) Then

                l_ClsGeometricUnits.DPI = ActiveCtlPPPImage.DPI
            Else

                l_ClsGeometricUnits.DPI = 100
            End If
            l_ClsGeometricUnits.X_InPixels = ToolPropetries_BrushAreaSelection.BrushWi
            l_ClsGeometricUnits.Y_InPixels = ToolPropetries_BrushAreaSelection.BrushHe

            TSBtnSelectionBrushWi.Text = l_ClsGeometricUnits.x_InCurrentUnits
            TSBtnSelectionBrushHe.Text = l_ClsGeometricUnits.y_InCurrentUnits
            ' The units label is wrapped in parentheses next to the size boxes, and its name is
            ' taken from the same converter.
            CommandBarLabelSelectionBrushUnits.Text = "(" & l_ClsGeometricUnits.UnitsName & ")"


        End If

    End Sub

#Region "  BRUSH "


    ''' <summary>
    ''' Shared by the eight standard shape buttons, which are attached in
    ''' SyncPaintBrushToolbarInterface. The clicked button is On only while
    ''' SetPaintBrushPropertyChanges runs and is turned Off again afterwards, so it acts as a
    ''' one-shot trigger rather than a lasting choice. The persistent display is rebuilt by the sync
    ''' method.
    ''' </summary>
    Private Sub TSBtnPaintBrushShape_Click(sender As Object, e As System.EventArgs)
        ToolbarPaintBrush_UncheckAll()
        DirectCast(sender, CommandBarToggleButton).ToggleState = Enumerations.ToggleState.On
        SetPaintBrushPropertyChanges()
        DirectCast(sender, CommandBarToggleButton).ToggleState = Enumerations.ToggleState.Off
    End Sub

    ''' <summary>
    ''' Any value picked in the first refiner parameter popup is applied at once.
    ''' </summary>
    Private Sub CtlRefinerParam1_PopupNewValueSelected(l_NewValue As Single) Handles CtlRefinerParam1.PopupNewValueSelected
        SetPaintBrushPropertyChanges()

    End Sub


    ''' <summary>
    ''' Shared by the width, height and angle boxes. All three are validated and normalised together
    ''' whenever any one of them loses focus.
    ''' </summary>
    Private Sub TSBtnPaintBrushWiHe_LostFocus(sender As Object, e As System.EventArgs) Handles TSBtnPaintBrushWi.LostFocus, TSBtnPaintBrushHe.LostFocus, CommandBarTextBoxPaintBrushAngle.LostFocus
        Dim l_ClsGeometricUnits As New PosIpCtl_2010.ClsGeometricUnits
        l_ClsGeometricUnits.Units = ViewUnits
        If Not (ActiveCtlPPPImage Is Nothing) Then

            l_ClsGeometricUnits.DPI = ActiveCtlPPPImage.DPI
        Else

            l_ClsGeometricUnits.DPI = 100
        End If
        ' 100 px is the default size. It is kept for both axes unless both boxes are numeric and
        ' both absolute values are strictly below MaxBrushWiHe. For example, width "abc" with
        ' height "20" rewrites both boxes with the 100 px equivalent.
        l_ClsGeometricUnits.X_InPixels = 100
        l_ClsGeometricUnits.Y_InPixels = 100
        If IsNumeric(TSBtnPaintBrushWi.Text) And IsNumeric(TSBtnPaintBrushHe.Text) Then
            If Math.Abs(Val(TSBtnPaintBrushWi.Text)) < PosIpCtl_2010.MdlMain.MaxBrushWiHe And Math.Abs(Val(TSBtnPaintBrushHe.Text)) < PosIpCtl_2010.MdlMain.MaxBrushWiHe Then
                l_ClsGeometricUnits.x_InCurrentUnits = TSBtnPaintBrushWi.Text
                l_ClsGeometricUnits.y_InCurrentUnits = TSBtnPaintBrushHe.Text
            End If
        End If
        ' The angle is clamped to -360..360, and text that is not numeric becomes 0. For example,
        ' "400" becomes 360, "-500" becomes -360, and "x" becomes 0.
        If IsNumeric(CommandBarTextBoxPaintBrushAngle.Text) Then
            If Val(CommandBarTextBoxPaintBrushAngle.Text) < -360 Then
                CommandBarTextBoxPaintBrushAngle.Text = -360
            End If
            If Val(CommandBarTextBoxPaintBrushAngle.Text) > 360 Then
                CommandBarTextBoxPaintBrushAngle.Text = 360
            End If

        Else

            CommandBarTextBoxPaintBrushAngle.Text = 0
        End If

        ' The pixel size is clamped to 1..MaxBrushWiHe and the boxes are rewritten in the current
        ' units. A value that converts below 1 px becomes 1.
        l_ClsGeometricUnits.X_InPixels = Math.Max(Math.Min(l_ClsGeometricUnits.X_InPixels, PosIpCtl_2010.MdlMain.MaxBrushWiHe), 1)
        l_ClsGeometricUnits.Y_InPixels = Math.Max(Math.Min(l_ClsGeometricUnits.Y_InPixels, PosIpCtl_2010.MdlMain.MaxBrushWiHe), 1)
        TSBtnPaintBrushWi.Text = l_ClsGeometricUnits.x_InCurrentUnits
        TSBtnPaintBrushHe.Text = l_ClsGeometricUnits.y_InCurrentUnits
        ' The boxes now hold normalised values, so SetPaintBrushPropertyChanges sees consistent
        ' input.
        SetPaintBrushPropertyChanges()


    End Sub


    ''' <summary>
    ''' Choosing a bitmap brush clears the standard shape buttons and leaves the custom button
    ''' checked. Unlike the one-shot shape buttons, it is not reset afterwards. The path argument is
    ''' not used here.
    ''' </summary>
    Private Sub TSBtnCustomBrushShape_NewBitmapBrushSelected(ByRef l_BrushPath As String)
        ToolbarPaintBrush_UncheckAll()
        TSBtnCustomBrushShape.BtnSelect_Checked = True

        SetPaintBrushPropertyChanges()
    End Sub

    ''' <summary>
    ''' Same pattern as the bitmap case, for a vector brush. The library and ID arguments are not
    ''' used here.
    ''' </summary>
    Private Sub TSBtnCustomBrushShape_NewVectorialBrushSelected(ByRef SelectedPath_Library As PosIpCtl_2010.MdlPaths.pathType, SelectedPath_ID As Integer)
        ToolbarPaintBrush_UncheckAll()
        TSBtnCustomBrushShape.BtnSelect_Checked = True

        SetPaintBrushPropertyChanges()
    End Sub
    ''' <summary>
    ''' The three source-input menu items behave as a radio group: all are cleared, then the clicked
    ''' sender is set On and stays On.
    ''' </summary>
    Private Sub TSBtnPaintBrushSorceInputModes_Click(sender As Object, e As System.EventArgs)

        TSBtnPaintBrushSorceInputModeFirstTouched.ToggleState = Enumerations.ToggleState.Off
        TSBtnPaintBrushSorceInputModeSelectedAlternate.ToggleState = Enumerations.ToggleState.Off
        TSBtnPaintBrushSorceInputModeSelectedWithCopy.ToggleState = Enumerations.ToggleState.Off
        DirectCast(sender, RadMenuItem).ToggleState = Enumerations.ToggleState.On
        SetPaintBrushPropertyChanges()

    End Sub

    ''' <summary>
    ''' The drop-down's icon mirrors the chosen anti-alias state before the change is applied.
    ''' </summary>
    Private Sub TSBtnPaintBrushAntiAliasON_Click(sender As Object, e As System.EventArgs)
        TSBtnPaintBrushAntiAlias.ImageKey = TsMenuPathSelectionAntiAliasON.ImageKey
        SetPaintBrushPropertyChanges()

    End Sub

    Private Sub TSBtnPaintBrushAntiAliasOFF_Click(sender As Object, e As System.EventArgs)
        TSBtnPaintBrushAntiAlias.ImageKey = TsMenuPathSelectionAntiAliasOFF.ImageKey
        SetPaintBrushPropertyChanges()

    End Sub
    ''' <summary>
    ''' Attached in the sync method to the flip H, flip V, invert and pattern-fill toggles. Any
    ''' change to any of them re-applies the brush properties.
    ''' </summary>
    Private Sub TSBtnPaintBrushMiscToggleChanged_ToggleStateChanged(sender As Object, ByVal args As StateChangedEventArgs)
        SetPaintBrushPropertyChanges()

    End Sub

    ''' <summary>
    ''' Same one-shot pattern as the shape buttons, for the three effect buttons: the clicked button
    ''' is On only during SetPaintBrushPropertyChanges.
    ''' </summary>
    Private Sub TSBtnPaintEffect_Click(sender As Object, e As System.EventArgs)
        ToolbarPaintBrushEffect_UncheckAll()
        DirectCast(sender, CommandBarToggleButton).ToggleState = Enumerations.ToggleState.On
        SetPaintBrushPropertyChanges()
        DirectCast(sender, CommandBarToggleButton).ToggleState = Enumerations.ToggleState.Off
    End Sub


    ''' <summary>
    ''' Also clears the custom shape button, so standard and custom shapes can never both appear
    ''' selected.
    ''' </summary>
    Private Sub ToolbarPaintBrush_UncheckAll()
        TSBtnPaintBrushShapeRect.ToggleState = Enumerations.ToggleState.Off
        TSBtnPaintBrushShapeCirc.ToggleState = Enumerations.ToggleState.Off
        TSBtnPaintBrushShapeTri.ToggleState = Enumerations.ToggleState.Off
        TSBtnPaintBrushShapeHeart.ToggleState = Enumerations.ToggleState.Off

        TSBtnPaintBrushShapeMisc1.ToggleState = Enumerations.ToggleState.Off
        TSBtnPaintBrushShapeMisc2.ToggleState = Enumerations.ToggleState.Off
        TSBtnPaintBrushShapeMisc3.ToggleState = Enumerations.ToggleState.Off
        TSBtnPaintBrushShapeMisc4.ToggleState = Enumerations.ToggleState.Off


        TSBtnCustomBrushShape.BtnSelect_Checked = False

    End Sub

    Private Sub ToolbarPaintBrushEffect_UncheckAll()
        TSBtnPaintBrushDefaultBrushEffect.ToggleState = Enumerations.ToggleState.Off
        TSBtnPaintBrushEffectOutline.ToggleState = Enumerations.ToggleState.Off
        TSBtnPaintBrushEffectWetEdge.ToggleState = Enumerations.ToggleState.Off

    End Sub

    ''' <summary>
    ''' Attached and detached in the sync method together with the other handlers.
    ''' </summary>
    Private Sub CtlPaintBrushTexture_CheckedChanged()
        SetPaintBrushPropertyChanges()
    End Sub

    ''' <summary>
    ''' Both previewing a texture and opening one apply the brush properties immediately.
    ''' </summary>
    Private Sub CtlPaintBrushTexture_PatternTexturePreviewAndOpen(ByRef l_NewTexture As PosIpCtl_2010.Cls2010PatternTexture) Handles CtlPaintBrushTexture.PatternTexturePreview, CtlPaintBrushTexture.PatternTexurteOpen
        SetPaintBrushPropertyChanges()
    End Sub

    ''' <summary>
    ''' Acts only when ForeBrush exists. From the paths the dialog returns, only the first non-empty
    ''' entry is loaded and the rest are ignored. A Nothing result loads nothing.
    ''' </summary>
    Private Sub TSBtnLoadBrush_Click(sender As Object, e As System.EventArgs) Handles TSBtnLoadBrush.Click
        If (Not ForeBrush Is Nothing) Then

            Dim l_ClsShellRelateds As New PosIpCtl_2010.ClsShellRelateds
            Dim l_Paths() As String = l_ClsShellRelateds. _
              FileOpenWithPreview(PosIpCtl_2010.MdlMain.AppPaintBrushesPath, False, _
                                  PosIpCtl_2010.FileOpenDialogWP_GraphicFilterType.ImageBMP, _
                                  10, "")
            System.GC.Collect()
            If Not l_Paths Is Nothing Then

                Dim l_scanPath As Integer
                For l_scanPath = 0 To UBound(l_Paths)
                    If l_Paths(l_scanPath) <> "" Then
                        LoadBrush(l_Paths(l_scanPath))
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the shade toggle into Properties_ShowBrushEraserShade. It does not call
    ''' SetPaintBrushPropertyChanges.
    ''' </summary>
    Private Sub TSBtnShow_BrushShade_ToggleStateChanged(sender As Object, e As System.EventArgs)
        Properties_ShowBrushEraserShade = RadToggleMode_ToBoolean(TSBtnShowBrushShade.ToggleState)
    End Sub


#End Region

    ''' <summary>
    ''' Runs only for the seven brush-type tools listed below; any other tool leaves the toolbar
    ''' untouched.
    ''' </summary>
    Private Sub SyncPaintBrushToolbarInterface()
        Dim l_VOBJPaintBrush As PosIpCtl_2010.ClsPaintBrush

        If (CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.PaintBrush) Or
            (CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.EraserBrush) Or
            (CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.CloneBrush) Or
            (CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.Recovery_HistoryBrush) Or
            (CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.Recovery_MagicBrush) Or
            (CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.FacialRecovery_Blemish) Or
            (CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.Refiner_Brush) Then


            ' These handlers have no Handles clause, so the Remove/AddHandler pairs are what
            ' connect them. Removing them first stops the programmatic state writes below from
            ' calling SetPaintBrushPropertyChanges with a half-updated toolbar. Each RemoveHandler
            ' must have a matching AddHandler at the end; otherwise repeated syncs would leave a
            ' handler missing or attached twice.
            RemoveHandler TSBtnPaintBrushShapeRect.Click, AddressOf TSBtnPaintBrushShape_Click
            RemoveHandler TSBtnPaintBrushShapeCirc.Click, AddressOf TSBtnPaintBrushShape_Click
            RemoveHandler TSBtnPaintBrushShapeTri.Click, AddressOf TSBtnPaintBrushShape_Click
            RemoveHandler TSBtnPaintBrushShapeHeart.Click, AddressOf TSBtnPaintBrushShape_Click
            RemoveHandler TSBtnPaintBrushShapeMisc1.Click, AddressOf TSBtnPaintBrushShape_Click
            RemoveHandler TSBtnPaintBrushShapeMisc2.Click, AddressOf TSBtnPaintBrushShape_Click
            RemoveHandler TSBtnPaintBrushShapeMisc3.Click, AddressOf TSBtnPaintBrushShape_Click
            RemoveHandler TSBtnPaintBrushShapeMisc4.Click, AddressOf TSBtnPaintBrushShape_Click

            RemoveHandler TSBtnCustomBrushShape.NewBitmapBrushSelected, AddressOf TSBtnCustomBrushShape_NewBitmapBrushSelected
            RemoveHandler TSBtnCustomBrushShape.NewVectorialBrushSelected, AddressOf TSBtnCustomBrushShape_NewVectorialBrushSelected

            RemoveHandler TSBtnPaintBrushAntiAliasON.Click, AddressOf TSBtnPaintBrushAntiAliasON_Click
            RemoveHandler TSBtnPaintBrushAntiAliasOFF.Click, AddressOf TSBtnPaintBrushAntiAliasOFF_Click

            RemoveHandler TSBtnPaintBrushFlipH.ToggleStateChanged, AddressOf TSBtnPaintBrushMiscToggleChanged_ToggleStateChanged
            RemoveHandler TSBtnPaintBrushFlipV.ToggleStateChanged, AddressOf TSBtnPaintBrushMiscToggleChanged_ToggleStateChanged
            RemoveHandler TSBtnPaintBrushInvert.ToggleStateChanged, AddressOf TSBtnPaintBrushMiscToggleChanged_ToggleStateChanged
            RemoveHandler TSBtnPatternFillBrush.ToggleStateChanged, AddressOf TSBtnPaintBrushMiscToggleChanged_ToggleStateChanged
            RemoveHandler TSBtnPaintBrushDefaultBrushEffect.Click, AddressOf TSBtnPaintEffect_Click
            RemoveHandler TSBtnPaintBrushEffectOutline.Click, AddressOf TSBtnPaintEffect_Click
            RemoveHandler TSBtnPaintBrushEffectWetEdge.Click, AddressOf TSBtnPaintEffect_Click

            RemoveHandler CtlPaintBrushTexture.CheckedChanged, AddressOf CtlPaintBrushTexture_CheckedChanged

            RemoveHandler TSBtnPaintBrushSorceInputModeFirstTouched.Click, AddressOf TSBtnPaintBrushSorceInputModes_Click
            RemoveHandler TSBtnPaintBrushSorceInputModeSelectedAlternate.Click, AddressOf TSBtnPaintBrushSorceInputModes_Click
            RemoveHandler TSBtnPaintBrushSorceInputModeSelectedWithCopy.Click, AddressOf TSBtnPaintBrushSorceInputModes_Click

            ' This covers the same seven tools as the If above, so l_VOBJPaintBrush is always
            ' assigned. Each tool keeps its own idle brush object.
            Select Case CurrentMainWorkingTool
                Case PosIpCtl_2010.CtlPPPImager.EditingToolType.PaintBrush
                    l_VOBJPaintBrush = IdlBfr_VOBJPaintBrush
                Case PosIpCtl_2010.CtlPPPImager.EditingToolType.EraserBrush
                    l_VOBJPaintBrush = IdlBfr_VOBJEraserBrush
                Case PosIpCtl_2010.CtlPPPImager.EditingToolType.CloneBrush
                    l_VOBJPaintBrush = IdlBfr_VOBJCloneBrush
                Case PosIpCtl_2010.CtlPPPImager.EditingToolType.Recovery_HistoryBrush
                    l_VOBJPaintBrush = IdlBfr_VOBJRecoveryBrush
                Case PosIpCtl_2010.CtlPPPImager.EditingToolType.Recovery_MagicBrush
                    l_VOBJPaintBrush = IdlBfr_VOBJMagicRecoveryBrush
                Case PosIpCtl_2010.CtlPPPImager.EditingToolType.FacialRecovery_Blemish
                    l_VOBJPaintBrush = IdlBfr_VOBJFacialRecoveryBrush
                Case PosIpCtl_2010.CtlPPPImager.EditingToolType.Refiner_Brush
                    l_VOBJPaintBrush = IdlBfr_VOBJRefinerBrush
            End Select
            ' The shape buttons are cleared before the chosen brush's shape is applied, so no
            ' shape from the previous tool stays lit.
            ToolbarPaintBrush_UncheckAll()


            SetBrushShapeToolbarButtonsState(l_VOBJPaintBrush)

            Dim l_ClsGeometricUnits As New PosIpCtl_2010.ClsGeometricUnits
            l_ClsGeometricUnits.Units = ViewUnits
            If Not (ActiveCtlPPPImage Is Nothing) Then

                l_ClsGeometricUnits.DPI = ActiveCtlPPPImage.DPI
            Else

                l_ClsGeometricUnits.DPI = 100
            End If
            ' The brush's pixel width and height are shown in view units, with the same DPI
            ' fallback of 100 as the other conversions.
            l_ClsGeometricUnits.X_InPixels = l_VOBJPaintBrush.Width
            l_ClsGeometricUnits.Y_InPixels = l_VOBJPaintBrush.Height
            TSBtnPaintBrushWi.Text = l_ClsGeometricUnits.x_InCurrentUnits
            TSBtnPaintBrushHe.Text = l_ClsGeometricUnits.y_InCurrentUnits
            CommandBarLabelPaintBrushUnits.Text = "(" & l_ClsGeometricUnits.UnitsName & ")"
            CommandBarTextBoxPaintBrushAngle.Text = l_VOBJPaintBrush.Angle


            ' Only an AntiAlias value of exactly 0 shows the OFF icon. Any other value shows ON.
            If l_VOBJPaintBrush.AntiAlias = 0 Then

                TSBtnPaintBrushAntiAlias.ImageKey = TSBtnPaintBrushAntiAliasOFF.ImageKey

            Else
                TSBtnPaintBrushAntiAlias.ImageKey = TSBtnPaintBrushAntiAliasON.ImageKey
            End If

            ' Flip, invert and pattern-fill states come from the brush. Their ToggleStateChanged
            ' handlers are detached at this point, so these writes do not re-apply settings.
            TSBtnPaintBrushFlipH.ToggleState = getRadMenuToggleMode(l_VOBJPaintBrush.BrushFlipH)
            TSBtnPaintBrushFlipV.ToggleState = getRadMenuToggleMode(l_VOBJPaintBrush.BrushFlipV)
            TSBtnPaintBrushInvert.ToggleState = getRadMenuToggleMode(l_VOBJPaintBrush.InvertBrush)
            TSBtnPatternFillBrush.ToggleState = getRadMenuToggleMode(l_VOBJPaintBrush.PatternPaint)


            ' Effect buttons are cleared first. An AdditionalEddect1 value outside the three cases
            ' leaves none of them On.
            ToolbarPaintBrushEffect_UncheckAll()
            Select Case l_VOBJPaintBrush.AdditionalEddect1

                Case PosIpCtl_2010.PaintBrushEffect.ForeColor_Normal
                    TSBtnPaintBrushDefaultBrushEffect.ToggleState = Enumerations.ToggleState.On
                Case PosIpCtl_2010.PaintBrushEffect.ForeColor_Outline
                    TSBtnPaintBrushEffectOutline.ToggleState = Enumerations.ToggleState.On
                Case PosIpCtl_2010.PaintBrushEffect.ForeColor_WETEDGE
                    TSBtnPaintBrushEffectWetEdge.ToggleState = Enumerations.ToggleState.On
            End Select

            ''canva texture

            Dim CurrDir As String
            ' If resolving the texture folder's parent throws, an empty directory is passed to
            ' InitControl instead of aborting the sync.
            Try
                CurrDir = FileIO.FileSystem.GetParentPath(PosIpCtl_2010.MdlMain.AppTexturePath)
            Catch ex As Exception
                CurrDir = ""
            End Try
            CtlPaintBrushTexture.InitControl(l_VOBJPaintBrush.CanvasTexture, PosIpCtl_2010.MdlMain.AppTexturePath, CurrDir, True, _
                PosIpCtl_2010.CtlPopupTextureSelector.PopupTextureSelector_DialogMode.AcceptNothing, "")

            ' The brush's RenderCanvasTexture setting is shown as the texture checkbox state.
            CtlPaintBrushTexture.UseTexture_Checked = l_VOBJPaintBrush.RenderCanvasTexture

            TSBtnPaintBrushSorceInputModeFirstTouched.ToggleState = Enumerations.ToggleState.Off
            TSBtnPaintBrushSorceInputModeSelectedAlternate.ToggleState = Enumerations.ToggleState.Off
            TSBtnPaintBrushSorceInputModeSelectedWithCopy.ToggleState = Enumerations.ToggleState.Off

            ' The source-input mode is read from the shared Properties_Brush, not from the
            ' per-tool brush, so all seven tools show the same mode.
            Select Case Properties_Brush.DrawOnInputSource
                Case PosIpCtl_2010.CtlPPPImager.BurhSorceInputMode.SourceInput_FirstTouched
                    TSBtnPaintBrushSorceInputModeFirstTouched.ToggleState = Enumerations.ToggleState.On
                Case PosIpCtl_2010.CtlPPPImager.BurhSorceInputMode.SourceInput_SelectedAlternate
                    TSBtnPaintBrushSorceInputModeSelectedAlternate.ToggleState = Enumerations.ToggleState.On
                Case PosIpCtl_2010.CtlPPPImager.BurhSorceInputMode.SourceInput_SelectedWithCopy
                    TSBtnPaintBrushSorceInputModeSelectedWithCopy.ToggleState = Enumerations.ToggleState.On
            End Select


            ' The refiner value is restored for every brush tool, not only Refiner_Brush.
            CtlRefinerParam1.Value = l_VOBJPaintBrush.BrushRefinerParam1_Value

            'restore handlers
            AddHandler TSBtnPaintBrushShapeRect.Click, AddressOf TSBtnPaintBrushShape_Click
            ' Re-attachment mirrors the removal list one for one.
            AddHandler TSBtnPaintBrushShapeCirc.Click, AddressOf TSBtnPaintBrushShape_Click
            AddHandler TSBtnPaintBrushShapeTri.Click, AddressOf TSBtnPaintBrushShape_Click

            AddHandler TSBtnPaintBrushShapeHeart.Click, AddressOf TSBtnPaintBrushShape_Click
            AddHandler TSBtnPaintBrushShapeMisc1.Click, AddressOf TSBtnPaintBrushShape_Click
            AddHandler TSBtnPaintBrushShapeMisc2.Click, AddressOf TSBtnPaintBrushShape_Click
            AddHandler TSBtnPaintBrushShapeMisc3.Click, AddressOf TSBtnPaintBrushShape_Click
            AddHandler TSBtnPaintBrushShapeMisc4.Click, AddressOf TSBtnPaintBrushShape_Click

            AddHandler TSBtnCustomBrushShape.NewBitmapBrushSelected, AddressOf TSBtnCustomBrushShape_NewBitmapBrushSelected
            AddHandler TSBtnCustomBrushShape.NewVectorialBrushSelected, AddressOf TSBtnCustomBrushShape_NewVectorialBrushSelected

            AddHandler TSBtnPaintBrushAntiAliasON.Click, AddressOf TSBtnPaintBrushAntiAliasON_Click
            AddHandler TSBtnPaintBrushAntiAliasOFF.Click, AddressOf TSBtnPaintBrushAntiAliasOFF_Click

            AddHandler TSBtnPaintBrushFlipH.ToggleStateChanged, AddressOf TSBtnPaintBrushMiscToggleChanged_ToggleStateChanged
            AddHandler TSBtnPaintBrushFlipV.ToggleStateChanged, AddressOf TSBtnPaintBrushMiscToggleChanged_ToggleStateChanged
            AddHandler TSBtnPaintBrushInvert.ToggleStateChanged, AddressOf TSBtnPaintBrushMiscToggleChanged_ToggleStateChanged
            AddHandler TSBtnPatternFillBrush.ToggleStateChanged, AddressOf TSBtnPaintBrushMiscToggleChanged_ToggleStateChanged
            AddHandler TSBtnPaintBrushDefaultBrushEffect.Click, AddressOf TSBtnPaintEffect_Click
            AddHandler TSBtnPaintBrushEffectOutline.Click, AddressOf TSBtnPaintEffect_Click
            AddHandler TSBtnPaintBrushEffectWetEdge.Click, AddressOf TSBtnPaintEffect_Click
            ' The texture checkbox handler is restored after InitControl and UseTexture_Checked
            ' have been set, so initialising the control does not trigger a property change.
            AddHandler CtlPaintBrushTexture.CheckedChanged, AddressOf CtlPaintBrushTexture_CheckedChanged

            ' The source-input items are re-attached last, after their toggle states already match
            ' Properties_Brush.
            AddHandler TSBtnPaintBrushSorceInputModeFirstTouched.Click, AddressOf TSBtnPaintBrushSorceInputModes_Click
            AddHandler TSBtnPaintBrushSorceInputModeSelectedAlternate.Click, AddressOf TSBtnPaintBrushSorceInputModes_Click
            AddHandler TSBtnPaintBrushSorceInputModeSelectedWithCopy.Click, AddressOf TSBtnPaintBrushSorceInputModes_Click

        End If
    End Sub


End Class
