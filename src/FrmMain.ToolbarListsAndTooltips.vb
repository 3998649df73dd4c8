' Sets up the main form's toolbars by filling the crop-ratio and color-sampler-size drop-downs,
' wrapping many setting controls in command-bar host items, and copying each toolbar item's text
' into its tooltip. Both list fillers detach their SelectedIndexChanged handler, rebuild the
' items, select index 0 and then reattach the handler, so rebuilding a list never runs the
' selection logic. In both lists index 0 is a custom entry, so drop-down index k lines up with
' element k of the 1-based crop list or sizes array. AddedHostedItems creates new instances for
' TSBtnSelectAreaPath, TSBtnShapePath and TSBtnCustomBrushShape, so code that reads those fields
' depends on it having run first. It also sizes every host item from the current AppIconSize,
' which must therefore already hold its final value.
Option Strict Off
Option Explicit On

Imports System.Drawing.Imaging
Imports System.Math
Imports PosImageOperations
Imports PosIpCtl_2010
Imports Telerik.WinControls.Primitives
Imports Telerik.WinControls.UI

Partial Public Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    ''' <summary>
    ''' Rebuilds the crop-ratio drop-down for the given units, which default to pixels.
    ''' GetCropFieldsList is called on the shared l_GlblCropRatioList before its Count is read, so
    ''' the entries shown are whatever that list holds after the call. The same units value is then
    ''' passed to GetFieldName, so the labels match the units the list was built for.
    ''' </summary>
    Private Sub FillCropRationList(Optional ByVal l_UnitsName As EnumUnitsName = EnumUnitsName.Pixels)
        Dim i As Integer
        Dim l_CropField As ClsCropRatioField
        Dim l_ItemsCount As Integer

        ' Clear and the SelectedIndex assignment further down would otherwise raise
        ' SelectedIndexChanged while the list is half built. Because VB ignores RemoveHandler for
        ' a handler that is not attached, the matching AddHandler at the end always leaves exactly
        ' one subscription.
        RemoveHandler CommandBarDropDownCropRatio.SelectedIndexChanged, AddressOf CommandBarDropDownCropRatio_SelectedIndexChanged
        CommandBarDropDownCropRatio.Items.Clear()
        Call GetCropFieldsList(l_GlblCropRatioList, l_UnitsName)
        ' Index 0 is taken by the custom entry, so each ratio lands one place after the custom
        ' entry. For example, choosing the third ratio gives SelectedIndex 3, which is
        ' l_GlblCropRatioList.Item(3).
        CommandBarDropDownCropRatio.Items.Add("Custom Size/Ratio")
        l_ItemsCount = l_GlblCropRatioList.Count
        ' The list is read from index 1 to Count. With an empty list the loop does not run, and
        ' only the custom entry remains.
        For i = 1 To l_ItemsCount
            l_CropField = l_GlblCropRatioList.Item(i)
            CommandBarDropDownCropRatio.Items.Add(l_CropField.GetFieldName(l_UnitsName))
        Next i
        ' The custom entry is selected while the handler is still detached, so a rebuild always
        ' ends on it without firing the event.
        CommandBarDropDownCropRatio.SelectedIndex = 0
        AddHandler CommandBarDropDownCropRatio.SelectedIndexChanged, AddressOf CommandBarDropDownCropRatio_SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Rebuilds the sampler-size drop-down and, as it goes, fills l_ColorSamplerSizePX from index 1
    ''' to its upper bound. Index 0 of the array is never written here. The labels always say
    ''' pixels, whatever units value is passed.
    ''' </summary>
    Private Sub FillColorSamplerSizesList(Optional ByVal l_UnitsName As EnumUnitsName = EnumUnitsName.Pixels)
        Dim i As Integer

        ' The handler is detached for the same reason as in FillCropRationList: Clear and the
        ' final SelectedIndex = 0 must not trigger the sampler-size logic.
        RemoveHandler CommandBarDropDownSamplerSize.SelectedIndexChanged, AddressOf CommandBarDropDownSamplerSize_SelectedIndexChanged
        CommandBarDropDownSamplerSize.Items.Clear()
        ' Custom comes first, so drop-down index i corresponds to l_ColorSamplerSizePX(i) for
        ' every i of 1 or more.
        CommandBarDropDownSamplerSize.Items.Add("Custom Size")
        For i = 1 To UBound(l_ColorSamplerSizePX)
            ' Sizes are the odd numbers 1, 3, 5 and so on. For example, i = 1 gives 1 and i = 4
            ' gives 1 + 3 * 2 = 7. An odd side length gives each square a single centre pixel.
            l_ColorSamplerSizePX(i) = 1 + (i - 1) * 2
            ' The label repeats the size twice; a size of 7 shows as "7 x 7 Pixels".
            CommandBarDropDownSamplerSize.Items.Add(l_ColorSamplerSizePX(i) & " x " & l_ColorSamplerSizePX(i) & " Pixels")
        Next i
        CommandBarDropDownSamplerSize.SelectedIndex = 0
        AddHandler CommandBarDropDownSamplerSize.SelectedIndexChanged, AddressOf CommandBarDropDownSamplerSize_SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' Puts each setting control inside its command-bar host item. Each control is first hidden,
    ''' then its host gets a fixed size, a margin of 4 on the left, top and right with 0 below, and
    ''' usually a transparent background. Most host widths are the control's width plus twice the
    ''' margin. Heights are 18 at 16x16 icons and 26 at 24x24, with 2 extra for the selector
    ''' buttons, the refiner parameter and the brush texture.
    ''' </summary>
    Private Sub AddedHostedItems()

        ' Base height and margin for the 16x16 icon set. The margin is applied on three sides of
        ' every host item below.
        Dim l_ControlHeight As Integer = 18
        Dim l_ControlMargin As Integer = 4
        Dim l_AdditionalWidth As Integer = 0

        ' At 16x16 nothing changes. At 24x24 the hosts grow by 8 and each popup slider is told the
        ' icon size. Any other AppIconSize value leaves the extra size at 0.
        Select Case AppIconSize
            Case MdlMain.AppIconsSize.IconsSize_16x16

            Case MdlMain.AppIconsSize.IconsSize_24x24
                l_AdditionalWidth = 8
                ' Only the form's own Controls collection is scanned, so a slider nested inside
                ' another container is not resized here. FitToIconSize is called through
                ' l_Control, so the member is looked up when the code runs.
                For Each l_Control In Me.Controls
                    If TypeOf l_Control Is PosIpCtl_2010.CtlPosPopupCombSlider Then
                        l_Control.FitToIconSize(AppIconSize)
                    End If
                Next

        End Select
        ' The added value also goes into the height, despite its name: 18 + 8 = 26 at 24x24.
        l_ControlHeight = l_ControlHeight + l_AdditionalWidth

        ' A new path selector is created on every call and given a width of 18. The host size
        ' below is computed from that width.
        TSBtnSelectAreaPath = New CtlPosPopupVectorPathSelect
        TSBtnSelectAreaPath.Width = 18
        TSBtnSelectAreaPath.Visible = False

        TSBtnCustomPathSelection.AutoSize = False
        ' At 16x16 this gives 18 + 2 * 4 = 26 wide and 18 + 2 = 20 high; at 24x24 it is 26 wide
        ' and 28 high.
        TSBtnCustomPathSelection.Size = New Size(TSBtnSelectAreaPath.Width + 2 * l_ControlMargin, l_ControlHeight + 2)
        TSBtnCustomPathSelection.Margin = New Padding(l_ControlMargin, l_ControlMargin, l_ControlMargin, 0)
        TSBtnCustomPathSelection.HostedControl = TSBtnSelectAreaPath

        CtlSelectionPathFeather.Visible = False

        TSBtnSelectionPathFeather.AutoSize = False
        ' From here on each host takes its size from the designer width of its control, so
        ' changing a control's width also changes its host.
        TSBtnSelectionPathFeather.Size = New Size(CtlSelectionPathFeather.Width + 2 * l_ControlMargin, l_ControlHeight)
        TSBtnSelectionPathFeather.Margin = New Padding(l_ControlMargin, l_ControlMargin, l_ControlMargin, 0)
        TSBtnSelectionPathFeather.HostedControl = CtlSelectionPathFeather
        TSBtnSelectionPathFeather.BackColor = Color.Transparent

        CtlMagneticSelectionWinSize.Visible = False

        CommandBarHostItemMagneticSelectionWinSize.AutoSize = False
        CommandBarHostItemMagneticSelectionWinSize.Size = New Size(CtlMagneticSelectionWinSize.Width + 2 * l_ControlMargin, l_ControlHeight)
        CommandBarHostItemMagneticSelectionWinSize.Margin = New Padding(l_ControlMargin, l_ControlMargin, l_ControlMargin, 0)
        CommandBarHostItemMagneticSelectionWinSize.HostedControl = CtlMagneticSelectionWinSize
        CommandBarHostItemMagneticSelectionWinSize.BackColor = Color.Transparent

        CtlMagneticSelectionScanSteps.Visible = False

        CommandBarHostItemMagneticSelectionScanSteps.AutoSize = False
        CommandBarHostItemMagneticSelectionScanSteps.Size = New Size(CtlMagneticSelectionScanSteps.Width + 2 * l_ControlMargin, l_ControlHeight)
        CommandBarHostItemMagneticSelectionScanSteps.Margin = New Padding(l_ControlMargin, l_ControlMargin, l_ControlMargin, 0)
        CommandBarHostItemMagneticSelectionScanSteps.HostedControl = CtlMagneticSelectionScanSteps
        CommandBarHostItemMagneticSelectionScanSteps.BackColor = Color.Transparent

        CtlMagneticSelectionSmoothFactor.Visible = False

        CommandBarHostItemMagneticSelectionSmoothFactor.AutoSize = False
        CommandBarHostItemMagneticSelectionSmoothFactor.Size = New Size(CtlMagneticSelectionSmoothFactor.Width + 2 * l_ControlMargin, l_ControlHeight)
        CommandBarHostItemMagneticSelectionSmoothFactor.Margin = New Padding(l_ControlMargin, l_ControlMargin, l_ControlMargin, 0)
        CommandBarHostItemMagneticSelectionSmoothFactor.HostedControl = CtlMagneticSelectionSmoothFactor
        CommandBarHostItemMagneticSelectionSmoothFactor.BackColor = Color.Transparent

        CtlMagneticSelectionMinTH.Visible = False

        CommandBarHostItemMagneticSelectionMinTH.AutoSize = False
        CommandBarHostItemMagneticSelectionMinTH.Size = New Size(CtlMagneticSelectionMinTH.Width + 2 * l_ControlMargin, l_ControlHeight)
        CommandBarHostItemMagneticSelectionMinTH.Margin = New Padding(l_ControlMargin, l_ControlMargin, l_ControlMargin, 0)
        CommandBarHostItemMagneticSelectionMinTH.HostedControl = CtlMagneticSelectionMinTH
        CommandBarHostItemMagneticSelectionMinTH.BackColor = Color.Transparent

        CtlSelectionBrushTolerance.Visible = False

        CommandBarHostItemSelectionBrushTolerance.AutoSize = False
        CommandBarHostItemSelectionBrushTolerance.Size = New Size(CtlSelectionBrushTolerance.Width + 2 * l_ControlMargin, l_ControlHeight)
        CommandBarHostItemSelectionBrushTolerance.Margin = New Padding(l_ControlMargin, l_ControlMargin, l_ControlMargin, 0)
        CommandBarHostItemSelectionBrushTolerance.HostedControl = CtlSelectionBrushTolerance
        CommandBarHostItemSelectionBrushTolerance.BackColor = Color.Transparent


        CtlSelectionBrushTension.Visible = False

        CommandBarHostItemSelectionBrushTension.AutoSize = False
        CommandBarHostItemSelectionBrushTension.Size = New Size(CtlSelectionBrushTension.Width + 2 * l_ControlMargin, l_ControlHeight)
        CommandBarHostItemSelectionBrushTension.Margin = New Padding(l_ControlMargin, l_ControlMargin, l_ControlMargin, 0)
        CommandBarHostItemSelectionBrushTension.HostedControl = CtlSelectionBrushTension
        CommandBarHostItemSelectionBrushTension.BackColor = Color.Transparent

        CtlMagicWandTolerance.Visible = False

        CommandBarHostItemMagicWandTolerance.AutoSize = False
        CommandBarHostItemMagicWandTolerance.Size = New Size(CtlMagicWandTolerance.Width + 2 * l_ControlMargin, l_ControlHeight)
        CommandBarHostItemMagicWandTolerance.Margin = New Padding(l_ControlMargin, l_ControlMargin, l_ControlMargin, 0)
        CommandBarHostItemMagicWandTolerance.HostedControl = CtlMagicWandTolerance
        CommandBarHostItemMagicWandTolerance.BackColor = Color.Transparent

        CtlMagicWandFillHoles.Visible = False

        CommandBarHostItemMagicWandHolesFill.AutoSize = False
        CommandBarHostItemMagicWandHolesFill.Size = New Size(CtlMagicWandFillHoles.Width + 2 * l_ControlMargin, l_ControlHeight)
        CommandBarHostItemMagicWandHolesFill.Margin = New Padding(l_ControlMargin, l_ControlMargin, l_ControlMargin, 0)
        CommandBarHostItemMagicWandHolesFill.HostedControl = CtlMagicWandFillHoles
        CommandBarHostItemMagicWandHolesFill.BackColor = Color.Transparent

        CtlSuperWandTolerance.Visible = False

        CommandBarHostItemSuperWandTolerance.AutoSize = False
        CommandBarHostItemSuperWandTolerance.Size = New Size(CtlSuperWandTolerance.Width + 2 * l_ControlMargin, l_ControlHeight)
        CommandBarHostItemSuperWandTolerance.Margin = New Padding(l_ControlMargin, l_ControlMargin, l_ControlMargin, 0)
        CommandBarHostItemSuperWandTolerance.HostedControl = CtlSuperWandTolerance
        CommandBarHostItemSuperWandTolerance.BackColor = Color.Transparent

        CtlLineThickness.Visible = False

        CommandBarHostLineThickness.AutoSize = False
        CommandBarHostLineThickness.Size = New Size(CtlLineThickness.Width + 2 * l_ControlMargin, l_ControlHeight)
        CommandBarHostLineThickness.Margin = New Padding(l_ControlMargin, l_ControlMargin, l_ControlMargin, 0)
        CommandBarHostLineThickness.HostedControl = CtlLineThickness
        CommandBarHostLineThickness.BackColor = Color.Transparent

        CtlCurveTens.Visible = False

        CommandBarHostCurveTens.AutoSize = False
        CommandBarHostCurveTens.Size = New Size(CtlCurveTens.Width + 2 * l_ControlMargin, l_ControlHeight)
        CommandBarHostCurveTens.Margin = New Padding(l_ControlMargin, l_ControlMargin, l_ControlMargin, 0)
        CommandBarHostCurveTens.HostedControl = CtlCurveTens
        CommandBarHostCurveTens.BackColor = Color.Transparent

        ' A second selector, for shapes, gets its fill style, solid outline, outline width of 2
        ' and preview colours before it is hosted. These settings are made here and are not kept
        ' anywhere else in this file.
        TSBtnShapePath = New CtlPosPopupVectorPathSelect
        TSBtnShapePath.DrawStylePP = ShapeDrawStyle.Fill
        TSBtnShapePath.OutlineDrawDashStylePP = Drawing2D.DashStyle.Solid
        TSBtnShapePath.OutlineDrawWidthPP = 2
        TSBtnShapePath.PrevImageFillColor = Color.White
        TSBtnShapePath.PrevImageOutLineColor = Color.FromArgb(255, 74, 125, 177)
        TSBtnShapePath.PrevImageDrawStyle = ShapeDrawStyle.Fill

        TSBtnShapePath.Width = 18
        TSBtnShapePath.Visible = False

        CommandBarHostItemCustomPathShape.AutoSize = False
        ' Like the area-path selector, this host gets 2 extra in height above l_ControlHeight.
        CommandBarHostItemCustomPathShape.Size = New Size(TSBtnShapePath.Width + 2 * l_ControlMargin, l_ControlHeight + 2)
        CommandBarHostItemCustomPathShape.Margin = New Padding(l_ControlMargin, l_ControlMargin, l_ControlMargin, 0)
        CommandBarHostItemCustomPathShape.HostedControl = TSBtnShapePath

        CtlShapeOutlineThickness.Visible = False

        CommandBarHostShapeOutlineThickness.AutoSize = False
        ' This host's width is the control's width alone, with no 2 * margin added, unlike most
        ' other hosts.
        CommandBarHostShapeOutlineThickness.Size = New Size(CtlShapeOutlineThickness.Width, l_ControlHeight)
        CommandBarHostShapeOutlineThickness.Margin = New Padding(l_ControlMargin, l_ControlMargin, l_ControlMargin, 0)
        CommandBarHostShapeOutlineThickness.HostedControl = CtlShapeOutlineThickness
        CommandBarHostShapeOutlineThickness.BackColor = Color.Transparent

        CtlPosPopupObjectOpacity.Visible = False

        CommandBarHostObjectOpacity.AutoSize = False
        ' The opacity host is also sized to the bare control width.
        CommandBarHostObjectOpacity.Size = New Size(CtlPosPopupObjectOpacity.Width, l_ControlHeight)
        CommandBarHostObjectOpacity.Margin = New Padding(l_ControlMargin, l_ControlMargin, l_ControlMargin, 0)
        CommandBarHostObjectOpacity.HostedControl = CtlPosPopupObjectOpacity
        CommandBarHostObjectOpacity.BackColor = Color.Transparent

        CtlPosPopupObjectDensity.Visible = False

        CommandBarHostObjectDensity.AutoSize = False
        CommandBarHostObjectDensity.Size = New Size(CtlPosPopupObjectDensity.Width + 2 * l_ControlMargin, l_ControlHeight)
        CommandBarHostObjectDensity.Margin = New Padding(l_ControlMargin, l_ControlMargin, l_ControlMargin, 0)
        CommandBarHostObjectDensity.HostedControl = CtlPosPopupObjectDensity
        CommandBarHostObjectDensity.BackColor = Color.Transparent

        CtlPosPopupObjectFeather.Visible = False

        CommandBarHostObjectFeather.AutoSize = False
        CommandBarHostObjectFeather.Size = New Size(CtlPosPopupObjectFeather.Width + 2 * l_ControlMargin, l_ControlHeight)
        CommandBarHostObjectFeather.Margin = New Padding(l_ControlMargin, l_ControlMargin, l_ControlMargin, 0)
        CommandBarHostObjectFeather.HostedControl = CtlPosPopupObjectFeather
        CommandBarHostObjectFeather.BackColor = Color.Transparent

        ' The two sampler text boxes are hosted in the same way as the slider controls.
        TextBoxSamplerPreview.Visible = False

        CommandBarHostItemSamplerPreview.AutoSize = False
        CommandBarHostItemSamplerPreview.Size = New Size(TextBoxSamplerPreview.Width + 2 * l_ControlMargin, l_ControlHeight)
        CommandBarHostItemSamplerPreview.Margin = New Padding(l_ControlMargin, l_ControlMargin, l_ControlMargin, 0)
        CommandBarHostItemSamplerPreview.HostedControl = TextBoxSamplerPreview
        CommandBarHostItemSamplerPreview.BackColor = Color.Transparent

        TextBoxSamplerSnapshot.Visible = False

        CommandBarHostItemSamplerSnapshot.AutoSize = False
        CommandBarHostItemSamplerSnapshot.Size = New Size(TextBoxSamplerSnapshot.Width + 2 * l_ControlMargin, l_ControlHeight)
        CommandBarHostItemSamplerSnapshot.Margin = New Padding(l_ControlMargin, l_ControlMargin, l_ControlMargin, 0)
        CommandBarHostItemSamplerSnapshot.HostedControl = TextBoxSamplerSnapshot
        CommandBarHostItemSamplerSnapshot.BackColor = Color.Transparent

        CtlPathInsetPre.Visible = False

        CommandBarHostItemPathInsetPre.AutoSize = False
        CommandBarHostItemPathInsetPre.Size = New Size(CtlPathInsetPre.Width + 2 * l_ControlMargin, l_ControlHeight)
        CommandBarHostItemPathInsetPre.Margin = New Padding(l_ControlMargin, l_ControlMargin, l_ControlMargin, 0)
        CommandBarHostItemPathInsetPre.HostedControl = CtlPathInsetPre
        CommandBarHostItemPathInsetPre.BackColor = Color.Transparent

        CtlPathTensPre.Visible = False

        CommandBarHostItemPathTensPre.AutoSize = False
        CommandBarHostItemPathTensPre.Size = New Size(CtlPathTensPre.Width + 2 * l_ControlMargin, l_ControlHeight)
        CommandBarHostItemPathTensPre.Margin = New Padding(l_ControlMargin, l_ControlMargin, l_ControlMargin, 0)
        CommandBarHostItemPathTensPre.HostedControl = CtlPathTensPre
        CommandBarHostItemPathTensPre.BackColor = Color.Transparent

        'Custom Path Brush Shape
        TSBtnCustomBrushShape = New CtlPosPopupBrushShapeSelect
        TSBtnCustomBrushShape.Width = 18
        TSBtnCustomBrushShape.Visible = False

        CommandBarHostItemCustomPaintBrush.AutoSize = False
        CommandBarHostItemCustomPaintBrush.Size = New Size(TSBtnCustomBrushShape.Width + 2 * l_ControlMargin, l_ControlHeight + 2)
        CommandBarHostItemCustomPaintBrush.Margin = New Padding(l_ControlMargin, l_ControlMargin, l_ControlMargin, 0)
        CommandBarHostItemCustomPaintBrush.HostedControl = TSBtnCustomBrushShape


        CtlRefinerParam1.Visible = False

        CommandBarHostItemRefinerParam1.AutoSize = False
        ' The refiner parameter host also gets the 2 extra in height.
        CommandBarHostItemRefinerParam1.Size = New Size(CtlRefinerParam1.Width + 2 * l_ControlMargin, l_ControlHeight + 2)
        CommandBarHostItemRefinerParam1.Margin = New Padding(l_ControlMargin, l_ControlMargin, l_ControlMargin, 0)
        CommandBarHostItemRefinerParam1.HostedControl = CtlRefinerParam1
        CommandBarHostItemRefinerParam1.BackColor = Color.Transparent

        CtlPaintBrushTexture.Visible = False

        ' The texture host is sized like the others, but its background colour is not set here.
        CommandBarHostItemPaintBrushTexture.AutoSize = False
        CommandBarHostItemPaintBrushTexture.Size = New Size(CtlPaintBrushTexture.Width + 2 * l_ControlMargin, l_ControlHeight + 2)
        CommandBarHostItemPaintBrushTexture.Margin = New Padding(l_ControlMargin, l_ControlMargin, l_ControlMargin, 0)
        CommandBarHostItemPaintBrushTexture.HostedControl = CtlPaintBrushTexture

        ' Clicks on the arrow part of these four split buttons are routed to their handlers.
        ' AddHandler adds a new subscription each time, so every further call to this method adds
        ' one more handler run per arrow click.
        AddHandler TSBtnSelectedAreaDelOptions.ArrowPart.Click, AddressOf TSBtnSelectedAreaDelOptions_Click
        AddHandler TSBtnDeleteObjectsDropdown.ArrowPart.Click, AddressOf TSBtnDeleteObjectsDropdown_Click
        AddHandler TSBtnObjectInterfaceSoroundRectMode.ArrowPart.Click, AddressOf TSBtnObjectInterfaceSoroundRectMode_Click
        AddHandler TSBtnStyleTransformMode.ArrowPart.Click, AddressOf TSBtnStyleTransformMode_Click
    End Sub
    ''' <summary>
    ''' Walks every row, strip and item of both command bars. Each item's current Text becomes its
    ''' tooltip and its display name. Text changed after this call is not copied across, and an item
    ''' with empty text gets an empty tooltip.
    ''' </summary>
    Private Sub InitToolbarsTooltips()

        ' The item tooltips set below only appear if the bar has ShowItemToolTips turned on.
        RadCommandBarUp.ShowItemToolTips = True
        For Each l_CmdBarRow As Telerik.WinControls.UI.CommandBarRowElement In RadCommandBarUp.Rows
            For Each l_Strip As Telerik.WinControls.UI.CommandBarStripElement In l_CmdBarRow.Strips
                For Each l_Item As Telerik.WinControls.UI.RadCommandBarBaseItem In l_Strip.Items
                    ' Only items held directly in a strip's Items collection are visited here.
                    l_Item.ToolTipText = l_Item.Text
                    l_Item.DisplayName = l_Item.Text
                Next
            Next
        Next

        ' The left command bar is handled exactly like the top one, so tooltips behave the same on
        ' both bars.
        RadCommandLeft.ShowItemToolTips = True
        For Each l_CmdBarRow As Telerik.WinControls.UI.CommandBarRowElement In RadCommandLeft.Rows
            For Each l_Strip As Telerik.WinControls.UI.CommandBarStripElement In l_CmdBarRow.Strips
                For Each l_Item As Telerik.WinControls.UI.RadCommandBarBaseItem In l_Strip.Items
                    l_Item.ToolTipText = l_Item.Text
                    l_Item.DisplayName = l_Item.Text
                Next
            Next
        Next
    End Sub

End Class
