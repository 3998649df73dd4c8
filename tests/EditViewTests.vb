Imports Photo_Pos_Pro_3
Imports PosIpCtl_2010
Imports Telerik.WinControls.UI.Docking
Imports Xunit
Imports PhotoPosPro3.Tests.ToolsTests

''' <summary>The Edit menu's history and clipboard jobs and the View menu's jobs, through FrmMain's menu items.</summary>
Public Class EditViewTests

    ''' <summary>Puts a setting back as it was before the test ("" = it was not there).</summary>
    Private Shared Sub RestoreSetting(ByVal l_Section As String, ByVal l_Key As String, ByVal l_Value As String)
        ' The callers read settings with "" as the default for a missing key, so "" here deletes
        ' the key rather than writing an empty value.
        If l_Value = "" Then DeleteSetting(AppGlobalRegEntryKey, l_Section, l_Key) Else SaveSetting(AppGlobalRegEntryKey, l_Section, l_Key, l_Value)
    End Sub

    ''' <summary>A red 120 x 90 image with the square (10,10)-(30,30) selected; the fore colour is blue.</summary>
    Private Shared Function StartSelected(ByRef l_Main As FrmMain) As CtlPPPImager
        Dim l_Img As CtlPPPImager = Start(l_Main)
        l_Main.TSBtnManualSelections_Standard.PerformClick()
        Drag(l_Img, New Point(10, 10), New Point(30, 30))
        Return l_Img
    End Function

    <Fact>
    Public Sub RedoAndAStepPickedInTheHistoryPanelGiveThatStateBack()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = StartSelected(l_Main)
                 l_Main.MenuSelectionsClearSelectedAreaFillForeStyle.PerformClick()
                 ' Undo of the fill gives back the red at (20,20) inside the selection; redo then
                 ' puts the blue back.
                 l_Main.MenuUndo.PerformClick()
                 Assert.Equal(Color.Red.ToArgb(), Pixel(l_Img, 20, 20).ToArgb())
                 l_Main.MenuRedo.PerformClick()
                 Assert.Equal(Color.Blue.ToArgb(), Pixel(l_Img, 20, 20).ToArgb())
                 ' The panel's first step is the picture as opened, its last one the fill.
                 Dim l_Steps As ListBox = AllControls(l_Main.CtlHistoryManage1).OfType(Of ListBox).First
                 ' Setting SelectedIndex raises the list's selection change, as a click would, and
                 ' that alone must move the image to the picked step.
                 l_Steps.SelectedIndex = 0
                 Assert.Equal(Color.Red.ToArgb(), Pixel(l_Img, 20, 20).ToArgb())
                 l_Steps.SelectedIndex = l_Steps.Items.Count - 1
                 Assert.Equal(Color.Blue.ToArgb(), Pixel(l_Img, 20, 20).ToArgb())
             End Sub)
    End Sub

    <Fact>
    Public Sub CutLeavesAHoleAndPasteAsNewSelectionSelectsThePastedPixels()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = StartSelected(l_Main)
                 l_Main.MenuCut.PerformClick()
                 Assert.Equal(0, Pixel(l_Img, 20, 20).A)
                 ' A new 10 x 10 selection at (60,40)-(70,50) gives the paste its place.
                 Drag(l_Img, New Point(60, 40), New Point(70, 50))
                 ' The paste items also ask the clipboard for an image, which Mono's never holds (README): they are switched on here.
                 l_Main.MenuPasteAsNewOutlineSelection.Enabled = True
                 l_Main.MenuPasteAsNewOutlineSelection.PerformClick()
                 Assert.Equal(CtlPPPImager.EditingToolType.AreaEditTool, l_Main.CurrentMainWorkingTool)
                 ' The selection is now the pasted 20 x 20 square at the 10 x 10 selection's corner.
                 l_Main.MenuSelectionsClearSelectedAreaFillForeStyle.PerformClick()
                 ' (75,55) lies inside the pasted square (60,40)-(80,60) but outside the old 10 x
                 ' 10 selection, so its blue shows that the selection took the pasted size;
                 ' (85,45) lies past the right edge and stays red.
                 Assert.Equal(Color.Blue.ToArgb(), Pixel(l_Img, 75, 55).ToArgb())
                 Assert.Equal(Color.Red.ToArgb(), Pixel(l_Img, 85, 45).ToArgb())
             End Sub)
    End Sub

    <Fact>
    Public Sub CopyMergedTakesTheLayersBelowAndPasteIntoTheSelectedAreaKeepsInsideIt()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Nothing
                 Dim l_Img As CtlPPPImager = StartSelected(l_Main)
                 l_Main.MenuSelectionsClearSelectedAreaFillForeStyle.PerformClick()
                 ' Over a new empty layer only the merged copy holds the blue square.
                 l_Main.MenuCreateNewLayerNewEmptyLayer.PerformClick()
                 l_Main.MenuCopyMerged.PerformClick()
                 Drag(l_Img, New Point(60, 40), New Point(70, 50))
                 l_Main.MenuPasteIntoCurrentSelectedArea.Enabled = True
                 ' The 20 x 20 blue copy is clipped to the 10 x 10 selection: (65,45) inside turns
                 ' blue, while (75,45), which the copy would reach without clipping, stays red.
                 l_Main.MenuPasteIntoCurrentSelectedArea.PerformClick()
                 Assert.Equal(Color.Blue.ToArgb(), Pixel(l_Img, 65, 45).ToArgb())
                 Assert.Equal(Color.Red.ToArgb(), Pixel(l_Img, 75, 45).ToArgb())
                 ' After the paste the editor is left in the Operating tool with the menu
                 ' interface, not in a selection tool.
                 Assert.Equal(CtlPPPImager.EditingToolType.Operating, l_Main.CurrentMainWorkingTool)
                 Assert.Equal(CtlPPPImager.ExtraVObjectInterfaceType.Menu, l_Main.CurrentMainWorkingToolExtraInterface)
             End Sub)
    End Sub

    <Fact>
    Public Sub FullScreenShowsTheActiveImageAndTheArrowKeyTheOther()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 CloseAllImages()
                 OpenImage(MakeImageFile(Color.Red))
                 OpenImage(MakeImageFile(Color.Blue))
                 Dim l_Shown As New List(Of Integer)
                 Dim l_Bounds As Rectangle
                 ' The full-screen item returns only once its preview has closed, so a timer
                 ' ticking inside that wait reads the preview and drives it: Right after the first
                 ' image, Escape after the second.
                 Dim l_Timer As New Timer With {.Interval = 100}
                 AddHandler l_Timer.Tick, Sub()
                                              For Each l_Preview As FrmFullScreenPreview In Application.OpenForms.OfType(Of FrmFullScreenPreview).Where(Function(f) f.Visible).ToList
                                                  l_Bounds = l_Preview.Bounds
                                                  l_Shown.Add(CType(CType(l_Preview.Controls("PicImage"), PictureBox).Image, Bitmap).GetPixel(5, 5).ToArgb)
                                                  ' ProcessCmdKey is protected, so it is invoked by
                                                  ' reflection with an empty Message and the key to
                                                  ' handle.
                                                  GetType(FrmFullScreenPreview).GetMethod("ProcessCmdKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l_Preview, {New Message, If(l_Shown.Count = 1, Keys.Right, Keys.Escape)})
                                              Next
                                          End Sub
                 l_Timer.Start()
                 l_Main.MenuFullScreen.PerformClick()
                 l_Timer.Dispose()
                 ' The blue image, opened last and so active, is shown first and Right moves to
                 ' the red one; the preview covers the whole primary screen.
                 Assert.Equal({Color.Blue.ToArgb, Color.Red.ToArgb}, l_Shown)
                 Assert.Equal(Screen.PrimaryScreen.Bounds, l_Bounds)
                 CloseAllImages()
             End Sub)
    End Sub

    <Fact>
    Public Sub RulersAxisLinesAndObjectBorderReachTheOpenAndTheNewImages()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 CloseAllImages()
                 Dim l_First As CtlPPPImager = OpenImage(MakeImageFile(Color.Red))
                 ' The start values are kept so the asserts can expect their opposites and the
                 ' Finally block can give the next tests the same view.
                 Dim l_Rulers As Boolean = l_Main.Properties_ShowRulers, l_Axis As Boolean = l_Main.Properties_AxisLines, l_Border As Boolean = l_Main.Properties_DrawObjectRectInterface
                 l_Main.MenuToggleRulers.PerformClick()
                 l_Main.MenuToggleAxisLines.PerformClick()
                 l_Main.MenuViewShowObjectsInterfaceBorder.PerformClick()
                 Dim l_Second As CtlPPPImager = OpenImage(MakeImageFile(Color.Blue))
                 Try
                     For Each l_Img As CtlPPPImager In {l_First, l_Second}
                         ' Both images, the one open during the toggles and the one opened after
                         ' them, must show the flipped rulers and axis lines and the object
                         ' border.
                         Assert.Equal({Not l_Rulers, Not l_Axis, True}, {l_Img.Switch_ShowRulers, l_Img.Switch_AxisLines, l_Img.Switch_DrawSelectedVObjSouroundRect})
                     Next
                     ' The toolbar's rulers button follows the state set through the menu.
                     Assert.Equal(l_Main.Properties_ShowRulers, l_Main.TSBtnToggleRulers.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On)
                     l_Main.MenuViewHideObjectsInterfaceBorder.PerformClick()
                     Assert.False(l_Second.Switch_DrawSelectedVObjSouroundRect)
                 Finally
                     ' A second toggle brings rulers and axis lines back to their start values;
                     ' the border has separate show and hide items, so its property is set back
                     ' directly.
                     l_Main.MenuToggleRulers.PerformClick()
                     l_Main.MenuToggleAxisLines.PerformClick()
                     l_Main.Properties_DrawObjectRectInterface = l_Border
                     CloseAllImages()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub ClosingAToolPanelAsksAndHidesItForTheNextImagesToo()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 ' The home page hides the panels; the image shown after it docks them again.
                 CloseAllImages()
                 Dim l_Dock As RadDock = CType(l_Main.Controls("RadDock1"), RadDock)
                 Dim l_History As DockWindow = l_Dock.DockWindows.First(Function(w) w.Name = "ToolHistory")
                 OpenImage(MakeImageFile(Color.Green))
                 ' The History window is docked only after the image is shown, so the test waits
                 ' until it is.
                 Assert.True(PumpUntil(Function() l_History.DockState = DockState.Docked))
                 ' CloseWindow is not public, so it is invoked by reflection on the dock with the
                 ' History window.
                 Dim l_Close As Reflection.MethodInfo = GetType(RadDock).GetMethod("CloseWindow", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                 Dim l_Texts As List(Of String) = Answering(DialogResult.Yes, Sub() l_Close.Invoke(l_Dock, {l_History}))
                 Try
                     Assert.Contains(l_Texts, Function(t) t.Contains("Do you wish to hide History window?"))
                     ' Answering Yes hides the window rather than removing it: it stays one of the
                     ' dock's windows, now in auto-hide, and the image opened next leaves it
                     ' there.
                     Assert.Contains(l_History, l_Dock.DockWindows.Cast(Of DockWindow))
                     Assert.Equal(DockState.AutoHide, l_History.DockState)
                     OpenImage(MakeImageFile(Color.Red))
                     Assert.Equal(DockState.AutoHide, l_History.DockState)
                 Finally
                     l_History.DockState = DockState.Docked
                     CloseAllImages()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub IconSizeAndResetViewAreSavedAndTheNextStartDropsTheSavedLayout()
        ' Both settings are read outside OnUI, before the program is touched, so they can be put
        ' back afterwards.
        Dim l_Layout As String = Nothing
        Dim l_Theme As String = GetSetting(AppGlobalRegEntryKey, "MdlMain", "EditorTheme", "")
        Dim l_Size As String = GetSetting(AppGlobalRegEntryKey, "MdlMain", "EditorIconSize", "")
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 ' The layout file's path under AppDataRoot, with every back slash turned into a
                 ' forward slash for the file calls below.
                 l_Layout = (PosIpCtl_2010.MdlMain.AppDataRoot & "\DockLayout.xml").Replace("\", "/")
                 ' Picking the 24 px icons shows a message that mentions a restart, and the size
                 ' is saved at once.
                 Assert.Contains(Answering(DialogResult.OK, Sub() l_Main.MenuSetIconSize24.PerformClick()), Function(t) t.Contains("restart"))
                 Assert.Equal("24", GetSetting(AppGlobalRegEntryKey, "MdlMain", "EditorIconSize", ""))
                 ' Reset View, answered Yes, saves the high-contrast theme and the 16 px icon size
                 ' together, replacing the 24 just saved.
                 Answering(DialogResult.Yes, Sub() l_Main.MenuResetView.PerformClick())
                 Assert.Equal({CStr(CInt(EditorThemeEnum.HighContrast)), "16"}, {GetSetting(AppGlobalRegEntryKey, "MdlMain", "EditorTheme", ""), GetSetting(AppGlobalRegEntryKey, "MdlMain", "EditorIconSize", "")})
                 ' The next start keeps the theme the tests run with.
                 RestoreSetting("MdlMain", "EditorTheme", l_Theme)
                 ' End Program, answered Yes, closes the program; the wait for its end runs
                 ' outside OnUI, and only after that is the main form started again.
                 Answering(DialogResult.Yes, Sub() l_Main.MenuEndProgram.PerformClick())
             End Sub)
        Assert.True(WaitForProgramEnd())
        Try
            ' The layout the exit saved is marked: the next start replaces it by the default one.
            Assert.True(IO.File.Exists(l_Layout))
            ' The appended XML comment marks the saved file; after the next start the mark is
            ' gone, so that start wrote a new layout, and the reset flag reads "0" again.
            IO.File.AppendAllText(l_Layout, "<!-- ppptest -->")
            OnUI(Sub() MainForm())
            Assert.DoesNotContain("ppptest", IO.File.ReadAllText(l_Layout))
            Assert.Equal("0", GetSetting(AppGlobalRegEntryKey, "FrmMain", "ResetViewNextRestart", ""))
        Finally
            ' The icon size is put back last, after the restart; the theme was already put back
            ' before the exit.
            RestoreSetting("MdlMain", "EditorIconSize", l_Size)
        End Try
    End Sub

End Class
