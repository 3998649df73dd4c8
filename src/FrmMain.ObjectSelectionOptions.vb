' Handles the main form's toolbar and menu events for zoom entry, grouping objects, showing the
' object interface border, style-transform options and the settings of the selection, brush, wand
' and flood-fill tools. Most handlers change a field in a ToolPropetries_* working record and then
' assign that record to the matching Properties_* member. Controls shared by several tools branch
' on CurrentMainWorkingTool, so only the active tool's record is changed. Toggle groups stay
' exclusive by turning every button off before the chosen one is recorded. Brush sizes pass
' through ClsGeometricUnits, which converts between view units and pixels using the active image's
' DPI, or 100 when there is no image.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Math
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.UI
Imports PosIpCtl_2010.CtlPPPImager
Imports PosIpCtl_2010.ClsGeometricUnits
Imports PosIpCtl_2010.clsImageFilters
Imports PosIpCtl_2010.MdlIpeImaging
Imports PosIpCtl_2010.MdlMain
Imports PosIpCtl_2010.MdlPaths
Imports PosIpCtl_2010.GenericUtilityModule
Imports PosIpCtl_2010.MdlGraphicsSettings
Imports PosIpCtl_2010.ToolsToolBarModule

Partial Public Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    ''' <summary>
    ''' Reads the zoom box as a percentage and sends it to the active image. If the whole text is
    ''' not numeric, the last character is dropped and the rest is tried again, so "150%" gives 150.
    ''' A result of 0 means nothing usable was found, and the zoom is left unchanged. This means a
    ''' typed "0" is ignored as well. Other values are clamped to the range 10 to 1600: "5" becomes
    ''' 10, "2000%" becomes 1600, and "-5" becomes 10.
    ''' </summary>
    Private Sub TSDropDownZoom_TextChanged(sender As Object, e As EventArgs)

        Dim Lc_Wk_Val_d As Double = 0

        ' Trata de extraer valor valido introducido por usuario
        If IsNumeric(TSDropDownZoom.Text) = True Then
            Lc_Wk_Val_d = CDbl(TSDropDownZoom.Text)
        Else
            ' The length must be more than 1 so that at least one character is left after the last
            ' one is removed. A single character such as "%" leaves the value at 0.
            If Len(TSDropDownZoom.Text) > 1 Then
                If IsNumeric(Mid(TSDropDownZoom.Text, 1, Len(TSDropDownZoom.Text) - 1)) = True Then
                    Lc_Wk_Val_d = CDbl(Mid(TSDropDownZoom.Text, 1, Len(TSDropDownZoom.Text) - 1))
                End If
            End If
        End If


        ' Zero is the marker for unparseable input, so clamping and zooming are skipped for it.
        If Lc_Wk_Val_d <> 0 Then
            ' Ajustando limites permitidos
            If Lc_Wk_Val_d < 10 Then Lc_Wk_Val_d = 10
            If Lc_Wk_Val_d > 1600 Then Lc_Wk_Val_d = 1600
            ' With no active image the clamped value is dropped and nothing else is done.
            If ActiveCtlPPPImage Is Nothing = False Then ActiveCtlPPPImage.SetCustomZoom(Lc_Wk_Val_d, -1, -1)
        End If
    End Sub

    ''' <summary>
    ''' Groups the current selection in the active image, then refreshes the toolbars so that
    ''' buttons depending on the selection match the new grouping.
    ''' </summary>
    Private Sub TSBtnGroup_Click(sender As Object, e As EventArgs) Handles TSBtnGroup.Click

        If ActiveCtlPPPImage Is Nothing = False Then
            ActiveCtlPPPImage.GroupSelectedObjects(True, True)
            Call UpdateToolbars()
        End If
    End Sub

    ''' <summary>
    ''' Works like grouping in reverse: it ungroups the selection in the active image and then
    ''' refreshes the toolbars.
    ''' </summary>
    Private Sub TSBtnUngroup_Click(sender As Object, e As EventArgs) Handles TSBtnUngroup.Click

        If ActiveCtlPPPImage Is Nothing = False Then
            ActiveCtlPPPImage.UnGroupSelectedObjects(True, True)
            Call UpdateToolbars()
        End If
    End Sub

    ''' <summary>
    ''' Runs when the View menu opens and when the toolbar button is clicked. It does not change the
    ''' setting. It sets the two Show/Hide pairs, one in the popup menu and one in the View menu,
    ''' from Properties_DrawObjectRectInterface, so exactly one item of each pair is checked.
    ''' </summary>
    Private Sub TSBtnObjectInterfaceSoroundRectMode_Click(sender As Object, e As EventArgs) Handles MenuView.DropDownOpened, TSBtnObjectInterfaceSoroundRectMode.Click
        If Properties_DrawObjectRectInterface = True Then
            RadMenuShowObjectsInterfaceBorder.IsChecked = True
            RadMenuHideObjectsInterfaceBorder.IsChecked = False
            MenuViewShowObjectsInterfaceBorder.IsChecked = True
            MenuViewHideObjectsInterfaceBorder.IsChecked = False
        Else
            RadMenuShowObjectsInterfaceBorder.IsChecked = False
            RadMenuHideObjectsInterfaceBorder.IsChecked = True
            MenuViewShowObjectsInterfaceBorder.IsChecked = False
            MenuViewHideObjectsInterfaceBorder.IsChecked = True
        End If
    End Sub

    ''' <summary>
    ''' Sets only the property. The check marks are updated by the handler above the next time the
    ''' View menu opens or the button is clicked.
    ''' </summary>
    Private Sub RadMenuShowObjectsInterfaceBorder_Click(sender As Object, e As EventArgs) Handles RadMenuShowObjectsInterfaceBorder.Click, MenuViewShowObjectsInterfaceBorder.Click
        Properties_DrawObjectRectInterface = True
    End Sub

    ''' <summary>
    ''' The Hide counterpart, wired to both menus. It has the same delayed check-mark update.
    ''' </summary>
    Private Sub RadMenuHideObjectsInterfaceBorder_Click(sender As Object, e As EventArgs) Handles RadMenuHideObjectsInterfaceBorder.Click, MenuViewHideObjectsInterfaceBorder.Click
        Properties_DrawObjectRectInterface = False
    End Sub

    ''' <summary>
    ''' In Smart mode effects are not rendered during a style transform. The toolbar button takes
    ''' the menu item's image so that it shows the current mode.
    ''' </summary>
    Private Sub RadMenuStyleTransformRenderModeSmart_Click(sender As Object, e As EventArgs) Handles RadMenuStyleTransformRenderModeSmart.Click
        Properties_RenderEffectsDuringStyleTransform = False
        TSBtnStyleTransformRenderingMode.Image = RadMenuStyleTransformRenderModeSmart.Image
    End Sub

    ''' <summary>
    ''' Full mode renders effects during the transform and also copies its item's image onto the
    ''' button.
    ''' </summary>
    Private Sub RadMenuStyleTransformRenderModeFull_Click(sender As Object, e As EventArgs) Handles RadMenuStyleTransformRenderModeFull.Click
        Properties_RenderEffectsDuringStyleTransform = True
        TSBtnStyleTransformRenderingMode.Image = RadMenuStyleTransformRenderModeFull.Image
    End Sub

    ''' <summary>
    ''' Rebuilds the check marks of the four style-transform items from the stored mode before the
    ''' dropdown is used. All four are cleared first, so a mode outside the four cases leaves none
    ''' checked.
    ''' </summary>
    Private Sub TSBtnStyleTransformMode_Click(sender As Object, e As EventArgs) Handles TSBtnStyleTransformMode.Click
        MenuStyleTransformAuto.IsChecked = False
        MenuStyleTransformFillStyle.IsChecked = False
        MenuStyleTransformOutlineStyle.IsChecked = False
        MenuStyleTransformAlphaMaskStyle.IsChecked = False
        Select Case Properties_StyleTransformViaInterfaceMode
            Case PosIpCtl_2010.CtlPPPImager.TransformStyleViaInterfaceMode.eNoStyle
                MenuStyleTransformAuto.IsChecked = True
            Case PosIpCtl_2010.CtlPPPImager.TransformStyleViaInterfaceMode.eAsFillingStyle
                MenuStyleTransformFillStyle.IsChecked = True
            Case PosIpCtl_2010.CtlPPPImager.TransformStyleViaInterfaceMode.eAsOutlineStyle
                MenuStyleTransformOutlineStyle.IsChecked = True
            Case PosIpCtl_2010.CtlPPPImager.TransformStyleViaInterfaceMode.eAsAlphaMaskStyle
                MenuStyleTransformAlphaMaskStyle.IsChecked = True
        End Select
    End Sub

    ''' <summary>
    ''' The setters below change only Properties_StyleTransformViaInterfaceMode. Their check marks
    ''' are redrawn by the handler above on the next button click.
    ''' </summary>
    Private Sub MenuStyleTransformAuto_Click(sender As Object, e As EventArgs) Handles MenuStyleTransformAuto.Click
        Properties_StyleTransformViaInterfaceMode = PosIpCtl_2010.CtlPPPImager.TransformStyleViaInterfaceMode.eNoStyle
    End Sub

    Private Sub MenuStyleTransformFillStyle_Click(sender As Object, e As EventArgs) Handles MenuStyleTransformFillStyle.Click
        Properties_StyleTransformViaInterfaceMode = PosIpCtl_2010.CtlPPPImager.TransformStyleViaInterfaceMode.eAsFillingStyle
    End Sub

    Private Sub MenuStyleTransformOutlineStyle_Click(sender As Object, e As EventArgs) Handles MenuStyleTransformOutlineStyle.Click
        Properties_StyleTransformViaInterfaceMode = PosIpCtl_2010.CtlPPPImager.TransformStyleViaInterfaceMode.eAsOutlineStyle
    End Sub

    Private Sub MenuStyleTransformAlphaMaskStyle_Click(sender As Object, e As EventArgs) Handles MenuStyleTransformAlphaMaskStyle.Click
        Properties_StyleTransformViaInterfaceMode = PosIpCtl_2010.CtlPPPImager.TransformStyleViaInterfaceMode.eAsAlphaMaskStyle
    End Sub

    ''' <summary>
    ''' Turns off every standard selection-shape button and the path picker. This makes the picker
    ''' part of the same exclusive group as the built-in shapes.
    ''' </summary>
    Private Sub ToolbarStandradSelectionShape_UncheckAll()
        TSBtnRectSelection.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        TSBtnSqrSelection.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        TSBtnEllipseSelection.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        TSBtnCircSelection.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        TSBtnTriSelection.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        TSBtnLozSelection.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        TSBtnPentSelection.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        TSBtnHeartSelection.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        TSBtnSelectAreaPath.BtnSelect_Checked = False
    End Sub

    ''' <summary>
    ''' sender.name is resolved at run time, so this handler depends on the buttons' Name strings
    ''' matching the literals below. The first Select chooses the shape library and the second
    ''' chooses the ID within that library. An ID therefore only has meaning together with its
    ''' library. For example, ID 1 is the square in StandardCodedShape but is the heart's entry in
    ''' XMLStream.
    ''' </summary>
    Private Sub TSBtnStandradSelectionShape_Click(sender As Object, e As EventArgs) Handles TSBtnRectSelection.Click, TSBtnSqrSelection.Click, TSBtnEllipseSelection.Click, TSBtnCircSelection.Click, TSBtnTriSelection.Click, TSBtnLozSelection.Click, TSBtnPentSelection.Click, TSBtnHeartSelection.Click

        ToolbarStandradSelectionShape_UncheckAll()

        Select Case sender.name
            Case "TSBtnRectSelection", "TSBtnSqrSelection", "TSBtnEllipseSelection", "TSBtnCircSelection", "TSBtnTriSelection", "TSBtnLozSelection", "TSBtnPentSelection"
                ' The seven built-in shapes share the coded library. Their IDs 0 to 6 follow the
                ' button order: rectangle, square, ellipse, circle, triangle, lozenge, pentagon.
                ToolPropetries_StandardSelection.SelectionShapeLib = pathType.StandardCodedShape
            Case "TSBtnHeartSelection"
                ToolPropetries_StandardSelection.SelectionShapeLib = pathType.XMLStream
        End Select

        Select Case sender.name
            Case "TSBtnRectSelection"
                ToolPropetries_StandardSelection.SelectionShapeID = 0
            Case "TSBtnSqrSelection"
                ToolPropetries_StandardSelection.SelectionShapeID = 1
            Case "TSBtnEllipseSelection"
                ToolPropetries_StandardSelection.SelectionShapeID = 2
            Case "TSBtnCircSelection"
                ToolPropetries_StandardSelection.SelectionShapeID = 3
            Case "TSBtnTriSelection"
                ToolPropetries_StandardSelection.SelectionShapeID = 4
            Case "TSBtnLozSelection"
                ToolPropetries_StandardSelection.SelectionShapeID = 5
            Case "TSBtnPentSelection"
                ToolPropetries_StandardSelection.SelectionShapeID = 6
            Case "TSBtnHeartSelection"
                ToolPropetries_StandardSelection.SelectionShapeID = 1
        End Select

        ' Assigns the finished library/ID pair to the selection property in one step, after both
        ' fields are set.
        Properties_StandardSelection = ToolPropetries_StandardSelection

    End Sub

    ''' <summary>
    ''' Called when a shape is picked from the path button's list. The other shape buttons are
    ''' cleared first, then the picker is marked checked, so only one source of shape looks active.
    ''' The library and ID come straight from the picker.
    ''' </summary>
    Private Sub TSBtnSelectAreaPath_PathSelected(ByRef SelectedPath_Library As pathType, SelectedPath_ID As Integer) Handles TSBtnSelectAreaPath.PathSelected

        ToolbarStandradSelectionShape_UncheckAll()

        TSBtnSelectAreaPath.BtnSelect_Checked = True

        ToolPropetries_StandardSelection.SelectionShapeLib = SelectedPath_Library
        ToolPropetries_StandardSelection.SelectionShapeID = SelectedPath_ID

        Properties_StandardSelection = ToolPropetries_StandardSelection

    End Sub

    ''' <summary>
    ''' Clears both brush-shape toggles so that the clicked one can be the only active choice.
    ''' </summary>
    Private Sub ToolbarSelectionBrudh_UncheckAll()
        TSBtnSelectionBrushRectangular.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        TSBtnSelectionBrushCircular.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
    End Sub

    ''' <summary>
    ''' Only the brush area selection and magic eraser tools take a brush shape. For any other tool
    ''' this handler just clears the toggles. The IDs 0 and 2 match the rectangle and ellipse IDs
    ''' used by the standard selection shapes in the same coded library.
    ''' </summary>
    Private Sub TSBtnSelectionBrushShape_Click(sender As Object, e As EventArgs) Handles TSBtnSelectionBrushRectangular.Click, TSBtnSelectionBrushCircular.Click
        ToolbarSelectionBrudh_UncheckAll()

        If CurrentMainWorkingTool = EditingToolType.BrushAreaSelection Then
            ToolPropetries_BrushAreaSelection.BrushShapeLib = pathType.StandardCodedShape
            Select Case sender.name
                Case "TSBtnSelectionBrushRectangular"
                    ToolPropetries_BrushAreaSelection.BrushShapeID = 0
                Case "TSBtnSelectionBrushCircular"
                    ToolPropetries_BrushAreaSelection.BrushShapeID = 2
            End Select
            Propetries_BrushAreaSelection = ToolPropetries_BrushAreaSelection
        End If

        If CurrentMainWorkingTool = EditingToolType.MagicEraser Then
            ToolPropetries_MagicEraser.BrushShapeLib = pathType.StandardCodedShape
            Select Case sender.name
                Case "TSBtnSelectionBrushRectangular"
                    ToolPropetries_MagicEraser.BrushShapeID = 0
                Case "TSBtnSelectionBrushCircular"
                    ToolPropetries_MagicEraser.BrushShapeID = 2
            End Select
            Properties_MagicEarser = ToolPropetries_MagicEraser
        End If

    End Sub

    ''' <summary>
    ''' Updates the brush size as the user types, but only when both boxes hold numbers whose
    ''' absolute value is below MaxBrushWiHe in view units. This check is on the typed values; the
    ''' pixel result is clamped again to the range 1 to MaxBrushWiHe. A conversion of 0.4 pixel
    ''' becomes 1, and a negative entry also becomes 1.
    ''' </summary>
    Private Sub TSBtnSelectionBrushWiHe_KeyUp(sender As Object, e As KeyEventArgs) Handles TSBtnSelectionBrushWi.KeyUp, TSBtnSelectionBrushHe.KeyUp
        If IsNumeric(TSBtnSelectionBrushWi.Text) And IsNumeric(TSBtnSelectionBrushHe.Text) Then
            If Abs(Val(TSBtnSelectionBrushWi.Text)) < MaxBrushWiHe And Abs(Val(TSBtnSelectionBrushHe.Text)) < MaxBrushWiHe Then

                If CurrentMainWorkingTool = EditingToolType.BrushAreaSelection Then
                    Dim Lc_UnitConversor As New ClsGeometricUnits
                    Lc_UnitConversor.Units = ViewUnits
                    ' The DPI decides how view units map to pixels. When no image is open, 100 is
                    ' used so the conversion still gives a result.
                    If ActiveCtlPPPImage Is Nothing = False Then Lc_UnitConversor.DPI = ActiveCtlPPPImage.DPI Else Lc_UnitConversor.DPI = 100
                    Lc_UnitConversor.x_InCurrentUnits = CDbl(TSBtnSelectionBrushWi.Text)
                    Lc_UnitConversor.y_InCurrentUnits = CDbl(TSBtnSelectionBrushHe.Text)
                    ' Max(Min(...)) keeps each side within 1 to MaxBrushWiHe pixels, whatever the
                    ' unit conversion produced.
                    ToolPropetries_BrushAreaSelection.BrushWi = Max(Min(Lc_UnitConversor.X_InPixels, MaxBrushWiHe), 1)
                    ToolPropetries_BrushAreaSelection.BrushHe = Max(Min(Lc_UnitConversor.Y_InPixels, MaxBrushWiHe), 1)
                    Propetries_BrushAreaSelection = ToolPropetries_BrushAreaSelection
                End If

                ' Same conversion and clamp as above, but applied to the magic eraser's record.
                If CurrentMainWorkingTool = EditingToolType.MagicEraser Then
                    Dim Lc_UnitConversor As New ClsGeometricUnits
                    Lc_UnitConversor.Units = ViewUnits
                    If ActiveCtlPPPImage Is Nothing = False Then Lc_UnitConversor.DPI = ActiveCtlPPPImage.DPI Else Lc_UnitConversor.DPI = 100
                    Lc_UnitConversor.x_InCurrentUnits = CDbl(TSBtnSelectionBrushWi.Text)
                    Lc_UnitConversor.y_InCurrentUnits = CDbl(TSBtnSelectionBrushHe.Text)
                    ToolPropetries_MagicEraser.BrushWi = Max(Min(Lc_UnitConversor.X_InPixels, MaxBrushWiHe), 1)
                    ToolPropetries_MagicEraser.BrushHe = Max(Min(Lc_UnitConversor.Y_InPixels, MaxBrushWiHe), 1)
                    Properties_MagicEarser = ToolPropetries_MagicEraser
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' When either box loses focus, both are rewritten from the stored pixel sizes converted back
    ''' to view units. Rejected or clamped input is replaced by the size actually in effect, using
    ''' the same DPI rule as the KeyUp handler.
    ''' </summary>
    Private Sub TSBtnSelectionBrushWiHe_LostFocus(sender As Object, e As EventArgs) Handles TSBtnSelectionBrushWi.LostFocus, TSBtnSelectionBrushHe.LostFocus
        If CurrentMainWorkingTool = EditingToolType.BrushAreaSelection Then
            Dim Lc_UnitConversor As New ClsGeometricUnits
            Lc_UnitConversor.Units = ViewUnits
            If ActiveCtlPPPImage Is Nothing = False Then Lc_UnitConversor.DPI = ActiveCtlPPPImage.DPI Else Lc_UnitConversor.DPI = 100
            Lc_UnitConversor.X_InPixels = ToolPropetries_BrushAreaSelection.BrushWi
            Lc_UnitConversor.Y_InPixels = ToolPropetries_BrushAreaSelection.BrushHe
            TSBtnSelectionBrushWi.Text = Lc_UnitConversor.x_InCurrentUnits
            TSBtnSelectionBrushHe.Text = Lc_UnitConversor.y_InCurrentUnits
        End If
        If CurrentMainWorkingTool = EditingToolType.MagicEraser Then
            Dim Lc_UnitConversor As New ClsGeometricUnits
            Lc_UnitConversor.Units = ViewUnits
            If ActiveCtlPPPImage Is Nothing = False Then Lc_UnitConversor.DPI = ActiveCtlPPPImage.DPI Else Lc_UnitConversor.DPI = 100
            Lc_UnitConversor.X_InPixels = ToolPropetries_MagicEraser.BrushWi
            Lc_UnitConversor.Y_InPixels = ToolPropetries_MagicEraser.BrushHe
            TSBtnSelectionBrushWi.Text = Lc_UnitConversor.x_InCurrentUnits
            TSBtnSelectionBrushHe.Text = Lc_UnitConversor.y_InCurrentUnits
        End If
    End Sub

    ''' <summary>
    ''' One tolerance control serves both brush tools. The value goes only to the record of the tool
    ''' that is active, and is ignored for any other tool.
    ''' </summary>
    Private Sub CtlSelectionBrushTolerance_PopupNewValueSelected(l_NewValue As Single) Handles CtlSelectionBrushTolerance.PopupNewValueSelected
        If CurrentMainWorkingTool = EditingToolType.BrushAreaSelection Then
            ToolPropetries_BrushAreaSelection.BrushMagicTolerance = l_NewValue
            Propetries_BrushAreaSelection = ToolPropetries_BrushAreaSelection
        End If
        If CurrentMainWorkingTool = EditingToolType.MagicEraser Then
            ToolPropetries_MagicEraser.BrushMagicTolerance = l_NewValue
            Properties_MagicEarser = ToolPropetries_MagicEraser
        End If
    End Sub

    ''' <summary>
    ''' The tension control is stored in MaxFilterWiHe of the active brush tool's record. It routes
    ''' to the tools the same way as the tolerance handler.
    ''' </summary>
    Private Sub CtlSelectionBrushTension_PopupNewValueSelected(l_NewValue As Single) Handles CtlSelectionBrushTension.PopupNewValueSelected
        If CurrentMainWorkingTool = EditingToolType.BrushAreaSelection Then
            ToolPropetries_BrushAreaSelection.MaxFilterWiHe = l_NewValue
            Propetries_BrushAreaSelection = ToolPropetries_BrushAreaSelection
        End If
        If CurrentMainWorkingTool = EditingToolType.MagicEraser Then
            ToolPropetries_MagicEraser.MaxFilterWiHe = l_NewValue
            Properties_MagicEarser = ToolPropetries_MagicEraser
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other brush handlers, this one changes only the brush area selection record,
    ''' whatever tool is active. After storing the mode it calls SyncSelectionBrushToolbarInterface
    ''' so the toolbar matches the new mode.
    ''' </summary>
    Private Sub TSBtnMagicSelectionBrushMode_Click(sender As Object, e As EventArgs) Handles TSBtnMagicSelectionBrushMode_Inside.Click, TSBtnMagicSelectionBrushMode_Outside.Click, TSBtnMagicSelectionBrushMode_DirectSelectFillHoles.Click, TSBtnMagicSelectionBrushMode_DirectSelect.Click
        Select Case sender.name
            Case "TSBtnMagicSelectionBrushMode_Inside"
                ToolPropetries_BrushAreaSelection.BrushMagicType = MagicBrushType.eMagicInside

            Case "TSBtnMagicSelectionBrushMode_Outside"
                ToolPropetries_BrushAreaSelection.BrushMagicType = MagicBrushType.eMagicOutside

            Case "TSBtnMagicSelectionBrushMode_DirectSelectFillHoles"
                ToolPropetries_BrushAreaSelection.BrushMagicType = MagicBrushType.eTouch_Fill_Holes

            Case "TSBtnMagicSelectionBrushMode_DirectSelect"
                ToolPropetries_BrushAreaSelection.BrushMagicType = MagicBrushType.eTouch_Dont_Fill_Holes
        End Select
        Propetries_BrushAreaSelection = ToolPropetries_BrushAreaSelection
        SyncSelectionBrushToolbarInterface()
    End Sub

    ''' <summary>
    ''' The magnetic selection controls write only to the custom area selection record. The record
    ''' is published again after each change.
    ''' </summary>
    Private Sub CtlMagneticSelectionWinSize_PopupNewValueSelected(l_NewValue As Single) Handles CtlMagneticSelectionWinSize.PopupNewValueSelected
        ToolPropetries_CustomAreaSelection.SelectionMagicDetectWinSize = l_NewValue
        Properties_CustomAreaSelection = ToolPropetries_CustomAreaSelection
    End Sub

    Private Sub CtlMagneticSelectionMinTH_PopupNewValueSelected(l_NewValue As Single) Handles CtlMagneticSelectionMinTH.PopupNewValueSelected
        ' The stored minimum threshold is the inverse of the slider: MaxValue minus the chosen
        ' value. With a MaxValue of 100, choosing 30 stores 70, so moving the slider up lowers the
        ' threshold.
        ToolPropetries_CustomAreaSelection.SelectionMagicDetectMinTH = CtlMagneticSelectionMinTH.MaxValue - l_NewValue
        Properties_CustomAreaSelection = ToolPropetries_CustomAreaSelection
    End Sub

    Private Sub CtlMagneticSelectionSmoothFactor_PopupNewValueSelected(l_NewValue As Single) Handles CtlMagneticSelectionSmoothFactor.PopupNewValueSelected
        ToolPropetries_CustomAreaSelection.SelectionMagicDetectSmoothFactor = l_NewValue
        Properties_CustomAreaSelection = ToolPropetries_CustomAreaSelection
    End Sub

    Private Sub CtlMagneticSelectionScanSteps_PopupNewValueSelected(l_NewValue As Single) Handles CtlMagneticSelectionScanSteps.PopupNewValueSelected
        ToolPropetries_CustomAreaSelection.SelectionMagicDetectScanSetps = l_NewValue
        Properties_CustomAreaSelection = ToolPropetries_CustomAreaSelection
    End Sub

    ''' <summary>
    ''' The wand tolerance is shared by the magic wand and flood fill tools. Other tools, including
    ''' the super wand, are ignored here.
    ''' </summary>
    Private Sub CtlMagicWandTolerance_PopupNewValueSelected(l_NewValue As Single) Handles CtlMagicWandTolerance.PopupNewValueSelected
        Select Case CurrentMainWorkingTool
            Case EditingToolType.MagicWandSelection
                ToolPropetries_MagicWandSelection.WandTolerance = l_NewValue
                Properties_MagicWand = ToolPropetries_MagicWandSelection
            Case EditingToolType.FloodFill
                ToolPropetries_FloodFill.WandTolerance = l_NewValue
                Properties_FloodFill = ToolPropetries_FloodFill
        End Select
    End Sub

    ''' <summary>
    ''' Brightness matching applies to the magic wand or flood fill. The button's image key is
    ''' updated in every case, so it shows the choice even when no record changed.
    ''' </summary>
    Private Sub TSMenuMagicWandMatchModeBrightness_Click(sender As Object, e As EventArgs) Handles TSMenuMagicWandMatchModeBrightness.Click
        Select Case CurrentMainWorkingTool
            Case EditingToolType.MagicWandSelection
                ToolPropetries_MagicWandSelection.WandMatchMode = PosIpCtl_2010.CtlPPPImager.MagiWandMatchMode.eBrgMatch
                Properties_MagicWand = ToolPropetries_MagicWandSelection
            Case EditingToolType.FloodFill
                ToolPropetries_FloodFill.WandMatchMode = PosIpCtl_2010.CtlPPPImager.MagiWandMatchMode.eBrgMatch
                Properties_FloodFill = ToolPropetries_FloodFill
        End Select
        TSBtnMagicWandMatchMode.ImageKey = TSMenuMagicWandMatchModeBrightness.ImageKey
    End Sub

    ''' <summary>
    ''' Hue matching is handled the same way: the active wand-type record is updated and the button
    ''' icon is set.
    ''' </summary>
    Private Sub TSMenuMagicWandMatchModeHue_Click(sender As Object, e As EventArgs) Handles TSMenuMagicWandMatchModeHue.Click
        Select Case CurrentMainWorkingTool
            Case EditingToolType.MagicWandSelection
                ToolPropetries_MagicWandSelection.WandMatchMode = PosIpCtl_2010.CtlPPPImager.MagiWandMatchMode.eHueMatch
                Properties_MagicWand = ToolPropetries_MagicWandSelection
            Case EditingToolType.FloodFill
                ToolPropetries_FloodFill.WandMatchMode = PosIpCtl_2010.CtlPPPImager.MagiWandMatchMode.eHueMatch
                Properties_FloodFill = ToolPropetries_FloodFill
        End Select
        TSBtnMagicWandMatchMode.ImageKey = TSMenuMagicWandMatchModeHue.ImageKey
    End Sub

    ''' <summary>
    ''' RGB matching is the third match mode and is routed the same way.
    ''' </summary>
    Private Sub TSMenuMagicWandMatchModeRGB_Click(sender As Object, e As EventArgs) Handles TSMenuMagicWandMatchModeRGB.Click
        Select Case CurrentMainWorkingTool
            Case EditingToolType.MagicWandSelection
                ToolPropetries_MagicWandSelection.WandMatchMode = PosIpCtl_2010.CtlPPPImager.MagiWandMatchMode.eRgbMatch
                Properties_MagicWand = ToolPropetries_MagicWandSelection
            Case EditingToolType.FloodFill
                ToolPropetries_FloodFill.WandMatchMode = PosIpCtl_2010.CtlPPPImager.MagiWandMatchMode.eRgbMatch
                Properties_FloodFill = ToolPropetries_FloodFill
        End Select
        TSBtnMagicWandMatchMode.ImageKey = TSMenuMagicWandMatchModeRGB.ImageKey
    End Sub

    ''' <summary>
    ''' The area-mode handlers also cover the super wand, which the match-mode handlers do not. This
    ''' handler makes the wand pick the upper object in the layer.
    ''' </summary>
    Private Sub TSMenuMagicWandAutoDetectLayer_Click(sender As Object, e As EventArgs) Handles TSMenuMagicWandAutoDetectLayer.Click
        Select Case CurrentMainWorkingTool
            Case EditingToolType.MagicWandSelection
                ToolPropetries_MagicWandSelection.WandSelectAreaBy = PosIpCtl_2010.CtlPPPImager.MagicWandSelectAreaMode.eUpperObjectInLayer
                Properties_MagicWand = ToolPropetries_MagicWandSelection
            Case EditingToolType.SuperWand
                ToolPropetries_SuperWandSelection.WandSelectAreaBy = PosIpCtl_2010.CtlPPPImager.MagicWandSelectAreaMode.eUpperObjectInLayer
                Properties_SuperWand = ToolPropetries_SuperWandSelection
            Case EditingToolType.FloodFill
                ToolPropetries_FloodFill.WandSelectAreaBy = PosIpCtl_2010.CtlPPPImager.MagicWandSelectAreaMode.eUpperObjectInLayer
                Properties_FloodFill = ToolPropetries_FloodFill
        End Select
        TSBtnMagicWandSelectMode.ImageKey = TSMenuMagicWandAutoDetectLayer.ImageKey
    End Sub

    ''' <summary>
    ''' Limits the wand-type tools to the active or selected layers, and mirrors the item's icon on
    ''' the mode button.
    ''' </summary>
    Private Sub TSMenuMagicWandActiveOrSelectedLayers_Click(sender As Object, e As EventArgs) Handles TSMenuMagicWandActiveOrSelectedLayers.Click
        Select Case CurrentMainWorkingTool
            Case EditingToolType.MagicWandSelection
                ToolPropetries_MagicWandSelection.WandSelectAreaBy = PosIpCtl_2010.CtlPPPImager.MagicWandSelectAreaMode.eSelectedLayers
                Properties_MagicWand = ToolPropetries_MagicWandSelection
            Case EditingToolType.SuperWand
                ToolPropetries_SuperWandSelection.WandSelectAreaBy = PosIpCtl_2010.CtlPPPImager.MagicWandSelectAreaMode.eSelectedLayers
                Properties_SuperWand = ToolPropetries_SuperWandSelection
            Case EditingToolType.FloodFill
                ToolPropetries_FloodFill.WandSelectAreaBy = PosIpCtl_2010.CtlPPPImager.MagicWandSelectAreaMode.eSelectedLayers
                Properties_FloodFill = ToolPropetries_FloodFill
        End Select
        TSBtnMagicWandSelectMode.ImageKey = TSMenuMagicWandActiveOrSelectedLayers.ImageKey
    End Sub

    ''' <summary>
    ''' Makes the wand-type tools sample the whole image. The mode button's icon is updated whatever
    ''' tool is active.
    ''' </summary>
    Private Sub TSMenuMagicWandEntireImage_Click(sender As Object, e As EventArgs) Handles TSMenuMagicWandEntireImage.Click
        Select Case CurrentMainWorkingTool
            Case EditingToolType.MagicWandSelection
                ToolPropetries_MagicWandSelection.WandSelectAreaBy = PosIpCtl_2010.CtlPPPImager.MagicWandSelectAreaMode.eAll_Image
                Properties_MagicWand = ToolPropetries_MagicWandSelection
            Case EditingToolType.SuperWand
                ToolPropetries_SuperWandSelection.WandSelectAreaBy = PosIpCtl_2010.CtlPPPImager.MagicWandSelectAreaMode.eAll_Image
                Properties_SuperWand = ToolPropetries_SuperWandSelection
            Case EditingToolType.FloodFill
                ToolPropetries_FloodFill.WandSelectAreaBy = PosIpCtl_2010.CtlPPPImager.MagicWandSelectAreaMode.eAll_Image
                Properties_FloodFill = ToolPropetries_FloodFill
        End Select
        TSBtnMagicWandSelectMode.ImageKey = TSMenuMagicWandEntireImage.ImageKey
    End Sub

End Class
