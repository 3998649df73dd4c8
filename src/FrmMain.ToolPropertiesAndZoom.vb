' Keeps the main window's shared tool settings and sends each one to the imager control
' (CtlPPPImager1) of every open FrmImage, so all image windows use the same settings. Each setter
' stores the value in its backing field first. It then loops over Application.OpenForms and
' assigns that field to the matching member of each image window's control. AutoSelectWorkingTool
' picks a tool by firing the click of that tool's button or menu item, then copying the tool's
' icon onto its group button. The drag-mode menu handlers route through the same setter pattern.
' The rotate, flip and zoom handlers act only on ActiveCtlPPPImage and do nothing when it is
' Nothing.
Imports System.Windows.Forms
Imports Telerik.WinControls.Primitives
Imports Telerik.WinControls.Enumerations
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.UI.Data

Partial Public Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm


#Region "Form Objects Common Properties  Handleing"

    ''' <summary>
    ''' Backing field for CurrentMainWorkingToolExtraInterface; only the property setter below
    ''' writes it, so the toolbar state and the image windows are updated together.
    ''' </summary>
    Private l_CurrentMainWorkingToolExtraInterface As PosIpCtl_2010.CtlPPPImager.ExtraVObjectInterfaceType

    ''' <summary>
    ''' Setting this also enables or disables TSBtnStyleTransformMode and pushes the value to every
    ''' open image window's move/rotate/resize tool. Its getter returns the stored field without
    ''' reading any window back.
    ''' </summary>
    Public Property CurrentMainWorkingToolExtraInterface As PosIpCtl_2010.CtlPPPImager.ExtraVObjectInterfaceType
        Get
            Return l_CurrentMainWorkingToolExtraInterface
        End Get
        Set(value As PosIpCtl_2010.CtlPPPImager.ExtraVObjectInterfaceType)
            l_CurrentMainWorkingToolExtraInterface = value
            ' The button is disabled first and re-enabled only for StyleTransformInterface, so
            ' every other value, NoneObjectInterface included, leaves it disabled.
            TSBtnStyleTransformMode.Enabled = False
            Select Case l_CurrentMainWorkingToolExtraInterface
                Case PosIpCtl_2010.CtlPPPImager.ExtraVObjectInterfaceType.StyleTransformInterface
                    TSBtnStyleTransformMode.Enabled = True
            End Select
            Dim l_Frm As Form

            ' Only forms open at this moment are updated; image windows opened later do not
            ' receive the value from this setter.
            For Each l_Frm In Application.OpenForms
                ' Application.OpenForms also holds non-image forms, so the type test skips them
                ' before the DirectCast.
                If TypeOf (l_Frm) Is FrmImage Then
                    DirectCast(l_Frm, FrmImage).CtlPPPImager1.ToolMoveRotateResizeTool_ExtraInterface = l_CurrentMainWorkingToolExtraInterface
                End If
            Next

        End Set
    End Property

    ''' <summary>
    ''' Selects a tool by simulating a click on its button or menu item, so whatever that click does
    ''' runs as if the user had clicked. The group toolbar button then gets that tool's icon. The
    ''' optional interface matters only for MoveRotateResizeTool. Any EditingToolType value not
    ''' listed here falls through with no action.
    ''' </summary>
    Private Sub AutoSelectWorkingTool(ByVal SelectedWorkingTool As PosIpCtl_2010.CtlPPPImager.EditingToolType, Optional ByVal l_ExtraToolInterface As PosIpCtl_2010.CtlPPPImager.ExtraVObjectInterfaceType = PosIpCtl_2010.CtlPPPImager.ExtraVObjectInterfaceType.NoneObjectInterface)
        Select Case SelectedWorkingTool


            ' None is listed so that it deliberately does nothing; no button is clicked and no
            ' icon changes.
            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.None

            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.MoveRotateResizeTool
                ' With the default NoneObjectInterface this goes to Case Else. For example,
                ' AutoSelectWorkingTool(MoveRotateResizeTool) clicks RadToolMenuMRRTransform and
                ' shows the "MoveTransform" icon on TSBtnTransform.
                Select Case l_ExtraToolInterface
                    Case PosIpCtl_2010.CtlPPPImager.ExtraVObjectInterfaceType.StyleTransformInterface
                        RadToolMenuStyleTransform.PerformClick()
                        ' DoEvents lets the window messages queued by the click run before the
                        ' group button's icon is changed. The same click-then-DoEvents-then-icon
                        ' order is repeated in every branch below.
                        Application.DoEvents()
                        ' The icon is looked up by key in RadCommandLeft's ImageList and cloned,
                        ' so the group button holds its own Image object instead of the list's
                        ' instance.
                        TSBtnTransform.Image = RadCommandLeft.ImageList.Images("StyleTransform").Clone

                    Case Else
                        RadToolMenuMRRTransform.PerformClick()
                        Application.DoEvents()
                        TSBtnTransform.Image = RadCommandLeft.ImageList.Images("MoveTransform").Clone

                End Select

            ' The three manual-selection tools share TSBtnManualSelections as their group button,
            ' and each shows a different keyed icon there.
            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.ManualSelections_Standard
                TSBtnManualSelections_Standard.PerformClick()
                Application.DoEvents()
                TSBtnManualSelections.Image = RadCommandLeft.ImageList.Images("ManualSel").Clone

            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.ManualSelections_Polygon
                TSBtnManualSelections_Polygon.PerformClick()
                Application.DoEvents()
                TSBtnManualSelections.Image = RadCommandLeft.ImageList.Images("Selection_Polygon").Clone

            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.ManualSelections_Free
                TSBtnManualSelections_Free.PerformClick()
                Application.DoEvents()
                TSBtnManualSelections.Image = RadCommandLeft.ImageList.Images("Selection_Free").Clone


            ' The lines, continuous-lines and curves tools share TSBtnLinesAndCurves as their
            ' group button.
            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.DrawTools_Lines
                TSBtnLines.PerformClick()
                Application.DoEvents()
                TSBtnLinesAndCurves.Image = RadCommandLeft.ImageList.Images("Lines").Clone

            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.DrawTools_ContinuesLines
                TsBtnContLines.PerformClick()
                Application.DoEvents()
                TSBtnLinesAndCurves.Image = RadCommandLeft.ImageList.Images("ContLines").Clone

            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.DrawTools_Curves
                TSBtnCurves.PerformClick()
                Application.DoEvents()
                TSBtnLinesAndCurves.Image = RadCommandLeft.ImageList.Images("Curves").Clone

            ' Common and custom shapes both update TSBtnShapes.
            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.DrawTools_CommonShapes
                TSBtnCommonShapes.PerformClick()
                Application.DoEvents()
                TSBtnShapes.Image = RadCommandLeft.ImageList.Images("Shapes").Clone

            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.DrawTools_CustomShapes
                TSBtnCustomShapes.PerformClick()
                Application.DoEvents()
                TSBtnShapes.Image = RadCommandLeft.ImageList.Images("ShapesCustom").Clone

            ' Unlike the other branches, the two text tools copy the clicked button's own Image
            ' reference instead of cloning an ImageList entry.
            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.DrawTools_TextBlock
                TSBtnTextBlock.PerformClick()
                Application.DoEvents()
                TSBtnTexts.Image = TSBtnTextBlock.Image

            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.DrawTools_TextOnPathBlock
                TSBtnShapedText.PerformClick()
                Application.DoEvents()
                TSBtnTexts.Image = TSBtnShapedText.Image

        End Select
    End Sub

#Region "M Properties"
    ''' <summary>
    ''' Backing field for Properties_StandardSelection; the getter returns whatever object was last
    ''' assigned, and it stays Nothing until a value is set.
    ''' </summary>
    Private ToolPropetries_StandardSelection As PosIpCtl_2010.CtlPPPImager.StandardSelectionToolProperties
    Public Property Properties_StandardSelection As PosIpCtl_2010.CtlPPPImager.StandardSelectionToolProperties
        Get
            Return ToolPropetries_StandardSelection
        End Get

        Set(value As PosIpCtl_2010.CtlPPPImager.StandardSelectionToolProperties)
            ' The field is stored before the loop, so the getter already returns the new value
            ' while the windows are being updated.
            ToolPropetries_StandardSelection = value
            Dim l_Frm As Form
            For Each l_Frm In Application.OpenForms
                If TypeOf (l_Frm) Is FrmImage Then
                    DirectCast(l_Frm, FrmImage).CtlPPPImager1.Tool_StandardSelection_Propetries = ToolPropetries_StandardSelection
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Same store-then-broadcast pattern, targeting each image control's
    ''' Tool_CustomAreaSelection_Propetries.
    ''' </summary>
    Private ToolPropetries_CustomAreaSelection As PosIpCtl_2010.CtlPPPImager.CustomSelectionProperties
    Public Property Properties_CustomAreaSelection As PosIpCtl_2010.CtlPPPImager.CustomSelectionProperties
        Get
            Return ToolPropetries_CustomAreaSelection
        End Get
        Set(value As PosIpCtl_2010.CtlPPPImager.CustomSelectionProperties)
            ToolPropetries_CustomAreaSelection = value
            Dim l_Frm As Form
            For Each l_Frm In Application.OpenForms
                If TypeOf (l_Frm) Is FrmImage Then
                    DirectCast(l_Frm, FrmImage).CtlPPPImager1.Tool_CustomAreaSelection_Propetries = ToolPropetries_CustomAreaSelection
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Brush area selection and the magic eraser further down use the same
    ''' BitmapBasedSelectionToolProperties type but separate fields and separate control members.
    ''' </summary>
    Private ToolPropetries_BrushAreaSelection As PosIpCtl_2010.CtlPPPImager.BitmapBasedSelectionToolProperties
    Public Property Propetries_BrushAreaSelection As PosIpCtl_2010.CtlPPPImager.BitmapBasedSelectionToolProperties
        Get
            Return ToolPropetries_BrushAreaSelection
        End Get
        Set(value As PosIpCtl_2010.CtlPPPImager.BitmapBasedSelectionToolProperties)
            ToolPropetries_BrushAreaSelection = value
            Dim l_Frm As Form
            For Each l_Frm In Application.OpenForms
                If TypeOf (l_Frm) Is FrmImage Then
                    DirectCast(l_Frm, FrmImage).CtlPPPImager1.Tool_SelectionBrush_Propetries = ToolPropetries_BrushAreaSelection
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Magic wand, super wand, flood fill and magic fill all use MagicWandSelectionToolProperties.
    ''' Each has its own field and its own target member on the control, so setting one never
    ''' changes the others here.
    ''' </summary>
    Private ToolPropetries_MagicWandSelection As PosIpCtl_2010.CtlPPPImager.MagicWandSelectionToolProperties
    Public Property Properties_MagicWand As PosIpCtl_2010.CtlPPPImager.MagicWandSelectionToolProperties
        Get
            Return ToolPropetries_MagicWandSelection
        End Get
        Set(value As PosIpCtl_2010.CtlPPPImager.MagicWandSelectionToolProperties)
            ToolPropetries_MagicWandSelection = value
            Dim l_Frm As Form
            For Each l_Frm In Application.OpenForms
                If TypeOf (l_Frm) Is FrmImage Then
                    DirectCast(l_Frm, FrmImage).CtlPPPImager1.Tool_MagicWandSelection_Propetries = ToolPropetries_MagicWandSelection
                End If
            Next
        End Set
    End Property

    Private ToolPropetries_SuperWandSelection As PosIpCtl_2010.CtlPPPImager.MagicWandSelectionToolProperties
    Public Property Properties_SuperWand As PosIpCtl_2010.CtlPPPImager.MagicWandSelectionToolProperties
        Get
            Return ToolPropetries_SuperWandSelection
        End Get
        Set(value As PosIpCtl_2010.CtlPPPImager.MagicWandSelectionToolProperties)
            ToolPropetries_SuperWandSelection = value
            Dim l_Frm As Form
            For Each l_Frm In Application.OpenForms
                If TypeOf (l_Frm) Is FrmImage Then
                    DirectCast(l_Frm, FrmImage).CtlPPPImager1.Tool_SuperWandSelection_Propetries = ToolPropetries_SuperWandSelection
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Broadcasts the single transform mode that the control applies to all selection tools through
    ''' CommonSelectionToolsTransformMode.
    ''' </summary>
    Public Property Propetries_SelectionCommonTransformMode As PosIpCtl_2010.CtlPPPImager.SelectedAreasTransformMode
        Get
            Return ToolPropetries_SelectionCommonTransformMode
        End Get
        Set(value As PosIpCtl_2010.CtlPPPImager.SelectedAreasTransformMode)
            ToolPropetries_SelectionCommonTransformMode = value
            Dim l_Frm As Form
            For Each l_Frm In Application.OpenForms
                If TypeOf (l_Frm) Is FrmImage Then
                    DirectCast(l_Frm, FrmImage).CtlPPPImager1.CommonSelectionToolsTransformMode = ToolPropetries_SelectionCommonTransformMode
                End If
            Next
        End Set

    End Property

    ''' <summary>
    ''' One Boolean drives two control switches, the surrounding rectangle for a selected object and
    ''' for a selected group, so the two always stay equal when set through here.
    ''' </summary>
    Public Property Properties_DrawObjectRectInterface As Boolean
        Get
            Return SwitchProperties_DrawObjectRectInterface
        End Get
        Set(value As Boolean)
            SwitchProperties_DrawObjectRectInterface = value
            Dim l_Frm As Form

            For Each l_Frm In Application.OpenForms
                If TypeOf (l_Frm) Is FrmImage Then
                    DirectCast(l_Frm, FrmImage).CtlPPPImager1.Switch_DrawSelectedVObjSouroundRect = SwitchProperties_DrawObjectRectInterface
                    DirectCast(l_Frm, FrmImage).CtlPPPImager1.Switch_DrawSelectedVGroupSouroundRect = SwitchProperties_DrawObjectRectInterface
                    ' This is the only setter in this file that asks each control to refresh after
                    ' the change, using RefreshObjectInterface_WitoutRefreshImage with True.
                    DirectCast(l_Frm, FrmImage).CtlPPPImager1.RefreshObjectInterface_WitoutRefreshImage(True)
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Broadcasts whether effects are rendered while a style transform is in progress.
    ''' </summary>
    Public Property Properties_RenderEffectsDuringStyleTransform As Boolean
        Get
            Return SwitchProperties_RenderEffectsDuringStyleTransform
        End Get
        Set(value As Boolean)
            SwitchProperties_RenderEffectsDuringStyleTransform = value
            Dim l_Frm As Form

            For Each l_Frm In Application.OpenForms
                If TypeOf (l_Frm) Is FrmImage Then
                    DirectCast(l_Frm, FrmImage).CtlPPPImager1.Switch_RenderEffectsDuringStyleTransform = SwitchProperties_RenderEffectsDuringStyleTransform
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Written by the three drag-file menu handlers below, each passing one
    ''' DragIntoNoneEmptyControlMode value.
    ''' </summary>
    Public Property Properties_DragOnNoneEmptyControlMode As PosIpCtl_2010.CtlPPPImager.DragIntoNoneEmptyControlMode
        Get
            Return SwitchProperties_DragOnNoneEmptyControlMode
        End Get
        Set(value As PosIpCtl_2010.CtlPPPImager.DragIntoNoneEmptyControlMode)
            SwitchProperties_DragOnNoneEmptyControlMode = value
            Dim l_Frm As Form

            For Each l_Frm In Application.OpenForms
                If TypeOf (l_Frm) Is FrmImage Then
                    DirectCast(l_Frm, FrmImage).CtlPPPImager1.Switch_DragOnNoneEmptyControlMode = SwitchProperties_DragOnNoneEmptyControlMode
                End If
            Next
        End Set

    End Property

    ''' <summary>
    ''' Backing field and property for the style-transform interface mode, using the same
    ''' store-then-broadcast pattern as the others.
    ''' </summary>
    Private SwitchProperties_StyleTransformViaInterfaceMode As PosIpCtl_2010.CtlPPPImager.TransformStyleViaInterfaceMode
    Public Property Properties_StyleTransformViaInterfaceMode As PosIpCtl_2010.CtlPPPImager.TransformStyleViaInterfaceMode
        Get
            Return SwitchProperties_StyleTransformViaInterfaceMode
        End Get
        Set(value As PosIpCtl_2010.CtlPPPImager.TransformStyleViaInterfaceMode)
            SwitchProperties_StyleTransformViaInterfaceMode = value
            Dim l_Frm As Form

            For Each l_Frm In Application.OpenForms
                If TypeOf (l_Frm) Is FrmImage Then
                    DirectCast(l_Frm, FrmImage).CtlPPPImager1.Switch_StyleTransformViaInterfaceMode = SwitchProperties_StyleTransformViaInterfaceMode
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Mode for the line and curve drawing tools, sent to Switch_DrawLinesCuvesMode.
    ''' </summary>
    Public Property Properties_DrawLinesCuvesMode As PosIpCtl_2010.CtlPPPImager.DrawToolMode
        Get
            Return SwitchProperties_DrawLinesCuvesMode
        End Get
        Set(value As PosIpCtl_2010.CtlPPPImager.DrawToolMode)
            SwitchProperties_DrawLinesCuvesMode = value
            Dim l_Frm As Form

            For Each l_Frm In Application.OpenForms
                If TypeOf (l_Frm) Is FrmImage Then
                    DirectCast(l_Frm, FrmImage).CtlPPPImager1.Switch_DrawLinesCuvesMode = SwitchProperties_DrawLinesCuvesMode
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Despite "Cuves" in the property name, this reads and writes SwitchProperties_DrawShapesMode
    ''' and drives the control's Switch_DrawShapesMode, kept apart from the lines/curves mode above.
    ''' </summary>
    Public Property Properties_DrawShapesCuvesMode As PosIpCtl_2010.CtlPPPImager.DrawToolMode
        Get
            Return SwitchProperties_DrawShapesMode
        End Get
        Set(value As PosIpCtl_2010.CtlPPPImager.DrawToolMode)
            SwitchProperties_DrawShapesMode = value
            Dim l_Frm As Form

            For Each l_Frm In Application.OpenForms
                If TypeOf (l_Frm) Is FrmImage Then
                    DirectCast(l_Frm, FrmImage).CtlPPPImager1.Switch_DrawShapesMode = SwitchProperties_DrawShapesMode
                End If
            Next
        End Set
    End Property


    ''' <summary>
    ''' Flood fill keeps its own MagicWandSelectionToolProperties instance, separate from the
    ''' selection wands.
    ''' </summary>
    Private ToolPropetries_FloodFill As PosIpCtl_2010.CtlPPPImager.MagicWandSelectionToolProperties
    Public Property Properties_FloodFill As PosIpCtl_2010.CtlPPPImager.MagicWandSelectionToolProperties
        Get
            Return ToolPropetries_FloodFill
        End Get
        Set(value As PosIpCtl_2010.CtlPPPImager.MagicWandSelectionToolProperties)
            ToolPropetries_FloodFill = value
            Dim l_Frm As Form
            For Each l_Frm In Application.OpenForms
                If TypeOf (l_Frm) Is FrmImage Then
                    DirectCast(l_Frm, FrmImage).CtlPPPImager1.Tool_FloodFill_Propetries = ToolPropetries_FloodFill
                End If
            Next
        End Set
    End Property

    Private ToolPropetries_MagicFill As PosIpCtl_2010.CtlPPPImager.MagicWandSelectionToolProperties
    Public Property Properties_MagicFill As PosIpCtl_2010.CtlPPPImager.MagicWandSelectionToolProperties
        Get
            Return ToolPropetries_MagicFill
        End Get
        Set(value As PosIpCtl_2010.CtlPPPImager.MagicWandSelectionToolProperties)
            ToolPropetries_MagicFill = value
            Dim l_Frm As Form
            For Each l_Frm In Application.OpenForms
                If TypeOf (l_Frm) Is FrmImage Then
                    DirectCast(l_Frm, FrmImage).CtlPPPImager1.Tool_MagicFill_Propetries = ToolPropetries_MagicFill
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Sampler settings go to Tool_Sampler_Properties. That member is spelled "Properties" on the
    ''' control, unlike most of the "Propetries" targets here.
    ''' </summary>
    Private ToolPropetries_Sampler As PosIpCtl_2010.CtlPPPImager.SamplerToolProperties
    Public Property Properties_Sampler As PosIpCtl_2010.CtlPPPImager.SamplerToolProperties
        Get
            Return ToolPropetries_Sampler
        End Get
        Set(value As PosIpCtl_2010.CtlPPPImager.SamplerToolProperties)
            ToolPropetries_Sampler = value
            Dim l_Frm As Form
            For Each l_Frm In Application.OpenForms
                If TypeOf (l_Frm) Is FrmImage Then
                    DirectCast(l_Frm, FrmImage).CtlPPPImager1.Tool_Sampler_Properties = ToolPropetries_Sampler
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' The grid, ruler and axis-line switches are plain Booleans broadcast without any refresh
    ''' call.
    ''' </summary>
    Public Property Properties_ShowGrid As Boolean
        Get
            Return SwitchProperties_ShowGrid
        End Get
        Set(value As Boolean)
            SwitchProperties_ShowGrid = value
            Dim l_Frm As Form

            For Each l_Frm In Application.OpenForms
                If TypeOf (l_Frm) Is FrmImage Then
                    DirectCast(l_Frm, FrmImage).CtlPPPImager1.Switch_ShowGrid = SwitchProperties_ShowGrid
                End If
            Next

        End Set
    End Property

    Public Property Properties_ShowRulers As Boolean
        Get
            Return SwitchProperties_ShowRulers
        End Get
        Set(value As Boolean)
            SwitchProperties_ShowRulers = value
            Dim l_Frm As Form

            For Each l_Frm In Application.OpenForms
                If TypeOf (l_Frm) Is FrmImage Then
                    DirectCast(l_Frm, FrmImage).CtlPPPImager1.Switch_ShowRulers = SwitchProperties_ShowRulers
                End If
            Next
        End Set
    End Property

    Public Property Properties_AxisLines As Boolean
        Get
            Return SwitchProperties_AxisLines
        End Get
        Set(value As Boolean)
            SwitchProperties_AxisLines = value
            Dim l_Frm As Form

            For Each l_Frm In Application.OpenForms
                If TypeOf (l_Frm) Is FrmImage Then
                    DirectCast(l_Frm, FrmImage).CtlPPPImager1.Switch_AxisLines = SwitchProperties_AxisLines
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Brush and eraser share the BrushToolExtraProperties type but are stored and sent separately,
    ''' to BrushToolProperties and EraserToolProperties.
    ''' </summary>
    Private ToolPropetries_Brush As PosIpCtl_2010.CtlPPPImager.BrushToolExtraProperties
    Public Property Properties_Brush As PosIpCtl_2010.CtlPPPImager.BrushToolExtraProperties
        Get
            Return ToolPropetries_Brush
        End Get
        Set(value As PosIpCtl_2010.CtlPPPImager.BrushToolExtraProperties)
            ToolPropetries_Brush = value
            Dim l_Frm As Form
            For Each l_Frm In Application.OpenForms
                If TypeOf (l_Frm) Is FrmImage Then
                    DirectCast(l_Frm, FrmImage).CtlPPPImager1.BrushToolProperties = ToolPropetries_Brush
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Controls whether the brush/eraser shade is shown in every image window.
    ''' </summary>
    Public Property Properties_ShowBrushEraserShade As Boolean
        Get
            Return SwitchProperties_ShowBrushEraserShade
        End Get
        Set(value As Boolean)
            SwitchProperties_ShowBrushEraserShade = value
            Dim l_Frm As Form

            For Each l_Frm In Application.OpenForms
                If TypeOf (l_Frm) Is FrmImage Then
                    DirectCast(l_Frm, FrmImage).CtlPPPImager1.Switch_ShowBrushEraserShade = SwitchProperties_ShowBrushEraserShade
                End If
            Next
        End Set
    End Property

    Private ToolPropetries_Eraser As PosIpCtl_2010.CtlPPPImager.BrushToolExtraProperties
    Public Property Properties_Earser As PosIpCtl_2010.CtlPPPImager.BrushToolExtraProperties
        Get
            Return ToolPropetries_Eraser
        End Get
        Set(value As PosIpCtl_2010.CtlPPPImager.BrushToolExtraProperties)
            ToolPropetries_Eraser = value
            Dim l_Frm As Form
            For Each l_Frm In Application.OpenForms
                If TypeOf (l_Frm) Is FrmImage Then
                    DirectCast(l_Frm, FrmImage).CtlPPPImager1.EraserToolProperties = ToolPropetries_Eraser
                End If
            Next
        End Set
    End Property


    ''' <summary>
    ''' Magic eraser settings reuse the bitmap-based selection properties type and go to
    ''' Tool_MagicEraser_Propetries.
    ''' </summary>
    Private ToolPropetries_MagicEraser As PosIpCtl_2010.CtlPPPImager.BitmapBasedSelectionToolProperties
    Public Property Properties_MagicEarser As PosIpCtl_2010.CtlPPPImager.BitmapBasedSelectionToolProperties
        Get
            Return ToolPropetries_MagicEraser
        End Get
        Set(value As PosIpCtl_2010.CtlPPPImager.BitmapBasedSelectionToolProperties)
            ToolPropetries_MagicEraser = value
            Dim l_Frm As Form
            For Each l_Frm In Application.OpenForms
                If TypeOf (l_Frm) Is FrmImage Then
                    DirectCast(l_Frm, FrmImage).CtlPPPImager1.Tool_MagicEraser_Propetries = ToolPropetries_MagicEraser
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Handles both the toolbar drop-down item and the View menu item for the same mode, so either
    ''' click sets the same value through the broadcasting property.
    ''' </summary>
    Private Sub RadMenuDragFileModeCreateAsNewImage_Click(sender As Object, e As EventArgs) Handles RadMenuDragFileModeCreateAsNewImage.Click, RadMenuViewDragFileModeCreateAsNewImage.Click
        Properties_DragOnNoneEmptyControlMode = PosIpCtl_2010.CtlPPPImager.DragIntoNoneEmptyControlMode.LoadAsNewImage
        ' The icon always comes from the RadMenuDragFileMode item, whichever of the two items was
        ' clicked, so TSBtnDragFileMode and MenuViewDragFileMode always show the same picture.
        TSBtnDragFileMode.Image = RadMenuDragFileModeCreateAsNewImage.Image
        MenuViewDragFileMode.Image = RadMenuDragFileModeCreateAsNewImage.Image
    End Sub

    ''' <summary>
    ''' Same pattern as above with LoadAsNewObjectStyle; both menu entries and both indicator icons
    ''' stay in step.
    ''' </summary>
    Private Sub RadMenuDragFileModeSetAsObjectStyle_Click(sender As Object, e As EventArgs) Handles RadMenuDragFileModeSetAsObjectStyle.Click, RadMenuViewDragFileModeSetAsObjectStyle.Click
        Properties_DragOnNoneEmptyControlMode = PosIpCtl_2010.CtlPPPImager.DragIntoNoneEmptyControlMode.LoadAsNewObjectStyle
        TSBtnDragFileMode.Image = RadMenuDragFileModeSetAsObjectStyle.Image
        MenuViewDragFileMode.Image = RadMenuDragFileModeSetAsObjectStyle.Image
    End Sub

    ''' <summary>
    ''' Same pattern with AppendObjectIntoImage, the third of the three drag modes handled in this
    ''' file.
    ''' </summary>
    Private Sub RadMenuDragFileModeAddIntoCurrentImage_Click(sender As Object, e As EventArgs) Handles RadMenuDragFileModeAddIntoCurrentImage.Click, RadMenuViewDragFileModeAddIntoCurrentImage.Click
        Properties_DragOnNoneEmptyControlMode = PosIpCtl_2010.CtlPPPImager.DragIntoNoneEmptyControlMode.AppendObjectIntoImage
        TSBtnDragFileMode.Image = RadMenuDragFileModeAddIntoCurrentImage.Image
        MenuViewDragFileMode.Image = RadMenuDragFileModeAddIntoCurrentImage.Image

    End Sub

#End Region
    ''' <summary>
    ''' Acts only on the active image control. The counter-clockwise button passes +90 and the
    ''' clockwise button below passes -90, so a positive angle turns counter-clockwise in this call.
    ''' </summary>
    Private Sub TSBtnRotateCounterClockwise_Click(sender As Object, e As EventArgs) Handles TSBtnRotateCounterClockwise.Click
        If ActiveCtlPPPImage IsNot Nothing Then
            ActiveCtlPPPImage.RotateByAngle(90, PosIpCtl_2010.ExecuteActionMode.EXM_Immediate, True)
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the handler above, using -90 with the same immediate mode and flag.
    ''' </summary>
    Private Sub TSBtnRotateClockwise_Click(sender As Object, e As EventArgs) Handles TSBtnRotateClockwise.Click
        If ActiveCtlPPPImage IsNot Nothing Then
            ActiveCtlPPPImage.RotateByAngle(-90, PosIpCtl_2010.ExecuteActionMode.EXM_Immediate, True)
        End If
    End Sub

    ''' <summary>
    ''' The horizontal and vertical flip buttons differ only in the FlipMode passed, and both use
    ''' EXM_Immediate.
    ''' </summary>
    Private Sub TSBtnFlipH_Click(sender As Object, e As EventArgs) Handles TSBtnFlipH.Click
        If ActiveCtlPPPImage IsNot Nothing Then
            ActiveCtlPPPImage.FlipObject(PosIpCtl_2010.FlipMode.FLM_Horizontal, PosIpCtl_2010.ExecuteActionMode.EXM_Immediate, True)
        End If
    End Sub

    Private Sub TSBtnFlipV_Click(sender As Object, e As EventArgs) Handles TSBtnFlipV.Click
        If ActiveCtlPPPImage IsNot Nothing Then
            ActiveCtlPPPImage.FlipObject(PosIpCtl_2010.FlipMode.FLM_Vertical, PosIpCtl_2010.ExecuteActionMode.EXM_Immediate, True)
        End If
    End Sub
    ''' <summary>
    ''' One handler serves the main menu, the toolbar and the popup menu. Zoom in, zoom out and
    ''' actual size all pass the same -1, -1 pair to the control.
    ''' </summary>
    Private Sub TSBtnZoomIn_Click(sender As Object, e As EventArgs) Handles MenuZoomIn.Click, TSBtnZoomIn.Click, RadMenuPUZoomIn.Click
        If ActiveCtlPPPImage IsNot Nothing Then
            ActiveCtlPPPImage.ZoomIn(-1, -1)
        End If
    End Sub

    ''' <summary>
    ''' Same three sources as zoom in; it does nothing when no image control is active.
    ''' </summary>
    Private Sub TSBtnZoomOut_Click(sender As Object, e As EventArgs) Handles MenuZoomOut.Click, TSBtnZoomOut.Click, RadMenuPUZoomOut.Click
        If ActiveCtlPPPImage IsNot Nothing Then
            ActiveCtlPPPImage.ZoomOut(-1, -1)
        End If
    End Sub

    ''' <summary>
    ''' Actual size sets a custom zoom of 100 instead of stepping like zoom in and zoom out.
    ''' </summary>
    Private Sub TSBtnActualSize_Click(sender As Object, e As EventArgs) Handles MenuActualSize.Click, TSBtnActualSize.Click, RadMenuPUActualSize.Click
        If ActiveCtlPPPImage IsNot Nothing Then
            ActiveCtlPPPImage.SetCustomZoom(100, -1, -1)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other zoom handlers, auto-fit is wired only to the main menu and the toolbar, not
    ''' to the popup menu, and it calls AutoFit with False.
    ''' </summary>
    Private Sub TSBtnAutoFit_Click(sender As Object, e As EventArgs) Handles MenuAutoFit.Click, TSBtnAutoFit.Click
        If ActiveCtlPPPImage IsNot Nothing Then
            ActiveCtlPPPImage.AutoFit(False)
        End If
    End Sub

#End Region
End Class
