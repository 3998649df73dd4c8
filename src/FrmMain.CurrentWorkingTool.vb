' Switches the main window's active editing tool and rebuilds its tool-property command bars to
' match. Setting CurrentMainWorkingTool stores the value, then pushes it to the imager control of
' every open FrmImage. It next resets a shared baseline of strips, buttons and menu shortcuts. A
' Select Case then shows, configures and positions the strips and items that the chosen tool uses.
' Most branches call one or more Sync...ToolbarInterface methods, and many place
' CommandBarStripObjects on a second band below the tool's main strip. After every branch, the
' command bar is refreshed and the help text is set.
Imports PosIpCtl_2010

Partial Public Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    ''' <summary>
    ''' Holds the editing tool chosen in the main window. Reading it returns the backing field and
    ''' nothing more. Writing it reapplies the whole toolbar layout on every assignment, with no
    ''' check for an unchanged value, so setting the same tool again also resyncs and repositions
    ''' its strips.
    ''' </summary>
    Public Property CurrentMainWorkingTool As CtlPPPImager.EditingToolType
        Get
            ' Returns the stored value directly; no image window is queried.
            Return l_CurrentMainWorkingTool
        End Get
        Set(value As CtlPPPImager.EditingToolType)
            ' Stored first because the image loop and the Select Case below both read
            ' l_CurrentMainWorkingTool rather than value, and SetToolHelpText at the end runs
            ' after it holds the new tool.
            l_CurrentMainWorkingTool = value

            ' Application.OpenForms lists all open forms, so the tool is pushed to each image
            ' window, not just the active one; forms of other types fail the TypeOf test and are
            ' skipped. With no image open the loop does nothing and only the toolbars change.
            For Each L_Child As Form In System.Windows.Forms.Application.OpenForms
                If TypeOf L_Child Is FrmImage Then
                    ' Every open image gets the same ActiveEditingTool as the main window.
                    CType(L_Child, FrmImage).CtlPPPImager1.ActiveEditingTool = l_CurrentMainWorkingTool
                    ' Text-over-path editing is switched off in each image here. The TextOverPath
                    ' branch later turns it back on for ActiveCtlPPPImage alone, so this loop must
                    ' stay ahead of the Select Case or that re-enable would be undone.
                    CType(L_Child, FrmImage).CtlPPPImager1.DisableTextOverPathEdit()
                End If
            Next

            ' The three Shift shortcuts are added back for every tool, and Contains keeps a
            ' repeated assignment from adding a duplicate entry. The Text and TextOverPath
            ' branches remove them again, so they are absent only while a text tool is selected
            ' and return as soon as any other tool is chosen.
            If Not (MenuZoomIn.Shortcuts.Contains(ShiftI)) Then MenuZoomIn.Shortcuts.Add(ShiftI)
            If Not (MenuZoomOut.Shortcuts.Contains(ShiftO)) Then MenuZoomOut.Shortcuts.Add(ShiftO)
            If Not (MenuSelectAll.Shortcuts.Contains(ShiftA)) Then MenuSelectAll.Shortcuts.Add(ShiftA)

            ' Baseline shared by all tools: this call, the refiner interface switched off and the
            ' common edit strip shown. The Select Case below mostly turns on what a tool needs, so
            ' items it leaves alone keep the state set here.
            HideToolsPropertiesToolbars()
            ' False is passed for every tool here; only the
            ' InpaintingBrush/EditingToolRetouchBrushes branch passes True afterwards.
            ShowHideRefinerParmsInterface(False)
            CommandBarRowToolsProperties.Visibility = Telerik.WinControls.ElementVisibility.Visible
            CommandBarStripCommonEditFunctions.Visibility = Telerik.WinControls.ElementVisibility.Visible
            ' The common edit strip goes at x 30 on the first band. For example, with
            ' l_DefTbrTopDelta = 10 its desired location is (30, 40).
            CommandBarStripCommonEditFunctions.DesiredLocation = New PointF(30, (30 + l_DefTbrTopDelta))

            ' Disabled for every tool; no branch of this setter enables it again.
            TSBtnStyleTransformMode.Enabled = False

            ' Both brush buttons start visible. The eraser, pattern/clone, particle/special and
            ' inpainting branches collapse one or both, and PaintBrush keeps both.
            TSBtnPatternFillBrush.Visibility = Telerik.WinControls.ElementVisibility.Visible

            TSBtnBrushDynamics.Visibility = Telerik.WinControls.ElementVisibility.Visible

            ' The separator and the save/load brush buttons start collapsed; only the PaintBrush
            ' branch makes them visible again.
            CommandBarSeparator37.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
            TSBtnSaveBrush.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
            TSBtnLoadBrush.Visibility = Telerik.WinControls.ElementVisibility.Collapsed

            ' Each Case places the tool's main strip at x 0, y 30 + l_DefTbrTopDelta. A companion
            ' strip on the same band uses x 20. CommandBarStripObjects, when it sits under another
            ' strip, uses y 80 + l_DefTbrTopDelta. With l_DefTbrTopDelta = 5 the main strip lands
            ' at (0, 35) and the objects strip at (0, 85). A value matched by no Case gets only
            ' the baseline above and the refresh and help text below.
            Select Case l_CurrentMainWorkingTool
                ' Both zoom tools share one strip and need no sync call; only its visibility and
                ' position change.
                Case CtlPPPImager.EditingToolType.CropZoom, CtlPPPImager.EditingToolType.RectZoom
                    CommandBarStripToolZoom.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripToolZoom.DesiredLocation = New PointF(0, (30 + l_DefTbrTopDelta))
                ' For CutAndPaste the objects strip is the tool's main strip, so it takes the
                ' first band (y 30 + l_DefTbrTopDelta) rather than the lower band used when it
                ' accompanies another tool. Its sync runs before it is shown.
                Case CtlPPPImager.EditingToolType.CutAndPaste
                    SyncObjectsToolbarInterface()
                    CommandBarStripObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripObjects.DesiredLocation = New PointF(0, (30 + l_DefTbrTopDelta))
                ' Two strips share the first band: the standard selection strip at x 0, followed
                ' by the common selections strip at x 20.
                Case CtlPPPImager.EditingToolType.SelectionTools
                    CommandBarStripStandardSelection.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripStandardSelection.DesiredLocation = New PointF(0, (30 + l_DefTbrTopDelta))

                    CommandBarStripSelectionsCommon.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripSelectionsCommon.DesiredLocation = New PointF(20, (30 + l_DefTbrTopDelta))

                ' SelectionCommon and FreehandSelection show only the common selections strip, so
                ' it moves to x 0 instead of the x 20 it takes when following another selection
                ' strip.
                Case CtlPPPImager.EditingToolType.SelectionCommon
                    CommandBarStripSelectionsCommon.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripSelectionsCommon.DesiredLocation = New PointF(0, (30 + l_DefTbrTopDelta))

                Case CtlPPPImager.EditingToolType.FreehandSelection
                    CommandBarStripSelectionsCommon.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripSelectionsCommon.DesiredLocation = New PointF(0, (30 + l_DefTbrTopDelta))

                ' The selection-brush strip is shared with SelectionEraser below. This branch
                ' therefore sets the title and collapses the tolerance, tension, spacing,
                ' separators, mode button and the anti-alias button that the eraser shows, instead
                ' of relying on the state left by a previous tool.
                Case CtlPPPImager.EditingToolType.SelectionBrush
                    CommandBarLabelSelectionBrushTitle.Text = "Selection Brush:"
                    TSSelectionBrushSeparator1.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    CommandBarHostItemSelectionBrushTolerance.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    CommandBarHostItemSelectionBrushTension.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSSelectionBrushLblSpace1.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSSelectionBrushSeparator2.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnMagicSelectionBrushMode.Visibility = Telerik.WinControls.ElementVisibility.Collapsed

                    TSBtnMagicEraserAntiAlias.Visibility = Telerik.WinControls.ElementVisibility.Collapsed


                    ' Shown and positioned before SyncSelectionBrushToolbarInterface runs at the
                    ' end of the branch; the common selections strip joins it on the same band at
                    ' x 20.
                    CommandBarStripSelectionBrush.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripSelectionBrush.DesiredLocation = New PointF(0, (30 + l_DefTbrTopDelta))

                    CommandBarStripSelectionsCommon.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripSelectionsCommon.DesiredLocation = New PointF(20, (30 + l_DefTbrTopDelta))

                    SyncSelectionBrushToolbarInterface()

                ' The next four branches share CommandBarStripMagicWandSelection, and each sets
                ' the same ten items explicitly, so switching between them never carries an item
                ' over from the previous tool. Here the magic-wand tolerance, match, scan,
                ' contour, holes-fill and select-mode items are shown, the super-wand and
                ' flood-fill items are collapsed, and the common selections strip sits beside it
                ' at x 20.
                Case CtlPPPImager.EditingToolType.MagicWandAndFloodFill
                    CommandBarStripMagicWandSelection.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripMagicWandSelection.DesiredLocation = New PointF(0, (30 + l_DefTbrTopDelta))

                    CommandBarStripSelectionsCommon.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripSelectionsCommon.DesiredLocation = New PointF(20, (30 + l_DefTbrTopDelta))

                    CommandBarHostItemMagicWandTolerance.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TSBtnMagicWandMatchMode.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TSBtnMagicWandScanMethod.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TSBtnMagicWandSelectOnlyContour.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarHostItemMagicWandHolesFill.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TSBtnMagicWandSelectMode.Visibility = Telerik.WinControls.ElementVisibility.Visible

                    CommandBarHostItemSuperWandTolerance.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnSuperWandSelectOnlyContour.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TsBtnFloodFillAsContinuesPattern.Visibility = Telerik.WinControls.ElementVisibility.Collapsed

                    TsBtnFloodFillAntiAlias.Visibility = Telerik.WinControls.ElementVisibility.Collapsed

                    ' Called after all ten visibilities are set for the combined wand and fill
                    ' tool.
                    SyncMagicWandAndFloodFillToolbarInterface()

                ' Flood fill keeps the magic-wand tolerance group but collapses its select-mode
                ' button and shows both flood-fill options. In place of the common selections
                ' strip, it adds the objects strip on the lower band.
                Case CtlPPPImager.EditingToolType.FloodFill
                    CommandBarStripMagicWandSelection.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripMagicWandSelection.DesiredLocation = New PointF(0, (30 + l_DefTbrTopDelta))

                    ' Each branch that puts the objects strip on the lower band calls this first,
                    ' except PaintEraser, which calls HideIREraserbrushOptions instead.
                    HideIRPaintbrushOptions(True)

                    CommandBarStripObjects.DesiredLocation = New PointF(0, (80 + l_DefTbrTopDelta))
                    CommandBarStripObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible

                    CommandBarHostItemMagicWandTolerance.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TSBtnMagicWandMatchMode.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TSBtnMagicWandScanMethod.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TSBtnMagicWandSelectOnlyContour.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarHostItemMagicWandHolesFill.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TSBtnMagicWandSelectMode.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    CommandBarHostItemSuperWandTolerance.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnSuperWandSelectOnlyContour.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TsBtnFloodFillAsContinuesPattern.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TsBtnFloodFillAntiAlias.Visibility = Telerik.WinControls.ElementVisibility.Visible

                    ' Both syncs run after every visibility is set: first the wand/fill strip,
                    ' then the objects strip shown above.
                    SyncMagicWandAndFloodFillToolbarInterface()

                    SyncObjectsToolbarInterface()

                ' MagicWand collapses the magic-wand tolerance group but keeps select mode, and
                ' shows the super-wand tolerance and contour items. Flood-fill options stay
                ' hidden. No objects strip is shown, only the common selections strip at x 20.
                Case CtlPPPImager.EditingToolType.MagicWand
                    CommandBarStripMagicWandSelection.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripMagicWandSelection.DesiredLocation = New PointF(0, (30 + l_DefTbrTopDelta))

                    CommandBarStripSelectionsCommon.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripSelectionsCommon.DesiredLocation = New PointF(20, (30 + l_DefTbrTopDelta))

                    CommandBarHostItemMagicWandTolerance.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnMagicWandMatchMode.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnMagicWandScanMethod.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnMagicWandSelectOnlyContour.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    CommandBarHostItemMagicWandHolesFill.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnMagicWandSelectMode.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarHostItemSuperWandTolerance.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TSBtnSuperWandSelectOnlyContour.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TsBtnFloodFillAsContinuesPattern.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TsBtnFloodFillAntiAlias.Visibility = Telerik.WinControls.ElementVisibility.Collapsed

                    SyncMagicWandAndFloodFillToolbarInterface()

                ' SuperWand and AutoFillRegion share one layout. It shows the super-wand tolerance
                ' and contour items plus both flood-fill options, collapses every magic-wand item
                ' including select mode, and puts the objects strip on the lower band.
                Case CtlPPPImager.EditingToolType.SuperWand, CtlPPPImager.EditingToolType.AutoFillRegion

                    CommandBarStripMagicWandSelection.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripMagicWandSelection.DesiredLocation = New PointF(0, (30 + l_DefTbrTopDelta))

                    HideIRPaintbrushOptions(True)

                    CommandBarStripObjects.DesiredLocation = New PointF(0, (80 + l_DefTbrTopDelta))
                    CommandBarStripObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible

                    CommandBarHostItemMagicWandTolerance.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnMagicWandMatchMode.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnMagicWandScanMethod.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnMagicWandSelectOnlyContour.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    CommandBarHostItemMagicWandHolesFill.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnMagicWandSelectMode.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    CommandBarHostItemSuperWandTolerance.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TSBtnSuperWandSelectOnlyContour.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TsBtnFloodFillAsContinuesPattern.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TsBtnFloodFillAntiAlias.Visibility = Telerik.WinControls.ElementVisibility.Visible

                    SyncMagicWandAndFloodFillToolbarInterface()

                    SyncObjectsToolbarInterface()

                ' The four curve branches share CommandBarStripLines, and each sets the full set
                ' of curve items after its two sync calls. CatmullRom collapses all closed-curve,
                ' control-point, join-mode and tension items, keeping only thickness, line type
                ' and both cap drop-downs.
                Case CtlPPPImager.EditingToolType.CurveCatmullRom
                    SyncObjectsToolbarInterface()
                    SyncLinesAndCurvesToolbarInterface()
                    CtlLineThickness.Caption = "Thickness:"
                    CommandBarLabelLineType.Text = "   Type:"
                    ' The line-type label is set to width 45 in the open-curve branches and to 10
                    ' in FilledClosedCurves, where its text is empty; the current height is kept
                    ' each time.
                    CommandBarLabelLineType.Size = New System.Drawing.Size(45, CommandBarLabelLineType.Size.Height)
                    CommandBarDropDownLineECap.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarDropDownLineSCap.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarSeparatorClosedCurveFillMode.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnClosedCurveTypeFilled.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnClosedCurveTypeOutlined.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnClosedCurveTypeFilledAndOutlined.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    CommandBarSeparatorCurves1.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    CommandBarLabelCurveControlPointsTitle.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnCurveLessControlPoints.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    CommandBarCurveControlPointsCount.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnCurveMoreControlPoints.Visibility = Telerik.WinControls.ElementVisibility.Collapsed

                    CommandBarSeparatorCurves2.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    CommandBarLabelCurveJoinMode.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    CommandBarDropDownCurveJoinMode.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    CommandBarLabelSpaceCurveLineJoin.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    CommandBarSeparatorCurves3.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    CommandBarHostCurveTens.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    CommandBarLabelCurveTensTitle.Visibility = Telerik.WinControls.ElementVisibility.Collapsed

                    CommandBarStripLines.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripLines.DesiredLocation = New PointF(0, (30 + l_DefTbrTopDelta))

                    HideIRPaintbrushOptions(True)
                    CommandBarStripObjects.DesiredLocation = New PointF(0, (80 + l_DefTbrTopDelta))
                    CommandBarStripObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible

                ' Curve3Points adds the control-point controls and the join-mode group to the
                ' CatmullRom layout, but leaves the tension controls collapsed.
                Case CtlPPPImager.EditingToolType.Curve3Points
                    SyncObjectsToolbarInterface()
                    SyncLinesAndCurvesToolbarInterface()
                    CtlLineThickness.Caption = "Thickness:"
                    CommandBarLabelLineType.Text = "   Type:"
                    CommandBarLabelLineType.Size = New System.Drawing.Size(45, CommandBarLabelLineType.Size.Height)
                    CommandBarDropDownLineECap.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarDropDownLineSCap.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarSeparatorClosedCurveFillMode.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnClosedCurveTypeFilled.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnClosedCurveTypeOutlined.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnClosedCurveTypeFilledAndOutlined.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    CommandBarSeparatorCurves1.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarLabelCurveControlPointsTitle.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TSBtnCurveLessControlPoints.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarCurveControlPointsCount.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TSBtnCurveMoreControlPoints.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarSeparatorCurves2.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarLabelCurveJoinMode.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarDropDownCurveJoinMode.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarLabelSpaceCurveLineJoin.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarSeparatorCurves3.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    CommandBarHostCurveTens.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    CommandBarLabelCurveTensTitle.Visibility = Telerik.WinControls.ElementVisibility.Collapsed

                    CommandBarStripLines.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripLines.DesiredLocation = New PointF(0, (30 + l_DefTbrTopDelta))

                    HideIRPaintbrushOptions(True)
                    CommandBarStripObjects.DesiredLocation = New PointF(0, (80 + l_DefTbrTopDelta))
                    CommandBarStripObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible

                ' CurveFree shows the control-point controls and the tension host and label, and
                ' collapses the join-mode group and the third separator.
                Case CtlPPPImager.EditingToolType.CurveFree
                    SyncObjectsToolbarInterface()
                    SyncLinesAndCurvesToolbarInterface()
                    CtlLineThickness.Caption = "Thickness:"
                    CommandBarLabelLineType.Text = "   Type:"
                    CommandBarLabelLineType.Size = New System.Drawing.Size(45, CommandBarLabelLineType.Size.Height)
                    CommandBarDropDownLineECap.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarDropDownLineSCap.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarSeparatorClosedCurveFillMode.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnClosedCurveTypeFilled.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnClosedCurveTypeOutlined.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnClosedCurveTypeFilledAndOutlined.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    CommandBarSeparatorCurves1.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarLabelCurveControlPointsTitle.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TSBtnCurveLessControlPoints.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarCurveControlPointsCount.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TSBtnCurveMoreControlPoints.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarSeparatorCurves2.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarLabelCurveJoinMode.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    CommandBarDropDownCurveJoinMode.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    CommandBarLabelSpaceCurveLineJoin.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    CommandBarSeparatorCurves3.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    CommandBarHostCurveTens.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarLabelCurveTensTitle.Visibility = Telerik.WinControls.ElementVisibility.Visible

                    CommandBarStripLines.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripLines.DesiredLocation = New PointF(0, (30 + l_DefTbrTopDelta))

                    HideIRPaintbrushOptions(True)
                    CommandBarStripObjects.DesiredLocation = New PointF(0, (80 + l_DefTbrTopDelta))
                    CommandBarStripObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible

                ' Closed curves relabel the thickness control as an outline, blank and narrow the
                ' line-type label, collapse both cap drop-downs and show the three fill-mode
                ' buttons. Every control-point, join-mode and tension item is also visible, which
                ' makes this the only curve branch that shows all three groups.
                Case CtlPPPImager.EditingToolType.FilledClosedCurves
                    SyncObjectsToolbarInterface()
                    SyncLinesAndCurvesToolbarInterface()
                    CtlLineThickness.Caption = "   Outline:"
                    CommandBarLabelLineType.Text = ""
                    CommandBarLabelLineType.Size = New System.Drawing.Size(10, CommandBarLabelLineType.Size.Height)
                    CommandBarDropDownLineECap.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    CommandBarDropDownLineSCap.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    CommandBarSeparatorClosedCurveFillMode.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TSBtnClosedCurveTypeFilled.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TSBtnClosedCurveTypeOutlined.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TSBtnClosedCurveTypeFilledAndOutlined.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarSeparatorCurves1.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarLabelCurveControlPointsTitle.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TSBtnCurveLessControlPoints.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarCurveControlPointsCount.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TSBtnCurveMoreControlPoints.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarSeparatorCurves2.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarLabelCurveJoinMode.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarDropDownCurveJoinMode.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarLabelSpaceCurveLineJoin.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarSeparatorCurves3.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarHostCurveTens.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarLabelCurveTensTitle.Visibility = Telerik.WinControls.ElementVisibility.Visible

                    CommandBarStripLines.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripLines.DesiredLocation = New PointF(0, (30 + l_DefTbrTopDelta))

                    HideIRPaintbrushOptions(True)
                    CommandBarStripObjects.DesiredLocation = New PointF(0, (80 + l_DefTbrTopDelta))
                    CommandBarStripObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible

                ' Shapes use their own strip with the objects strip on the lower band; both syncs
                ' run before either strip is shown.
                Case CtlPPPImager.EditingToolType.ShapesAndLines
                    SyncObjectsToolbarInterface()
                    SyncShapesToolbarInterface()
                    CommandBarStripShapes.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripShapes.DesiredLocation = New PointF(0, (30 + l_DefTbrTopDelta))

                    HideIRPaintbrushOptions(True)
                    CommandBarStripObjects.DesiredLocation = New PointF(0, (80 + l_DefTbrTopDelta))
                    CommandBarStripObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible

                ' CropSelection and AutoCrop have identical bodies. Each syncs the objects toolbar
                ' as well as the crop toolbar, though this branch makes only the crop strip
                ' visible.
                Case CtlPPPImager.EditingToolType.CropSelection
                    SyncObjectsToolbarInterface()
                    SyncCropToolbarInterface()
                    CommandBarStripCrop.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripCrop.DesiredLocation = New PointF(0, (30 + l_DefTbrTopDelta))

                Case CtlPPPImager.EditingToolType.AutoCrop
                    SyncObjectsToolbarInterface()
                    SyncCropToolbarInterface()
                    CommandBarStripCrop.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripCrop.DesiredLocation = New PointF(0, (30 + l_DefTbrTopDelta))

                ' Sampler syncs the objects toolbar but makes only the sampler strip visible.
                Case CtlPPPImager.EditingToolType.Sampler
                    SyncObjectsToolbarInterface()
                    CommandBarStripSampler.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripSampler.DesiredLocation = New PointF(0, (30 + l_DefTbrTopDelta))

                ' Removing the Shift shortcuts undoes the adds at the top of the setter for as
                ' long as a text tool stays selected. The Contains test keeps Remove from being
                ' called for a shortcut that is not in the list.
                Case CtlPPPImager.EditingToolType.Text
                    If MenuZoomIn.Shortcuts.Contains(ShiftI) Then MenuZoomIn.Shortcuts.Remove(ShiftI)
                    If MenuZoomOut.Shortcuts.Contains(ShiftO) Then MenuZoomOut.Shortcuts.Remove(ShiftO)
                    If MenuSelectAll.Shortcuts.Contains(ShiftA) Then MenuSelectAll.Shortcuts.Remove(ShiftA)

                    SyncObjectsToolbarInterface()
                    SyncTextsToolbarInterface()

                    ' Plain text shows the formatting group (alignment, underline, strikeout,
                    ' charset) and gap 3. It collapses the text-shape menu, the path inset and
                    ' tension hosts, and gap 4. TextOverPath sets each of these items the opposite
                    ' way, so neither branch depends on what the other left behind.
                    CommandBarLabelTextShape.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSMenuTextShape.Visibility = Telerik.WinControls.ElementVisibility.Collapsed

                    CommandBarLabelTextFormat.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TSBtnTextAlignLeft.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TSBtnTextAlignCenter.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TSBtnTextAlignRight.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TSBtnTextUnderline.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TSBtnTextStrikeout.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TSCmbFontCharset.Visibility = Telerik.WinControls.ElementVisibility.Visible

                    SeparatorTextPathShape3.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    CommandBarHostItemPathInsetPre.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    CommandBarHostItemPathTensPre.Visibility = Telerik.WinControls.ElementVisibility.Collapsed

                    CommandBarTextsGap3.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarTextsGap4.Visibility = Telerik.WinControls.ElementVisibility.Collapsed

                    CommandBarStripTexts.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripTexts.DesiredLocation = New PointF(0, (30 + l_DefTbrTopDelta))

                    HideIRPaintbrushOptions(True)
                    CommandBarStripObjects.DesiredLocation = New PointF(0, (80 + l_DefTbrTopDelta))
                    CommandBarStripObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible

                ' Same shortcut removal and sync calls as Text, with the visibilities inverted:
                ' the shape menu, path inset and path tension are shown, and the formatting group
                ' is hidden.
                Case CtlPPPImager.EditingToolType.TextOverPath
                    If MenuZoomIn.Shortcuts.Contains(ShiftI) Then MenuZoomIn.Shortcuts.Remove(ShiftI)
                    If MenuZoomOut.Shortcuts.Contains(ShiftO) Then MenuZoomOut.Shortcuts.Remove(ShiftO)
                    If MenuSelectAll.Shortcuts.Contains(ShiftA) Then MenuSelectAll.Shortcuts.Remove(ShiftA)

                    SyncObjectsToolbarInterface()
                    SyncTextsToolbarInterface()

                    CommandBarLabelTextShape.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TSMenuTextShape.Visibility = Telerik.WinControls.ElementVisibility.Visible

                    CommandBarLabelTextFormat.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnTextAlignLeft.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnTextAlignCenter.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnTextAlignRight.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnTextUnderline.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnTextStrikeout.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSCmbFontCharset.Visibility = Telerik.WinControls.ElementVisibility.Collapsed

                    SeparatorTextPathShape3.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarHostItemPathInsetPre.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarHostItemPathTensPre.Visibility = Telerik.WinControls.ElementVisibility.Visible

                    CommandBarTextsGap3.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    CommandBarTextsGap4.Visibility = Telerik.WinControls.ElementVisibility.Visible

                    CommandBarStripTexts.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripTexts.DesiredLocation = New PointF(0, (30 + l_DefTbrTopDelta))

                    HideIRPaintbrushOptions(True)
                    CommandBarStripObjects.DesiredLocation = New PointF(0, (80 + l_DefTbrTopDelta))
                    CommandBarStripObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible

                    ' Re-enables path editing only on the active image, after the loop at the top
                    ' disabled it on each image window; with no active image, none is enabled.
                    If ActiveCtlPPPImage IsNot Nothing Then ActiveCtlPPPImage.EnableTextOverPathEdit()

                ' PaintBrush is the only branch that shows the save/load buttons and their
                ' separator. It is also the only brush branch that keeps both the pattern-fill and
                ' the dynamics buttons visible.
                Case CtlPPPImager.EditingToolType.PaintBrush
                    SyncPaintBrushToolbarInterface()
                    SyncObjectsToolbarInterface()
                    HideIRPaintbrushOptions(True)

                    CommandBarLabelPaintBrush1.Text = "Brush:"

                    CommandBarSeparator37.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TSBtnSaveBrush.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    TSBtnLoadBrush.Visibility = Telerik.WinControls.ElementVisibility.Visible

                    CommandBarStripPaintBrush.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripPaintBrush.DesiredLocation = New PointF(0, (30 + l_DefTbrTopDelta))

                    CommandBarStripObjects.DesiredLocation = New PointF(0, (80 + l_DefTbrTopDelta))
                    CommandBarStripObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible

                    ' The command bar and form are repainted before RefreshBrushes, so the brush
                    ' refresh runs with the new strip layout already drawn. Every branch that
                    ' shows CommandBarStripPaintBrush ends with these same three calls.
                    RadCommandBarUp.Refresh()
                    Me.Refresh()
                    RefreshBrushes(RefreshBrushMode.RefreshBothBrushes)

                ' The eraser reuses the paint-brush strip with an "Eraser:" title and calls
                ' HideIREraserbrushOptions instead of HideIRPaintbrushOptions. It collapses
                ' pattern fill but keeps brush dynamics visible.
                Case CtlPPPImager.EditingToolType.PaintEraser
                    SyncPaintBrushToolbarInterface()
                    SyncObjectsToolbarInterface()
                    HideIREraserbrushOptions(True)

                    CommandBarLabelPaintBrush1.Text = "Eraser:"

                    TSBtnPatternFillBrush.Visibility = Telerik.WinControls.ElementVisibility.Collapsed

                    CommandBarStripPaintBrush.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripPaintBrush.DesiredLocation = New PointF(0, (30 + l_DefTbrTopDelta))

                    CommandBarStripObjects.DesiredLocation = New PointF(0, (80 + l_DefTbrTopDelta))
                    CommandBarStripObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible

                    RadCommandBarUp.Refresh()
                    Me.Refresh()
                    RefreshBrushes(RefreshBrushMode.RefreshBothBrushes)

                ' SelectionEraser reuses the selection-brush strip under a different title and
                ' shows the anti-alias button that SelectionBrush collapses. It syncs before
                ' changing any visibility and shows neither the common selections strip nor the
                ' objects strip.
                Case CtlPPPImager.EditingToolType.SelectionEraser
                    SyncMagicEraserToolbarInterface()

                    CommandBarLabelSelectionBrushTitle.Text = "Magic Eraser:"
                    TSSelectionBrushSeparator1.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    CommandBarHostItemSelectionBrushTolerance.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    CommandBarHostItemSelectionBrushTension.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSSelectionBrushLblSpace1.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnMagicSelectionBrushMode.Visibility = Telerik.WinControls.ElementVisibility.Collapsed

                    TSBtnMagicEraserAntiAlias.Visibility = Telerik.WinControls.ElementVisibility.Visible


                    CommandBarStripSelectionBrush.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripSelectionBrush.DesiredLocation = New PointF(0, (30 + l_DefTbrTopDelta))


                ' Pattern and clone brushes use the paint-brush strip with pattern fill collapsed
                ' and brush dynamics left visible.
                Case CtlPPPImager.EditingToolType.PatternBrush, CtlPPPImager.EditingToolType.EditingToolCloneBrush
                    SyncPaintBrushToolbarInterface()
                    SyncObjectsToolbarInterface()
                    HideIRPaintbrushOptions(True)

                    CommandBarLabelPaintBrush1.Text = "Brush:"

                    TSBtnPatternFillBrush.Visibility = Telerik.WinControls.ElementVisibility.Collapsed

                    CommandBarStripPaintBrush.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripPaintBrush.DesiredLocation = New PointF(0, (30 + l_DefTbrTopDelta))

                    CommandBarStripObjects.DesiredLocation = New PointF(0, (80 + l_DefTbrTopDelta))
                    CommandBarStripObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible

                    RadCommandBarUp.Refresh()
                    Me.Refresh()
                    RefreshBrushes(RefreshBrushMode.RefreshBothBrushes)

                ' These four tools, and ParticleBrush2 and ParticleBrush3 below, run the same
                ' steps. They show the paint-brush strip with both pattern fill and brush dynamics
                ' collapsed, put the objects strip on the lower band, then repaint and refresh the
                ' brushes.
                Case CtlPPPImager.EditingToolType.ParticleBrush1, CtlPPPImager.EditingToolType.EditingToolSpecialBrushes, CtlPPPImager.EditingToolType.EditingToolMagicRecoveryBrush, CtlPPPImager.EditingToolType.EditingToolFacialRecoveryBrush
                    SyncPaintBrushToolbarInterface()
                    SyncObjectsToolbarInterface()
                    HideIRPaintbrushOptions(True)

                    CommandBarLabelPaintBrush1.Text = "Brush:"

                    TSBtnPatternFillBrush.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnBrushDynamics.Visibility = Telerik.WinControls.ElementVisibility.Collapsed

                    CommandBarStripPaintBrush.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripPaintBrush.DesiredLocation = New PointF(0, (30 + l_DefTbrTopDelta))

                    CommandBarStripObjects.DesiredLocation = New PointF(0, (80 + l_DefTbrTopDelta))
                    CommandBarStripObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible

                    RadCommandBarUp.Refresh()
                    Me.Refresh()
                    RefreshBrushes(RefreshBrushMode.RefreshBothBrushes)

                Case CtlPPPImager.EditingToolType.ParticleBrush2
                    SyncPaintBrushToolbarInterface()
                    SyncObjectsToolbarInterface()
                    HideIRPaintbrushOptions(True)

                    CommandBarLabelPaintBrush1.Text = "Brush:"

                    TSBtnPatternFillBrush.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnBrushDynamics.Visibility = Telerik.WinControls.ElementVisibility.Collapsed

                    CommandBarStripPaintBrush.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripPaintBrush.DesiredLocation = New PointF(0, (30 + l_DefTbrTopDelta))

                    CommandBarStripObjects.DesiredLocation = New PointF(0, (80 + l_DefTbrTopDelta))
                    CommandBarStripObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible

                    RadCommandBarUp.Refresh()
                    Me.Refresh()
                    RefreshBrushes(RefreshBrushMode.RefreshBothBrushes)

                Case CtlPPPImager.EditingToolType.ParticleBrush3
                    SyncPaintBrushToolbarInterface()
                    SyncObjectsToolbarInterface()
                    HideIRPaintbrushOptions(True)

                    CommandBarLabelPaintBrush1.Text = "Brush:"

                    TSBtnPatternFillBrush.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnBrushDynamics.Visibility = Telerik.WinControls.ElementVisibility.Collapsed

                    CommandBarStripPaintBrush.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripPaintBrush.DesiredLocation = New PointF(0, (30 + l_DefTbrTopDelta))

                    CommandBarStripObjects.DesiredLocation = New PointF(0, (80 + l_DefTbrTopDelta))
                    CommandBarStripObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible

                    RadCommandBarUp.Refresh()
                    Me.Refresh()
                    RefreshBrushes(RefreshBrushMode.RefreshBothBrushes)

                ' Same steps as the particle branches plus ShowHideRefinerParmsInterface(True),
                ' which overrides the False passed at the top. These two tools are the only ones
                ' that end with the refiner interface on.
                Case CtlPPPImager.EditingToolType.InpaintingBrush, CtlPPPImager.EditingToolType.EditingToolRetouchBrushes
                    SyncPaintBrushToolbarInterface()
                    SyncObjectsToolbarInterface()
                    HideIRPaintbrushOptions(True)
                    ShowHideRefinerParmsInterface(True)

                    CommandBarLabelPaintBrush1.Text = "Brush:"

                    TSBtnPatternFillBrush.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                    TSBtnBrushDynamics.Visibility = Telerik.WinControls.ElementVisibility.Collapsed

                    CommandBarStripPaintBrush.Visibility = Telerik.WinControls.ElementVisibility.Visible
                    CommandBarStripPaintBrush.DesiredLocation = New PointF(0, (30 + l_DefTbrTopDelta))

                    CommandBarStripObjects.DesiredLocation = New PointF(0, (80 + l_DefTbrTopDelta))
                    CommandBarStripObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible

                    RadCommandBarUp.Refresh()
                    Me.Refresh()
                    RefreshBrushes(RefreshBrushMode.RefreshBothBrushes)

            End Select

            ' Runs for every tool after the Select Case, so the command bar is repainted once more
            ' even in branches that already refreshed it.
            RadCommandBarUp.Refresh()
            ' Called last, once l_CurrentMainWorkingTool and all the strips hold their new state.
            SetToolHelpText()
        End Set
    End Property

End Class
