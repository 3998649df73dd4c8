Imports Photo_Pos_Pro_3
Imports PosIpCtl_2010
Imports Xunit
Imports PhotoPosPro3.Tests.ToolsTests

''' <summary>The Image menu's rotate, colour and info items, and the Layers and Selections menus, through FrmMain's handlers.</summary>
Public Class ImageLayersTests

    ''' <summary>The size of the selection's bounds, read by cropping to it and undoing the crop.</summary>
    Private Shared Function Box(ByVal l_Main As FrmMain, ByVal l_Img As CtlPPPImager) As Size
        ' Box measures the selection by cropping the image to it, reading the frame size and
        ' undoing, so the image and the selection are as they were before; callers need a live
        ' selection, and the undo relies on the crop being one undo step.
        l_Main.MenuCropSelection.PerformClick()
        ' The size has to be read between the crop and the undo, while the frame still has the
        ' cropped size.
        Dim l_Size As New Size(l_Img.ActiveFrameWidthPx, l_Img.ActiveFrameHeightPx)
        l_Main.MenuUndo.PerformClick()
        Return l_Size
    End Function

    ''' <summary>Selects the rectangle (image coordinates) with the standard selection tool.</summary>
    Private Shared Sub SelectRect(ByVal l_Main As FrmMain, ByVal l_Img As CtlPPPImager, ByVal l_From As Point, ByVal l_To As Point)
        ' The tool is chosen first so that the drag that follows draws a rectangular selection
        ' instead of painting.
        l_Main.TSBtnManualSelections_Standard.PerformClick()
        Drag(l_Img, l_From, l_To)
    End Sub

    <Fact>
    Public Sub RotateByAngleGrowsTheCanvasToHoldTheTurnedImage()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 ' The angle of 30 degrees goes to the rotate dialog as its answer, and the dialog
                 ' is closed with OK.
                 Answering(DialogResult.OK, Sub() l_Main.MenuImageRotate.PerformClick(), "30")
                 ' 120 x 90 turned by 30 degrees: 120 cos 30 + 90 sin 30 = 148.9 wide, 120 sin 30 + 90 cos 30 = 137.9 high.
                 Assert.Equal(New Size(149, 138), New Size(l_Img.ActiveFrameWidthPx, l_Img.ActiveFrameHeightPx))
                 ' The corner (1, 1) lies outside the turned rectangle, so it is a transparent
                 ' pixel of the grown canvas, while (74, 69), the centre of 149 x 138, is still
                 ' inside the red image.
                 Assert.Equal(0, Pixel(l_Img, 1, 1).A)
                 Assert.Equal(Color.Red.ToArgb(), Pixel(l_Img, 74, 69).ToArgb())
             End Sub)
    End Sub

    <Fact>
    Public Sub ColourReplaceTakesTheComplementAndCurvesSpreadTheLevels()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main, Color.FromArgb(200, 100, 50))
                 Answering(DialogResult.OK, Sub() l_Main.MenuColorReplace.PerformClick())
                 ' The complement of (200, 100, 50) is (255 - 200, 255 - 100, 255 - 50) = (55,
                 ' 155, 205).
                 Assert.Equal(Color.FromArgb(55, 155, 205).ToArgb(), Pixel(l_Img, 60, 45).ToArgb())
                 ' The undo brings back the original (200, 100, 50), so the curves act on that
                 ' colour and not on its complement.
                 l_Main.MenuUndo.PerformClick()
                 Answering(DialogResult.OK, Sub() l_Main.MenuColorCurves.PerformClick())
                 Dim l_C As Color = Pixel(l_Img, 60, 45)
                 ' The curves are accepted with OK and no changed value, and the pixel must end
                 ' further from mid grey: red above 200, green below 100 and blue below 50.
                 Assert.True(l_C.R > 200 AndAlso l_C.G < 100 AndAlso l_C.B < 50, l_C.ToString())
             End Sub)
    End Sub

    <Fact>
    Public Sub ColourDepthItemsThresholdAtTheirLevelsAndReduceTheColours()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 ' A grey ramp: column x has the level 2x + 1 (1 - 239, mean 120): the thresholds 128, 120 and 25 % (63.75).
                 Using g As Graphics = Graphics.FromImage(l_Img.Layers(0).Bmp)
                     For x As Integer = 0 To 119
                         ' Column x gets the level 2x + 1, so x = 0 gives 1 and x = 119 gives 239,
                         ' and no column has an even level.
                         g.DrawLine(New Pen(Color.FromArgb(2 * x + 1, 2 * x + 1, 2 * x + 1)), x, 0, x, 89)
                     Next
                 End Using
                 ' The first column whose red is 255 is the first white column, which marks where
                 ' the item's threshold falls on the ramp.
                 Dim l_FirstWhite As Func(Of Integer) = Function() Enumerable.Range(0, 120).First(Function(x) Pixel(l_Img, x, 5).R = 255)
                 ' The expected columns follow from 2x + 1: at 128, x = 64 gives 129 and x = 63
                 ' gives 127; at the mean 120, x = 60 gives 121; at 63.75, x = 32 gives 65 and x =
                 ' 31 gives 63.
                 For Each l_Case In {Tuple.Create(l_Main.MenuConvertToBWFine, "", 64), Tuple.Create(l_Main.MenuConvertToBWAutoTH, "", 60), Tuple.Create(l_Main.MenuConvertToBWCustom, "25", 32)}
                     ' An empty text becomes Nothing, so the two items without a value get no text
                     ' answer and only the custom item gets "25".
                     Answering(DialogResult.OK, Sub() l_Case.Item1.PerformClick(), If(l_Case.Item2 = "", Nothing, l_Case.Item2))
                     Assert.Equal(l_Case.Item3, l_FirstWhite())
                     ' Each case is undone so that the next one starts from the same ramp.
                     l_Main.MenuUndo.PerformClick()
                 Next
                 Answering(DialogResult.OK, Sub() l_Main.MenuCustomizeNumberOfColors.PerformClick())
                 ' Row 5 holds 120 grey levels before the reduction, and afterwards its 120 pixels
                 ' must show between 2 and 6 distinct colours.
                 Assert.InRange(Enumerable.Range(0, 120).Select(Function(x) Pixel(l_Img, x, 5)).Distinct().Count(), 2, 6)
             End Sub)
    End Sub

    <Fact>
    Public Sub FileInformationShowsTheFileOrSaysItIsNotSaved()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 ' The teal file is 40 x 30, and these are the sizes the information text has to
                 ' report.
                 Dim l_Path As String = MakeImageFile(Color.Teal, ".png", 40, 30)
                 OpenImage(l_Path)
                 ' Answering returns the texts of the shown dialog, which are searched for the
                 ' file name and the size.
                 Dim l_Texts As List(Of String) = Answering(DialogResult.OK, Sub() l_Main.MenuEXIFandInfo.PerformClick())
                 Assert.Contains(l_Texts, Function(t) t.Contains("File: " & IO.Path.GetFileName(l_Path)) AndAlso t.Contains("Image: 40 x 30 pixels"))
                 ' With the file deleted from disk, the same item must report that the image has
                 ' not been saved.
                 IO.File.Delete(l_Path)
                 Assert.Contains(Answering(DialogResult.OK, Sub() l_Main.MenuEXIFandInfo.PerformClick()), Function(t) t.Contains("not first saved yet"))
                 ' The opened image is closed so that it does not stay open for later tests.
                 CloseAllImages()
             End Sub)
    End Sub

    <Fact>
    Public Sub NewLayerFromAFileAndACustomisedNewLayer()
        OnUI(Sub()
                 ' The image and the layer's file in a folder of their own, where the Open dialog starts (a crowded folder lists too slowly for the dialog's driver).
                 Dim l_Dir As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "ppptest_" & Guid.NewGuid.ToString("N"))).FullName
                 Dim l_File As String = IO.Path.Combine(l_Dir, "lime.png")
                 ' Both generated files are moved into the new folder, so the image opened from
                 ' there and the layer's file share one folder.
                 IO.File.Move(MakeImageFile(Color.Lime, ".png", 20, 20), l_File)
                 IO.File.Move(MakeImageFile(Color.Red, ".png", 120, 90), l_Dir & "/red.png")
                 Dim l_Main As FrmMain = MainForm()
                 ' All open images are closed first, so the only open image is the one opened from
                 ' the new folder.
                 CloseAllImages()
                 Dim l_Img As CtlPPPImager = OpenImage(l_Dir & "/red.png")
                 ' The Open dialog of the menu item is given the lime file's path through
                 ' FileTests.Driving.
                 FileTests.Driving(Sub() l_Main.MenuCreateNewLayerFromImageFile.PerformClick(), "=" & l_File)
                 ' The new layer is at index 1, above the base layer, and it is named after the
                 ' file without its extension.
                 Assert.Equal(IO.Path.GetFileNameWithoutExtension(l_File), l_Img.Layers(1).Name)
                 Assert.Equal(Color.Lime.ToArgb(), Pixel(l_Img, 10, 10).ToArgb())
                 ' The lime file is only 20 x 20, so it covers the top left corner and leaves (60,
                 ' 45) red.
                 Assert.Equal(Color.Red.ToArgb(), Pixel(l_Img, 60, 45).ToArgb())
                 ' Filled with the back style at 50 % opacity.
                 l_Main.CtlStyleBackPicker.ActiveStyle.PosStyleType_m_SolidColor = Color.Blue
                 Answering(DialogResult.OK, Sub() l_Main.MenuCreateNewLayerCustomized.PerformClick(), Nothing,
                           Sub(f)
                               AllControls(f).OfType(Of ComboBox).First().SelectedIndex = 2
                               AllControls(f).OfType(Of NumericUpDown).First().Value = 50
                           End Sub)
                 ' The customised layer is a third layer, on top of the base layer and the lime
                 ' layer.
                 Assert.Equal(3, l_Img.Layers.Count)
                 ' Blue at 50 % over red gives about 127 in both the blue and the red channel, and
                 ' the range 120 to 135 allows for rounding.
                 Assert.InRange(CInt(Pixel(l_Img, 60, 45).B), 120, 135)
                 Assert.InRange(CInt(Pixel(l_Img, 60, 45).R), 120, 135)
                 ' The folder is deleted with its contents at the end.
                 IO.Directory.Delete(l_Dir, True)
             End Sub)
    End Sub

    <Fact>
    Public Sub NewLayerFromTheImageStockTakesThePickedImage()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 ' The web tests' stand-in server (started once for the run).
                 WebTests.Server()
                 Answering(DialogResult.OK, Sub() l_Main.MenuCreateNewLayerFromImageStock.PerformClick(), Nothing,
                           Sub(f)
                               ' The dialog that opens is the stock download form, so its search
                               ' box, button and result list can be used directly.
                               Dim l_Stock As FrmDownloadPXBimage = CType(f, FrmDownloadPXBimage)
                               l_Stock.TxtSearch.Text = "sky"
                               l_Stock.BtnSearch.PerformClick()
                               l_Stock.LstResults.SelectedIndex = 0
                               l_Stock.BtnOpen.PerformClick()
                           End Sub)
                 ' The picked picture is added as a second layer above the base layer.
                 Assert.Equal(2, l_Img.Layers.Count)
                 ' The stock's "blue sky clouds" picture starts blue at its top left corner.
                 Assert.True(Pixel(l_Img, 2, 2).B > 200 AndAlso Pixel(l_Img, 2, 2).R < 60)
             End Sub)
    End Sub

    <Fact>
    Public Sub SavedLayerIsWrittenAndLoadsBackAsALayer()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 SelectRect(l_Main, l_Img, New Point(10, 10), New Point(30, 30))
                 ' Deleting the square leaves transparent pixels, so the saved file must keep
                 ' alpha for the first assertion to hold.
                 l_Main.MenuSelectionsDeleteSelectedArea.PerformClick()
                 Dim l_File As String = IO.Path.Combine(IO.Path.GetTempPath(), "ppptest_" & Guid.NewGuid.ToString("N") & ".png")
                 FileTests.Driving(Sub() l_Main.MenuSaveLayers.PerformClick(), "=" & l_File)
                 ' The bitmap is read from a copy of the bytes in memory, which leaves the file
                 ' unlocked for the later load and delete.
                 Using l_Saved As New Bitmap(New IO.MemoryStream(IO.File.ReadAllBytes(l_File)))
                     Assert.Equal(0, l_Saved.GetPixel(20, 20).A)
                     Assert.Equal(Color.Red.ToArgb(), l_Saved.GetPixel(60, 45).ToArgb())
                 End Using
                 ' The undo restores the base layer, so the transparent square checked after the
                 ' load can only come from the loaded layer.
                 l_Main.MenuUndo.PerformClick()
                 FileTests.Driving(Sub() l_Main.MenuLoadLayers.PerformClick(), "=" & l_File)
                 Assert.Equal(2, l_Img.Layers.Count)
                 ' The loaded file becomes layer 1 with its transparent square at (20, 20) kept.
                 Assert.Equal(0, l_Img.Layers(1).Bmp.GetPixel(20, 20).A)
                 Assert.Equal(Color.Red.ToArgb(), l_Img.Layers(1).Bmp.GetPixel(60, 45).ToArgb())
                 IO.File.Delete(l_File)
             End Sub)
    End Sub

    <Fact>
    Public Sub LayerOrderItemsMoveTheActiveLayer()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 l_Main.MenuCloneLayer.PerformClick()
                 ' Two clones give three layers, all red, and the colours set next tell them
                 ' apart.
                 l_Main.MenuCloneLayer.PerformClick()
                 Using g1 As Graphics = Graphics.FromImage(l_Img.Layers(1).Bmp), g2 As Graphics = Graphics.FromImage(l_Img.Layers(2).Bmp)
                     ' From bottom to top the layers are now red, lime and blue, so the order
                     ' reads "RGB".
                     g1.Clear(Color.Lime) : g2.Clear(Color.Blue)
                 End Using
                 ' Each layer gives a letter from its pixel (0, 0): R if it has red, otherwise G
                 ' if it has green, otherwise B.
                 Dim l_Order As Func(Of String) = Function() String.Concat(l_Img.Layers.Select(Function(l) If(l.Bmp.GetPixel(0, 0).R > 0, "R", If(l.Bmp.GetPixel(0, 0).G > 0, "G", "B"))))
                 l_Main.MenuMoveDown.PerformClick()
                 ' "RBG" after moving down shows that the active layer after the clones is the
                 ' top, blue one.
                 Assert.Equal("RBG", l_Order())
                 l_Main.MenuMoveDown.PerformClick()
                 ' Down takes blue from index 1 to index 0 ("BRG"), and up takes it back to index
                 ' 1, so the order is again "RBG".
                 l_Main.MenuMoveUp.PerformClick()
                 Assert.Equal("RBG", l_Order())
                 l_Main.MenuMoveTop.PerformClick()
                 Assert.Equal("RGB", l_Order())
                 ' Blue is now the top layer and is fully opaque, so the composite at (60, 45) is
                 ' blue.
                 Assert.Equal(Color.Blue.ToArgb(), Pixel(l_Img, 60, 45).ToArgb())
             End Sub)
    End Sub

    <Fact>
    Public Sub AlphaMaskItemsHideAndShowTheLayer()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 ' A new mask that hides all, then deleted.
                 Answering(DialogResult.OK, Sub() l_Main.MenuCreateNewAlphaMask.PerformClick(), Nothing, Sub(f) AllControls(f).OfType(Of ComboBox).First().SelectedIndex = 1)
                 Assert.Equal(0, Pixel(l_Img, 60, 45).A)
                 l_Main.MenuDeleteAlphaMask.PerformClick()
                 Assert.Equal(Color.Red.ToArgb(), Pixel(l_Img, 60, 45).ToArgb())
                 ' Masks from the selection: showing it, hiding it, and the hiding one inverted.
                 SelectRect(l_Main, l_Img, New Point(10, 10), New Point(30, 30))
                 ' The mask keeps the selected square opaque (alpha 255 at (20, 20)) and hides the
                 ' rest (alpha 0 at (60, 45)).
                 l_Main.MenuCreateMaskFromSelectionShow.PerformClick()
                 Assert.Equal({255, 0}, {CInt(Pixel(l_Img, 20, 20).A), CInt(Pixel(l_Img, 60, 45).A)})
                 ' The hiding mask gives the opposite alpha values, and inverting it gives back
                 ' the values of the showing mask.
                 l_Main.MenuCreateMaskFromSelectionHide1.PerformClick()
                 Assert.Equal({0, 255}, {CInt(Pixel(l_Img, 20, 20).A), CInt(Pixel(l_Img, 60, 45).A)})
                 l_Main.MenuInvertAlphaMask.PerformClick()
                 Assert.Equal({255, 0}, {CInt(Pixel(l_Img, 20, 20).A), CInt(Pixel(l_Img, 60, 45).A)})
             End Sub)
    End Sub

    <Fact>
    Public Sub SelectionsMenuInvertsDeletesFillsWithTheBackStyleAndSelectsNone()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 ' The back style is set to lime before the fill that uses it.
                 l_Main.CtlStyleBackPicker.ActiveStyle.PosStyleType_m_SolidColor = Color.Lime
                 SelectRect(l_Main, l_Img, New Point(10, 10), New Point(30, 30))
                 l_Main.MenuSelectionInvert.PerformClick()
                 l_Main.MenuSelectionsDeleteSelectedArea.PerformClick()
                 ' After the invert the area outside the square is selected and deleted, so only
                 ' the square keeps alpha 255.
                 Assert.Equal({255, 0}, {CInt(Pixel(l_Img, 20, 20).A), CInt(Pixel(l_Img, 60, 45).A)})
                 l_Main.MenuSelectionInvert.PerformClick()
                 ' Inverting again selects the square, which is then filled with the lime back
                 ' style.
                 l_Main.MenuSelectionsClearSelectedAreaFillBGStyle.PerformClick()
                 Assert.Equal(Color.Lime.ToArgb(), Pixel(l_Img, 20, 20).ToArgb())
                 l_Main.MenuSelectNone.PerformClick()
                 ' Select None must leave the image with no selected area.
                 Assert.False(l_Img.SelectedArea)
             End Sub)
    End Sub

    <Fact>
    Public Sub SelectionDialogsAndSmoothReshapeTheSelection()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 SelectRect(l_Main, l_Img, New Point(40, 30), New Point(60, 50))
                 ' l_Run answers one dialog item with a value, measures the new selection with
                 ' Box, and undoes the reshape, so each case starts from the same square.
                 Dim l_Run As Func(Of Telerik.WinControls.UI.RadMenuItem, String, Size) = Function(m, v)
                                                                                           Answering(DialogResult.OK, Sub() m.PerformClick(), v)
                                                                                           Dim l_Size As Size = Box(l_Main, l_Img)
                                                                                           l_Main.MenuUndo.PerformClick()
                                                                                           Return l_Size
                                                                                       End Function
                 ' The drag's edge pixels are partly selected: the square is 20 or 21 pixels wide.
                 Dim w As Integer = Box(l_Main, l_Img).Width
                 ' Expanding by 5 adds 5 pixels on each side, so w + 10 in both directions;
                 ' contracting by 5 gives w - 10.
                 Assert.Equal(New Size(w + 10, w + 10), l_Run(l_Main.MenuSelectionExpandContract, "5"))
                 Assert.Equal(New Size(w - 10, w - 10), l_Run(l_Main.MenuSelectionExpandContract, "-5"))
                 ' At 200 % the width is about 2w, and the range allows for the partly selected
                 ' edge pixels.
                 Assert.InRange(l_Run(l_Main.MenuSelectionResize, "200").Width, 2 * w - 1, 2 * w + 2)
                 ' A square turned by 45 degrees has a bounding width of about w times the square
                 ' root of 2, so about 1.41 w.
                 Assert.InRange(l_Run(l_Main.MenuSelectionRotate, "45").Width, CInt(w * 1.41) - 1, CInt(w * 1.41) + 2)
                 ' Antialiasing widens the bounds by one pixel on each side.
                 Assert.Equal(New Size(w + 2, w + 2), l_Run(l_Main.MenuSelectionAntialias, Nothing))
                 ' The contour is a 3-pixel ring; the feather softens the edge.
                 Answering(DialogResult.OK, Sub() l_Main.MenuSelectionFindContour.PerformClick(), "3")
                 l_Main.MenuSelectionsClearSelectedAreaFillForeStyle.PerformClick()
                 ' The selection starts at x = 40, so (41, 40) lies in the 3-pixel ring and is
                 ' filled with the fore style, which the test expects to be blue, while (50, 40)
                 ' lies inside the ring and stays red.
                 Assert.Equal({Color.Blue.ToArgb(), Color.Red.ToArgb()}, {Pixel(l_Img, 41, 40).ToArgb(), Pixel(l_Img, 50, 40).ToArgb()})
                 ' Two undos take back the fill and the contour and bring back the square
                 ' selection.
                 l_Main.MenuUndo.PerformClick() : l_Main.MenuUndo.PerformClick()
                 Answering(DialogResult.OK, Sub() l_Main.MenuSelectionFeather.PerformClick(), "3")
                 l_Main.MenuSelectionsClearSelectedAreaFillForeStyle.PerformClick()
                 ' The feathered edge is only partly selected, so the blue channel at (40, 40)
                 ' ends between the red 0 and a full 255.
                 Assert.InRange(CInt(Pixel(l_Img, 40, 40).B), 1, 254)
             End Sub)
    End Sub

    <Fact>
    Public Sub SelectLayerImageOrItsTransparentAreas()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 SelectRect(l_Main, l_Img, New Point(10, 10), New Point(30, 30))
                 l_Main.MenuSelectionsDeleteSelectedArea.PerformClick()
                 ' The square was deleted, so selecting the layer's image leaves it out and takes
                 ' only the opaque pixels.
                 l_Main.MenuSelectLayersImage.PerformClick()
                 l_Main.MenuSelectionsClearSelectedAreaFillForeStyle.PerformClick()
                 Assert.Equal(0, Pixel(l_Img, 20, 20).A)
                 Assert.Equal(Color.Blue.ToArgb(), Pixel(l_Img, 60, 45).ToArgb())
                 l_Main.MenuUndo.PerformClick()
                 ' Selecting the transparent areas takes only the deleted square, so the fill
                 ' turns (20, 20) blue and leaves (60, 45) red.
                 l_Main.MenuSelectLayersTransAreas.PerformClick()
                 l_Main.MenuSelectionsClearSelectedAreaFillForeStyle.PerformClick()
                 Assert.Equal({Color.Blue.ToArgb(), Color.Red.ToArgb()}, {Pixel(l_Img, 20, 20).ToArgb(), Pixel(l_Img, 60, 45).ToArgb()})
             End Sub)
    End Sub

    <Fact>
    Public Sub HideSelectionReachesEveryOpenImageAndTogglesBack()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_First As CtlPPPImager = Start(l_Main)
                 ' A second image is opened, so the toggle must reach more than the active image.
                 Dim l_Second As CtlPPPImager = OpenImage(MakeImageFile(Color.Teal))
                 l_Main.MenuHideSelection.PerformClick()
                 ' One click sets the flag on both images and checks the menu item, and a second
                 ' click clears all three.
                 Assert.True(l_First.HideSelectionAreaMarks AndAlso l_Second.HideSelectionAreaMarks AndAlso l_Main.MenuHideSelection.IsChecked)
                 l_Main.MenuHideSelection.PerformClick()
                 Assert.False(l_First.HideSelectionAreaMarks OrElse l_Second.HideSelectionAreaMarks OrElse l_Main.MenuHideSelection.IsChecked)
             End Sub)
    End Sub

    <Fact>
    Public Sub SuperWandTakesTheClickedColourEverywhere()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = Start(l_Main)
                 l_Main.TSBtnPaintBrushesGeo.PerformClick()
                 ' The vertical stroke at x = 60 runs the full height of the image and splits the
                 ' red into two parts that do not touch.
                 Drag(l_Img, New Point(60, 0), New Point(60, 89))
                 l_Main.TSBtnSmartSelections_SuperWand.PerformClick()
                 ' A single click at (5, 5), on the left part, is enough for the wand to pick the
                 ' colour.
                 Drag(l_Img, New Point(5, 5))
                 l_Main.CtlStyleForePicker.ActiveStyle.PosStyleType_m_SolidColor = Color.Lime
                 l_Main.MenuSelectionsClearSelectedAreaFillForeStyle.PerformClick()
                 ' Both sides of the blue stroke, not only the clicked one.
                 Assert.Equal({Color.Lime.ToArgb(), Color.Lime.ToArgb(), Color.Blue.ToArgb()}, {Pixel(l_Img, 5, 5).ToArgb(), Pixel(l_Img, 110, 45).ToArgb(), Pixel(l_Img, 60, 45).ToArgb()})
             End Sub)
    End Sub

End Class
