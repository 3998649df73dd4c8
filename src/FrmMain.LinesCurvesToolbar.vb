' Links the line, curve and common object-property toolbars of the main form to the drawing state.
' Each toolbar control's handler calls SetLinePropertiesChanges or SetObjectPropertiesChanges with
' the property that changed. The change is written either into a per-tool template object in an
' IdlBfr_ field, or forwarded through ActiveCtlPPPImage to the selected objects.
' SyncLinesAndCurvesToolbarInterface works in the other direction: it loads the controls from that
' template or from the active selected curve, with handlers detached. Two mapping functions
' convert between cap dropdown indices and LineCap values, and three toggle buttons hold the
' closed-curve draw style.
Option Strict Off
Option Explicit On

Imports PosIpCtl_2010.Cls2010Styles
Imports PosIpCtl_2010.Cls2010VectorialObject
Imports PosIpCtl_2010.CtlPPPImager
Imports System.Xml.XPath
Imports System.Math
Imports System.Environment
Imports System.Object
Imports PosIpCtl_2010.CtlPosPopupCombSlider
Imports PosIpCtl_2010.ClsChangeObjectPropertiesActionCommand
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.Themes
Imports Telerik.WinControls.UI.Data
Imports ScrollsServices

Partial Public Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm


#Region "HT OBJ Mng"
    ''' <summary>
    ''' Applies a change from the opacity, blend mode, density or feather controls. It first decides
    ''' whether the change goes to the current tool's template object or to the objects selected in
    ''' the active image. PropertyToChange only chooses which single value is forwarded in the
    ''' selection branch. In the template branch, every control value is copied each time.
    ''' </summary>
    Private Sub SetObjectPropertiesChanges(ByVal PropertyToChange As PosIpCtl_2010.ClsChangeObjectPropertiesActionCommand.ObjectPropertyType)
        ' True means the toolbar value is stored in a template object. False means it is sent to
        ' the selected objects of ActiveCtlPPPImage.
        Dim IgnoreSelObjToSync As Boolean = True


        ' Brush, clone, eraser, sponge, flood-fill, recovery and refiner tools always write to
        ' their template. A selection never receives these settings while one of these tools is
        ' active.
        If CurrentMainWorkingTool = EditingToolType.PaintBrushTool Or CurrentMainWorkingTool = EditingToolType.CloneBrushTool _
            Or CurrentMainWorkingTool = EditingToolType.EraserBrushTool Or CurrentMainWorkingTool = EditingToolType.PaintSponge _
            Or CurrentMainWorkingTool = EditingToolType.ObjectFloodFill Or CurrentMainWorkingTool = EditingToolType.RecoveryBrush _
            Or CurrentMainWorkingTool = EditingToolType.MagicRecoveryBrush Or CurrentMainWorkingTool = EditingToolType.FacialRecoveryBrush _
            Or CurrentMainWorkingTool = EditingToolType.RefinerBrush Then
            IgnoreSelObjToSync = True
        Else

            If ActiveCtlPPPImage IsNot Nothing Then

                ' When the lines or shapes strip is visible and its draw-directly-on-layer toggle
                ' is on, the template is used even if objects are selected.
                If (CommandBarStripLines.Visibility = Telerik.WinControls.ElementVisibility.Visible And _
                    TSBtnLineCurveDrawDirectlyOnLayer.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On) Or _
                   (CommandBarStripShapes.Visibility = Telerik.WinControls.ElementVisibility.Visible And _
                    TSBtnShapeDrawDirectlyOnLayer.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On) Then
                    IgnoreSelObjToSync = True
                Else
                    ' Only a non-empty selection switches to the selection branch. With a count of
                    ' 0 the template is updated instead.
                    If ActiveCtlPPPImage.SelectedObjectsCount > 0 Then
                        IgnoreSelObjToSync = False
                    Else
                        IgnoreSelObjToSync = True
                    End If
                End If
            Else
                IgnoreSelObjToSync = True
            End If
        End If


        If IgnoreSelObjToSync = True Then

            Dim LocalVObjRef As PosIpCtl_2010.Cls2010VectorialObject

            ' Picks the template object that belongs to the current tool. LineCurveDirectDraw and
            ' CurveTool share the curves template, and PaintSponge shares the clone brush
            ' template. Any tool not listed falls to IdlBfr_VOBJCommon.
            Select Case CurrentMainWorkingTool
                Case PosIpCtl_2010.CtlPPPImager.EditingToolType.LineTool
                    LocalVObjRef = IdlBfr_VOBJLines
                Case PosIpCtl_2010.CtlPPPImager.EditingToolType.LineCurveDirectDraw
                    LocalVObjRef = IdlBfr_VOBJCurves
                Case PosIpCtl_2010.CtlPPPImager.EditingToolType.CurveTool
                    LocalVObjRef = IdlBfr_VOBJCurves
                Case PosIpCtl_2010.CtlPPPImager.EditingToolType.ClosedCurveTool
                    LocalVObjRef = IdlBfr_VOBJClosedCurves
                Case PosIpCtl_2010.CtlPPPImager.EditingToolType.ShapeDirectDraw
                    LocalVObjRef = IdlBfr_VOBJShapes
                Case PosIpCtl_2010.CtlPPPImager.EditingToolType.FloatingRtfTextEditor
                    LocalVObjRef = IdlBfr_VOBJRtfText
                Case PosIpCtl_2010.CtlPPPImager.EditingToolType.TextPathing
                    LocalVObjRef = IdlBfr_VOBJTextOverPath

                Case PosIpCtl_2010.CtlPPPImager.EditingToolType.PaintBrushTool
                    LocalVObjRef = IdlBfr_VOBJPaintBrush
                Case PosIpCtl_2010.CtlPPPImager.EditingToolType.ObjectFloodFill
                    LocalVObjRef = IdlBfr_VOBJFloodFill
                Case PosIpCtl_2010.CtlPPPImager.EditingToolType.EraserBrushTool
                    LocalVObjRef = IdlBfr_VOBJEraserBrush
                Case PosIpCtl_2010.CtlPPPImager.EditingToolType.PaintSponge, PosIpCtl_2010.CtlPPPImager.EditingToolType.CloneBrushTool
                    LocalVObjRef = IdlBfr_VOBJCloneBrush
                Case PosIpCtl_2010.CtlPPPImager.EditingToolType.RecoveryBrush
                    LocalVObjRef = IdlBfr_VOBJRecoveryBrush
                Case PosIpCtl_2010.CtlPPPImager.EditingToolType.MagicRecoveryBrush
                    LocalVObjRef = IdlBfr_VOBJMagicRecoveryBrush
                Case PosIpCtl_2010.CtlPPPImager.EditingToolType.FacialRecoveryBrush
                    LocalVObjRef = IdlBfr_VOBJFacialRecoveryBrush
                Case PosIpCtl_2010.CtlPPPImager.EditingToolType.RefinerBrush
                    LocalVObjRef = IdlBfr_VOBJRefinerBrush
                Case Else
                    LocalVObjRef = IdlBfr_VOBJCommon
            End Select

            LocalVObjRef.FillOpacity = Me.CtlPosPopupObjectOpacity.Value
            ' The dropdown index is shifted up by one to read the blend mode collection. For
            ' example, the first dropdown entry (index 0) reads element 1. The dropdown order must
            ' therefore match the collection order.
            LocalVObjRef.BlendMode = CType(Glbl_RasterBlendModeClc(Me.CommandBarDropDownObjectsBlendMode.SelectedIndex + 1), PosIpCtl_2010.ClsBlendModeItem).Value
            LocalVObjRef.Density = Me.CtlPosPopupObjectDensity.Value
            LocalVObjRef.Feather = Me.CtlPosPopupObjectFeather.Value
            ' SharpFeather becomes 1 only when this call is for SharpFeather. A change to any
            ' other property, FlatFeather included, resets it to 0 on the template.
            LocalVObjRef.SharpFeather = IIf(PropertyToChange = PosIpCtl_2010.ClsChangeObjectPropertiesActionCommand.ObjectPropertyType.SharpFeather, 1, 0)


            ' >> Hack for backpaint
            If CurrentMainWorkingTool = EditingToolType.PaintBrushTool Then
                ' The back-paint brush template mirrors every value just set on the paint brush
                ' template. The two therefore stay identical after each paint brush change.
                IdlBfr_VOBJBackPaintBrush.FillOpacity = LocalVObjRef.FillOpacity
                IdlBfr_VOBJBackPaintBrush.BlendMode = LocalVObjRef.BlendMode
                IdlBfr_VOBJBackPaintBrush.Density = LocalVObjRef.Density
                IdlBfr_VOBJBackPaintBrush.Feather = LocalVObjRef.Feather
                IdlBfr_VOBJBackPaintBrush.SharpFeather = LocalVObjRef.SharpFeather
            End If


            ' This list differs from the one at the top of the method: ObjectFloodFill is absent,
            ' so a flood-fill change does not restart the refresh timer.
            If CurrentMainWorkingTool = EditingToolType.PaintBrushTool Or CurrentMainWorkingTool = EditingToolType.EraserBrushTool _
                Or CurrentMainWorkingTool = EditingToolType.PaintSponge Or CurrentMainWorkingTool = EditingToolType.RecoveryBrush _
                Or CurrentMainWorkingTool = EditingToolType.MagicRecoveryBrush Or CurrentMainWorkingTool = EditingToolType.FacialRecoveryBrush _
                Or CurrentMainWorkingTool = EditingToolType.RefinerBrush Or CurrentMainWorkingTool = EditingToolType.CloneBrushTool Then
                ' Disabling and re-enabling a Windows Forms timer restarts its interval. A burst
                ' of quick changes therefore produces one tick after the last change, not one per
                ' change.
                Me.TimerRefreshBrush.Enabled = False
                Me.TimerRefreshBrush.Enabled = True
            End If

        Else

            ' Only the property named by PropertyToChange is sent to the selection. The other
            ' toolbar values are left untouched on the selected objects.
            Select Case PropertyToChange

                Case PosIpCtl_2010.ClsChangeObjectPropertiesActionCommand.ObjectPropertyType.ObjectOpacity
                    ActiveCtlPPPImage.SetObjectOpacity(Me.CtlPosPopupObjectOpacity.Value, True, True)

                Case PosIpCtl_2010.ClsChangeObjectPropertiesActionCommand.ObjectPropertyType.BlendMode
                    ActiveCtlPPPImage.SetObjectBlendMode(CType(Glbl_RasterBlendModeClc(Me.CommandBarDropDownObjectsBlendMode.SelectedIndex + 1), PosIpCtl_2010.ClsBlendModeItem).Value, True, True)

                Case PosIpCtl_2010.ClsChangeObjectPropertiesActionCommand.ObjectPropertyType.Density
                    ActiveCtlPPPImage.SetObjectCommonProperties(PropertyToChange, Me.CtlPosPopupObjectDensity.Value, True, True)

                Case PosIpCtl_2010.ClsChangeObjectPropertiesActionCommand.ObjectPropertyType.Feather
                    ActiveCtlPPPImage.SetObjectCommonProperties(PropertyToChange, Me.CtlPosPopupObjectFeather.Value, True, True)

                Case PosIpCtl_2010.ClsChangeObjectPropertiesActionCommand.ObjectPropertyType.FlatFeather
                    ' FlatFeather and SharpFeather pass 0 as the value. The property type alone
                    ' tells SetObjectCommonProperties what to do.
                    ActiveCtlPPPImage.SetObjectCommonProperties(PropertyToChange, 0, True, True)

                Case PosIpCtl_2010.ClsChangeObjectPropertiesActionCommand.ObjectPropertyType.SharpFeather
                    ActiveCtlPPPImage.SetObjectCommonProperties(PropertyToChange, 0, True, True)

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Loads the line and curve toolbar controls from the object they currently represent. It acts
    ''' only when the current tool is a line or curve tool, and it does nothing for any other tool.
    ''' </summary>
    Private Sub SyncLinesAndCurvesToolbarInterface()

        If CurrentMainWorkingTool = EditingToolType.LineTool Or CurrentMainWorkingTool = EditingToolType.LineCurveDirectDraw Or CurrentMainWorkingTool = EditingToolType.CurveTool Or CurrentMainWorkingTool = EditingToolType.ClosedCurveTool Then

            ' The handlers are detached before the controls are set. Otherwise each assignment
            ' below would fire SetLinePropertiesChanges and write the displayed value straight
            ' back. Any handler added here must also be re-attached in the matching block at the
            ' end.
            RemoveHandler CtlLineThickness.PopupNewValueSelected, AddressOf CtlLineThickness_PopupNewValueSelected
            RemoveHandler Me.CommandBarDropDownLineSCap.SelectedIndexChanged, AddressOf CommandBarDropDownLineSCap_SelectedIndexChanged
            RemoveHandler Me.CommandBarDropDownLineECap.SelectedIndexChanged, AddressOf CommandBarDropDownLineECap_SelectedIndexChanged
            RemoveHandler Me.CommandBarDropDownLineDashStyle.SelectedIndexChanged, AddressOf CommandBarDropDownLineDashStyle_SelectedIndexChanged
            RemoveHandler Me.CommandBarDropDownCurveJoinMode.SelectedIndexChanged, AddressOf CommandBarDropDownCurveJoinMode_SelectedIndexChanged
            RemoveHandler CtlCurveTens.PopupNewValueSelected, AddressOf CtlCurveTens_PopupNewValueSelected

            RemoveHandler Me.TSBtnLineAntiAliasON.Click, AddressOf Me.TSBtnLineAntiAliasON_Click
            RemoveHandler Me.TSBtnLineAntiAliasOFF.Click, AddressOf Me.TSBtnLineAntiAliasOFF_Click
            RemoveHandler Me.TSBtnClosedCurveTypeFilled.Click, AddressOf Me.TSBtnClosedCurveDrawStyle_Click
            RemoveHandler Me.TSBtnClosedCurveTypeOutlined.Click, AddressOf Me.TSBtnClosedCurveDrawStyle_Click
            RemoveHandler Me.TSBtnClosedCurveTypeFilledAndOutlined.Click, AddressOf Me.TSBtnClosedCurveDrawStyle_Click

            '      tmpVob => Curves and lines
            Dim tmpVob As PosIpCtl_2010.Cls2010VectorialObject

            ' The four cases match the outer condition, so tmpVob is always assigned a template
            ' before it is used below.
            Select Case CurrentMainWorkingTool
                '      Possible Current CUrve Menu
                Case PosIpCtl_2010.CtlPPPImager.EditingToolType.LineTool
                    tmpVob = IdlBfr_VOBJLines
                    Exit Select
                Case PosIpCtl_2010.CtlPPPImager.EditingToolType.LineCurveDirectDraw
                    tmpVob = IdlBfr_VOBJCurves
                    Exit Select
                Case PosIpCtl_2010.CtlPPPImager.EditingToolType.CurveTool
                    tmpVob = IdlBfr_VOBJCurves
                    Exit Select
                Case PosIpCtl_2010.CtlPPPImager.EditingToolType.ClosedCurveTool
                    tmpVob = IdlBfr_VOBJClosedCurves
                    Exit Select
            End Select

            If ActiveCtlPPPImage IsNot Nothing Then

                ' With direct-on-layer drawing on, the toolbar keeps showing the template values
                ' even when a curve is selected.
                If CommandBarStripLines.Visibility = Telerik.WinControls.ElementVisibility.Visible And TSBtnLineCurveDrawDirectlyOnLayer.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On Then
                    ' Do Nothing
                Else

                    ' sync on a selected curve
                    If ActiveCtlPPPImage.GetActiveSelectedObjectType() = PosIpCtl_2010.SelectionObjectType.CurveObjectType Or _
                        ActiveCtlPPPImage.GetActiveSelectedObjectType() = PosIpCtl_2010.SelectionObjectType.ClosedCurveObjectType Then
                        ' The active selected object replaces the template only when its type is
                        ' curve or closed curve. This looks at the single active object, whereas
                        ' SetLinePropertiesChanges checks whether any selected object is a curve.
                        tmpVob = ActiveCtlPPPImage.ActiveVObjRef
                    End If

                End If

            End If

            ' Update ToolBar Values
            CtlLineThickness.Value = Abs(tmpVob.LineW)
            ' Cap values go through GetCmbLineCapIndex because the dropdown order differs from the
            ' LineCap enumeration values. The dash style index, by contrast, is used directly.
            Me.CommandBarDropDownLineSCap.SelectedIndex = GetCmbLineCapIndex(tmpVob.LineSCap)
            Me.CommandBarDropDownLineDashStyle.SelectedIndex = tmpVob.LineBOTHDashStyleAndCap
            Me.CommandBarDropDownLineECap.SelectedIndex = GetCmbLineCapIndex(tmpVob.LineECap)
            ' The join dropdown index is the LineJoin value itself: Miter 0, Bevel 1, Round 2,
            ' MiterClipped 3. The item order must follow that enumeration.
            Me.CommandBarDropDownCurveJoinMode.SelectedIndex = CType(tmpVob.LineJoinMode, System.Int32)
            Me.CommandBarCurveControlPointsCount.Text = tmpVob.CurvePointsCount
            CtlCurveTens.Value = tmpVob.CurveTensValue

            '   AntiAlias for LineTool and Curver
            If tmpVob.AntiAlias = 0 Then
                Me.TSBtnLineAntiAlias.ImageKey = TsMenuPathSelectionAntiAliasOFF.ImageKey
            Else
                Me.TSBtnLineAntiAlias.ImageKey = TsMenuPathSelectionAntiAliasON.ImageKey
            End If

            ' All three draw-style buttons are cleared first, because the next call only turns one
            ' button on. If the style is none of the three, all buttons stay off.
            ToolbarClosedCurveDrawStyle_UncheckAll()
            SetClosedCurveDrawStyleToolbarButtonsState(tmpVob)

            AddHandler CtlLineThickness.PopupNewValueSelected, AddressOf CtlLineThickness_PopupNewValueSelected
            AddHandler Me.CommandBarDropDownLineSCap.SelectedIndexChanged, AddressOf CommandBarDropDownLineSCap_SelectedIndexChanged
            AddHandler Me.CommandBarDropDownLineECap.SelectedIndexChanged, AddressOf CommandBarDropDownLineECap_SelectedIndexChanged
            AddHandler Me.CommandBarDropDownLineDashStyle.SelectedIndexChanged, AddressOf CommandBarDropDownLineDashStyle_SelectedIndexChanged
            AddHandler Me.CommandBarDropDownCurveJoinMode.SelectedIndexChanged, AddressOf CommandBarDropDownCurveJoinMode_SelectedIndexChanged
            AddHandler CtlCurveTens.PopupNewValueSelected, AddressOf CtlCurveTens_PopupNewValueSelected

            AddHandler Me.TSBtnLineAntiAliasON.Click, AddressOf Me.TSBtnLineAntiAliasON_Click
            AddHandler Me.TSBtnLineAntiAliasOFF.Click, AddressOf Me.TSBtnLineAntiAliasOFF_Click
            AddHandler Me.TSBtnClosedCurveTypeFilled.Click, AddressOf Me.TSBtnClosedCurveDrawStyle_Click
            AddHandler Me.TSBtnClosedCurveTypeOutlined.Click, AddressOf Me.TSBtnClosedCurveDrawStyle_Click
            AddHandler Me.TSBtnClosedCurveTypeFilledAndOutlined.Click, AddressOf Me.TSBtnClosedCurveDrawStyle_Click

        End If

    End Sub

    ''' <summary>
    ''' Applies a change from the line and curve toolbar, either to the current tool's template or
    ''' to the selected curves. When the current tool is not one of the four line or curve tools,
    ''' both branches below are skipped and nothing changes.
    ''' </summary>
    Private Sub SetLinePropertiesChanges(ByVal PropertyToChange As PosIpCtl_2010.LineObjectProperyName)
        Dim IgnoreSelObjToSync As Boolean = True

        ' Form checking
        If CurrentMainWorkingTool = EditingToolType.LineTool Or CurrentMainWorkingTool = EditingToolType.LineCurveDirectDraw Or CurrentMainWorkingTool = EditingToolType.CurveTool Or CurrentMainWorkingTool = EditingToolType.ClosedCurveTool Then

            If ActiveCtlPPPImage IsNot Nothing Then

                If CommandBarStripLines.Visibility = Telerik.WinControls.ElementVisibility.Visible And TSBtnLineCurveDrawDirectlyOnLayer.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On Then
                    ' Do Nothing
                Else

                    ' Sync on selected object only if lnetool or curve tool
                    If ActiveCtlPPPImage.DoesSelectedObjectsContainsSpecificObjectType(SelectionObjectType.CurveObjectType) = True Or _
                        ActiveCtlPPPImage.DoesSelectedObjectsContainsSpecificObjectType(SelectionObjectType.ClosedCurveObjectType) = True Then
                        IgnoreSelObjToSync = False
                    End If

                End If

            Else
                IgnoreSelObjToSync = True
            End If

        End If

        If IgnoreSelObjToSync = True Then

            ' Toolbar Props Configuration
            If CurrentMainWorkingTool = EditingToolType.LineTool Or CurrentMainWorkingTool = EditingToolType.LineCurveDirectDraw Or CurrentMainWorkingTool = EditingToolType.CurveTool Or CurrentMainWorkingTool = EditingToolType.ClosedCurveTool Then

                Dim LocalLineCurveVobj As PosIpCtl_2010.Cls2010VectorialObject

                ' The curve point count is changed here before the toolbar values are copied. A
                ' later SyncLinesAndCurvesToolbarInterface call then reads the new count back into
                ' the count text.
                Select Case CurrentMainWorkingTool

                    ' Lines and curve
                    Case PosIpCtl_2010.CtlPPPImager.EditingToolType.LineTool
                        LocalLineCurveVobj = IdlBfr_VOBJLines
                    Case PosIpCtl_2010.CtlPPPImager.EditingToolType.LineCurveDirectDraw
                        LocalLineCurveVobj = IdlBfr_VOBJCurves

                        ' Adjust curve point count 
                        If PropertyToChange = PosIpCtl_2010.LineObjectProperyName.IncrementCurvePointCntByOne Then
                            ' Each click moves the count by exactly one. For example, a template
                            ' at 4 points goes to 5 on increment and to 3 on decrement.
                            LocalLineCurveVobj.CurvePointsCount += 1
                        End If

                        If PropertyToChange = PosIpCtl_2010.LineObjectProperyName.DecrementCurvePointCntByOne Then
                            LocalLineCurveVobj.CurvePointsCount -= 1
                        End If

                    Case PosIpCtl_2010.CtlPPPImager.EditingToolType.CurveTool
                        LocalLineCurveVobj = IdlBfr_VOBJCurves

                        ' Adjust curve point count 
                        If PropertyToChange = PosIpCtl_2010.LineObjectProperyName.IncrementCurvePointCntByOne Then
                            LocalLineCurveVobj.CurvePointsCount += 1
                        End If

                        If PropertyToChange = PosIpCtl_2010.LineObjectProperyName.DecrementCurvePointCntByOne Then
                            LocalLineCurveVobj.CurvePointsCount -= 1
                        End If

                    Case PosIpCtl_2010.CtlPPPImager.EditingToolType.ClosedCurveTool
                        LocalLineCurveVobj = IdlBfr_VOBJClosedCurves

                        ' Adjust curve point count 
                        If PropertyToChange = PosIpCtl_2010.LineObjectProperyName.IncrementCurvePointCntByOne Then
                            LocalLineCurveVobj.CurvePointsCount += 1
                            ' The closed-curve template is regenerated from the new point count.
                            ' The same fixed literal arguments, flat caps and solid dash are used
                            ' in both branches.
                            LocalLineCurveVobj.CreateVPolygonBasedClosedCurve(LocalLineCurveVobj.CurvePointsCount, 100, 100, 10, 1, 100, 0, 0, 100, System.Drawing.Drawing2D.LineCap.Flat, System.Drawing.Drawing2D.LineCap.Flat, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat, Nothing)
                        End If

                        If PropertyToChange = PosIpCtl_2010.LineObjectProperyName.DecrementCurvePointCntByOne Then
                            LocalLineCurveVobj.CurvePointsCount -= 1
                            LocalLineCurveVobj.CreateVPolygonBasedClosedCurve(LocalLineCurveVobj.CurvePointsCount, 100, 100, 10, 1, 100, 0, 0, 100, System.Drawing.Drawing2D.LineCap.Flat, System.Drawing.Drawing2D.LineCap.Flat, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat, Nothing)
                        End If

                End Select

                ' Every toolbar value is copied into the template on every call, whatever property
                ' changed. The template thus always ends up matching the whole toolbar.
                LocalLineCurveVobj.LineW = CtlLineThickness.Value
                LocalLineCurveVobj.LineSCap = GetLineCapFromCmbIndex(Me.CommandBarDropDownLineSCap.SelectedIndex)
                LocalLineCurveVobj.LineECap = GetLineCapFromCmbIndex(Me.CommandBarDropDownLineECap.SelectedIndex)
                LocalLineCurveVobj.LineBOTHDashStyleAndCap = Me.CommandBarDropDownLineDashStyle.SelectedIndex
                ' The join dropdown index is cast straight to LineJoin, so the dropdown order must
                ' follow that enumeration.
                LocalLineCurveVobj.LineJoinMode = CType(Me.CommandBarDropDownCurveJoinMode.SelectedIndex, System.Drawing.Drawing2D.LineJoin)


                ' AntiAlias is set only by the two antialias properties. Any other change keeps
                ' the template's current setting.
                If PropertyToChange = PosIpCtl_2010.LineObjectProperyName.ActivateAntiAliasing Then
                    LocalLineCurveVobj.AntiAlias = 1
                End If

                If PropertyToChange = PosIpCtl_2010.LineObjectProperyName.DeActivateAntiAliasing Then
                    LocalLineCurveVobj.AntiAlias = 0
                End If

                LocalLineCurveVobj.CurveTensValue = CtlCurveTens.Value

                ' The draw style is read back from the three toggle buttons, not from a separate
                ' field, and only for a style change: the buttons are off at any other change.
                If PropertyToChange = PosIpCtl_2010.LineObjectProperyName.ClosedCurveDrawStyle Then LocalLineCurveVobj.ShapeDrawStyle = GetClosedCurveDrawStyleFromShapeDrawStyleToolbarButtonsState()
            End If

        Else


            ' In the selection branch, only the changed property is forwarded, each time with the
            ' same two True flags.
            Select Case PropertyToChange

                Case PosIpCtl_2010.LineObjectProperyName.LWidth
                    ActiveCtlPPPImage.SetObjectLineProperties(PropertyToChange, CtlLineThickness.Value, True, True)

                Case PosIpCtl_2010.LineObjectProperyName.SCap
                    ActiveCtlPPPImage.SetObjectLineProperties(PropertyToChange, GetLineCapFromCmbIndex(Me.CommandBarDropDownLineSCap.SelectedIndex), True, True)

                Case PosIpCtl_2010.LineObjectProperyName.ECap
                    ActiveCtlPPPImage.SetObjectLineProperties(PropertyToChange, GetLineCapFromCmbIndex(Me.CommandBarDropDownLineECap.SelectedIndex), True, True)

                Case PosIpCtl_2010.LineObjectProperyName.DashStyle
                    ActiveCtlPPPImage.SetObjectLineProperties(PropertyToChange, Me.CommandBarDropDownLineDashStyle.SelectedIndex, True, True)

                ' For these four properties the value argument is 0, because the property name
                ' itself carries the action.
                Case PosIpCtl_2010.LineObjectProperyName.DecrementCurvePointCntByOne, _
                    PosIpCtl_2010.LineObjectProperyName.IncrementCurvePointCntByOne, _
                    PosIpCtl_2010.LineObjectProperyName.ActivateAntiAliasing, _
                    PosIpCtl_2010.LineObjectProperyName.DeActivateAntiAliasing

                    ActiveCtlPPPImage.SetObjectLineProperties(PropertyToChange, 0, True, True)

                Case PosIpCtl_2010.LineObjectProperyName.CurveTens
                    ActiveCtlPPPImage.SetObjectLineProperties(PropertyToChange, CtlCurveTens.Value, True, True)

                Case PosIpCtl_2010.LineObjectProperyName.CurveJoinMode
                    ActiveCtlPPPImage.SetObjectLineProperties(PropertyToChange, Me.CommandBarDropDownCurveJoinMode.SelectedIndex, True, True)

                Case PosIpCtl_2010.LineObjectProperyName.ClosedCurveDrawStyle
                    ' The draw style is read back from the toggle buttons and passed as its
                    ' integer value.
                    ActiveCtlPPPImage.SetObjectLineProperties(PropertyToChange, CInt(GetClosedCurveDrawStyleFromShapeDrawStyleToolbarButtonsState), True, True)



            End Select

        End If

    End Sub

    ''' <summary>
    ''' Checks the three buttons in order, so if more than one is on, the last one checked wins.
    ''' With none on, it returns the zero value of ShapeDrawStyle, because the local is never
    ''' assigned.
    ''' </summary>
    Private Function GetClosedCurveDrawStyleFromShapeDrawStyleToolbarButtonsState() As PosIpCtl_2010.ShapeDrawStyle
        Dim LocalShapeDrawStyle As PosIpCtl_2010.ShapeDrawStyle

        If TSBtnClosedCurveTypeFilled.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On Then
            LocalShapeDrawStyle = PosIpCtl_2010.ShapeDrawStyle.Filled
        End If

        If TSBtnClosedCurveTypeOutlined.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On Then
            LocalShapeDrawStyle = PosIpCtl_2010.ShapeDrawStyle.Outlined
        End If
        If TSBtnClosedCurveTypeFilledAndOutlined.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On Then
            LocalShapeDrawStyle = PosIpCtl_2010.ShapeDrawStyle.FilledAndOutlined
        End If

        Return LocalShapeDrawStyle

    End Function

    ''' <summary>
    ''' Only turns on the button matching the object's style and never turns any off. It relies on
    ''' ToolbarClosedCurveDrawStyle_UncheckAll being called first. SyncedVObj is only read, despite
    ''' being passed ByRef.
    ''' </summary>
    Private Sub SetClosedCurveDrawStyleToolbarButtonsState(ByRef SyncedVObj As PosIpCtl_2010.Cls2010VectorialObject)

        Select Case SyncedVObj.ShapeDrawStyle

            Case PosIpCtl_2010.ShapeDrawStyle.Filled
                TSBtnClosedCurveTypeFilled.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On

            Case PosIpCtl_2010.ShapeDrawStyle.Outlined
                TSBtnClosedCurveTypeOutlined.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On

            Case PosIpCtl_2010.ShapeDrawStyle.FilledAndOutlined
                TSBtnClosedCurveTypeFilledAndOutlined.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On

        End Select


    End Sub

    ''' <summary>
    ''' Clears all three draw-style buttons. Callers use it before switching one of them on, so at
    ''' most one is on.
    ''' </summary>
    Private Sub ToolbarClosedCurveDrawStyle_UncheckAll()
        Me.TSBtnClosedCurveTypeFilled.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Me.TSBtnClosedCurveTypeOutlined.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Me.TSBtnClosedCurveTypeFilledAndOutlined.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off

    End Sub

    ''' <summary>
    ''' Shared click handler for the three closed-curve draw-style buttons. The clicked button is on
    ''' only while SetLinePropertiesChanges runs, so that
    ''' GetClosedCurveDrawStyleFromShapeDrawStyleToolbarButtonsState can read it. Afterwards all
    ''' three buttons are off again.
    ''' </summary>
    Private Sub TSBtnClosedCurveDrawStyle_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim TSBtnSender As CommandBarToggleButton

        ' Under Option Strict Off the sender is converted implicitly. This works because the
        ' handler is attached only to the three CommandBarToggleButton controls.
        TSBtnSender = sender
        ToolbarClosedCurveDrawStyle_UncheckAll()
        TSBtnSender.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
        SetLinePropertiesChanges(PosIpCtl_2010.LineObjectProperyName.ClosedCurveDrawStyle)
        TSBtnSender.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off

    End Sub

    ''' <summary>
    ''' Maps a LineCap to its dropdown position, and must stay the inverse of
    ''' GetLineCapFromCmbIndex. Square has an empty case and keeps the initial 0, as does any cap
    ''' not listed. For example, Square gives 0, which GetLineCapFromCmbIndex turns back into Flat.
    ''' </summary>
    Private Function GetCmbLineCapIndex(ByVal LineCap As System.Drawing.Drawing2D.LineCap) As Integer
        Dim LocalIdx As Integer

        LocalIdx = 0

        Select Case LineCap

            Case System.Drawing.Drawing2D.LineCap.Flat
                LocalIdx = 0

            Case System.Drawing.Drawing2D.LineCap.Round
                LocalIdx = 1

            Case System.Drawing.Drawing2D.LineCap.Triangle
                LocalIdx = 2

            Case System.Drawing.Drawing2D.LineCap.ArrowAnchor
                LocalIdx = 3

            Case System.Drawing.Drawing2D.LineCap.RoundAnchor
                LocalIdx = 4

            Case System.Drawing.Drawing2D.LineCap.SquareAnchor
                LocalIdx = 5

            Case System.Drawing.Drawing2D.LineCap.DiamondAnchor
                LocalIdx = 6

            Case System.Drawing.Drawing2D.LineCap.Square

        End Select


        Return LocalIdx

    End Function

    ''' <summary>
    ''' Maps a dropdown position back to a LineCap. Any index outside 0 to 6, such as -1 when
    ''' nothing is selected, returns Flat.
    ''' </summary>
    Private Function GetLineCapFromCmbIndex(ByVal LCmbIdx As Integer) As System.Drawing.Drawing2D.LineCap
        Dim LocalLnMod As System.Drawing.Drawing2D.LineCap

        LocalLnMod = System.Drawing.Drawing2D.LineCap.Flat

        Select Case LCmbIdx

            Case 0
                LocalLnMod = System.Drawing.Drawing2D.LineCap.Flat

            Case 1
                LocalLnMod = System.Drawing.Drawing2D.LineCap.Round

            Case 2
                LocalLnMod = System.Drawing.Drawing2D.LineCap.Triangle

            Case 3
                LocalLnMod = System.Drawing.Drawing2D.LineCap.ArrowAnchor

            Case 4
                LocalLnMod = System.Drawing.Drawing2D.LineCap.RoundAnchor

            Case 5
                LocalLnMod = System.Drawing.Drawing2D.LineCap.SquareAnchor

            Case 6
                LocalLnMod = System.Drawing.Drawing2D.LineCap.DiamondAnchor

        End Select

        Return LocalLnMod

    End Function

    ''' <summary>
    ''' Attached and detached by SyncLinesAndCurvesToolbarInterface. The new value is not used here,
    ''' because SetLinePropertiesChanges reads it from CtlLineThickness.
    ''' </summary>
    Private Sub CtlLineThickness_PopupNewValueSelected(ByVal l_NewValue As Single)
        SetLinePropertiesChanges(PosIpCtl_2010.LineObjectProperyName.LWidth)
    End Sub

    ''' <summary>
    ''' The start cap index is read from the dropdown inside SetLinePropertiesChanges, so the event
    ''' arguments are not used.
    ''' </summary>
    Private Sub CommandBarDropDownLineSCap_SelectedIndexChanged(ByVal sender As Object, ByVal e As PositionChangedEventArgs)
        SetLinePropertiesChanges(PosIpCtl_2010.LineObjectProperyName.SCap)
    End Sub

    Private Sub CommandBarDropDownLineECap_SelectedIndexChanged(ByVal sender As Object, ByVal e As PositionChangedEventArgs)
        SetLinePropertiesChanges(PosIpCtl_2010.LineObjectProperyName.ECap)
    End Sub

    ''' <summary>
    ''' Join mode changes go through the same selection-or-template decision as the other line
    ''' properties.
    ''' </summary>
    Private Sub CommandBarDropDownCurveJoinMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        SetLinePropertiesChanges(PosIpCtl_2010.LineObjectProperyName.CurveJoinMode)
    End Sub

    Private Sub CommandBarDropDownLineDashStyle_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        SetLinePropertiesChanges(PosIpCtl_2010.LineObjectProperyName.DashStyle)
    End Sub

    ''' <summary>
    ''' These two buttons are wired with Handles, so they stay connected while the sync detaches the
    ''' others. The resync afterwards refreshes the control point count shown on the toolbar.
    ''' </summary>
    Private Sub TSBtnCurveLessControlPoints_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TSBtnCurveLessControlPoints.Click
        SetLinePropertiesChanges(PosIpCtl_2010.LineObjectProperyName.DecrementCurvePointCntByOne)
        SyncLinesAndCurvesToolbarInterface()
    End Sub

    ''' <summary>
    ''' After incrementing the count, the resync shows the new count. For a selected active curve,
    ''' it shows whatever that object now reports.
    ''' </summary>
    Private Sub TSBtnCurveMoreControlPoints_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TSBtnCurveMoreControlPoints.Click
        SetLinePropertiesChanges(PosIpCtl_2010.LineObjectProperyName.IncrementCurvePointCntByOne)
        SyncLinesAndCurvesToolbarInterface()
    End Sub

#End Region


End Class
