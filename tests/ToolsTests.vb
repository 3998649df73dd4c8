Imports Photo_Pos_Pro_3
Imports PosIpCtl_2010
Imports Telerik.WinControls
Imports Xunit

''' <summary>Tools, selections, layers, objects and text: each tool family through FrmMain's buttons and a drag on the canvas.</summary>
Public Class ToolsTests

    ''' <summary>Presses, moves and releases the left button over the image points (image coordinates).</summary>
    Friend Shared Sub Drag(ByVal l_Img As CtlPPPImager, ParamArray l_Pts As Point())
        ' The left button is the usual case; the overload below takes the button as a parameter.
        Drag(MouseButtons.Left, l_Img, l_Pts)
    End Sub

    ''' <summary>The same with the given button.</summary>
    Friend Shared Sub Drag(ByVal l_Button As MouseButtons, ByVal l_Img As CtlPPPImager, ParamArray l_Pts As Point())
        ' ImageOrigin is a non-public method of the imager, called by reflection. Its result is
        ' used as the client point of the image's top-left corner.
        Dim l_O As Point = CType(GetType(CtlPPPImager).GetMethod("ImageOrigin", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l_Img, Nothing), Point)
        ' Zoom is a percentage, so 100 gives the factor 1 and 200 gives 2.
        Dim l_Z As Single = l_Img.Zoom / 100
        ' Maps an image point to the middle of its on-screen pixel: origin + p × z + z / 2. With
        ' origin (10, 20) at zoom 200, point (60, 45) gives (10 + 121, 20 + 91) = (131, 111).
        Dim l_Ev As Func(Of Point, MouseEventArgs) = Function(p) New MouseEventArgs(l_Button, 1, l_O.X + CInt(p.X * l_Z + l_Z / 2), l_O.Y + CInt(p.Y * l_Z + l_Z / 2), 0)
        ' OnMouseDown, OnMouseMove and OnMouseUp are protected Control members. They are invoked
        ' by reflection on the imager with the built arguments, so no real mouse input or focus is
        ' needed.
        Dim l_Call As Action(Of String, Point) = Sub(n, p) GetType(Control).GetMethod(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l_Img, {l_Ev(p)})
        ' The first point is the press, each later point a move, and the release repeats the last
        ' point. A single point makes a click: down and up at the same place with no move.
        l_Call("OnMouseDown", l_Pts(0))
        For Each l_Pt As Point In l_Pts.Skip(1) : l_Call("OnMouseMove", l_Pt) : Next
        l_Call("OnMouseUp", l_Pts(l_Pts.Length - 1))
    End Sub

    ''' <summary>
    ''' Reads the flattened view of all layers, so the colour is what the layers add up to, not one
    ''' layer's pixel. The bitmap is disposed after the read.
    ''' </summary>
    Friend Shared Function Pixel(ByVal l_Img As CtlPPPImager, ByVal x As Integer, ByVal y As Integer) As Color
        Using l_Flat As Bitmap = l_Img.GetEntireImageFlatView()
            Return l_Flat.GetPixel(x, y)
        End Using
    End Function

    ''' <summary>
    ''' A strip counts as shown only when its Visibility is Visible; any other value fails.
    ''' </summary>
    Private Shared Function Shown(ByVal l_Strip As Telerik.WinControls.UI.CommandBarStripElement) As Boolean
        Return l_Strip.Visibility = ElementVisibility.Visible
    End Function

    ''' <summary>
    ''' Each tool test starts here: other images closed, a new 120 x 90 image of red or the given
    ''' colour, zoom 100 so image and screen pixels match, and blue as the fore colour. l_Main is
    ''' ByRef, so the caller gets the main window as well as the imager.
    ''' </summary>
    Friend Shared Function Start(ByRef l_Main As FrmMain, Optional ByVal l_Color As Color = Nothing) As CtlPPPImager
        l_Main = MainForm()
        CloseAllImages()
        ' A Color default of Nothing is Color.Empty, so the default turns into red.
        Dim l_Img As CtlPPPImager = OpenImage(MakeImageFile(If(l_Color.IsEmpty, Color.Red, l_Color), ".png", 120, 90))
        ' Zoom 100 makes Drag's scale factor 1.
        l_Img.SetCustomZoom(100, -1, -1)
        l_Main.CtlStyleForePicker.ActiveStyle.PosStyleType_m_SolidColor = Color.Blue
        Return l_Img
    End Function

    <Fact>
    Public Sub PaintBrushStrokesTheForeColourAsOneHistoryStep()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 l_Main.TSBtnPaintBrushesGeo.PerformClick()
                 Assert.Equal(CtlPPPImager.EditingToolType.PaintBrush, l_Img.ActiveEditingTool)
                 Assert.True(Shown(l_Main.CommandBarStripPaintBrush))
                 ' The step count is read before the stroke so the assert can check that the whole
                 ' stroke adds exactly one step.
                 Dim l_Steps As Integer = l_Img.HistoryStepsNames.Length
                 ' A stroke along row 45 from x 2 to x 118, with one move in the middle.
                 Drag(l_Img, New Point(2, 45), New Point(60, 45), New Point(118, 45))
                 Assert.Equal(Color.Blue.ToArgb(), Pixel(l_Img, 60, 45).ToArgb())
                 ' Row 2 is far from the stroke and stays red.
                 Assert.Equal(Color.Red.ToArgb(), Pixel(l_Img, 60, 2).ToArgb())
                 Assert.Equal(l_Steps + 1, l_Img.HistoryStepsNames.Length)
                 ' Undo takes that step off, so the red comes back under the stroke.
                 l_Main.MenuUndo.PerformClick()
                 Assert.Equal(Color.Red.ToArgb(), Pixel(l_Img, 60, 45).ToArgb())
             End Sub)
    End Sub

    <Fact>
    Public Sub EraserClearsAndTheRecoveryBrushBringsTheOriginalBack()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 l_Main.TSBtnErasersGeo.PerformClick()
                 Drag(l_Img, New Point(2, 15), New Point(38, 15))
                 ' The eraser leaves transparent pixels: alpha 0 in the flattened view.
                 Assert.Equal(0, Pixel(l_Img, 20, 15).A)
                 l_Main.TSBtnRecoveryBrush.PerformClick()
                 Assert.True(Shown(l_Main.CommandBarStripPaintBrush))
                 ' The same stroke with the recovery brush paints back the image's original red.
                 Drag(l_Img, New Point(2, 15), New Point(38, 15))
                 Assert.Equal(Color.Red.ToArgb(), Pixel(l_Img, 20, 15).ToArgb())
             End Sub)
    End Sub

    <Fact>
    Public Sub RefinerBrushBrightensUnderTheStroke()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 ' A mid grey of 100 lets the brightening show as R above 100.
                 Dim l_Img As CtlPPPImager = Start(l_Main, Color.FromArgb(100, 100, 100))
                 l_Main.TSBtnRefinersBrushe_RefineBrightness.PerformClick()
                 Assert.Equal(CtlPPPImager.EditingToolType.EditingToolRetouchBrushes, l_Img.ActiveEditingTool)
                 Assert.True(l_Main.CommandBarHostItemRefinerParam1.Visibility = ElementVisibility.Visible)
                 Drag(l_Img, New Point(2, 45), New Point(118, 45))
                 Assert.True(Pixel(l_Img, 60, 45).R > 100)
                 ' Row 2 lies outside the stroke, so its R stays at exactly 100.
                 Assert.Equal(100, CInt(Pixel(l_Img, 60, 2).R))
             End Sub)
    End Sub

    <Fact>
    Public Sub SelectionToolsMakeTheirSelections()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 l_Main.TSBtnManualSelections_Standard.PerformClick()
                 Assert.True(Shown(l_Main.CommandBarStripStandardSelection))
                 ' A drag from (5, 5) to (15, 15) draws a rectangle selection.
                 Drag(l_Img, New Point(5, 5), New Point(15, 15))
                 Assert.True(l_Img.SelectedArea)
                 ' Clearing the selection first means the next SelectedArea assert can only pass
                 ' on the free selection.
                 l_Main.TSBtnSelectNone.PerformClick()
                 l_Main.TSBtnManualSelections_Free.PerformClick()
                 Drag(l_Img, New Point(5, 5), New Point(30, 5), New Point(30, 25))
                 Assert.True(l_Img.SelectedArea)
                 ' The magic wand takes the joined area of the clicked colour only.
                 l_Main.TSBtnPaintBrushesGeo.PerformClick()
                 ' A blue line down column 60 splits the red image into two parts, so the wand
                 ' clicked at (2, 2) can reach only the left part.
                 Drag(l_Img, New Point(60, 0), New Point(60, 89))
                 l_Main.TSBtnSmartSelections_MagicWand.PerformClick()
                 Assert.True(Shown(l_Main.CommandBarStripMagicWandSelection))
                 Drag(l_Img, New Point(2, 2))
                 l_Main.MenuCropSelection.PerformClick()
                 ' Cropping to the selection makes its width the frame width. A width of 20 to 50
                 ' shows the wand stopped at the blue line and did not take all 120 px.
                 Assert.InRange(l_Img.ActiveFrameWidthPx, 20, 50)
             End Sub)
    End Sub

    <Fact>
    Public Sub PolygonClicksCloseOnARightClickAndUndoTakesTheLastPointOff()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 l_Main.TSBtnManualSelections_Polygon.PerformClick()
                 Dim l_Steps As Integer = l_Img.HistoryStepsNames.Length
                 ' Each one-point Drag is a click that adds a polygon point. The fifth point,
                 ' (115, 85), lies outside the rectangle of the first four.
                 For Each l_Pt As Point In {New Point(20, 20), New Point(100, 20), New Point(100, 70), New Point(20, 70), New Point(115, 85)}
                     Drag(l_Img, l_Pt)
                 Next
                 ' Left clicks only collect points; no selection exists yet.
                 Assert.False(l_Img.SelectedArea)
                 ' The new image has nothing to undo, but its pending points can be undone.
                 Assert.True(l_Main.MenuUndo.Enabled AndAlso l_Main.TSBtnUndo.Enabled)
                 ' Ctrl+Z takes the stray fifth point off; the right click selects the rectangle of the other four.
                 l_Main.MenuUndo.PerformClick()
                 ' The right click closes the polygon, and the closed polygon is one history step.
                 Drag(MouseButtons.Right, l_Img, New Point(60, 45))
                 Assert.Equal(l_Steps + 1, l_Img.HistoryStepsNames.Length)
                 l_Main.MenuCropSelection.PerformClick()
                 ' The four kept points span 20 to 100 by 20 to 70, that is 80 x 50. The ranges
                 ' allow a pixel either way for how the edges are counted.
                 Assert.InRange(l_Img.ActiveFrameWidthPx, 79, 82)
                 Assert.InRange(l_Img.ActiveFrameHeightPx, 49, 52)
             End Sub)
    End Sub

    <Fact>
    Public Sub FloodFillSamplerAndCropWork()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 l_Main.TSBtnFloodFill.PerformClick()
                 ' The fill at (3, 3) on the plain red image reaches the far corner (100, 80) too.
                 Drag(l_Img, New Point(3, 3))
                 Assert.Equal(Color.Blue.ToArgb(), Pixel(l_Img, 100, 80).ToArgb())
                 ' Green is set first, so a blue fore colour after the sampler can only come from
                 ' the image.
                 l_Main.CtlStyleForePicker.ActiveStyle.PosStyleType_m_SolidColor = Color.Green
                 l_Main.TSBtnColorSampler1.PerformClick()
                 Assert.True(Shown(l_Main.CommandBarStripSampler))
                 Drag(l_Img, New Point(3, 3))
                 Assert.Equal(Color.Blue.ToArgb(), l_Main.CtlStyleForePicker.ActiveStyle.PosStyleType_m_SolidColor.ToArgb())
                 l_Main.TSBtnCropManual.PerformClick()
                 Assert.True(Shown(l_Main.CommandBarStripCrop))
                 ' The crop drag from (5, 5) to (25, 15) spans 20 x 10, and applying it gives
                 ' exactly that frame size.
                 Drag(l_Img, New Point(5, 5), New Point(25, 15))
                 l_Main.TSBtnCropApplyCrop.PerformClick()
                 Assert.Equal(New Size(20, 10), New Size(l_Img.ActiveFrameWidthPx, l_Img.ActiveFrameHeightPx))
             End Sub)
    End Sub

    <Fact>
    Public Sub ShapeAndLineAreObjectsTheStripsFollow()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 ' A closed curve's style outlives a thickness change too (no button starts this tool; its strip does).
                 l_Main.CurrentMainWorkingTool = CtlPPPImager.EditingToolType.FilledClosedCurves
                 l_Main.TSBtnClosedCurveTypeOutlined.PerformClick()
                 ' The thickness popup's handler is private, so it is invoked by reflection with
                 ' the new value as a Single.
                 GetType(FrmMain).GetMethod("CtlLineThickness_PopupNewValueSelected", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l_Main, {5.0F})
                 ' IdlBfr_VOBJClosedCurves is read by reflection to check that the draw style is
                 ' still Outlined after the thickness change.
                 Assert.Equal(ShapeDrawStyle.Outlined, CType(GetType(FrmMain).GetField("IdlBfr_VOBJClosedCurves", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(l_Main), Cls2010VectorialObject).ShapeDrawStyle)
                 l_Main.TSBtnCommonShapes.PerformClick()
                 Assert.True(Shown(l_Main.CommandBarStripShapes))
                 ' A thickness change keeps the draw style picked before it.
                 l_Main.TSBtnShapeTypeOutlined.PerformClick()
                 GetType(FrmMain).GetMethod("CtlShapeOutlineThickness_PopupNewValueSelected", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l_Main, {5.0F})
                 ' For shapes, the outlined button gives ShapeDrawStyle.Only_Outline, not the
                 ' Outlined used for closed curves.
                 Assert.Equal(ShapeDrawStyle.Only_Outline, CType(GetType(FrmMain).GetField("IdlBfr_VOBJShapes", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(l_Main), Cls2010VectorialObject).ShapeDrawStyle)
                 l_Main.TSBtnShapeTypeFilledAndOutlined.PerformClick()
                 Drag(l_Img, New Point(5, 5), New Point(30, 25))
                 ' The shape becomes an object on a second layer above the image layer, and it is
                 ' the selected object.
                 Assert.Equal(2, l_Img.Layers.Count)
                 Assert.Equal(1, l_Img.SelectedObjectsCount)
                 ' (17, 15) lies inside the box from (5, 5) to (30, 25), so the filled shape shows
                 ' there in the blue fore colour.
                 Assert.Equal(Color.Blue.ToArgb(), Pixel(l_Img, 17, 15).ToArgb())
                 ' The objects strip acts on the selected object (ObjectStyleFeatherSharp meets SharpFeather).
                 l_Main.TSMenuObjectSharpFeather.PerformClick()
                 Assert.Equal(1, l_Img.ActiveVObjRef.SharpFeather)
                 ' A line drawn after the anti-alias OFF button takes AntiAlias 0.
                 l_Main.TSBtnLines.PerformClick()
                 Assert.True(Shown(l_Main.CommandBarStripLines))
                 l_Main.TSBtnLineAntiAliasOFF.PerformClick()
                 ' A line along row 2 from x 0 to x 39, drawn after anti-alias was switched off.
                 Drag(l_Img, New Point(0, 2), New Point(39, 2))
                 Assert.Equal(0, l_Img.ActiveVObjRef.AntiAlias)
                 ' The line is selected as a curve object.
                 Assert.Equal(SelectionObjectType.CurveObjectType, l_Img.GetActiveSelectedObjectType())
                 ' The strip's thickness reaches the selected line (the slider's handler, as a new value raises it).
                 l_Main.CtlLineThickness.Value = 3
                 ' Setting Value alone does not raise the handler here, so the handler is invoked
                 ' directly with 3.
                 GetType(FrmMain).GetMethod("CtlLineThickness_PopupNewValueSelected", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l_Main, {3.0F})
                 Assert.Equal(3.0F, l_Img.ActiveVObjRef.LineW)
             End Sub)
    End Sub

    <Fact>
    Public Sub TextToolPlacesTextAndTheFontStripReachesIt()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 l_Main.TSBtnTextBlock.PerformClick()
                 Assert.True(Shown(l_Main.CommandBarStripTexts))
                 ' The click opens the text dialog. Answering types WW into its text boxes and
                 ' presses OK.
                 Answering(DialogResult.OK, Sub() Drag(l_Img, New Point(1, 1)), "WW")
                 Assert.Equal(SelectionObjectType.RFTTextObject, l_Img.GetActiveSelectedObjectType())
                 ' Counts the layer 1 pixels that are not fully transparent over all 120 x 90
                 ' positions, where i = y × 120 + x; for example, i = 125 is pixel (5, 1).
                 Dim l_Count As Func(Of Integer) = Function() Enumerable.Range(0, 120 * 90).Count(Function(i) l_Img.Layers(1).Bmp.GetPixel(i Mod 120, i \ 120).A > 0)
                 Dim l_Before As Integer = l_Count()
                 Assert.True(l_Before > 0)
                 ' Setting the combo's text sets the font size of the selected text, and bigger
                 ' letters cover more pixels.
                 l_Main.TSCmbFontSize.Text = "30"
                 Assert.Equal(30.0F, l_Img.RTFGetSelectedFontSize)
                 Assert.True(l_Count() > l_Before)
                 l_Main.TSBtnTextBold.ToggleState = Enumerations.ToggleState.On
                 ' Setting the bold button's toggle state makes the selected text's style include
                 ' Bold.
                 Assert.True(l_Img.RTFGetSelectedTextStyle.HasFlag(FontStyle.Bold))
             End Sub)
    End Sub

    <Fact>
    Public Sub TextOverPathPlacesTextAlongThePathDrawn()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 l_Main.TSBtnShapedText.PerformClick()
                 ' The path runs right along row 20 to x 100, then down to row 85. Ten W's are
                 ' long enough to turn the corner.
                 Answering(DialogResult.OK, Sub() Drag(l_Img, New Point(5, 20), New Point(100, 20), New Point(100, 85)), "WWWWWWWWWW")
                 Assert.Equal(SelectionObjectType.TextOverPathObject, l_Img.GetActiveSelectedObjectType())
                 ' The letters follow the path round its corner: some stand beside the downward part.
                 Dim l_Bmp As Bitmap = l_Img.Layers(1).Bmp
                 ' Some text pixel lies in columns 101 to 119 and rows 50 to 84, beside the
                 ' downward leg.
                 Assert.True(Enumerable.Range(50, 35).Any(Function(y) Enumerable.Range(101, 19).Any(Function(x) l_Bmp.GetPixel(x, y).A > 0)))
                 ' Row 60 stays clear from x 0 to x 94, so no text lies across the left of the
                 ' image at that height.
                 Assert.False(Enumerable.Range(0, 95).Any(Function(x) l_Bmp.GetPixel(x, 60).A > 0))
             End Sub)
    End Sub

    <Fact>
    Public Sub TransformMovesTheActiveLayer()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 l_Main.RadToolMenuMRRTransform.PerformClick()
                 Assert.True(Shown(l_Main.CommandBarStripObjects))
                 ' The drag from (10, 10) to (20, 10) moves the layer 10 px right. (5, 10) is then
                 ' left transparent, and (15, 10) gets red that moved in from its left.
                 Drag(l_Img, New Point(10, 10), New Point(20, 10))
                 Assert.Equal(0, Pixel(l_Img, 5, 10).A)
                 Assert.Equal(Color.Red.ToArgb(), Pixel(l_Img, 15, 10).ToArgb())
             End Sub)
    End Sub

    ''' <summary>Runs the action while the objects browser that opens picks the tree node of the file named l_Name and closes with OK (Cancel when l_Name is Nothing).</summary>
    Private Shared Sub Browsing(ByVal l_Name As String, ByVal l_Action As Action)
        Dim l_All As Func(Of TreeNodeCollection, IEnumerable(Of TreeNode)) = Nothing
        ' l_All is declared first and assigned after, so the lambda can call itself. It lists the
        ' tree depth first, each node before its children.
        l_All = Function(n) n.Cast(Of TreeNode).SelectMany(Function(k) {k}.Concat(l_All(k.Nodes)))
        ' Cancel when no name is given. Otherwise the hook selects the matching node before OK is
        ' set; if no node matches, SelectedNode becomes Nothing and OK is still pressed.
        Answering(If(l_Name Is Nothing, DialogResult.Cancel, DialogResult.OK), l_Action, Nothing,
                  Sub(f)
                      ' The first TreeView in the dialog, nested controls included, is taken as
                      ' the browser's tree.
                      Dim l_Tree As TreeView = AllControls(f).OfType(Of TreeView).First()
                      l_Tree.SelectedNode = l_All(l_Tree.Nodes).FirstOrDefault(Function(k) k.Text = l_Name)
                  End Sub)
    End Sub

    Private Shared Function ForeBrushOf(ByVal l_Main As FrmMain) As ClsPaintBrush
        ' ForeBrush is a non-public FrmMain field, read by reflection.
        Return CType(GetType(FrmMain).GetField("ForeBrush", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(l_Main), ClsPaintBrush)
    End Function

    <Fact>
    Public Sub ObjectsBrowserPutsThePickedStickerInAsALayerAndCancelPutsNothing()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 Dim l_Name As String = "ppptest_" & Guid.NewGuid.ToString("N") & ".png"
                 ' A uniquely named lime 20 x 20 image is copied into the pattern folder so the
                 ' browser lists a node with that name. It is deleted after the pick.
                 IO.File.Copy(MakeImageFile(Color.Lime, ".png", 20, 20), PosIpCtl_2010.MdlMain.AppPatternPath & "\" & l_Name)
                 ' Cancel in the shapes browser adds no layer.
                 Browsing(Nothing, Sub() l_Main.TSBtnShapesBrowser.PerformClick())
                 Assert.Equal(1, l_Img.Layers.Count)
                 ' The browser opens on the timer's next tick, after the click has returned.
                 Browsing(l_Name, Sub()
                                      l_Main.TSBtnStickers1.PerformClick()
                                      ' PumpUntil keeps the loop running inside the action. The
                                      ' browser the timer opens is answered, and the sticker layer
                                      ' arrives before Answering disposes its timer.
                                      PumpUntil(Function() l_Img.Layers.Count = 2)
                                  End Sub)
                 IO.File.Delete(PosIpCtl_2010.MdlMain.AppPatternPath & "\" & l_Name)
                 Assert.Equal(2, l_Img.Layers.Count)
                 ' The asserts expect the sticker's 20 x 20 at the image's top left: (10, 10) is
                 ' lime, while (60, 45) lies outside it and stays red.
                 Assert.Equal(Color.Lime.ToArgb(), Pixel(l_Img, 10, 10).ToArgb())
                 Assert.Equal(Color.Red.ToArgb(), Pixel(l_Img, 60, 45).ToArgb())
             End Sub)
    End Sub

    <Fact>
    Public Sub PickedPaintBrushTemplateBecomesTheBrush()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Start(l_Main)
                 Dim l_Name As String = "ppptest_" & Guid.NewGuid.ToString("N")
                 ' Saving as a bitmap brush asks for a name in an input box. Answering types the
                 ' unique name there, and the file is saved with .bmp added.
                 Answering(DialogResult.OK, Sub() l_Main.MenuSaveasBitmapBrush.PerformClick(), l_Name)
                 Browsing(l_Name & ".bmp", Sub() l_Main.TSBtnPaintBrushesTemplates.PerformClick())
                 Assert.Equal("BitmapBrush", ForeBrushOf(l_Main).Tag1)
                 Assert.Equal(l_Name & ".bmp", IO.Path.GetFileName(ForeBrushOf(l_Main).Tag2))
                 ' Tag2 holds the brush file's path, so the saved file is removed through it.
                 IO.File.Delete(ForeBrushOf(l_Main).Tag2)
             End Sub)
    End Sub

    <Fact>
    Public Sub CopiedObjectStyleIsHeldForThePasteAndPastingSetsIt()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 l_Img.Layers(0).Opacity = 90
                 l_Main.MenuCopyObjectStyle.PerformClick()
                 ' Copying the style puts it in the global copy buffer as a blended style.
                 Assert.Equal(CopyHelperDataType.PITBlendedStyle, PosIpCtl_2010.MdlMain.Glbl_CopyHelpBuffer.HelperStoredDataType)
                 l_Main.MenuCreateNewLayerNewEmptyLayer.PerformClick()
                 ' The item also asks the clipboard for an image, which Mono's never holds (README): it is switched on here.
                 l_Main.MenuPasteAsCurrentObjectsProperties.Enabled = True
                 l_Main.MenuPasteAsCurrentObjectsProperties.PerformClick()
                 ' The new empty layer, index 1, takes the copied opacity of 90.
                 Assert.Equal(90, l_Img.Layers(1).Opacity)
             End Sub)
    End Sub

    <Fact>
    Public Sub SavedTextureIsListedInThePickerAndTheBrushTakesIt()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 Dim l_Name As String = "ppptest_" & Guid.NewGuid.ToString("N")
                 Answering(DialogResult.OK, Sub() l_Main.MenuSaveasBitmapTexture.PerformClick(), l_Name)
                 l_Main.TSBtnPaintBrushesGeo.PerformClick()
                 ' The first button inside the texture control opens its picker. PnlTextures is
                 ' its private panel of thumbnails, and each thumbnail Button's Tag holds a
                 ' texture file path.
                 AllControls(l_Main.CtlPaintBrushTexture).OfType(Of Button).First().PerformClick()
                 Dim l_List As Control = CType(GetType(CtlPopupTextureSelector).GetField("PnlTextures", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(l_Main.CtlPaintBrushTexture), Control)
                 ' The saved texture is found by file name; the name typed at the save plus .bmp.
                 Dim l_Thumb As Button = AllControls(l_List).OfType(Of Button).FirstOrDefault(Function(b) IO.Path.GetFileName(CStr(b.Tag)) = l_Name & ".bmp")
                 Assert.NotNull(l_Thumb)
                 l_Thumb.PerformClick()
                 Assert.True(ForeBrushOf(l_Main).RenderCanvasTexture)
                 ' The brush's canvas texture is now the file behind the clicked thumbnail.
                 Assert.Equal(CStr(l_Thumb.Tag), ForeBrushOf(l_Main).CanvasTexture.TextureFilePath)
                 ' The red texture's brightness (76 of 255) thins the tip.
                 Dim l_Tip As Bitmap = ForeBrushOf(l_Main).InnerBuffer
                 Assert.InRange(CInt(l_Tip.GetPixel(l_Tip.Width \ 2, l_Tip.Height \ 2).A), 60, 90)
                 ' So does the stroke: the blue paint covers 76 of 255 over the red.
                 Drag(l_Img, New Point(20, 45), New Point(100, 45))
                 ' Blue over red at 76 of 255 leaves red at about 255 × (1 − 76 / 255) = 179,
                 ' inside 160 to 190.
                 Assert.InRange(CInt(Pixel(l_Img, 60, 45).R), 160, 190)
                 ' The texture file and the texture switch are cleared, so later tests paint
                 ' without a texture.
                 IO.File.Delete(CStr(l_Thumb.Tag))
                 l_Main.CtlPaintBrushTexture.UseTexture_Checked = False
             End Sub)
    End Sub

    <Fact>
    Public Sub LayerCommandsAndThePanelAct()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 l_Main.MenuCreateNewLayerNewEmptyLayer.PerformClick()
                 l_Main.MenuCloneLayer.PerformClick()
                 ' A new empty layer plus its clone gives three layers.
                 Assert.Equal(3, l_Img.Layers.Count)
                 Dim l_All As Func(Of Control, IEnumerable(Of Control)) = Nothing
                 ' Another self-calling lambda. This one lists each control's descendants before
                 ' the control itself.
                 l_All = Function(c) c.Controls.OfType(Of Control).SelectMany(Function(k) l_All(k)).Concat({c})
                 Dim l_List As CheckedListBox = l_All(l_Main.CtlLayersManage1).OfType(Of CheckedListBox).First()
                 Assert.Equal(3, l_List.Items.Count)
                 ' Moving the active layer to the bottom makes its index 0.
                 l_Main.MenuMoveBottom.PerformClick()
                 Assert.Equal(0, l_Img.ActiveLayerIndex)
                 l_Main.MenuDeleteSelectedLayersObjects.PerformClick()
                 l_Main.MenuMergeLayers.PerformClick()
                 ' Deleting the selected layer and merging the rest leaves one layer, and (3, 3)
                 ' still shows the image's red.
                 Assert.Equal(1, l_Img.Layers.Count)
                 Assert.Equal(Color.Red.ToArgb(), Pixel(l_Img, 3, 3).ToArgb())
             End Sub)
    End Sub

    <Fact>
    Public Sub EveryToolButtonShowsItsStrip()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 ' Each pair is a tool menu item and the strip that must be visible after a click
                 ' on it. Item1's name labels a failing assert.
                 Dim l_Cases As New List(Of Tuple(Of Telerik.WinControls.UI.RadMenuItem, Telerik.WinControls.UI.CommandBarStripElement)) From {
                     Tuple.Create(l_Main.TSBtnManualSelections_Polygon, l_Main.CommandBarStripSelectionsCommon),
                     Tuple.Create(l_Main.TSBtnSmartSelections_SuperWand, l_Main.CommandBarStripMagicWandSelection),
                     Tuple.Create(l_Main.TSBtnMagicFill, l_Main.CommandBarStripMagicWandSelection),
                     Tuple.Create(l_Main.TsBtnContLines, l_Main.CommandBarStripLines),
                     Tuple.Create(l_Main.TSBtnShapedText, l_Main.CommandBarStripTexts),
                     Tuple.Create(l_Main.TSBtnCloneBrush, l_Main.CommandBarStripPaintBrush),
                     Tuple.Create(l_Main.TSBtnFacialRecoveryBrush, l_Main.CommandBarStripPaintBrush),
                     Tuple.Create(l_Main.TSBtnEffectBrush_Burn, l_Main.CommandBarStripPaintBrush)}
                 For Each l_Case In l_Cases
                     l_Case.Item1.PerformClick()
                     Assert.True(Shown(l_Case.Item2), l_Case.Item1.Name)
                 Next
                 ' The freeware gate of the magic selection brush: the tool is refused.
                 Record.Exception(Sub() l_Main.TSBtnSmartSelections_MagicSelectionBrush.PerformClick())
                 Assert.NotEqual(CtlPPPImager.EditingToolType.BrushSelection, l_Img.ActiveEditingTool)
             End Sub)
    End Sub

    <Fact>
    Public Sub NewImageGetsTheStoredWandTolerance()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 CloseAllImages()
                 ' Grey, a 10-wide band 20 levels lighter, then white: the stored tolerance 10 (25 levels) takes the band too.
                 Dim l_Path As String = MakeImageFile(Color.White, ".png", 120, 90)
                 Using l_Bmp As New Bitmap(120, 90)
                     Using g As Graphics = Graphics.FromImage(l_Bmp)
                         g.Clear(Color.White)
                         g.FillRectangle(New SolidBrush(Color.FromArgb(120, 120, 120)), 0, 0, 70, 90)
                         ' Columns 0 to 59 end up grey 100, columns 60 to 69 grey 120, and columns
                         ' 70 to 119 white.
                         g.FillRectangle(New SolidBrush(Color.FromArgb(100, 100, 100)), 0, 0, 60, 90)
                     End Using
                     l_Bmp.Save(l_Path)
                 End Using
                 Dim l_Img As CtlPPPImager = OpenImage(l_Path)
                 l_Img.SetCustomZoom(100, -1, -1)
                 l_Main.TSBtnSmartSelections_MagicWand.PerformClick()
                 Drag(l_Img, New Point(5, 5))
                 l_Main.MenuCropSelection.PerformClick()
                 ' The wand clicked at (5, 5) takes the grey and the band but not the white, so
                 ' the crop is 70 wide.
                 Assert.Equal(70, l_Img.ActiveFrameWidthPx)
             End Sub)
    End Sub

    <Fact>
    Public Sub MagicFillTakesTheSuperWandTolerance()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main, Color.FromArgb(100, 100, 100))
                 l_Main.TSBtnPaintBrushesGeo.PerformClick()
                 ' A blue line down column 60 splits the grey image into two parts.
                 Drag(l_Img, New Point(60, 0), New Point(60, 89))
                 l_Main.TSBtnMagicFill.PerformClick()
                 ' Tolerance 10 is passed to the private popup handler as a Single.
                 GetType(FrmMain).GetMethod("CtlSuperWandTolerance_PopupNewValueSelected", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l_Main, {10.0F})
                 l_Main.CtlStyleForePicker.ActiveStyle.PosStyleType_m_SolidColor = Color.Lime
                 Drag(l_Img, New Point(5, 5))
                 ' The fill reaches (100, 45) beyond the blue line, while the line itself stays
                 ' blue, so it takes the clicked grey on both sides.
                 Assert.Equal(Color.Lime.ToArgb(), Pixel(l_Img, 100, 45).ToArgb())
                 Assert.Equal(Color.Blue.ToArgb(), Pixel(l_Img, 60, 45).ToArgb())
             End Sub)
    End Sub

    <Fact>
    Public Sub RecoveryBrushPaintsTheTypedSize()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 l_Main.TSBtnErasersGeo.PerformClick()
                 ' The eraser clears a band across the whole width around row 45.
                 Drag(l_Img, New Point(0, 45), New Point(119, 45))
                 l_Main.TSBtnRecoveryBrush.PerformClick()
                 l_Main.TSBtnPaintBrushWi.Text = "20"
                 l_Main.TSBtnPaintBrushHe.Text = "20"
                 ' Typed sizes take effect in the LostFocus handler, which is invoked by
                 ' reflection as if the box had lost focus.
                 GetType(FrmMain).GetMethod("TSBtnPaintBrushWiHe_LostFocus", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l_Main, {l_Main.TSBtnPaintBrushWi, EventArgs.Empty})
                 Drag(l_Img, New Point(0, 45), New Point(119, 45))
                 ' Within the erased band (rows 20-70) the recovered stroke is 20 rows high.
                 Assert.Equal(20, Enumerable.Range(25, 40).Count(Function(y) Pixel(l_Img, 60, y).A > 127))
             End Sub)
    End Sub

    <Fact>
    Public Sub APaintBrushClickLaysTheTipsHeightAngleAndShape()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 l_Main.TSBtnPaintBrushesGeo.PerformClick()
                 ' Types width 20 and the given height and angle, then applies them through the
                 ' same LostFocus handler.
                 Dim l_Type As Action(Of String, String) = Sub(he, angle)
                                                               l_Main.TSBtnPaintBrushWi.Text = "20"
                                                               l_Main.TSBtnPaintBrushHe.Text = he
                                                               l_Main.CommandBarTextBoxPaintBrushAngle.Text = angle
                                                               GetType(FrmMain).GetMethod("TSBtnPaintBrushWiHe_LostFocus", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l_Main, {l_Main.TSBtnPaintBrushHe, EventArgs.Empty})
                                                           End Sub
                 ' A click at (x, 45); the rows it paints blue in column x.
                 Dim l_Column As Func(Of Integer, Integer) = Function(x)
                                                                 ' Each call clicks once at (x, 45) and counts the
                                                                 ' rows in column x whose blue is above 128. The
                                                                 ' columns are 30 px apart, so earlier dabs do not
                                                                 ' count.
                                                                 Drag(l_Img, New Point(x, 45))
                                                                 Return Enumerable.Range(0, 90).Count(Function(y) Pixel(l_Img, x, y).B > 128)
                                                             End Function
                 l_Type("20", "0")
                 ' A 20 x 20 square tip covers 20 rows of the column.
                 Assert.Equal(20, l_Column(15))
                 l_Type("4", "0")
                 ' A 20 x 4 tip covers 4 rows.
                 Assert.Equal(4, l_Column(45))
                 ' The 20 x 4 tip turned by 60 degrees: 4 / cos 60 rows.
                 l_Type("4", "60")
                 Assert.InRange(l_Column(75), 7, 10)
                 ' The heart's notch leaves the top of its middle column clear.
                 l_Type("20", "0")
                 l_Main.TSBtnPaintBrushShapeHeart.PerformClick()
                 ' The heart's notch leaves part of its middle column clear, so fewer than 20 rows
                 ' are blue.
                 Assert.InRange(l_Column(105), 12, 18)
                 ' The single-pixel pen drags a one-pixel line, the pen a line whose middle is the fore colour.
                 l_Main.TSBtnSinglePixelPenBrush.PerformClick()
                 Drag(l_Img, New Point(5, 80), New Point(60, 80))
                 ' Exactly one of rows 70 to 89 in column 30 is blue.
                 Assert.Equal(1, Enumerable.Range(70, 20).Count(Function(y) Pixel(l_Img, 30, y).B > 128))
                 Assert.Equal(Color.Blue.ToArgb(), Pixel(l_Img, 30, 80).ToArgb())
                 l_Main.TSBtnPenBrush.PerformClick()
                 Drag(l_Img, New Point(65, 80), New Point(115, 80))
                 ' The pen's line is fully blue in its middle at (90, 80).
                 Assert.Equal(Color.Blue.ToArgb(), Pixel(l_Img, 90, 80).ToArgb())
                 ' A wet-edge stroke keeps its dab's lighter inside; only its outer edge is full strength.
                 l_Main.TSBtnPaintBrushesGeo.PerformClick()
                 l_Type("20", "0")
                 l_Main.TSBtnPaintBrushShapeCirc.PerformClick()
                 l_Main.TSBtnPaintBrushEffectWetEdge.PerformClick()
                 Drag(l_Img, New Point(15, 15))
                 ' One dab at (15, 15), then a stroke along row 15 from x 45 to x 110.
                 Drag(l_Img, New Point(45, 15), New Point(110, 15))
                 Assert.NotEqual(Color.Blue.ToArgb(), Pixel(l_Img, 75, 15).ToArgb())
                 ' The stroke's middle, (75, 15), has the same colour as the lone dab's centre and
                 ' is not full blue.
                 Assert.Equal(Pixel(l_Img, 15, 15).ToArgb(), Pixel(l_Img, 75, 15).ToArgb())
                 ' Exactly one row above the middle in column 75 has less red than the middle,
                 ' which is the single stronger edge row.
                 Assert.Equal(1, Enumerable.Range(0, 15).Count(Function(y) Pixel(l_Img, 75, y).R < Pixel(l_Img, 75, 15).R))
                 ' Resets the brush effect so later tests paint normally.
                 l_Main.TSBtnPaintBrushDefaultBrushEffect.PerformClick()
             End Sub)
    End Sub

    <Fact>
    Public Sub SavedBrushLoadsBackWithItsTipAndDynamicsSwitch()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Start(l_Main)
                 ' The air brush's tip is soft and round: clear in its corners.
                 l_Main.TSBtnPaintAirBrush.PerformClick()
                 Dim l_Name As String = "ppptest_" & Guid.NewGuid.ToString("N")
                 Answering(DialogResult.OK, Sub() l_Main.TSBtnSaveBrush.PerformClick(), l_Name)
                 ' The path is built with forward slashes, the form the assert expects Tag2 to
                 ' hold after the load.
                 Dim l_Path As String = (PosIpCtl_2010.MdlMain.AppPaintBrushesPath & "\" & l_Name & ".bmp").Replace("\", "/")
                 ' The load button is clicked through FileTests.Driving with "=" plus the path,
                 ' and the brush file is deleted right after the load.
                 FileTests.Driving(Sub() l_Main.TSBtnLoadBrush.PerformClick(), "=" & l_Path)
                 IO.File.Delete(l_Path)
                 Assert.Equal(l_Path, ForeBrushOf(l_Main).Tag2)
                 ' The loaded tip, stretched to the 50 pixels of the brush, keeps the clear corners and the inked middle.
                 Dim l_Tip As Bitmap = ForeBrushOf(l_Main).InnerBuffer
                 ' The corner (2, 2) of the loaded tip is clear, while its centre (25, 25) is
                 ' inked.
                 Assert.Equal(0, CInt(l_Tip.GetPixel(2, 2).A))
                 Assert.True(l_Tip.GetPixel(25, 25).A > 0)
                 l_Main.TSBtnBrushDynamics.PerformClick()
                 ' The first click switches dynamics on and sets the tooltip; the second switches
                 ' them off again.
                 Assert.True(ForeBrushOf(l_Main).BrushDynamicProperties.DynamicsEnabled)
                 Assert.Equal("Brush dynamics: on", l_Main.TSBtnBrushDynamics.ToolTipText)
                 l_Main.TSBtnBrushDynamics.PerformClick()
                 Assert.False(ForeBrushOf(l_Main).BrushDynamicProperties.DynamicsEnabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub StyleSwapPaintsWithTheFormerBackStyleAndBack()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 ' The back colour is kept so it can be put back at the end of the test.
                 Dim l_OldBack As Color = l_Main.CtlStyleBackPicker.ActiveStyle.PosStyleType_m_SolidColor
                 l_Main.CtlStyleBackPicker.ActiveStyle.PosStyleType_m_SolidColor = Color.Lime
                 l_Main.TSBtnPaintBrushesGeo.PerformClick()
                 ' The swap makes lime the fore colour and the former fore blue the back colour,
                 ' as the two strokes below show.
                 l_Main.BtnStyleReplace.PerformClick()
                 ' The left button paints with the fore style, the right one with the back style.
                 Drag(l_Img, New Point(2, 60), New Point(118, 60))
                 ' The right-button stroke along row 5 paints with the back style, now blue.
                 Drag(MouseButtons.Right, l_Img, New Point(2, 5), New Point(118, 5))
                 Assert.Equal(Color.Lime.ToArgb(), Pixel(l_Img, 60, 60).ToArgb())
                 Assert.Equal(Color.Blue.ToArgb(), Pixel(l_Img, 60, 5).ToArgb())
                 l_Main.CtlStyleBackPicker.ActiveStyle.PosStyleType_m_SolidColor = l_OldBack
             End Sub)
    End Sub

    <Fact>
    Public Sub ObjectsStripBlendModeAndOpacityReachTheSelectedShape()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 l_Main.TSBtnCommonShapes.PerformClick()
                 Drag(l_Img, New Point(5, 5), New Point(60, 60))
                 Assert.Equal(Color.Blue.ToArgb(), Pixel(l_Img, 30, 30).ToArgb())
                 ' Darken keeps the darker of the blue shape and the red below in each channel: black.
                 l_Main.CommandBarDropDownObjectsBlendMode.Text = "Darken"
                 Assert.Equal(Color.Black.ToArgb(), Pixel(l_Img, 30, 30).ToArgb())
                 ' The blend mode is set back to Normal before the opacity is checked.
                 l_Main.CommandBarDropDownObjectsBlendMode.Text = "Normal"
                 ' The opacity slider moved to 50 (the value the control reports once it stays): the shape lies half over the red.
                 GetType(CtlPosPopupCombSlider).GetMethod("SetValueByUser", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l_Main.CtlPosPopupObjectOpacity, {50.0F})
                 ' Waits until the blue at (30, 30) drops below 200, that is, until the new
                 ' opacity shows in the picture.
                 PumpUntil(Function() Pixel(l_Img, 30, 30).B < 200)
                 ' Half blue over red gives about 127 in both R and B.
                 Assert.InRange(CInt(Pixel(l_Img, 30, 30).R), 120, 135)
                 Assert.InRange(CInt(Pixel(l_Img, 30, 30).B), 120, 135)
                 ' Its box is read-only: a typed key changes nothing.
                 Dim l_Box As TextBox = AllControls(l_Main.CtlPosPopupObjectOpacity).OfType(Of TextBox).First()
                 ' &H102 is the Windows character message. Sent straight to the box's WndProc, it
                 ' types "4" without focus or a keyboard.
                 GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l_Box, {Message.Create(l_Box.Handle, &H102, New IntPtr(AscW("4"c)), IntPtr.Zero)})
                 ' The box still reads 50, so the typed key changed nothing.
                 Assert.Equal("50", l_Box.Text)
             End Sub)
    End Sub

End Class
