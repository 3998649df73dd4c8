' Keeps the shapes toolbar of the main form and the shape settings in step in both directions,
' with smaller handlers for the line, crop and text toolbars. SyncShapesToolbarInterface copies a
' vectorial object into the buttons, dropdowns and slider: either the selected object on
' ActiveCtlPPPImage or the IdlBfr_VOBJShapes buffer. Each shape control handler then calls
' SetShapePropertiesChanges, which reads the toolbar back through the Get helpers. It writes the
' result into the buffer, or sends only the changed property to the selected objects. Both
' directions choose their target with similar tests on the shapes strip visibility and the
' draw-directly-on-layer toggle, and all of it runs only while CurrentMainWorkingTool is the
' matching tool.
Imports Telerik.WinControls.UI
Imports Telerik.WinControls
Imports Telerik.WinControls.Enumerations
Imports System.Math
Imports Microsoft.Win32

Partial Public Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

#Region "Declarations"

    ''' <summary>
    ''' Dropdown whose image is swapped by the line anti-alias handlers to show the last chosen
    ''' state.
    ''' </summary>
    Friend WithEvents TSBtnLineAntiAlias As Telerik.WinControls.UI.CommandBarDropDownButton
    ''' <summary>
    ''' Its visibility, together with the draw-directly-on-layer toggle, decides whether shape edits
    ''' go to the selection or to the buffer.
    ''' </summary>
    Friend WithEvents CommandBarStripShapes As Telerik.WinControls.UI.CommandBarStripElement
    ''' <summary>
    ''' The three draw style buttons act as one group: the click handler clears all three before
    ''' turning one on.
    ''' </summary>
    Friend WithEvents TSBtnShapeTypeFilled As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnShapeTypeOutlined As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnShapeTypeFilledAndOutlined As Telerik.WinControls.UI.CommandBarToggleButton
    ''' <summary>
    ''' Each of the shape buttons from here to the heart button stands for a fixed library and ID
    ''' pair, mapped both ways by SetShapeTypeToolbarButtonsState and
    ''' GetLidAndIDfromShapeTypeToolbarButtonsState.
    ''' </summary>
    Friend WithEvents TSBtnRectShape As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnSqrShape As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnEllipseShape As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnCircShape As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnTriShape As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnLozShape As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnPentShape As Telerik.WinControls.UI.CommandBarToggleButton
    Friend WithEvents TSBtnHeartShape As Telerik.WinControls.UI.CommandBarToggleButton
    ''' <summary>
    ''' Its SelectedIndex is stored directly as LineBOTHDashStyleAndCap, so the item order must
    ''' match those values.
    ''' </summary>
    Friend WithEvents CommandBarDropDownShapeOutlineDashStyle As Telerik.WinControls.UI.CommandBarDropDownList
    ''' <summary>
    ''' Popup slider for the outline width, read back into ShapeOutlineW.
    ''' </summary>
    Friend WithEvents CtlShapeOutlineThickness As PosIpCtl_2010.CtlPosPopupCombSlider
    ''' <summary>
    ''' Dropdown whose image shows the shape anti-alias state, with ON and OFF menu items below it.
    ''' </summary>
    Friend WithEvents TSBtnShapeAntiAlias As Telerik.WinControls.UI.CommandBarDropDownButton
    Friend WithEvents TSBtnShapeAntiAliasON As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSBtnShapeAntiAliasOFF As Telerik.WinControls.UI.RadMenuItem

#End Region

#Region "Working tools (etc: Selection) Related Procedures"


    Private Sub CtlCurveTens_PopupNewValueSelected(l_NewValue As Single)
        SetLinePropertiesChanges(PosIpCtl_2010.LineObjectProperyName.LnPro_LineResoltuion)
    End Sub

    ''' <summary>
    ''' Copies the image key of the path selection ON item so that both toolbars use the same
    ''' picture for the state.
    ''' </summary>
    Private Sub TSBtnLineAntiAliasON_Click(sender As Object, e As EventArgs)
        TSBtnLineAntiAlias.ImageKey = TsMenuPathSelectionAntiAliasON.ImageKey
        SetLinePropertiesChanges(PosIpCtl_2010.LineObjectProperyName.LnPro_LineAntiAlias_ON)
    End Sub

    Private Sub TSBtnLineAntiAliasOFF_Click(sender As Object, e As EventArgs)
        TSBtnLineAntiAlias.ImageKey = TsMenuPathSelectionAntiAliasOFF.ImageKey
        SetLinePropertiesChanges(PosIpCtl_2010.LineObjectProperyName.LnPro_LineAntiAlias_OFF)
    End Sub

    Private Sub TSBtnLineCurveDrawDirectlyOnLayer_ToggleStateChanged(sender As Object, args As StateChangedEventArgs) Handles TSBtnLineCurveDrawDirectlyOnLayer.ToggleStateChanged
        ' IIf evaluates both branches and returns Object, which is converted on assignment; only
        ' ToggleState.On gives Draw_OnLayer, so Off and Indeterminate both give Draw_OnNewObect.
        ' The objects toolbar is resynced before the lines toolbar.
        Properties_DrawLinesCuvesMode = IIf(TSBtnLineCurveDrawDirectlyOnLayer.ToggleState = ToggleState.On, PosIpCtl_2010.CtlPPPImager.DrawToolMode.Draw_OnLayer, PosIpCtl_2010.CtlPPPImager.DrawToolMode.Draw_OnNewObect)

        SyncObjectsToolbarInterface()
        SyncLinesAndCurvesToolbarInterface()

        If ActiveCtlPPPImage IsNot Nothing Then ActiveCtlPPPImage.Raise_ActiveEditingToolChanged()
    End Sub

#End Region

#Region "Working tools (Shapes) Related Procedures"

    ''' <summary>
    ''' Fills the shape controls from the current settings. It does nothing unless the shapes tool
    ''' is active.
    ''' </summary>
    Private Sub SyncShapesToolbarInterface()
        If CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.Tool_Shapes Then
            ' Handlers are detached first because setting SelectedIndex, Value and ToggleState
            ' below would otherwise fire them and write the half-filled toolbar back through
            ' SetShapePropertiesChanges.
            RemoveHandler TSBtnRectShape.Click, AddressOf TSBtnShape_Click
            RemoveHandler TSBtnSqrShape.Click, AddressOf TSBtnShape_Click
            RemoveHandler TSBtnEllipseShape.Click, AddressOf TSBtnShape_Click
            RemoveHandler TSBtnCircShape.Click, AddressOf TSBtnShape_Click
            RemoveHandler TSBtnTriShape.Click, AddressOf TSBtnShape_Click
            RemoveHandler TSBtnLozShape.Click, AddressOf TSBtnShape_Click
            RemoveHandler TSBtnPentShape.Click, AddressOf TSBtnShape_Click
            RemoveHandler TSBtnHeartShape.Click, AddressOf TSBtnShape_Click
            RemoveHandler TSBtnShapePath.PathSelected, AddressOf TSBtnShapePath_PathSelected
            RemoveHandler TSBtnShapeTypeFilled.Click, AddressOf TSBtnShapeDrawStyle_Click
            RemoveHandler TSBtnShapeTypeOutlined.Click, AddressOf TSBtnShapeDrawStyle_Click
            RemoveHandler TSBtnShapeTypeFilledAndOutlined.Click, AddressOf TSBtnShapeDrawStyle_Click
            RemoveHandler CtlShapeOutlineThickness.PopupNewValueSelected, AddressOf CtlShapeOutlineThickness_PopupNewValueSelected
            RemoveHandler CommandBarDropDownShapeOutlineDashStyle.SelectedIndexChanged, AddressOf CommandBarDropDownShapeOutlineDashStyle_SelectedIndexChanged
            RemoveHandler CommandBarDropDownShapeCorners.SelectedIndexChanged, AddressOf CommandBarDropDownShapeCorners_SelectedIndexChanged
            RemoveHandler TSBtnShapeAntiAliasON.Click, AddressOf TSBtnShapeAntiAliasON_Click
            RemoveHandler TSBtnShapeAntiAliasOFF.Click, AddressOf TSBtnShapeAntiAliasOFF_Click

            ' By default the settings held for new shapes are shown.
            Dim l_CurrentlySelectedVOBJret As PosIpCtl_2010.Cls2010VectorialObject = IdlBfr_VOBJShapes

            If ActiveCtlPPPImage IsNot Nothing Then
                ' A selected vectorial object is shown instead, unless the shapes strip is visible
                ' and draw-directly-on-layer is on; in that mode the buffer always wins.
                If Not (CommandBarStripShapes.Visibility = ElementVisibility.Visible And TSBtnShapeDrawDirectlyOnLayer.ToggleState = ToggleState.On) Then
                    If ActiveCtlPPPImage.GetActiveSelectedObjectType = PosIpCtl_2010.SelectionObjectType.SelectedIsVectorial Then l_CurrentlySelectedVOBJret = ActiveCtlPPPImage.ActiveVObjRef
                End If
            End If

            ' All shape and draw style buttons are cleared first, because the Set helpers only
            ' ever turn one button on and never turn the others off.
            ToolbarShapes_UncheckAll()
            SetShapeTypeToolbarButtonsState(l_CurrentlySelectedVOBJret)

            ToolbarShapesDrawStyle_UncheckAll()
            SetDrawStyleToolbarButtonsState(l_CurrentlySelectedVOBJret)

            CommandBarDropDownShapeOutlineDashStyle.SelectedIndex = l_CurrentlySelectedVOBJret.LineBOTHDashStyleAndCap
            CommandBarDropDownShapeCorners.SelectedIndex = l_CurrentlySelectedVOBJret.LineJoinMode
            ' Abs makes a negative ShapeOutlineW show as its size, for example -3 shows as 3; the
            ' slider value is what SetShapePropertiesChanges writes back, so the sign is not kept.
            CtlShapeOutlineThickness.Value = Abs(l_CurrentlySelectedVOBJret.ShapeOutlineW)
            ' Only 0 counts as off; any other value shows the ON image.
            If l_CurrentlySelectedVOBJret.AntiAlias = 0 Then
                TSBtnShapeAntiAlias.ImageKey = TsMenuPathSelectionAntiAliasOFF.ImageKey
            Else
                TSBtnShapeAntiAlias.ImageKey = TsMenuPathSelectionAntiAliasON.ImageKey
            End If


            ' Handlers are attached again only after every control holds its final value.
            AddHandler TSBtnRectShape.Click, AddressOf TSBtnShape_Click
            AddHandler TSBtnSqrShape.Click, AddressOf TSBtnShape_Click
            AddHandler TSBtnEllipseShape.Click, AddressOf TSBtnShape_Click
            AddHandler TSBtnCircShape.Click, AddressOf TSBtnShape_Click
            AddHandler TSBtnTriShape.Click, AddressOf TSBtnShape_Click
            AddHandler TSBtnLozShape.Click, AddressOf TSBtnShape_Click
            AddHandler TSBtnPentShape.Click, AddressOf TSBtnShape_Click
            AddHandler TSBtnHeartShape.Click, AddressOf TSBtnShape_Click
            AddHandler TSBtnShapePath.PathSelected, AddressOf TSBtnShapePath_PathSelected
            AddHandler TSBtnShapeTypeFilled.Click, AddressOf TSBtnShapeDrawStyle_Click
            AddHandler TSBtnShapeTypeOutlined.Click, AddressOf TSBtnShapeDrawStyle_Click
            AddHandler TSBtnShapeTypeFilledAndOutlined.Click, AddressOf TSBtnShapeDrawStyle_Click
            AddHandler CtlShapeOutlineThickness.PopupNewValueSelected, AddressOf CtlShapeOutlineThickness_PopupNewValueSelected
            AddHandler CommandBarDropDownShapeOutlineDashStyle.SelectedIndexChanged, AddressOf CommandBarDropDownShapeOutlineDashStyle_SelectedIndexChanged
            AddHandler CommandBarDropDownShapeCorners.SelectedIndexChanged, AddressOf CommandBarDropDownShapeCorners_SelectedIndexChanged
            AddHandler TSBtnShapeAntiAliasON.Click, AddressOf TSBtnShapeAntiAliasON_Click
            AddHandler TSBtnShapeAntiAliasOFF.Click, AddressOf TSBtnShapeAntiAliasOFF_Click

        End If
    End Sub

    ''' <summary>
    ''' Returns the draw style of the button that is on. The checks run in order and a later match
    ''' overwrites an earlier one. If no button is on, the function returns the zero value of
    ''' ShapeDrawStyle.
    ''' </summary>
    Private Function GetDrawStyleFromShapeDrawStyleToolbarButtonsState() As PosIpCtl_2010.ShapeDrawStyle
        If TSBtnShapeTypeFilled.ToggleState = ToggleState.On Then
            GetDrawStyleFromShapeDrawStyleToolbarButtonsState = PosIpCtl_2010.ShapeDrawStyle.Only_Fill
        End If
        If TSBtnShapeTypeOutlined.ToggleState = ToggleState.On Then
            GetDrawStyleFromShapeDrawStyleToolbarButtonsState = PosIpCtl_2010.ShapeDrawStyle.Only_Outline
        End If
        If TSBtnShapeTypeFilledAndOutlined.ToggleState = ToggleState.On Then
            GetDrawStyleFromShapeDrawStyleToolbarButtonsState = PosIpCtl_2010.ShapeDrawStyle.Outline_And_Fill
        End If
    End Function

    ''' <summary>
    ''' Turns on the button that matches the object's library and ID. TypeShape IDs 0 to 6 map to
    ''' the seven fixed shape buttons and PosIpFPL ID 1 maps to the heart; each of these exits
    ''' early.
    ''' </summary>
    Private Sub SetShapeTypeToolbarButtonsState(ByRef SyncedVObj As PosIpCtl_2010.Cls2010VectorialObject)
        If SyncedVObj.ShapeLibrary = PosIpCtl_2010.MdlPaths.pathType.TypeShape Then
            Select Case SyncedVObj.ShapeID
                Case 0
                    TSBtnRectShape.ToggleState = ToggleState.On
                    Exit Sub
                Case 1
                    TSBtnSqrShape.ToggleState = ToggleState.On
                    Exit Sub
                Case 2
                    TSBtnEllipseShape.ToggleState = ToggleState.On
                    Exit Sub
                Case 3
                    TSBtnCircShape.ToggleState = ToggleState.On
                    Exit Sub
                Case 4
                    TSBtnTriShape.ToggleState = ToggleState.On
                    Exit Sub
                Case 5
                    TSBtnLozShape.ToggleState = ToggleState.On
                    Exit Sub
                Case 6
                    TSBtnPentShape.ToggleState = ToggleState.On
                    Exit Sub
            End Select
        End If
        If SyncedVObj.ShapeLibrary = PosIpCtl_2010.MdlPaths.pathType.PosIpFPL Then
            Select Case SyncedVObj.ShapeID
                Case 1
                    TSBtnHeartShape.ToggleState = ToggleState.On
                    Exit Sub
            End Select
        End If

        ' Any other pair falls through to the path picker, for example TypeShape ID 7 or PosIpFPL
        ' ID 2. The picker is marked checked and given the pair to show.
        TSBtnShapePath.BtnSelect_CheckedBool = True
        TSBtnShapePath.CurSelectedPath_Library = SyncedVObj.ShapeLibrary
        TSBtnShapePath.CurSelectedPath_ID = SyncedVObj.ShapeID
    End Sub

    ''' <summary>
    ''' Inverse of SetShapeTypeToolbarButtonsState. Later checks overwrite earlier ones and a
    ''' checked path picker overrides every fixed button. When nothing is on, both ByRef arguments
    ''' keep the values passed in.
    ''' </summary>
    Private Sub GetLidAndIDfromShapeTypeToolbarButtonsState(ByRef ShapeLib As PosIpCtl_2010.MdlPaths.pathType, ByRef ShapeID As Integer)

        If TSBtnRectShape.ToggleState = ToggleState.On Then
            ShapeLib = PosIpCtl_2010.MdlPaths.pathType.TypeShape
            ShapeID = 0
        End If
        If TSBtnSqrShape.ToggleState = ToggleState.On Then
            ShapeLib = PosIpCtl_2010.MdlPaths.pathType.TypeShape
            ShapeID = 1
        End If
        If TSBtnEllipseShape.ToggleState = ToggleState.On Then
            ShapeLib = PosIpCtl_2010.MdlPaths.pathType.TypeShape
            ShapeID = 2
        End If
        If TSBtnCircShape.ToggleState = ToggleState.On Then
            ShapeLib = PosIpCtl_2010.MdlPaths.pathType.TypeShape
            ShapeID = 3
        End If
        If TSBtnTriShape.ToggleState = ToggleState.On Then
            ShapeLib = PosIpCtl_2010.MdlPaths.pathType.TypeShape
            ShapeID = 4
        End If
        If TSBtnLozShape.ToggleState = ToggleState.On Then
            ShapeLib = PosIpCtl_2010.MdlPaths.pathType.TypeShape
            ShapeID = 5
        End If
        If TSBtnPentShape.ToggleState = ToggleState.On Then
            ShapeLib = PosIpCtl_2010.MdlPaths.pathType.TypeShape
            ShapeID = 6
        End If
        If TSBtnHeartShape.ToggleState = ToggleState.On Then
            ShapeLib = PosIpCtl_2010.MdlPaths.pathType.PosIpFPL
            ShapeID = 1
        End If
        If TSBtnShapePath.BtnSelect_CheckedBool = True Then
            ShapeLib = TSBtnShapePath.CurSelectedPath_Library
            ShapeID = TSBtnShapePath.CurSelectedPath_ID
        End If
    End Sub


    ''' <summary>
    ''' Applies one toolbar change. With no vectorial selection in effect, it rewrites the buffer
    ''' used for new shapes; otherwise it sends only the named property to the selected objects.
    ''' </summary>
    Private Sub SetShapePropertiesChanges(ByVal PropertyToChange As PosIpCtl_2010.ShapeObjectProperyName)


        If CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.Tool_Shapes Then

            ' The buffer is the target unless the active image has a vectorial object among its
            ' selection and draw-directly-on-layer is not in effect on a visible shapes strip.
            Dim l_ApplyChangesToSelectionObject As Boolean = True
            If ActiveCtlPPPImage IsNot Nothing Then
                If Not (CommandBarStripShapes.Visibility = ElementVisibility.Visible And TSBtnShapeDrawDirectlyOnLayer.ToggleState = ToggleState.On) Then
                    If ActiveCtlPPPImage.DoesSelectedObjectsContainsSpecificObjectType(PosIpCtl_2010.SelectionObjectType.SelectedIsVectorial) = True Then l_ApplyChangesToSelectionObject = False
                End If
            End If

            If l_ApplyChangesToSelectionObject = True Then

                ' Every toolbar value is copied into the buffer, whatever PropertyToChange is. The
                ' library and ID are read from the buttons each time, and stay unchanged when no
                ' shape button is on.
                With IdlBfr_VOBJShapes
                    GetLidAndIDfromShapeTypeToolbarButtonsState(.ShapeLibrary, .ShapeID)
                    ' Draw style is read only for a draw style change. The click handler turns the
                    ' button off again afterwards, so reading at any other time would find no
                    ' button on and return the zero value.
                    If PropertyToChange = PosIpCtl_2010.ShapeObjectProperyName.ShapePro_DrawStyle Then .ShapeDrawStyle = GetDrawStyleFromShapeDrawStyleToolbarButtonsState()
                    .LineBOTHDashStyleAndCap = CommandBarDropDownShapeOutlineDashStyle.SelectedIndex
                    .LineJoinMode = CommandBarDropDownShapeCorners.SelectedIndex
                    .ShapeOutlineW = CtlShapeOutlineThickness.Value

                    ' Anti-alias is stored as 0 or 1 and changes only when an ON or OFF request
                    ' arrives.
                    If PropertyToChange = PosIpCtl_2010.ShapeObjectProperyName.ShapePro_AntiAlias_OFF Then
                        .AntiAlias = 0
                    End If

                    If PropertyToChange = PosIpCtl_2010.ShapeObjectProperyName.ShapePro_AntiAlias_ON Then
                        .AntiAlias = 1
                    End If
                End With

            Else

                ' These locals stay at their zero values if no shape button is on when they are
                ' read.
                Dim l_ShapeLibrary As PosIpCtl_2010.MdlPaths.pathType
                Dim l_ShapeID As Integer

                Select Case PropertyToChange
                    Case PosIpCtl_2010.ShapeObjectProperyName.ShapePro_ShapeLibraryAndID
                        GetLidAndIDfromShapeTypeToolbarButtonsState(l_ShapeLibrary, l_ShapeID)
                        ' Here the clicked button is still on, so for example the triangle sends
                        ' TypeShape and 4.
                        ActiveCtlPPPImage.SetObjectShapeProperties(PropertyToChange, l_ShapeLibrary, l_ShapeID, True, True)
                    Case PosIpCtl_2010.ShapeObjectProperyName.ShapePro_DrawStyle
                        ActiveCtlPPPImage.SetObjectShapeProperties(PropertyToChange, GetDrawStyleFromShapeDrawStyleToolbarButtonsState(), 0, True, True)
                    Case PosIpCtl_2010.ShapeObjectProperyName.ShapePro_ShapeOutlineThickness
                        ' For example, picking 5 on the slider sends
                        ' ShapePro_ShapeOutlineThickness with 5 and a second value of 0.
                        ActiveCtlPPPImage.SetObjectShapeProperties(PropertyToChange, CtlShapeOutlineThickness.Value, 0, True, True)
                    Case PosIpCtl_2010.ShapeObjectProperyName.ShapePro_CornersStyle
                        ActiveCtlPPPImage.SetObjectShapeProperties(PropertyToChange, CommandBarDropDownShapeCorners.SelectedIndex, 0, True, True)
                    Case PosIpCtl_2010.ShapeObjectProperyName.ShapePro_ShapeOutlineDashStyle
                        ActiveCtlPPPImage.SetObjectShapeProperties(PropertyToChange, CommandBarDropDownShapeOutlineDashStyle.SelectedIndex, 0, True, True)
                    ' The property name alone carries the ON or OFF choice, so no values are
                    ' passed.
                    Case PosIpCtl_2010.ShapeObjectProperyName.ShapePro_AntiAlias_OFF, PosIpCtl_2010.ShapeObjectProperyName.ShapePro_AntiAlias_ON
                        ActiveCtlPPPImage.SetObjectShapeProperties(PropertyToChange, Nothing, Nothing, True, True)
                    Case Else
                        'Dont do nothing!!!
                End Select

            End If
        End If
    End Sub


    ''' <summary>
    ''' Turns on the one draw style button that matches the object. An unknown style leaves all
    ''' three off, because the caller has already cleared them.
    ''' </summary>
    Private Sub SetDrawStyleToolbarButtonsState(ByRef SyncedVObj As PosIpCtl_2010.Cls2010VectorialObject)
        Select Case SyncedVObj.ShapeDrawStyle
            Case PosIpCtl_2010.ShapeDrawStyle.Only_Fill
                TSBtnShapeTypeFilled.ToggleState = ToggleState.On
            Case PosIpCtl_2010.ShapeDrawStyle.Only_Outline
                TSBtnShapeTypeOutlined.ToggleState = ToggleState.On
            Case PosIpCtl_2010.ShapeDrawStyle.Outline_And_Fill
                TSBtnShapeTypeFilledAndOutlined.ToggleState = ToggleState.On
        End Select
    End Sub

    ''' <summary>
    ''' Clears every shape choice, including the path picker, so that only one shape source is on
    ''' afterwards.
    ''' </summary>
    Private Sub ToolbarShapes_UncheckAll()
        TSBtnRectShape.ToggleState = ToggleState.Off
        TSBtnSqrShape.ToggleState = ToggleState.Off
        TSBtnEllipseShape.ToggleState = ToggleState.Off
        TSBtnCircShape.ToggleState = ToggleState.Off
        TSBtnTriShape.ToggleState = ToggleState.Off
        TSBtnLozShape.ToggleState = ToggleState.Off
        TSBtnPentShape.ToggleState = ToggleState.Off
        TSBtnHeartShape.ToggleState = ToggleState.Off
        TSBtnShapePath.BtnSelect_Checked = False
    End Sub

    ''' <summary>
    ''' Picking a path clears the fixed shape buttons and checks the picker, then sends the new
    ''' library and ID.
    ''' </summary>
    Private Sub TSBtnShapePath_PathSelected(ByRef SelectedPath_Library As PosIpCtl_2010.MdlPaths.pathType, SelectedPath_ID As Integer)
        ToolbarShapes_UncheckAll()
        TSBtnShapePath.BtnSelect_Checked = True

        SetShapePropertiesChanges(PosIpCtl_2010.ShapeObjectProperyName.ShapePro_ShapeLibraryAndID)
    End Sub


    ''' <summary>
    ''' Shared by all eight shape buttons. The clicked button is on only while
    ''' SetShapePropertiesChanges reads the toolbar, and is switched off again afterwards.
    ''' </summary>
    Private Sub TSBtnShape_Click(sender As Object, e As EventArgs)
        ToolbarShapes_UncheckAll()
        CType(sender, CommandBarToggleButton).ToggleState = ToggleState.On
        SetShapePropertiesChanges(PosIpCtl_2010.ShapeObjectProperyName.ShapePro_ShapeLibraryAndID)
        CType(sender, CommandBarToggleButton).ToggleState = ToggleState.Off
    End Sub


    Private Sub ToolbarShapesDrawStyle_UncheckAll()
        TSBtnShapeTypeFilled.ToggleState = ToggleState.Off
        TSBtnShapeTypeOutlined.ToggleState = ToggleState.Off
        TSBtnShapeTypeFilledAndOutlined.ToggleState = ToggleState.Off
    End Sub

    ''' <summary>
    ''' Same pattern for the three draw style buttons: the sender is on only for the duration of the
    ''' read.
    ''' </summary>
    Private Sub TSBtnShapeDrawStyle_Click(sender As Object, e As EventArgs)
        ToolbarShapesDrawStyle_UncheckAll()
        CType(sender, CommandBarToggleButton).ToggleState = ToggleState.On
        SetShapePropertiesChanges(PosIpCtl_2010.ShapeObjectProperyName.ShapePro_DrawStyle)
        CType(sender, CommandBarToggleButton).ToggleState = ToggleState.Off
    End Sub

    ''' <summary>
    ''' The value is read from CtlShapeOutlineThickness itself inside SetShapePropertiesChanges.
    ''' </summary>
    Private Sub CtlShapeOutlineThickness_PopupNewValueSelected(l_NewValue As Single)
        SetShapePropertiesChanges(PosIpCtl_2010.ShapeObjectProperyName.ShapePro_ShapeOutlineThickness)
    End Sub

    Private Sub CommandBarDropDownShapeOutlineDashStyle_SelectedIndexChanged(sender As Object, e As EventArgs)
        SetShapePropertiesChanges(PosIpCtl_2010.ShapeObjectProperyName.ShapePro_ShapeOutlineDashStyle)
    End Sub

    Private Sub CommandBarDropDownShapeCorners_SelectedIndexChanged(sender As Object, e As EventArgs)
        SetShapePropertiesChanges(PosIpCtl_2010.ShapeObjectProperyName.ShapePro_CornersStyle)
    End Sub

    ''' <summary>
    ''' The dropdown image is updated before the change is applied, so it shows the choice even when
    ''' the shapes tool is not active.
    ''' </summary>
    Private Sub TSBtnShapeAntiAliasON_Click(sender As Object, e As EventArgs)
        TSBtnShapeAntiAlias.ImageKey = TsMenuPathSelectionAntiAliasON.ImageKey
        SetShapePropertiesChanges(PosIpCtl_2010.ShapeObjectProperyName.ShapePro_AntiAlias_ON)
    End Sub

    Private Sub TSBtnShapeAntiAliasOFF_Click(sender As Object, e As EventArgs)
        TSBtnShapeAntiAlias.ImageKey = TsMenuPathSelectionAntiAliasOFF.ImageKey
        SetShapePropertiesChanges(PosIpCtl_2010.ShapeObjectProperyName.ShapePro_AntiAlias_OFF)
    End Sub


    ''' <summary>
    ''' Changes which target shape edits use, so both the objects toolbar and the shapes toolbar are
    ''' refilled, in that order. The active image is then told that its editing tool changed.
    ''' </summary>
    Private Sub TSBtnShapeDrawDirectlyOnLayer_ToggleStateChanged(sender As Object, args As StateChangedEventArgs) Handles TSBtnShapeDrawDirectlyOnLayer.ToggleStateChanged
        Properties_DrawShapesCuvesMode = IIf(TSBtnShapeDrawDirectlyOnLayer.ToggleState = ToggleState.On, PosIpCtl_2010.CtlPPPImager.DrawToolMode.Draw_OnLayer, PosIpCtl_2010.CtlPPPImager.DrawToolMode.Draw_OnNewObect)


        SyncObjectsToolbarInterface()
        SyncShapesToolbarInterface()

        If ActiveCtlPPPImage IsNot Nothing Then ActiveCtlPPPImage.Raise_ActiveEditingToolChanged()
    End Sub


#End Region

#Region "Working tools (Crop) Related Procedures"

    ''' <summary>
    ''' Shows the crop frame of the active image while the rectangle or free selection tool or the
    ''' crop tool is active.
    ''' </summary>
    Private Sub SyncCropToolbarInterface()
        If CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.Tool_Sel_Rect_Free Or CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.Tool_Crop Then
            If ActiveCtlPPPImage IsNot Nothing Then

                Dim curCrop_InfoSelection As PosIpCtl_2010.CropFrameInfo
                curCrop_InfoSelection = ActiveCtlPPPImage.CropInfo

                ' The ratio dropdown is reset to its first item on every sync.
                CommandBarDropDownCropRatio.SelectedItem = CommandBarDropDownCropRatio.Items(0)
                If curCrop_InfoSelection.CropFrameValid = True Then
                    ' Width and height are given in pixels and read back in the current view
                    ' units. For the conversion, the DPI of the active image is used, or 100 when
                    ' there is no image.
                    With New PosIpCtl_2010.ClsGeometricUnits
                        .Units = ViewUnits
                        If ActiveCtlPPPImage IsNot Nothing Then .DPI = ActiveCtlPPPImage.DPI Else .DPI = 100

                        .X_InPixels = curCrop_InfoSelection.CromFrameRect.Width
                        .Y_InPixels = curCrop_InfoSelection.CromFrameRect.Height

                        CommandBarTextBoxCropWi.Text = .x_InCurrentUnits
                        CommandBarTextBoxCropHe.Text = .y_InCurrentUnits

                        ' The angle is shown as stored, without any unit conversion.
                        CommandBarTextBoxCropAngle.Text = curCrop_InfoSelection.CropFrameAngle

                        CommandBarLabelCropUnits.Text = "(" & .UnitsName & ")"
                    End With
                Else
                    ' With no valid frame the boxes are emptied, but the units label keeps its
                    ' last text.
                    CommandBarTextBoxCropWi.Text = ""
                    CommandBarTextBoxCropHe.Text = ""
                    CommandBarTextBoxCropAngle.Text = ""
                End If
            End If
        End If
    End Sub

#End Region

#Region "Working tools (Text) Related Procedures"

    ''' <summary>
    ''' Resets the alignment and style toggle buttons of the text toolbar.
    ''' </summary>
    Private Sub ToolbarTexts_UncheckAll()
        TSBtnTextAlignLeft.ToggleState = ToggleState.Off
        TSBtnTextAlignCenter.ToggleState = ToggleState.Off
        TSBtnTextAlignRight.ToggleState = ToggleState.Off
        TSBtnTextBold.ToggleState = ToggleState.Off
        TSBtnTextItalic.ToggleState = ToggleState.Off
        TSBtnTextUnderline.ToggleState = ToggleState.Off
        TSBtnTextStrikeout.ToggleState = ToggleState.Off
    End Sub

#End Region

End Class
