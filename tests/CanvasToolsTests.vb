Imports Photo_Pos_Pro_3
Imports PosIpCtl_2010
Imports Xunit
Imports PhotoPosPro3.Tests.ToolsTests

''' <summary>Selection moves, tool options and mouse/key work on the canvas, through FrmMain's handlers and the imager's mouse and key events.</summary>
Public Class CanvasToolsTests

    ''' <summary>
    ''' OnKeyDown is protected on Control, so it is called by reflection on the imager; the call
    ''' goes to the imager's own override, if it has one, as a real key press would.
    ''' </summary>
    Private Shared Sub Key(ByVal l_Img As CtlPPPImager, ByVal l_Key As Keys)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l_Img, {New KeyEventArgs(l_Key)})
    End Sub

    <Fact>
    Public Sub DeselectAllLeavesNoObjectSelected()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 ' One drag with the common-shapes tool draws a shape object, and that shape is
                 ' left as the one selected object.
                 l_Main.TSBtnCommonShapes.PerformClick()
                 Drag(l_Img, New Point(5, 5), New Point(30, 25))
                 Assert.Equal(1, l_Img.SelectedObjectsCount)
                 l_Main.MenuDeselectAllLayersAndObjects.PerformClick()
                 Assert.Equal(0, l_Img.SelectedObjectsCount)
                 ' The objects strip no longer reaches the shape.
                 l_Main.TSMenuObjectSharpFeather.PerformClick()
                 Assert.Equal(0, l_Img.Layers(1).Obj.SharpFeather)
             End Sub)
    End Sub

    <Fact>
    Public Sub SelectionDraggedFromInsideMovesWithOrWithoutItsPixels()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 l_Main.TSBtnManualSelections_Standard.PerformClick()
                 Drag(l_Img, New Point(10, 10), New Point(30, 30))
                 ' Selects the 20 x 20 square (10,10)-(30,30) and fills it with the blue fore
                 ' colour, so the moves below can be traced by colour.
                 l_Main.MenuSelectionsClearSelectedAreaFillForeStyle.PerformClick()
                 l_Main.RadMenuMoveSelectedWITHContent.PerformClick()
                 ' Dragging from inside the selection by (+30, 0) carries its pixels, so the blue
                 ' square lands at x 40..60 and (45,20) is blue; the spot it left, at (15,20), is
                 ' transparent rather than red.
                 Drag(l_Img, New Point(20, 20), New Point(50, 20))
                 Assert.Equal(Color.Blue.ToArgb(), Pixel(l_Img, 45, 20).ToArgb())
                 Assert.Equal(0, Pixel(l_Img, 15, 20).A)
                 l_Main.RadMenuMoveSelectedWithoutContent.PerformClick()
                 ' Without content only the outline moves, by (0, +40) to y 50..70; the blue
                 ' pixels stay at (45,20), the next fill paints (45,60), and (45,35), between the
                 ' two squares, stays red.
                 Drag(l_Img, New Point(45, 20), New Point(45, 60))
                 Assert.Equal(Color.Blue.ToArgb(), Pixel(l_Img, 45, 20).ToArgb())
                 l_Main.MenuSelectionsClearSelectedAreaFillForeStyle.PerformClick()
                 Assert.Equal(Color.Blue.ToArgb(), Pixel(l_Img, 45, 60).ToArgb())
                 Assert.Equal(Color.Red.ToArgb(), Pixel(l_Img, 45, 35).ToArgb())
             End Sub)
    End Sub

    <Fact>
    Public Sub SelectionToolFeatherSoftensTheEdge()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 l_Main.TSBtnManualSelections_Standard.PerformClick()
                 ' The feather control's handler for a picked value is private, so it is invoked
                 ' by reflection with the value the popup would pass.
                 Dim l_Feather As Reflection.MethodInfo = GetType(FrmMain).GetMethod("CtlSelectionPathFeather_PopupNewValueSelected", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                 l_Feather.Invoke(l_Main, {10.0F})
                 Drag(l_Img, New Point(30, 20), New Point(90, 70))
                 ' The feather is stored for every selection tool and new image: the next tests start without it.
                 l_Feather.Invoke(l_Main, {0.0F})
                 ' The selection already drawn keeps the feather of 10, so only its inside is
                 ' solid: (60,45) is pure blue, while at the left edge x = 30, and 3 px outside it
                 ' at x = 27, blue is blended with red, giving a B value strictly between 0 and
                 ' 255.
                 l_Main.MenuSelectionsClearSelectedAreaFillForeStyle.PerformClick()
                 Assert.Equal(Color.Blue.ToArgb(), Pixel(l_Img, 60, 45).ToArgb())
                 Assert.InRange(CInt(Pixel(l_Img, 30, 45).B), 1, 254)
                 Assert.InRange(CInt(Pixel(l_Img, 27, 45).B), 1, 254)
             End Sub)
    End Sub

    <Fact>
    Public Sub RightClickFillsWithTheBackStyleAndSetsTheCloneSource()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 l_Main.CtlStyleBackPicker.ActiveStyle.PosStyleType_m_SolidColor = Color.Lime
                 l_Main.TSBtnFloodFill.PerformClick()
                 ' A right click with the flood fill uses the back style, so the fill spreads lime
                 ' over the one-colour red image as far as (100,80).
                 Drag(MouseButtons.Right, l_Img, New Point(3, 3))
                 Assert.Equal(Color.Lime.ToArgb(), Pixel(l_Img, 100, 80).ToArgb())
                 l_Main.TSBtnPaintBrushesGeo.PerformClick()
                 ' A fore-colour stroke down x = 60 gives the clone brush something other than
                 ' lime to copy.
                 Drag(l_Img, New Point(60, 0), New Point(60, 89))
                 l_Main.TSBtnCloneBrush.PerformClick()
                 ' A right click with the clone brush sets the source at (60,45), on the stroke;
                 ' painting at (20,45) then copies from there, so that pixel turns blue.
                 Drag(MouseButtons.Right, l_Img, New Point(60, 45))
                 Drag(l_Img, New Point(20, 45))
                 Assert.Equal(Color.Blue.ToArgb(), Pixel(l_Img, 20, 45).ToArgb())
             End Sub)
    End Sub

    <Fact>
    Public Sub CropKeysEscDropsTheFrameAndEnterCrops()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 l_Main.TSBtnCropManual.PerformClick()
                 Drag(l_Img, New Point(5, 5), New Point(25, 15))
                 Key(l_Img, Keys.Escape)
                 Assert.False(l_Img.CropInfo.CropFrameValid)
                 ' With no valid frame left, Apply Crop keeps the image at its full 120 px width.
                 l_Main.TSBtnCropApplyCrop.PerformClick()
                 Assert.Equal(120, l_Img.ActiveFrameWidthPx)
                 Drag(l_Img, New Point(5, 5), New Point(25, 15))
                 ' Enter applies the frame dragged from (5,5) to (25,15), giving 25 - 5 = 20 by 15
                 ' - 5 = 10 pixels.
                 Key(l_Img, Keys.Enter)
                 Assert.Equal(New Size(20, 10), New Size(l_Img.ActiveFrameWidthPx, l_Img.ActiveFrameHeightPx))
             End Sub)
    End Sub

    <Fact>
    Public Sub TextShapeLaysTheTextOnItsCurve()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 l_Main.TSBtnShapedText.PerformClick()
                 ' The three-point drag lays a straight curve along y = 45; the dialog the tool
                 ' opens is answered OK with the text "WWWWWW".
                 Answering(DialogResult.OK, Sub() Drag(l_Img, New Point(5, 45), New Point(60, 45), New Point(115, 45)), "WWWWWW")
                 ' Looks for any non-transparent pixel of the text's layer in rows 48 to 89 (42
                 ' rows from 48), across the full width of 120, which is the part of the 90 px
                 ' high image under the line.
                 Dim l_InkBelow As Func(Of Boolean) = Function() Enumerable.Range(48, 42).Any(Function(y) Enumerable.Range(0, 120).Any(Function(x) l_Img.Layers(1).Bmp.GetPixel(x, y).A > 0))
                 Assert.False(l_InkBelow())
                 ' "Arch Down" bends the line down to the middle of the image.
                 l_Main.TSMenuTextShapePopular.Items.Cast(Of ToolStripItem).First(Function(m) m.Text = "Arch Down").PerformClick()
                 Assert.True(l_InkBelow())
             End Sub)
    End Sub

    <Fact>
    Public Sub CanvasSizeUndoGivesTheOldDpiBack()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 Dim l_OldDpi As Single = l_Img.DPI
                 Dim l_Form As New FrmBoardSize
                 ' The DPI is set in Shown, once the dialog is on screen and before the OK answer
                 ' closes it.
                 AddHandler l_Form.Shown, Sub() l_Form.BoardDPI = 150
                 ' Placing this instance in FrmMain's private dialog field makes the canvas menu
                 ' item use the form prepared above.
                 GetType(FrmMain).GetField("l_GlblFrmBoardSize", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(l_Main, l_Form)
                 Answering(DialogResult.OK, Sub() l_Main.MenuAdjustCanvas.PerformClick())
                 Assert.Equal(150.0F, l_Img.DPI)
                 l_Main.MenuUndo.PerformClick()
                 Assert.Equal(l_OldDpi, l_Img.DPI)
             End Sub)
    End Sub

    <Fact>
    Public Sub ResizeRefusesANonNumberOrAValueUnderOne()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 ' A text that is not a number and a number under 1 are both refused: each time
                 ' the image keeps its 120 x 90 size and one of the shown message texts names the
                 ' 1-pixel minimum.
                 For Each l_Value As String In {"abc", "0.5"}
                     Dim l_Texts As List(Of String) = Answering(DialogResult.OK, Sub() l_Main.MenuResize.PerformClick(), l_Value)
                     Assert.Equal(New Size(120, 90), New Size(l_Img.ActiveFrameWidthPx, l_Img.ActiveFrameHeightPx))
                     Assert.Contains(l_Texts, Function(t) t.Contains("1 pixel or more"))
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub MoveWithContentReachesAnImageOpenedLater()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Start(l_Main)
                 ' The mode is picked before this test's image is open, so the move below proves
                 ' the mode is stored and reaches the image opened next.
                 l_Main.RadMenuMoveSelectedWITHContent.PerformClick()
                 Dim l_Img As CtlPPPImager = OpenImage(MakeImageFile(Color.Red, ".png", 120, 90))
                 l_Img.SetCustomZoom(100, -1, -1)
                 l_Main.TSBtnManualSelections_Standard.PerformClick()
                 Drag(l_Img, New Point(10, 10), New Point(30, 30))
                 l_Main.MenuSelectionsClearSelectedAreaFillForeStyle.PerformClick()
                 ' No mode is picked for this image; the drag from inside by (+30, 0) carries the
                 ' pixels only because of the mode stored above.
                 Drag(l_Img, New Point(20, 20), New Point(50, 20))
                 ' The stored mode reaches every new image: the next tests start without content.
                 l_Main.RadMenuMoveSelectedWithoutContent.PerformClick()
                 Assert.Equal(Color.Blue.ToArgb(), Pixel(l_Img, 45, 20).ToArgb())
                 Assert.Equal(0, Pixel(l_Img, 15, 20).A)
             End Sub)
    End Sub

    <Fact>
    Public Sub SubtractAndAddDragsStartedInsideTheSelectionCutAndJoin()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 l_Main.TSBtnManualSelections_Standard.PerformClick()
                 Drag(l_Img, New Point(10, 10), New Point(60, 60))
                 Dim l_Steps As Integer = l_Img.HistoryStepsNames.Length
                 l_Main.TsBtnPathSelectionModeSub.PerformClick()
                 ' Both drags start inside the current selection, where a plain drag moves it; in
                 ' subtract and add mode they change its shape instead.
                 Drag(l_Img, New Point(20, 20), New Point(40, 40))
                 l_Main.TsBtnPathSelectionModeAdd.PerformClick()
                 Drag(l_Img, New Point(50, 50), New Point(80, 80))
                 ' The mode is stored for every selection tool and new image: the next tests start without it.
                 l_Main.TsBtnPathSelectionModeKeyboard.PerformClick()
                 ' Each of the two shape-changing drags adds exactly one history step.
                 Assert.Equal(l_Steps + 2, l_Img.HistoryStepsNames.Length)
                 ' The fill shows the resulting shape: (15,15) in the first square is blue,
                 ' (30,30) in the cut-out (20,20)-(40,40) stays red, and (75,75), reached only by
                 ' the added square (50,50)-(80,80), is blue.
                 l_Main.MenuSelectionsClearSelectedAreaFillForeStyle.PerformClick()
                 Assert.Equal(Color.Blue.ToArgb(), Pixel(l_Img, 15, 15).ToArgb())
                 Assert.Equal(Color.Red.ToArgb(), Pixel(l_Img, 30, 30).ToArgb())
                 Assert.Equal(Color.Blue.ToArgb(), Pixel(l_Img, 75, 75).ToArgb())
             End Sub)
    End Sub

End Class
