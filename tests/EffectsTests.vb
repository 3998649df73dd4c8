Imports Photo_Pos_Pro_3
Imports PosIpCtl_2010
Imports Telerik.WinControls.UI
Imports Xunit

''' <summary>The Image, Adjustments, Filters and Effects menus on a small picture.</summary>
Public Class EffectsTests

    ''' <summary>A 40 x 30 picture: a red/green gradient on blue, a light square in the middle and one dark speck.</summary>
    Private Shared Function OpenPattern(Optional ByVal l_Flat As Boolean = False) As CtlPPPImager
        ' MakeImageFile only supplies the path here: the pattern bitmap below is saved over that
        ' file as PNG before it is opened, so the gray colour never reaches the picture.
        Dim l_Path As String = MakeImageFile(Color.Gray)
        Using l_Bmp As New Bitmap(40, 30)
            For y As Integer = 0 To 29
                For x As Integer = 0 To 39
                    ' The light square covers columns 14 to 25 and rows 10 to 19, a 12 x 10 block
                    ' that the convolution tests probe at column 13 (just outside its left edge),
                    ' 25 (its last column) and 20 (inside it).
                    Dim l_Square As Boolean = x >= 14 AndAlso x < 26 AndAlso y >= 10 AndAlso y < 20
                    ' Outside the square, red climbs by 3 per column (40 to 157) and green by 3
                    ' per row (30 to 117), with blue fixed at 90. For example, (5,25) would be
                    ' (55,105,90). With l_Flat, every pixel is (120,110,100).
                    l_Bmp.SetPixel(x, y, If(l_Flat, Color.FromArgb(120, 110, 100), If(l_Square, Color.FromArgb(230, 220, 200), Color.FromArgb(40 + x * 3, 30 + y * 3, 90))))
                Next
            Next
            ' The black speck sits at row 25, column 5 (index 1005 in Px's array); the median
            ' filter test expects it to take its neighbours' colour.
            If Not l_Flat Then l_Bmp.SetPixel(5, 25, Color.Black)
            ' PNG is lossless, so the opened picture holds exactly these values and the
            ' exact-equality checks can rely on them.
            l_Bmp.Save(l_Path, Imaging.ImageFormat.Png)
        End Using
        Return OpenImage(l_Path)
    End Function

    ''' <summary>
    ''' The array is row-major, so row y, column x of the 40-wide pattern is at index y * 40 + x.
    ''' ToArray runs the deferred query before Using disposes the bitmap.
    ''' </summary>
    Private Shared Function Px(ByVal l_Img As CtlPPPImager) As Color()
        Using l_Bmp As Bitmap = l_Img.GetEntireImageFlatView()
            Return (From y In Enumerable.Range(0, l_Bmp.Height) From x In Enumerable.Range(0, l_Bmp.Width) Select l_Bmp.GetPixel(x, y)).ToArray()
        End Using
    End Function

    Private Shared Function Lum(ByVal c As Color) As Double
        ' Green is weighted most and blue least, so black gives 0 and white 255. For example, the
        ' square's (230,220,200) gives 68.77 + 129.14 + 22.8 = 220.71.
        Return 0.299 * c.R + 0.587 * c.G + 0.114 * c.B
    End Function

    ''' <summary>
    ''' Runs the menu item (its dialog answered OK), checks the rule on the pixels before and after and
    ''' that it was one history step, then undoes it through the Undo menu and checks the picture is back.
    ''' </summary>
    Private Shared Sub Check(ByVal l_Img As CtlPPPImager, ByVal l_Item As RadMenuItem, ByVal l_Rule As Func(Of Color(), Color(), Boolean))
        ' Pixels and the history position are taken before the click, so both the rule and the
        ' one-step count compare against the untouched picture.
        Dim l_Before As Color() = Px(l_Img), l_Steps As Integer = l_Img.HistoryActiveStep
        Answering(DialogResult.OK, Sub() l_Item.PerformClick())
        ' The item's name is the assert message, so a failure shows which effect broke its rule.
        Assert.True(l_Rule(l_Before, Px(l_Img)), l_Item.Name)
        Assert.Equal(l_Steps + 1, l_Img.HistoryActiveStep)
        ' Because every Check ends with an undo and a pixel comparison, each later Check in a test
        ' starts from the same original pattern.
        MainForm.MenuUndo.PerformClick()
        Assert.Equal(l_Before, Px(l_Img))
    End Sub

    <Fact>
    Public Sub ColourMapsRecolourEveryPixel()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm(), l_Img As CtlPPPImager = OpenPattern()
                 ' Red and blue must be exactly inverted. For example, pixel 0, (40,30,90), must
                 ' become red 215 and blue 165. Green is not checked.
                 Check(l_Img, l_Main.MenuNegative, Function(b, a) Enumerable.Range(0, b.Length).All(Function(i) a(i).R = 255 - b(i).R AndAlso a(i).B = 255 - b(i).B))
                 ' All channels must be equal, and more than 10 distinct grays must remain, so a
                 ' picture collapsed to one gray fails.
                 Check(l_Img, l_Main.MenuGrayScale, Function(b, a) a.All(Function(c) c.R = c.G AndAlso c.G = c.B) AndAlso a.Distinct.Count > 10)
                 ' Each pixel must run red ≥ green ≥ blue, and at least one must have red more
                 ' than 30 above blue.
                 Check(l_Img, l_Main.MenuSepia, Function(b, a) a.All(Function(c) c.R >= c.G AndAlso c.G >= c.B) AndAlso a.Any(Function(c) c.R > c.B + 30))
                 Check(l_Img, l_Main.MenuBrightnessContrast, Function(b, a) a.Average(Function(c) Lum(c)) > b.Average(Function(c) Lum(c)) + 10)
                 ' The integer division means fewer than a quarter of the original distinct
                 ' colours may remain.
                 Check(l_Img, l_Main.MenuPosterize, Function(b, a) a.Distinct.Count < b.Distinct.Count \ 4)
                 ' ToArgb is compared because Color.Black and Color.White are named colours and
                 ' would not equal the unnamed colours that GetPixel returns.
                 Check(l_Img, l_Main.MenuConvertToBWDithering, Function(b, a) a.All(Function(c) c.ToArgb = Color.Black.ToArgb Or c.ToArgb = Color.White.ToArgb))
                 ' Red may only rise and blue only fall at every pixel, and at least one pixel
                 ' must change.
                 Check(l_Img, l_Main.MenuColdWarm, Function(b, a) Enumerable.Range(0, b.Length).All(Function(i) a(i).R >= b(i).R AndAlso a(i).B <= b(i).B) AndAlso Not a.SequenceEqual(b))
                 CloseAllImages()
             End Sub)
    End Sub

    <Fact>
    Public Sub AutoCorrectionsStretchTheLevels()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm(), l_Img As CtlPPPImager = OpenPattern()
                 ' The black speck already gives a channel of 0, so the stretch is shown mainly by
                 ' some channel reaching 255, above the square's 230.
                 Check(l_Img, l_Main.MenuAutoContrast, Function(b, a) a.Min(Function(c) Math.Min(c.R, Math.Min(c.G, c.B))) = 0 AndAlso a.Max(Function(c) Math.Max(c.R, Math.Max(c.G, c.B))) = 255)
                 ' Before the effect, the red average must differ from blue's fixed 90 by more
                 ' than 5; afterwards, the gray-world balance must bring the two within 3.
                 Check(l_Img, l_Main.MenuWhiteBalanceGrayWorld, Function(b, a) Math.Abs(a.Average(Function(c) CInt(c.R)) - a.Average(Function(c) CInt(c.B))) < 3 AndAlso Math.Abs(b.Average(Function(c) CInt(c.R)) - b.Average(Function(c) CInt(c.B))) > 5)
                 CloseAllImages()
             End Sub)
    End Sub

    <Fact>
    Public Sub ConvolutionsBlurSharpenFindEdgesEmbossAndRemoveSpecks()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm(), l_Img As CtlPPPImager = OpenPattern()
                 ' Soften reaches one pixel beyond the square's edge, Soften More two (each menu item its own preset).
                 Dim l_Two As Integer = 18 * 40 + 12
                 ' Column 12 keeps its colour under Soften because its window meets only the
                 ' linear gradient. Column 13 touches the square and changes.
                 Check(l_Img, l_Main.MenuSoften, Function(b, a) a(l_Two) = b(l_Two) AndAlso a(l_Two + 1) <> b(l_Two + 1))
                 Check(l_Img, l_Main.MenuSoftenMore, Function(b, a) a(l_Two) <> b(l_Two))
                 ' Index 613 is row 15, column 13, beside the square's left edge; sharpening must
                 ' darken it by more than 10 in luminance.
                 Check(l_Img, l_Main.MenuSharpCustom, Function(b, a) Lum(a(15 * 40 + 13)) < Lum(b(15 * 40 + 13)) - 10)
                 ' The square's centre (20,15) is flat, so the edge detector must give it 0, while
                 ' column 13 on the edge must come out brighter than 200.
                 Check(l_Img, l_Main.MenuSobelEdgeDetect, Function(b, a) Lum(a(15 * 40 + 20)) = 0 AndAlso Lum(a(15 * 40 + 13)) > 200)
                 ' Emboss must darken the left neighbour by over 20, brighten the square's last
                 ' column 25 and leave the flat centre unchanged.
                 Check(l_Img, l_Main.MenuEmboss, Function(b, a) Lum(a(15 * 40 + 13)) < Lum(b(15 * 40 + 13)) - 20 AndAlso Lum(a(15 * 40 + 25)) > Lum(b(15 * 40 + 25)) AndAlso a(15 * 40 + 20) = b(15 * 40 + 20))
                 ' The speck's neighbours have a luminance of about 88 (for example, (55,105,90)
                 ' gives 16.4 + 61.6 + 10.3), so after the median filter it must rise above 60.
                 Check(l_Img, l_Main.MenuModerateMedianFilter, Function(b, a) Lum(a(25 * 40 + 5)) > 60)
                 CloseAllImages()
             End Sub)
    End Sub

    <Fact>
    Public Sub WarpsAndMosaicMoveThePixels()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm(), l_Img As CtlPPPImager = OpenPattern()
                 ' A warp only moves colours: every colour after it was in the picture before.
                 For Each l_Item As RadMenuItem In {l_Main.MenuPinch, l_Main.MenuSpin, l_Main.MenuWaveFlag, l_Main.MenuFishEye, l_Main.MenuShear, l_Main.MenuCircularCoordinates}
                     ' Each warp runs on the original, since Check undoes the previous one. It
                     ' must change something yet add no colour absent before, so it may not blend
                     ' neighbours.
                     Check(l_Img, l_Item, Function(b, a) Not a.SequenceEqual(b) AndAlso a.All(Function(c) b.Contains(c)))
                 Next
                 ' Index 41 is row 1, column 1, so equal a(0) and a(41) show that tiles span at
                 ' least 2 x 2. Fewer than a tenth of the distinct colours may remain.
                 Check(l_Img, l_Main.MenuMosiac, Function(b, a) a(0) = a(41) AndAlso a.Distinct.Count < b.Distinct.Count \ 10)
                 ' 29 * 40 = 1160 is the bottom-left pixel, which must stay opaque while the
                 ' top-left corner becomes fully transparent.
                 Check(l_Img, l_Main.MenuPerspective, Function(b, a) a(0).A = 0 AndAlso a(29 * 40).A = 255)
                 CloseAllImages()
             End Sub)
    End Sub

    <Fact>
    Public Sub NoiseAndDrawnOverlaysAddNewPixels()
        OnUI(Sub()
                 ' The flat picture has a single colour, luminance about 111.9, so any variety or
                 ' bright pixel must come from the effect.
                 Dim l_Main As FrmMain = MainForm(), l_Img As CtlPPPImager = OpenPattern(True)
                 Check(l_Img, l_Main.MenuUniformNoise, Function(b, a) a.Distinct.Count > 50)
                 Check(l_Img, l_Main.MenuStars, Function(b, a) a.Any(Function(c) Lum(c) > 200))
                 ' Row 24, column 34, near the bottom-right, must darken below the flat red of
                 ' 120, while the top-left corner and the centre stay as they were.
                 Check(l_Img, l_Main.MenuShadow, Function(b, a) a(24 * 40 + 34).R < 100 AndAlso a(0) = b(0) AndAlso a(15 * 40 + 20) = b(15 * 40 + 20))
                 CloseAllImages()
             End Sub)
    End Sub

    <Fact>
    Public Sub RedEyeWorksInTheSelectionOnly()
        OnUI(Sub()
                 ' Every pixel is the reddish (200,30,40), so the reduction is expected to act on
                 ' all of them once the whole picture is selected.
                 Dim l_Main As FrmMain = MainForm(), l_Img As CtlPPPImager = OpenImage(MakeImageFile(Color.FromArgb(200, 30, 40)))
                 Dim l_Before As Color() = Px(l_Img)
                 ' With no selection, the command only shows its message and must leave the pixels
                 ' alone.
                 Dim l_Texts As List(Of String) = Answering(DialogResult.OK, Sub() l_Main.MenuAutoRedEyeReduction.PerformClick())
                 Assert.Contains(l_Texts, Function(s) s.Contains(MdlPPP_Msgs1.Msg_RedEyeSelectAreaNeeded))
                 Assert.Equal(l_Before, Px(l_Img))
                 l_Main.MenuSelectAll.PerformClick()
                 ' After Select All, every pixel's red must fall below 50.
                 Check(l_Img, l_Main.MenuAutoRedEyeReduction, Function(b, a) a.All(Function(c) c.R < 50))
                 CloseAllImages()
             End Sub)
    End Sub

    <Fact>
    Public Sub HistogramAndCancelledDialogsLeaveThePicture()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm(), l_Img As CtlPPPImager = OpenPattern()
                 Dim l_Before As Color() = Px(l_Img)
                 ' The histogram only opens a view, so the picture and the history must stay
                 ' unchanged.
                 Assert.Contains(Answering(DialogResult.OK, Sub() l_Main.MenuHistogramView.PerformClick()), Function(s) s.StartsWith("Histogram"))
                 For Each l_Item As RadMenuItem In {l_Main.MenuSepia, l_Main.MenuGlow, l_Main.MenuResize, l_Main.MenuAdjustCanvas}
                     ' Assert.Single shows that each command opens exactly one dialog and,
                     ' cancelled there, goes no further.
                     Assert.Single(Answering(DialogResult.Cancel, Sub() l_Item.PerformClick()))
                 Next
                 Assert.Equal(l_Before, Px(l_Img))
                 ' Step 0 means that none of the cancelled commands added a history step.
                 Assert.Equal(0, l_Img.HistoryActiveStep)
                 CloseAllImages()
             End Sub)
    End Sub

    <Fact>
    Public Sub ImageMenuFlipsRotatesResizesAndCountsColours()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm(), l_Img As CtlPPPImager = OpenPattern()
                 ' Pixel i must equal its mirror in the same row: row (i \ 40), column 39 - (i Mod
                 ' 40). For example, i = 41 maps to 40 + 38 = 78.
                 Check(l_Img, l_Main.MenuFlipH_AllLayers, Function(b, a) Enumerable.Range(0, b.Length).All(Function(i) a(i) = b((i \ 40) * 40 + 39 - i Mod 40)))
                 ' Check has undone the flip, so the rotation turns the 40 x 30 original into 30 x
                 ' 40.
                 l_Main.TSBtnRotateClockwise.PerformClick()
                 Assert.Equal(New Size(30, 40), New Size(l_Img.ActiveFrameWidthPx, l_Img.ActiveFrameHeightPx))
                 Answering(DialogResult.OK, Sub() l_Main.MenuResize.PerformClick(), "20")
                 Assert.Equal(New Size(20, 20), New Size(l_Img.ActiveFrameWidthPx, l_Img.ActiveFrameHeightPx))
                 ' The two undos take off the resize and the rotation, in that order, bringing the
                 ' width back to 40.
                 l_Main.MenuUndo.PerformClick() : l_Main.MenuUndo.PerformClick()
                 Assert.Equal(40, l_Img.ActiveFrameWidthPx)
                 ' The count is taken from the same flattened pixels, so the message must show
                 ' this number, formatted with a thousands separator.
                 Dim l_Count As Integer = Px(l_Img).Distinct.Count
                 Assert.Contains(Answering(DialogResult.OK, Sub() l_Main.MenuCountNumberOfColors.PerformClick()), Function(s) s.Contains(Format(l_Count, "0,0") & " " & MdlPPP_Msgs1.Msg_CountColors))
                 CloseAllImages()
             End Sub)
    End Sub

    <Fact>
    Public Sub PremiumEffectsAskFreewareUsersToUpgrade()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm(), l_Img As CtlPPPImager = OpenPattern()
                 ' The premium rule applies only to freeware, so the test first confirms the
                 ' running version type.
                 Assert.Equal(PosIpCtl_2010.MdlMain.PhotoPosProVersionType.Freeware, Photo_Pos_Pro_3.MdlMain.SoftwareVersionType)
                 Dim l_Before As Color() = Px(l_Img)
                 ' Freeware without the server's flag: the premium page is asked for (no browser here) and no dialog opens.
                 Dim l_Texts As New List(Of String)
                 ' Starting the premium page raises Win32Exception when no browser is present. It
                 ' is swallowed, and l_Texts then stays empty.
                 Try
                     l_Texts = Answering(DialogResult.OK, Sub() l_Main.MenuCelenderX.PerformClick())
                 Catch ex As ComponentModel.Win32Exception
                 End Try
                 Assert.Empty(l_Texts)
                 Assert.Equal(l_Before, Px(l_Img))
                 ' The server's flag lets freeware users have the effect.
                 Photo_Pos_Pro_3.MdlMain.FreewareEnable_ProEffects = 1
                 Try
                     Check(l_Img, l_Main.MenuCelenderX, Function(b, a) Not a.SequenceEqual(b))
                 Finally
                     ' The flag is reset in Finally, so later tests see freeware without it even
                     ' when Check fails.
                     Photo_Pos_Pro_3.MdlMain.FreewareEnable_ProEffects = 0
                 End Try
                 CloseAllImages()
             End Sub)
    End Sub

    <Fact>
    Public Sub ScriptsPanelRunIsRefusedToFreewareUsers()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm(), l_Img As CtlPPPImager = OpenPattern()
                 ' A fresh GUID keeps the script file from clashing with any other. Its content
                 ' names the Negative command, which visibly changes pixels.
                 Dim l_Name As String = "ppptest_" & Guid.NewGuid.ToString("N") & ".txt"
                 IO.File.WriteAllText(PosIpCtl_2010.MdlMain.AppScriptsPath & "\" & l_Name, "Negative")
                 ' The scripts panel's tab is chosen, so its list and buttons show.
                 Dim l_Dock As Telerik.WinControls.UI.Docking.RadDock = CType(l_Main.Controls("RadDock1"), Telerik.WinControls.UI.Docking.RadDock)
                 l_Dock.ActiveWindow = l_Dock.DockWindows.First(Function(w) w.Contains(l_Main.CtlPosActionsManager1))
                 Dim l_Panel As List(Of Control) = AllControls(l_Main.CtlPosActionsManager1)
                 ' Refresh reloads the list, so the new file can be chosen as the selected item.
                 l_Panel.OfType(Of Button).First(Function(b) b.Text = "Refresh").PerformClick()
                 l_Panel.OfType(Of ListBox).First().SelectedItem = l_Name
                 Dim l_Before As Color() = Px(l_Img)
                 ' Refused: the premium page is asked for (no browser here) and the script does not run.
                 Try
                     l_Panel.OfType(Of Button).First(Function(b) b.Text = "Run").PerformClick()
                 Catch ex As ComponentModel.Win32Exception
                 End Try
                 Assert.Equal(l_Before, Px(l_Img))
                 ' The server's flag lets freeware users run it.
                 Photo_Pos_Pro_3.MdlMain.FreewareEnable_CommandActionsEnabled = 1
                 Try
                     l_Panel.OfType(Of Button).First(Function(b) b.Text = "Run").PerformClick()
                 Finally
                     Photo_Pos_Pro_3.MdlMain.FreewareEnable_CommandActionsEnabled = 0
                 End Try
                 ' A different picture shows that, with the flag set, the script really ran.
                 Assert.NotEqual(l_Before, Px(l_Img))
                 IO.File.Delete(PosIpCtl_2010.MdlMain.AppScriptsPath & "\" & l_Name)
                 CloseAllImages()
             End Sub)
    End Sub

    <Fact>
    Public Sub WithNoImageTheCommandsDoNothing()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 CloseAllImages()
                 Assert.Null(l_Main.ActiveCtlPPPImage)
                 ' With no image open, each of these commands must open no dialog at all.
                 For Each l_Item As RadMenuItem In {l_Main.MenuNegative, l_Main.MenuSepia, l_Main.MenuShadow, l_Main.MenuFlipH_AllLayers, l_Main.MenuResize, l_Main.MenuAdjustCanvas,
                                                     l_Main.MenuCountNumberOfColors, l_Main.MenuHistogramView, l_Main.MenuAutoRedEyeReduction, l_Main.MenuAutoCrop}
                     Assert.Empty(Answering(DialogResult.OK, Sub() l_Item.PerformClick()))
                 Next
             End Sub)
    End Sub

End Class
