' Menu, toolbar and context-menu handlers on the main form, all acting on the image control in
' ActiveCtlPPPImage. Most handlers return at once when no image is active, then pass a mode, style
' or action type picked by the clicked item to one method of that control or to a shared
' raster-action helper. Many Handles clauses bind several menu and toolbar items to one method, so
' changing a handler changes every bound item. The crop and sampler handlers keep a preset
' dropdown and free-text size boxes in step, with dropdown index 0 meaning no preset. Sampler
' changes are made on ToolPropetries_Sampler and then assigned to Properties_Sampler.
Imports System.IO
Imports System.Resources
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports PosIpCtl_2010
Imports PosIpCtl_2010.GdiPlusAPI
Imports PosIpCtl_2010.MdlMain
Imports PosIpCtl_2010.ClsEXIFs_Fns

Partial Public Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm


#Region "Main Menu Edit"


    ''' <summary>
    ''' Four items share this handler: main menu, the delete-objects submenu, the selections menu
    ''' and the popup menu. It deletes the selected area rather than filling it, so no style is
    ''' passed.
    ''' </summary>
    Private Sub RadMenuDeleteSelectedAreaFromDeleteObjects_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadMenuDeleteSelectedArea.Click, RadMenuDeleteSelectedAreaFromDeleteObjects.Click, MenuSelectionsDeleteSelectedArea.Click, MenuPUSelectionsDeleteSelectedArea.Click
        If ActiveCtlPPPImage Is Nothing Then Return
        Try
            ' Any exception from the image control is shown as a message box, so a failed delete
            ' leaves the form running with the image in whatever state the call left it.
            ActiveCtlPPPImage.DeleteOrClearSelectedArea(RasterActionMode.Delete_ExcluteImage, Nothing, True, True, True, True)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same call as the delete handler, but in Normal mode with the foreground style from
    ''' CtlStyleForePicker, so the selected area is filled instead of removed.
    ''' </summary>
    Private Sub RadMenuFillSelectedAreaWithForeStyleFromDeleteObjects_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadMenuFillSelectedAreaWithForeStyleFromDeleteObjects.Click, MenuSelectionsClearSelectedAreaFillForeStyle.Click, MenuPUSelectionsClearSelectedAreaFillForeStyle.Click, RadMenuClearSelectedAreaFillForeStyle.Click
        If ActiveCtlPPPImage Is Nothing Then Return
        Try
            ActiveCtlPPPImage.DeleteOrClearSelectedArea(RasterActionMode.Normal, CtlStyleForePicker.ActiveStyle, True, True, True, True)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same as the foreground-fill handler, but takes the fill from CtlStyleBackPicker. The three
    ''' selection handlers differ only in the mode and style they pass.
    ''' </summary>
    Private Sub RadMenuFillSelectedAreaWithBGStyleFromDeleteObjects_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadMenuFillSelectedAreaWithBGStyleFromDeleteObjects.Click, MenuSelectionsClearSelectedAreaFillBGStyle.Click, MenuPUSelectionsClearSelectedAreaFillBGStyle.Click, RadMenuClearSelectedAreaFillBGStyle.Click
        If ActiveCtlPPPImage Is Nothing Then Return
        Try
            ActiveCtlPPPImage.DeleteOrClearSelectedArea(RasterActionMode.Normal, CtlStyleBackPicker.ActiveStyle, True, True, True, True)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Sets only the shared transform mode for later selection moves and does not touch the image.
    ''' The toolbar button copies this item's icon so it shows the current mode.
    ''' </summary>
    Private Sub RadMenuMoveSelectedWithoutContent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadMenuMoveSelectedWithoutContent.Click
        Propetries_SelectionCommonTransformMode = CtlPPPImager.SelectedAreasTransformMode.Move_ImageNoContent
        TSBtnSelectedAreaMoveOptions.Image = RadMenuMoveSelectedWithoutContent.Image
    End Sub
    ''' <summary>
    ''' Sets the mode that moves a selection together with its content. As with the no-content
    ''' option, the button icon mirrors the choice.
    ''' </summary>
    Private Sub RadMenuMoveSelectedWITHContent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadMenuMoveSelectedWITHContent.Click
        Propetries_SelectionCommonTransformMode = CtlPPPImager.SelectedAreasTransformMode.Move_WithAlphaChannelOrBackColor
        TSBtnSelectedAreaMoveOptions.Image = RadMenuMoveSelectedWITHContent.Image
    End Sub
    ''' <summary>
    ''' Turns a crop-ratio preset into a pixel-sized crop rectangle. Index 0 is not a preset: it
    ''' skips building a rectangle but still refreshes the texts.
    ''' </summary>
    Private Sub CommandBarDropDownCropRatio_SelectedIndexChanged(sender As Object, e As Telerik.WinControls.UI.Data.PositionChangedEventArgs)
        If ActiveCtlPPPImage Is Nothing Then Return

        If Not CommandBarDropDownCropRatio.SelectedIndex = 0 Then
            Dim oSelectedCropRatioS As ClsCropRatioField
            ' l_GlblCropRatioList is indexed by the dropdown index, so list entries must stay in
            ' the same order as the dropdown items, including a placeholder at 0.
            oSelectedCropRatioS = l_GlblCropRatioList(CommandBarDropDownCropRatio.SelectedIndex)
            ' The preset's width and height are in its own units (CropRatio_Units).
            ' ClsGeometricUnits uses the image DPI to turn them into pixels for CreateCropRect.
            Dim oGeosSize As New ClsGeometricUnits
            oGeosSize.Units = oSelectedCropRatioS.CropRatio_Units
            If Not ActiveCtlPPPImage Is Nothing Then
                oGeosSize.DPI = ActiveCtlPPPImage.DPI
            Else
                oGeosSize.DPI = 100
            End If
            oGeosSize.x_InCurrentUnits = oSelectedCropRatioS.CropRatio_Wi
            oGeosSize.y_InCurrentUnits = oSelectedCropRatioS.CropRatio_He
            ' The angle comes from the angle box when it is numeric and is 0 otherwise, so a blank
            ' or partly typed angle does not block applying the preset.
            ActiveCtlPPPImage.CreateCropRect(Nothing, , CInt(oGeosSize.X_InPixels), CInt(oGeosSize.Y_InPixels), False, IIf(IsNumeric(CommandBarTextBoxCropAngle.Text), CommandBarTextBoxCropAngle.Text, 0))
            ActiveCtlPPPImage.RefreshView(False)
            oSelectedCropRatioS = Nothing
        End If
        ' Runs for every index, including 0, so the displayed crop texts match the control after a
        ' preset is picked or cleared.
        ActiveCtlPPPImage.RefreshAllTexts()
    End Sub
    ''' <summary>
    ''' Fires after each key in the width, height or angle box. It rebuilds the crop rectangle only
    ''' when all three boxes hold numbers whose absolute values are below MaxImageWiHe, so partly
    ''' typed input is ignored.
    ''' </summary>
    Private Sub CommandBarTextBoxCropSizeAngAngle_KeyUp(sender As Object, e As System.EventArgs) Handles CommandBarTextBoxCropWi.KeyUp, CommandBarTextBoxCropHe.KeyUp, CommandBarTextBoxCropAngle.KeyUp
        If ActiveCtlPPPImage Is Nothing Then Return
        If IsNumeric(CommandBarTextBoxCropWi.Text) And IsNumeric(CommandBarTextBoxCropHe.Text) And IsNumeric(CommandBarTextBoxCropAngle.Text) _
            AndAlso (Math.Abs(Val(CommandBarTextBoxCropWi.Text)) < MaxImageWiHe And Math.Abs(Val(CommandBarTextBoxCropHe.Text)) < MaxImageWiHe And Math.Abs(Val(CommandBarTextBoxCropAngle.Text)) < MaxImageWiHe) Then
            Dim oGeosSize As New ClsGeometricUnits
            ' Typed sizes are read in the current view units (ViewUnits), not in a preset's units,
            ' and converted to pixels with the image DPI.
            oGeosSize.Units = ViewUnits
            If Not ActiveCtlPPPImage Is Nothing Then
                oGeosSize.DPI = ActiveCtlPPPImage.DPI
            Else
                oGeosSize.DPI = 100
            End If
            oGeosSize.x_InCurrentUnits = CommandBarTextBoxCropWi.Text
            oGeosSize.y_InCurrentUnits = CommandBarTextBoxCropHe.Text
            ' Each pixel size is clamped to between 1 and MaxImageWiHe before the Integer
            ' conversion. For example, a width of 0 becomes 1 pixel, and a converted size above
            ' the limit is cut to MaxImageWiHe.
            ActiveCtlPPPImage.CreateCropRect(Nothing, , CInt(Math.Min(Math.Max(oGeosSize.X_InPixels, 1), MaxImageWiHe)), CInt(Math.Min(Math.Max(oGeosSize.Y_InPixels, 1), MaxImageWiHe)), False, CommandBarTextBoxCropAngle.Text)
            ActiveCtlPPPImage.RefreshView(False)
        End If
    End Sub
    ''' <summary>
    ''' Calls InitCropRect with True, then redraws without a full refresh so the new crop rectangle
    ''' appears at once.
    ''' </summary>
    Private Sub TSBtnCropAutoTrim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnCropAutoTrim.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ActiveCtlPPPImage.InitCropRect(True)
        ActiveCtlPPPImage.RefreshView(False)
    End Sub

    ''' <summary>
    ''' Commits the current crop rectangle on the active image.
    ''' </summary>
    Private Sub TSBtnCropApplyCrop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnCropApplyCrop.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ActiveCtlPPPImage.ApplyCrop()
    End Sub
#End Region


    ''' <summary>
    ''' Sampling reads all layers. The button icon mirrors the item, and the current tool is
    ''' reassigned so the new setting is applied.
    ''' </summary>
    Private Sub TSMenuSamplerEntireImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMenuSamplerEntireImage.Click
        ToolPropetries_Sampler.Tool_SamplerCommon_SampleAllLayers = True
        ' The change is made on ToolPropetries_Sampler and only then assigned to
        ' Properties_Sampler. Without this assignment the edited value would not be handed on.
        Properties_Sampler = ToolPropetries_Sampler
        TSBtnSamplerLayerMode.ImageKey = TSMenuSamplerEntireImage.ImageKey
        ' Assigns the current tool to itself so its setter runs again with the updated sampler
        ' settings. Removing this line as a no-op would skip that.
        CurrentMainWorkingTool = CurrentMainWorkingTool
    End Sub
    ''' <summary>
    ''' Limits sampling to the active or selected layers. Otherwise it follows the same steps as the
    ''' all-layers item.
    ''' </summary>
    Private Sub TSMenuSamplerActiveOrSelectedLayers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMenuSamplerActiveOrSelectedLayers.Click
        ToolPropetries_Sampler.Tool_SamplerCommon_SampleAllLayers = False
        Properties_Sampler = ToolPropetries_Sampler
        TSBtnSamplerLayerMode.ImageKey = TSMenuSamplerActiveOrSelectedLayers.ImageKey
        CurrentMainWorkingTool = CurrentMainWorkingTool
    End Sub
    ''' <summary>
    ''' Turns alpha-channel sampling off, with the same publish-and-reassign sequence as the
    ''' layer-mode items.
    ''' </summary>
    Private Sub TSMenuSamplerAlphaChannelModeOffe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMenuSamplerAlphaChannelModeOff.Click
        ToolPropetries_Sampler.Tool_SamplerCommon_SampleWithAlphaChannel = False
        Properties_Sampler = ToolPropetries_Sampler
        TSBtnSamplerAlphaChannelMode.ImageKey = TSMenuSamplerAlphaChannelModeOff.ImageKey
        CurrentMainWorkingTool = CurrentMainWorkingTool
    End Sub
    ''' <summary>
    ''' Turns alpha-channel sampling on. It mirrors the off handler apart from the flag value and
    ''' icon key.
    ''' </summary>
    Private Sub TSMenuSamplerAlphaChannelModeOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMenuSamplerAlphaChannelModeOn.Click
        ToolPropetries_Sampler.Tool_SamplerCommon_SampleWithAlphaChannel = True
        Properties_Sampler = ToolPropetries_Sampler
        TSBtnSamplerAlphaChannelMode.ImageKey = TSMenuSamplerAlphaChannelModeOn.ImageKey
        CurrentMainWorkingTool = CurrentMainWorkingTool
    End Sub
    ''' <summary>
    ''' Applies a square sampler size preset. Index 0 is the custom entry and is skipped, so typed
    ''' sizes are not overwritten.
    ''' </summary>
    Private Sub CommandBarDropDownSamplerSize_SelectedIndexChanged(sender As Object, e As Telerik.WinControls.UI.Data.PositionChangedEventArgs)
        If Not CommandBarDropDownSamplerSize.SelectedIndex = 0 Then
            ' l_ColorSamplerSizePX is indexed by the dropdown index, and each preset gives one
            ' pixel value used for both width and height. For example, a preset of 5 gives a 5×5
            ' sampler.
            Dim SelectedView As Integer = l_ColorSamplerSizePX(CommandBarDropDownSamplerSize.SelectedIndex)
            CommandBarTextBoxSamplerWi.Text = SelectedView
            CommandBarTextBoxSamplerHe.Text = SelectedView

            ToolPropetries_Sampler.ToolSamplerSize = New Size(SelectedView, SelectedView)
            Properties_Sampler = ToolPropetries_Sampler
        End If
    End Sub
    ''' <summary>
    ''' Typed sampler sizes override the preset. Both boxes must be numeric before anything changes.
    ''' </summary>
    Private Sub CommandBarTextBoxSamplerSize_KeyUp(sender As Object, e As System.EventArgs) Handles CommandBarTextBoxSamplerWi.KeyUp, CommandBarTextBoxSamplerHe.KeyUp
        If IsNumeric(CommandBarTextBoxSamplerWi.Text) And IsNumeric(CommandBarTextBoxSamplerHe.Text) Then
            ' Resets the dropdown to the custom entry. If this raises the preset handler, that
            ' handler does nothing for index 0, so it cannot write back into the boxes being
            ' edited.
            CommandBarDropDownSamplerSize.SelectedIndex = 0
            ' Int drops the fraction and LimitValue is given the range 1 to 100. For example,
            ' "7.9" becomes 7, and the clamped value is written back into the box the user sees.
            CommandBarTextBoxSamplerWi.Text = PosIpCtl_2010.MdlMain.LimitValue(Int(CommandBarTextBoxSamplerWi.Text), 1, 100)
            CommandBarTextBoxSamplerHe.Text = PosIpCtl_2010.MdlMain.LimitValue(Int(CommandBarTextBoxSamplerHe.Text), 1, 100)
            ToolPropetries_Sampler.ToolSamplerSize = New Size(CommandBarTextBoxSamplerWi.Text, CommandBarTextBoxSamplerHe.Text)
            Properties_Sampler = ToolPropetries_Sampler
        End If
    End Sub

    ''' <summary>
    ''' Runs before the popup opens. It enables the selection-related items only when an image is
    ''' active and has a selected area.
    ''' </summary>
    Private Sub ContextMenuGeneral_DropDownOpening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuGeneral.DropDownOpening
        Dim bolEnable As Boolean = False
        If Not ActiveCtlPPPImage Is Nothing Then
            bolEnable = ActiveCtlPPPImage.SelectedArea
        Else
            bolEnable = False
        End If
        MenuPUSelectionInvert.Enabled = bolEnable
        MenuPUSelectNone.Enabled = bolEnable
        MenuPUSelectionsDeleteSelectedArea.Enabled = bolEnable
        MenuPUSelectionsClearSelectedAreaFillForeStyle.Enabled = bolEnable
        MenuPUSelectionsClearSelectedAreaFillBGStyle.Enabled = bolEnable
        MenuPUCropSelection.Enabled = bolEnable
    End Sub

#Region "Create New Image"
    ''' <summary>
    ''' Two items, the main menu and a toolbar item, both create a blank image.
    ''' </summary>
    Private Sub MenuNewBlankImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuNewBlankImage.Click, TSMenuNewBlankImage.Click
        CreateNewImageFile()
    End Sub
    ''' <summary>
    ''' No Handles clause. The template is identified by the sender's Tag, read through late
    ''' binding, so the sender must be an object that has a Tag property.
    ''' </summary>
    Private Sub MenuCreateTemplateBasedImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CreateNewTemplateBasedImageFile(sender.tag)
    End Sub
#End Region
#Region "Main Menu Image"
    ''' <summary>
    ''' Enables the three selected-area flip items only when the active image has a selection. With
    ''' no active image the handler returns and the items keep their previous state.
    ''' </summary>
    Private Sub MenuImage_DropDownOpened(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuImage.DropDownOpened
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        If ActiveCtlPPPImage.SelectedArea Then
            MenuFlipH_SelectedArea.Enabled = True
            MenuFlipV_SelectedArea.Enabled = True
            MenuFlipHV_SelectedArea.Enabled = True
        Else
            MenuFlipH_SelectedArea.Enabled = False
            MenuFlipV_SelectedArea.Enabled = False
            MenuFlipHV_SelectedArea.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' The nine flip handlers are the 3×3 combinations of FlipMode (horizontal, vertical, both) and
    ''' scope (selected layers, all layers, selected area), each passing True as the last argument.
    ''' </summary>
    Private Sub MenuFlipH_SelectedLayers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFlipH_SelectedLayers.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ActiveCtlPPPImage.FlipObject(FlipMode.HorizontalFlip, ExecuteActionMode.Execute_SELECTEDLayers, True)
    End Sub
    Private Sub MenuFlipH_AllLayers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFlipH_AllLayers.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ActiveCtlPPPImage.FlipObject(FlipMode.HorizontalFlip, ExecuteActionMode.Execute_ALLLayers, True)
    End Sub
    Private Sub MenuFlipH_SelectedArea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFlipH_SelectedArea.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ActiveCtlPPPImage.FlipObject(FlipMode.HorizontalFlip, ExecuteActionMode.Execute_SelectedAreaOnly, True)
    End Sub
    Private Sub MenuFlipV_SelectedLayers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFlipV_SelectedLayers.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ActiveCtlPPPImage.FlipObject(FlipMode.VerticalFlip, ExecuteActionMode.Execute_SELECTEDLayers, True)
    End Sub
    Private Sub MenuFlipV_AllLayers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFlipV_AllLayers.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ActiveCtlPPPImage.FlipObject(FlipMode.VerticalFlip, ExecuteActionMode.Execute_ALLLayers, True)
    End Sub
    Private Sub MenuFlipV_SelectedArea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFlipV_SelectedArea.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ActiveCtlPPPImage.FlipObject(FlipMode.VerticalFlip, ExecuteActionMode.Execute_SelectedAreaOnly, True)
    End Sub
    Private Sub MenuFlipHV_SelectedLayers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFlipHV_SelectedLayers.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ActiveCtlPPPImage.FlipObject(FlipMode.BothFlip, ExecuteActionMode.Execute_SELECTEDLayers, True)
    End Sub
    Private Sub MenuFlipHV_AllLayers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFlipHV_AllLayers.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ActiveCtlPPPImage.FlipObject(FlipMode.BothFlip, ExecuteActionMode.Execute_ALLLayers, True)
    End Sub
    Private Sub MenuFlipHV_SelectedArea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFlipHV_SelectedArea.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ActiveCtlPPPImage.FlipObject(FlipMode.BothFlip, ExecuteActionMode.Execute_SelectedAreaOnly, True)
    End Sub
    ''' <summary>
    ''' Bound to both the menu item and the toolbar button. Rotation goes through the control's
    ''' mini-preview interface rather than being applied directly.
    ''' </summary>
    Private Sub MenuImageRotate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuImageRotate.Click, TSBtnRotate.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ActiveCtlPPPImage.ApplyActionWithMiniPreviewViaUserInterface(MiniPreviewOnlyActionType.Rotate)
    End Sub
    Private Sub MenuAdjustCanvas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAdjustCanvas.Click, RadMenuPUBoardSize.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ' The board-size dialog is created once and kept in l_GlblFrmBoardSize, so later calls
        ' reuse the same form instance.
        If l_GlblFrmBoardSize Is Nothing Then l_GlblFrmBoardSize = New FrmBoardSize
        ' Passes the current foreground and background styles along with the shared dialog.
        ActiveCtlPPPImage.AdjustBoardSizeAndResolution_ViaUserInterface(CtlStyleForePicker.ActiveStyle, CtlStyleBackPicker.ActiveStyle, l_GlblFrmBoardSize)
    End Sub
    ''' <summary>
    ''' Bound to both the main menu item and the popup menu item.
    ''' </summary>
    Private Sub MenuResize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuResize.Click, RadMenuPUResize.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ActiveCtlPPPImage.Resize_ViaUserInterface()
    End Sub
#End Region


#Region "Main Menu ColorMaths"
    ''' <summary>
    ''' The handlers from here on differ only in the RasterActionType they pass and in which of the
    ''' two raster-action helpers receives it.
    ''' </summary>
    Private Sub MenuColorReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuColorReplace.Click
        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.ColorReplace)
    End Sub
    Private Sub MenuColorCurves_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuColorCurves.Click
        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.Advanced_Curves)
    End Sub
    ''' <summary>
    ''' Flattens all layers once and builds three new image files from that one bitmap, one each for
    ''' the R, G and B channels, all with the source DPI.
    ''' </summary>
    Private Sub MenuSplittoRGB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSplittoRGB.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ' The ClsHourGlass instance is kept in a local for the whole method and is otherwise
        ' unused.
        Dim dummy1 As New ClsHourGlass
        Dim FlatImage As Bitmap = ActiveCtlPPPImage.GetEntireImageFlatView
        CreateBitmapBasedImageFile(FlatImage, ActiveCtlPPPImage.DPI, CurveChannel.R)
        CreateBitmapBasedImageFile(FlatImage, ActiveCtlPPPImage.DPI, CurveChannel.G)
        CreateBitmapBasedImageFile(FlatImage, ActiveCtlPPPImage.DPI, CurveChannel.B)
    End Sub
    Private Sub MenuConvertToBWDithering_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuConvertToBWDithering.Click
        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.ConvertToMono_DITHERING)
    End Sub
    Private Sub MenuConvertToBWFine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuConvertToBWFine.Click
        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.ConvertToMono_FINE)
    End Sub
    Private Sub MenuConvertToBWAutoTH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuConvertToBWAutoTH.Click
        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.ConvertToMono_AUTOREDUCE)
    End Sub
    Private Sub MenuConvertToBWCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuConvertToBWCustom.Click
        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.ConvertToMono_UsingThResHold)
    End Sub
    Private Sub MenuCustomizeNumberOfColors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCustomizeNumberOfColors.Click
        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.ConvertToDitheredXColors_FSD)
    End Sub
    Private Sub MenuCountNumberOfColors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCountNumberOfColors.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ' Format with "0,0" adds digit grouping, so a count of 1234567 is shown as 1,234,567 with
        ' the comma separator, followed by the Msg_CountColors text.
        MsgBox(Format(ActiveCtlPPPImage.GetImageColorsCount, "0,0") & " " & Msg_CountColors)
    End Sub
#End Region
#Region "Main Menu Tools"
    Private Sub MenuHistogramView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHistogramView.Click
        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.ShowHistogram)
    End Sub
    Private Sub MenuHistogramAutoEqualize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHistogramAutoEqualize.Click
        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.HistogramsAutoTune)
    End Sub
    Private Sub MenuHistogramAdjustsSaturationAndLuminance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHistogramAdjustsSaturationAndLuminance.Click
        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.SolarizeHistogramAdjusts)
    End Sub

    ''' <summary>
    ''' File information is read from the file on disk, so an image that has no saved file at
    ''' InEditFilePath gets the message instead.
    ''' </summary>
    Private Sub MenuEXIFandInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEXIFandInfo.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        If FileIO.FileSystem.FileExists(ActiveCtlPPPImage.InEditFilePath) Then
            ' All the work happens in the constructor, which gets the file path and this form's
            ' window handle. The instance is not used after that.
            Dim dummy1 As New ClsWinShellRelateds(ActiveCtlPPPImage.InEditFilePath, Me.Handle)
        Else
            MsgBox("The file information was not found (The file might not first saved yet)")
        End If
    End Sub

#End Region
#Region "Main Menu Filters Auto"
    Private Sub MenuAutoBrightness_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAutoBrightness.Click
        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.AutoBrightness)
    End Sub
    Private Sub MenuAutoContrast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAutoContrast.Click
        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.AutoContrast)
    End Sub
    Private Sub MenuAutoCorrectDarkPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAutoCorrectDarkPicture.Click
        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.AutoCorrectDarkPictures)
    End Sub
    Private Sub MenuAutoWhiteBalance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAutoWhiteBalance.Click, TSBtnAutoWhiteBalance.Click
        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.AutoWhiteBalance)
    End Sub
    ''' <summary>
    ''' Auto crop calls AutoTrimImage on the control directly instead of going through a
    ''' raster-action helper.
    ''' </summary>
    Private Sub MenuAutoCrop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAutoCrop.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ActiveCtlPPPImage.AutoTrimImage()
    End Sub
    ''' <summary>
    ''' Unlike most handlers in this region, this one and the next check for an active image
    ''' themselves before calling the helper.
    ''' </summary>
    Private Sub MenuAutoMacroEnhance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAutoMacroEnhance.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.AutoMacroEnhance)
    End Sub
    Private Sub MenuAutoColors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAutoColors.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.AutoColors)
    End Sub
    Private Sub MenuPPPAutoWhiteBalance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPPPAutoWhiteBalance.Click
        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.AutoWhiteBalance_FromPPP)
    End Sub
    Private Sub MenuWhiteBalanceGrayWorld_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuWhiteBalanceGrayWorld.Click
        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.WhiteBalance_GrayWorld)
    End Sub
    Private Sub MenuAutoBlackWhiteBalance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAutoBlackWhiteBalance.Click
        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.AutoBlackAndWhiteBalance)
    End Sub
#End Region
#Region "Main Menu Filters Brightness and Optic"
    ''' <summary>
    ''' Bound to the menu item and the toolbar button, so both open the same brightness and contrast
    ''' action.
    ''' </summary>
    Private Sub MenuBrightnessContrast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBrightnessContrast.Click, TBBrightnessContrast.Click
        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.BrightnessAndContrast)
    End Sub
    Private Sub MenuRGB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRGB.Click
        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.RGB)
    End Sub
    Private Sub MenuRGBabs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRGBabs.Click
        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.RGB_Abs)
    End Sub
    Private Sub MenuHSL_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuHSL.Click, TSBtnHSL.Click
        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.Hue_Saturation)
    End Sub
    ''' <summary>
    ''' The item is named for HSV but passes RasterActionType.ScanLine. The handler passes whatever
    ''' action type is given here.
    ''' </summary>
    Private Sub MenuHSV_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuHSV.Click
        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.ScanLine)
    End Sub
    Private Sub MenuLogarithmStretch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuLogarithmStretch.Click
        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.Log)
    End Sub
    Private Sub MenuExponentialStretch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuExponentialStretch.Click
        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.Exp)
    End Sub
    Private Sub MenuGammaCorrection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuGammaCorrection.Click
        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.Gamma)
    End Sub
    Private Sub MenuAdjustTemperature_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAdjustTemperature.Click
        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.School_AdjustTemperature)
    End Sub
    Private Sub MenuColorEnhance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuColorEnhance.Click
        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.ColorEnhance)
    End Sub
    ''' <summary>
    ''' Grayscale and the negative below use the helper without a user interface and are also bound
    ''' to toolbar buttons.
    ''' </summary>
    Private Sub MenuGrayScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuGrayScale.Click, TSBtnGrayscale.Click
        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.GrayScale)
    End Sub
    Private Sub MenuNegative_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuNegative.Click, TSBtnNegative.Click
        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.Negative)
    End Sub
    Private Sub MenuColdWarm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuColdWarm.Click, TSBtnColdWarm.Click
        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.ColdHot)
    End Sub
    Private Sub MenuRetouchMask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRetouchMask.Click
        ' Both conditions are checked with And. The feature is refused only on the freeware
        ' version when FreewareEnable_RetouchMask is 0; otherwise the retouch mask action opens.
        If SoftwareVersionType = PhotoPosProVersionType.FreeWareVersion And FreewareEnable_RetouchMask = 0 Then
            ' The item's name is passed as a string key to FreewareUser_PremiumFeatureRequested,
            ' so renaming the menu item does not change this key.
            FreewareUser_PremiumFeatureRequested("MenuRetouchMask")
        Else
            ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.RetouchMask)
        End If
    End Sub

#End Region
#Region "Main Menu Filters Sharp and Usharp"
    ''' <summary>
    ''' The light, medium and extreme items apply fixed sharpen levels through the helper without a
    ''' user interface. The custom item below uses the other helper.
    ''' </summary>
    Private Sub MenuSharpLight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSharpLight.Click
        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.SharpenLight)
    End Sub
    Private Sub MenuSharpMedium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSharpMedium.Click
        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.SharpenMedium)
    End Sub
    Private Sub MenuSharpExtreme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSharpExtreme.Click
        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.SharpenExtreme)
    End Sub
    ''' <summary>
    ''' Custom sharpen is bound to the menu item and the toolbar sharpen button.
    ''' </summary>
    Private Sub MenuSharpCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSharpCustom.Click, TSBtnSharpen.Click
        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.SharpenWithUserSettings)
    End Sub
    Private Sub MenuUnsharpMask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuUnsharpMask.Click
        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.UnSharpMask)
    End Sub
#End Region
End Class
