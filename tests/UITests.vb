Imports Photo_Pos_Pro_3
Imports PosIpCtl_2010
Imports Telerik.WinControls.UI
Imports Xunit

''' <summary>The main window's tools, option strips and shortcuts reached by mouse and keys.</summary>
Public Class UITests

    ''' <summary>Moves to, presses and releases the left button at the point of the strip (strip coordinates).</summary>
    Private Shared Sub Click(ByVal l_Strip As ToolStrip, ByVal l_Pt As Point)
        ' The protected handlers are invoked by reflection in the order a real click produces
        ' (move, press, release), each with the left button, one click, zero wheel delta and the
        ' same point. The point is in the strip's own client coordinates, so callers pass a
        ' drop-down's coordinates when clicking inside it.
        For Each l_Name As String In {"OnMouseMove", "OnMouseDown", "OnMouseUp"}
            GetType(ToolStrip).GetMethod(l_Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l_Strip, {New MouseEventArgs(MouseButtons.Left, 1, l_Pt.X, l_Pt.Y, 0)})
        Next
    End Sub

    ''' <summary>
    ''' Every test that calls this starts from a newly opened image filled with red, after the
    ''' images of earlier tests are closed. Later pixel checks depend on that colour: the image
    ''' centre must still be red after a stroke is cancelled, and a negated blue must turn yellow.
    ''' </summary>
    Private Shared Function Start() As FrmMain
        Dim l_Main As FrmMain = MainForm()
        CloseAllImages()
        OpenImage(MakeImageFile(Color.Red))
        Return l_Main
    End Function

    <Fact>
    Public Sub ToolsStripArrowOpensItsMenuAndTheItemChosenSelectsItsTool()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Start()
                 Dim l_Btn As ToolStripSplitButton = l_Main.TSBtnTexts
                 ' The point is 3 pixels in from the button's right edge, at its vertical middle,
                 ' which lands on the split button's arrow part. For bounds X=100, Width=40,
                 ' Top=10, Height=24 it is (137, 22).
                 Click(l_Main.CommandBarStripTools1, New Point(l_Btn.Bounds.Right - 3, l_Btn.Bounds.Top + l_Btn.Bounds.Height \ 2))
                 Assert.True(l_Btn.DropDown.Visible)
                 Dim l_Item As ToolStripItem = l_Main.TSBtnShapedText
                 ' The item is clicked 5 pixels in from its left edge in the drop-down's
                 ' coordinates, so the choice reaches the tool through the drop-down's own mouse
                 ' handling.
                 Click(l_Btn.DropDown, New Point(l_Item.Bounds.X + 5, l_Item.Bounds.Y + l_Item.Bounds.Height \ 2))
                 Assert.Equal(CtlPPPImager.EditingToolType.ShapedText, l_Main.CurrentMainWorkingTool)
             End Sub)
    End Sub

    <Fact>
    Public Sub ASplitButtonsArrowOnlyOpensItsDropDown()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Start()
                 ' Zoom is not selected by any of the three buttons, so if an arrow press also
                 ' selected a tool, the check after the loop would show it.
                 l_Main.CurrentMainWorkingTool = CtlPPPImager.EditingToolType.Zoom
                 For Each l_Btn As ToolStripSplitButton In {l_Main.TSBtnPaintBrushes, l_Main.TSBtnRefinersBrushes, l_Main.TSBtnAutoFills}
                     ' Before any preset is chosen, the button's own Click selects its tool.
                     Dim l_Default As ToolStripItem = l_Btn.DefaultItem
                     ' With no default item, the button's body click selects its tool directly.
                     ' The old default is kept and restored after the checks so the button is left
                     ' as it was found.
                     l_Btn.DefaultItem = Nothing
                     Dim l_Arrow As New Point(l_Btn.Bounds.Right - 3, l_Btn.Bounds.Top + l_Btn.Bounds.Height \ 2)
                     Click(l_Main.CommandBarStripTools1, l_Arrow)
                     Assert.True(l_Btn.DropDown.Visible)
                     ' A second press on the arrow closes it; Mono closes the drop-down on the press before the button sees it.
                     Cursor.Position = l_Main.CommandBarStripTools1.PointToScreen(l_Arrow)
                     ' AppClicked is the reason a click outside the drop-down gives, which is how
                     ' the drop-down closes when the press comes first.
                     l_Btn.DropDown.Close(ToolStripDropDownCloseReason.AppClicked)
                     Click(l_Main.CommandBarStripTools1, l_Arrow)
                     ' The drop-down must still be closed after the press, so this press on the
                     ' arrow did not reopen it.
                     Assert.False(l_Btn.DropDown.Visible)
                     l_Btn.DefaultItem = l_Default
                     ' The tool is checked after the default item is restored, and it must still
                     ' be Zoom after two arrow presses on each button.
                     Assert.Equal(CtlPPPImager.EditingToolType.Zoom, l_Main.CurrentMainWorkingTool)
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub BrushAndShapeOptionsAndTheObjectsStripAreAllOnTheBarAt1264Pixels()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Start()
                 ' Only the width changes, to 1264 pixels; the height is kept so the layout
                 ' changes along the bar alone.
                 l_Main.ClientSize = New Size(1264, l_Main.ClientSize.Height)
                 For Each l_Tool As ToolStripItem In {l_Main.TSBtnPaintBrushesGeo, l_Main.TSBtnCommonShapes}
                     ' Clicking the tool brings up its option strip. The strip to check is the
                     ' shapes strip for the common-shapes tool and the paint-brush strip
                     ' otherwise, and the objects strip is checked with both.
                     l_Tool.PerformClick()
                     Dim l_Strips() As ToolStrip = {If(l_Tool Is l_Main.TSBtnCommonShapes, l_Main.CommandBarStripShapes, l_Main.CommandBarStripPaintBrush), l_Main.CommandBarStripObjects}
                     ' The names of the items not wholly on the bar and on their strip.
                     Dim l_Outside As Func(Of String) = Function() String.Join(" ", From l_Strip In l_Strips From l_Item In l_Strip.Items.Cast(Of ToolStripItem)
                                                                                    Where l_Item.Available AndAlso Not (l_Main.RadCommandBarUp.RectangleToScreen(l_Main.RadCommandBarUp.ClientRectangle).Contains(l_Strip.RectangleToScreen(l_Item.Bounds)) AndAlso l_Strip.ClientRectangle.Contains(l_Item.Bounds))
                                                                                    Select l_Item.Name)
                     ' The wait gives the bar time to lay itself out after the resize. The
                     ' assertion that follows compares the names themselves, so a failure lists
                     ' exactly which items overflowed.
                     PumpUntil(Function() l_Outside() = "")
                     Assert.Equal("", l_Outside())
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub CollapsedHostedControlsAreHidden()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Start()
                 ' The tool is chosen, and the control shows (or is hidden) as expected.
                 Dim l_Shows As Func(Of ToolStripItem, Control, Boolean, Boolean) = Function(t, c, v)
                                                                                        ' The tool button is clicked first, then the wait
                                                                                        ' runs until the control's Visible equals the
                                                                                        ' expected value. The result is whatever the wait
                                                                                        ' returns, which the asserts below check.
                                                                                        t.PerformClick()
                                                                                        Return PumpUntil(Function() c.Visible = v)
                                                                                    End Function
                 Assert.True(l_Shows(l_Main.TSBtnRefinersBrushe_RefineBrightness, l_Main.CtlRefinerParam1, True))
                 Assert.True(l_Shows(l_Main.TSBtnPaintBrushesGeo, l_Main.CtlRefinerParam1, False))
                 ' The curve join-mode combo is checked through its inner ComboBox, the control
                 ' that must end up hidden when the lines tool is chosen.
                 Assert.True(l_Shows(l_Main.TSBtnLines, l_Main.CommandBarDropDownCurveJoinMode.ComboBox, False))
             End Sub)
    End Sub

    <Fact>
    Public Sub CtrlNMakesANewBlankImageAndCtrlOOpensTheOpenMenu()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 CloseAllImages()
                 ' ProcessCmdKey is invoked on the form with an empty Message, so only the key
                 ' data drives the shortcut.
                 Dim l_Key As Action(Of Keys) = Sub(k) GetType(RadForm).GetMethod("ProcessCmdKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l_Main, {New Message, k})
                 ' Ctrl+N runs inside Answering with OK. After that, exactly one FrmImage must be
                 ' among the open forms, since all images were closed beforehand.
                 Answering(DialogResult.OK, Sub() l_Key(Keys.Control Or Keys.N))
                 Assert.True(PumpUntil(Function() Application.OpenForms.OfType(Of FrmImage).Count = 1))
                 l_Key(Keys.Control Or Keys.O)
                 Assert.True(l_Main.MenuOpen.DropDown.Visible)
                 ' The File menu's drop-down is hidden so the Open menu opened by Ctrl+O is not
                 ' left showing.
                 l_Main.MenuFile.HideDropDown()
             End Sub)
    End Sub

    <Fact>
    Public Sub ASliderWithoutItsButtonOpensFromItsValueAndTheValueReachesTheTool()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Start()
                 l_Main.TSBtnSmartSelections_MagicWand.PerformClick()
                 ' This reads a private field of the slider control by name, so a rename of that
                 ' field would break the test.
                 Dim l_Field As Func(Of String, Object) = Function(n) GetType(CtlPosPopupCombSlider).GetField(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(l_Main.CtlMagicWandTolerance)
                 ' OnClick is sent to the first TextBox inside the slider, the box that shows the
                 ' value, rather than to any button. The popup must open from this click alone.
                 GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(AllControls(l_Main.CtlMagicWandTolerance).OfType(Of TextBox).First, {EventArgs.Empty})
                 Dim l_Popup As CtlPosPopup = CType(l_Field("l_Popup"), CtlPosPopup)
                 Assert.True(l_Popup.Visible)
                 ' The slider lies inside the popup, where it can be seen and dragged.
                 Assert.True(l_Popup.ClientRectangle.Contains(CType(l_Popup.Items(0), ToolStripControlHost).Control.Bounds))
                 Dim l_Slide As Action(Of Integer) = Sub(v)
                                                         ' The TrackBar is found each time inside the control
                                                         ' hosted by the popup's first item.
                                                         Dim l_Bar As TrackBar = AllControls(CType(l_Popup.Items(0), ToolStripControlHost).Control).OfType(Of TrackBar).First
                                                         l_Bar.Value = v
                                                         ' Setting Value does not raise Scroll, so OnScroll
                                                         ' is invoked by hand, as a user drag would. The wait
                                                         ' that follows ends once the wand tolerance of the
                                                         ' active image equals the new value.
                                                         GetType(TrackBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l_Bar, {EventArgs.Empty})
                                                         PumpUntil(Function() CInt(l_Main.ActiveCtlPPPImage.Tool_MagicWandSelection_Propetries.WandTolerance) = v)
                                                     End Sub
                 ' The current value is saved so the slider and tool can be set back after the
                 ' check.
                 Dim l_Old As Integer = CInt(l_Main.CtlMagicWandTolerance.Value)
                 l_Slide(30)
                 Assert.Equal(30, CInt(l_Main.ActiveCtlPPPImage.Tool_MagicWandSelection_Propetries.WandTolerance))
                 l_Slide(l_Old)
                 l_Popup.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub TheTabMenuOpensOnTheTabsAndNotInsideTheImage()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Start()
                 ' Both the menu and the document tabs are private fields of the RadDock, read
                 ' through DockField.
                 Dim l_Menu As ContextMenuStrip = CType(DockField(l_Main, "m_Menu"), ContextMenuStrip)
                 Dim l_Tabs As TabControl = CType(DockField(l_Main, "m_DocTabs"), TabControl)
                 ' A right click: the window under the pointer gets WM_CONTEXTMENU, which goes up to the tabs' menu.
                 Dim l_RightClick As Func(Of Control, Point, Boolean) = Function(c, p)
                                                                            Cursor.Position = c.PointToScreen(p)
                                                                            ' Message &H7B goes to the control's handle, with
                                                                            ' that handle as wParam. The lParam packs the
                                                                            ' pointer's screen position, Y in the high word and
                                                                            ' X in the low word. For the pointer at (300, 200)
                                                                            ' it is 200 << 16 Or 300 = 13107500.
                                                                            Dim l_Msg As Message = Message.Create(c.Handle, &H7B, c.Handle, New IntPtr(Cursor.Position.Y << 16 Or Cursor.Position.X))
                                                                            GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {l_Msg})
                                                                            Dim l_Shown As Boolean = l_Menu.Visible
                                                                            ' The menu is closed after every probe, so each
                                                                            ' right click starts with it hidden and reports only
                                                                            ' its own result.
                                                                            l_Menu.Close()
                                                                            Return l_Shown
                                                                        End Function
                 Dim l_Img As CtlPPPImager = l_Main.ActiveCtlPPPImage
                 ' At the centre of the image the menu must stay hidden, because the message
                 ' starts at the image control rather than at the tabs.
                 Assert.False(l_RightClick(l_Img, New Point(l_Img.Width \ 2, l_Img.Height \ 2)))
                 Dim l_Tab As Rectangle = l_Tabs.GetTabRect(l_Tabs.SelectedIndex)
                 Assert.True(l_RightClick(l_Tabs, New Point(l_Tab.X + l_Tab.Width \ 2, l_Tab.Y + l_Tab.Height \ 2)))
             End Sub)
    End Sub

#Region " Split-button bodies, the paint-brush strip's texture picker and boxes, the document tabs' menu "
    ''' <summary>
    ''' GetMethod is called on the type passed in, so callers name the class that declares the
    ''' protected member (Control for WndProc and OnClick) even when the target is a subclass.
    ''' </summary>
    Private Shared Function Invoke(ByVal l_Target As Object, ByVal l_Type As Type, ByVal l_Name As String, ByVal ParamArray l_Args As Object()) As Object
        Return l_Type.GetMethod(l_Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l_Target, l_Args)
    End Function

    Private Shared Function DockField(ByVal l_Main As FrmMain, ByVal l_Name As String) As Object
        ' The RadDock is looked up by the control name "RadDock1" among the form's direct
        ' controls, and the private field is read from it.
        Return GetType(Docking.RadDock).GetField(l_Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(l_Main.Controls("RadDock1"))
    End Function

    ''' <summary>Right-clicks the tab of the strip (WM_CONTEXTMENU at the pointer), clicks the item of the tabs' menu so named and closes the menu.</summary>
    Private Shared Sub TabMenu(ByVal l_Main As FrmMain, ByVal l_Strip As TabControl, ByVal l_Index As Integer, ByVal l_Item As String, Optional ByVal l_Before As Func(Of Boolean) = Nothing)
        Dim l_Tab As Rectangle = l_Strip.GetTabRect(l_Index)
        ' The pointer is moved to the centre of the tab first, because the message carries the
        ' pointer's position and the menu opens for the tab under it.
        Cursor.Position = l_Strip.PointToScreen(New Point(l_Tab.X + l_Tab.Width \ 2, l_Tab.Y + l_Tab.Height \ 2))
        Invoke(l_Strip, GetType(Control), "WndProc", Message.Create(l_Strip.Handle, &H7B, l_Strip.Handle, New IntPtr(Cursor.Position.Y << 16 Or Cursor.Position.X)))
        Dim l_Menu As ContextMenuStrip = CType(DockField(l_Main, "m_Menu"), ContextMenuStrip)
        ' The optional condition is waited on after the right click and before the item is picked.
        ' This lets a caller wait, for example, until the right-clicked document becomes the
        ' active one.
        If l_Before IsNot Nothing Then PumpUntil(l_Before)
        ' First throws if no item of the menu has exactly that text.
        l_Menu.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = l_Item).PerformClick()
        l_Menu.Close()
    End Sub

    ''' <summary>The index of the image's tab among the documents' tabs, once the dock has taken its window in.</summary>
    Private Shared Function TabOf(ByVal l_Tabs As TabControl, ByVal l_Img As CtlPPPImager) As Integer
        ' FindIndex gives -1 until some tab page holds a FrmImage whose imager is the given image.
        ' A page that hosts a different document does not match.
        Dim l_Index As Func(Of Integer) = Function() l_Tabs.TabPages.Cast(Of TabPage).ToList.FindIndex(Function(p) p.Controls.OfType(Of FrmImage).Any(Function(f) f.CtlPPPImager1 Is l_Img))
        ' The wait ends once the dock has taken the window in. If no matching tab appears within
        ' the wait, the -1 is returned as is.
        PumpUntil(Function() l_Index() >= 0)
        Return l_Index()
    End Function

    <Fact>
    Public Sub ASplitButtonsBodyClicksThePresetChosenInItsDropDown()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Start()
                 ' Each pair is a split button and a preset in its drop-down. The magic-fill
                 ' preset is chosen first and the pen brush last, so PaintBrush is the tool
                 ' expected once the loop ends.
                 For Each l_Pick As ToolStripItem() In {New ToolStripItem() {l_Main.TSBtnAutoFills, l_Main.TSBtnMagicFill}, New ToolStripItem() {l_Main.TSBtnPaintBrushes, l_Main.TSBtnPenBrush}}
                     Dim l_Btn As ToolStripSplitButton = CType(l_Pick(0), ToolStripSplitButton)
                     Click(l_Main.CommandBarStripTools1, New Point(l_Btn.Bounds.Right - 3, l_Btn.Bounds.Top + l_Btn.Bounds.Height \ 2))
                     Click(l_Btn.DropDown, New Point(l_Pick(1).Bounds.X + 5, l_Pick(1).Bounds.Y + l_Pick(1).Bounds.Height \ 2))
                 Next
                 Assert.Equal(CtlPPPImager.EditingToolType.PaintBrush, l_Main.CurrentMainWorkingTool)
                 ' The body is clicked 5 pixels in from its left edge, away from the arrow. It
                 ' must bring back the auto-fill tool through the magic-fill preset chosen
                 ' earlier, even though another tool is current.
                 Dim l_Body As Rectangle = CType(l_Main.TSBtnAutoFills, ToolStripItem).Bounds
                 Click(l_Main.CommandBarStripTools1, New Point(l_Body.X + 5, l_Body.Y + l_Body.Height \ 2))
                 Assert.Equal(CtlPPPImager.EditingToolType.AutoFillRegion, l_Main.CurrentMainWorkingTool)
             End Sub)
    End Sub

    <Fact>
    Public Sub TheTexturePickerIsWhereItsItemIsAndOpens()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Start()
                 l_Main.TSBtnPenBrush.PerformClick()
                 Dim l_Strip As ToolStrip = l_Main.CommandBarStripPaintBrush
                 Dim l_Item As Rectangle = CType(l_Main.CommandBarHostItemPaintBrushTexture, ToolStripItem).Bounds
                 ' The point lies three quarters across the hosted item at its vertical middle.
                 ' For an item at X=200 with Width=80 it is x=260 on the strip.
                 Dim l_Pt As Point = l_Strip.PointToScreen(New Point(l_Item.X + l_Item.Width * 3 \ 4, l_Item.Y + l_Item.Height \ 2))
                 ' The control a click at the item reaches.
                 Dim l_Hit As Control = l_Strip
                 ' Each step descends to the child under the point, so the loop ends at the
                 ' deepest control a real click there would hit.
                 Do While l_Hit.GetChildAtPoint(l_Hit.PointToClient(l_Pt)) IsNot Nothing
                     l_Hit = l_Hit.GetChildAtPoint(l_Hit.PointToClient(l_Pt))
                 Loop
                 ' The hit control must be a direct child of the texture picker, which shows that
                 ' the picker is drawn where its strip item is.
                 Assert.Same(l_Main.CtlPaintBrushTexture, l_Hit.Parent)
                 Invoke(l_Hit, GetType(Control), "OnClick", EventArgs.Empty)
                 Dim l_Popup As ToolStripDropDown = CType(GetType(CtlPopupTextureSelector).GetField("l_Popup", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(l_Main.CtlPaintBrushTexture), ToolStripDropDown)
                 ' The popup is shown through the click handler, so the check waits for it instead
                 ' of testing it at once.
                 Assert.True(PumpUntil(Function() l_Popup.Visible))
                 l_Popup.Close()
             End Sub)
    End Sub

    ''' <summary>Sends the left button's press (&H201) or release (&H202) at (5, 5) to the control's window procedure.</summary>
    Private Shared Sub Mouse(ByVal l_Control As Control, ByVal l_Msg As Integer)
        ' The wParam is 1 for the press and 0 for the release, matching whether the left button is
        ' down. The lParam is 5 << 16 Or 5 = 327685, which is (5, 5) in the control's client
        ' coordinates.
        Invoke(l_Control, GetType(Control), "WndProc", Message.Create(l_Control.Handle, l_Msg, New IntPtr(If(l_Msg = &H201, 1, 0)), New IntPtr(5 << 16 Or 5)))
    End Sub

    ''' <summary>Clicks into the paint-brush strip's width box, then clicks the control at once: the release is queued, and the
    ''' width box's LostFocus (which runs DoEvents) handles it while the press moves the focus.</summary>
    Private Shared Sub QuickClickAfterTheWidthBox(ByVal l_Main As FrmMain, ByVal l_Target As Control)
        l_Main.TSBtnPenBrush.PerformClick()
        ' A full press and release in the width box gives it the focus, so the next press
        ' elsewhere makes it lose the focus.
        Mouse(l_Main.TSBtnPaintBrushWi.TextBox, &H201)
        Mouse(l_Main.TSBtnPaintBrushWi.TextBox, &H202)
        ' The release is queued before the press is sent. That way it is already waiting when the
        ' width box's LostFocus pumps messages during the press. Sent afterwards, it would only
        ' arrive once the press had been fully handled.
        l_Target.BeginInvoke(Sub() Mouse(l_Target, &H202))
        Mouse(l_Target, &H201)
    End Sub

    <Fact>
    Public Sub AQuickClickInABrushBoxWhileTheLastOneTakesItsValueLeavesNoMouseCapture()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Start()
                 Dim l_He As TextBox = l_Main.TSBtnPaintBrushHe.TextBox
                 QuickClickAfterTheWidthBox(l_Main, l_He)
                 ' The press moved the focus to the height box, and the queued release must not
                 ' leave it holding the mouse.
                 Assert.True(l_He.Focused)
                 Assert.True(PumpUntil(Function() Not l_He.Capture))
             End Sub)
    End Sub

    <Fact>
    Public Sub AQuickClickOnTheTexturePickerAfterTheWidthBoxOpensItsPopup()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Start()
                 ' The test clicks the picker's first Button, the control a user presses to open
                 ' the texture popup.
                 Dim l_Btn As Button = AllControls(l_Main.CtlPaintBrushTexture).OfType(Of Button).First()
                 Dim l_Popup As ToolStripDropDown = CType(GetType(CtlPopupTextureSelector).GetField("l_Popup", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(l_Main.CtlPaintBrushTexture), ToolStripDropDown)
                 QuickClickAfterTheWidthBox(l_Main, l_Btn)
                 ' Both conditions are waited on together: the popup opened, and the button let go
                 ' of the mouse despite the early release.
                 Assert.True(PumpUntil(Function() l_Popup.Visible AndAlso Not l_Btn.Capture))
                 l_Popup.Close()
                 ' The brush-shape picker lets go of the mouse as well.
                 Dim l_Shape As Control = l_Main.CommandBarHostItemCustomPaintBrush.HostedControl
                 QuickClickAfterTheWidthBox(l_Main, l_Shape)
                 Assert.True(PumpUntil(Function() Not l_Shape.Capture))
             End Sub)
    End Sub

    <Fact>
    Public Sub AQuickClickOnTheImageAfterTheWidthBoxEndsItsStroke()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Start()
                 Dim l_Img As CtlPPPImager = l_Main.ActiveCtlPPPImage
                 ' The image is set to 100% zoom before the click at (5, 5) of the image control.
                 l_Img.SetCustomZoom(100, -1, -1)
                 QuickClickAfterTheWidthBox(l_Main, l_Img)
                 Assert.True(PumpUntil(Function() Not l_Img.Capture))
                 ' A move after the click paints nothing.
                 Invoke(l_Img, GetType(Control), "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, l_Img.Width \ 2, l_Img.Height \ 2, 0))
                 Using l_Flat As Bitmap = l_Img.GetEntireImageFlatView()
                     ' The centre pixel must still be the red the image was opened with.
                     Assert.Equal(Color.Red.ToArgb(), l_Flat.GetPixel(l_Flat.Width \ 2, l_Flat.Height \ 2).ToArgb())
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub TheTabMenuActsOnTheTabRightClicked()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Start()
                 Dim l_Red As CtlPPPImager = l_Main.ActiveCtlPPPImage
                 ' Negating each image after it opens marks both documents as modified.
                 l_Main.MenuNegative.PerformClick()
                 Dim l_Blue As CtlPPPImager = OpenImage(MakeImageFile(Color.Blue))
                 l_Main.MenuNegative.PerformClick()
                 Dim l_Tabs As TabControl = CType(DockField(l_Main, "m_DocTabs"), TabControl)
                 ' This waits for the blue document's tab before the red tab's index is read.
                 TabOf(l_Tabs, l_Blue)
                 ' The tab menu closes the red image, which is not the active one, and waits until
                 ' the right click made it active. The close prompt is answered with Cancel, so
                 ' the image stays open.
                 Dim l_Texts As List(Of String) = Answering(DialogResult.Cancel, Sub() TabMenu(l_Main, l_Tabs, TabOf(l_Tabs, l_Red), "Close", Function() l_Main.ActiveCtlPPPImage Is l_Red))
                 ' The prompt text names the red image's file, which shows the command acted on
                 ' the right-clicked tab and not on the blue one that was active before.
                 Assert.Contains(l_Texts, Function(t) t.Contains(IO.Path.GetFileName(l_Red.InEditFilePath) & " has been modified"))
             End Sub)
    End Sub

    <Fact>
    Public Sub ADocumentBackFromFloatingIsTheOneShownAndTheNextCommandChangesIt()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Start()
                 Dim l_Blue As CtlPPPImager = OpenImage(MakeImageFile(Color.Blue))
                 Dim l_Tabs As TabControl = CType(DockField(l_Main, "m_DocTabs"), TabControl)
                 ' The TabPage is kept so it can be followed after it moves into a floating window
                 ' and back.
                 Dim l_Window As TabPage = l_Tabs.TabPages(TabOf(l_Tabs, l_Blue))
                 TabMenu(l_Main, l_Tabs, TabOf(l_Tabs, l_Blue), "Floating")
                 Assert.True(PumpUntil(Function() TypeOf l_Window.FindForm() Is Docking.FloatingWindow))
                 ' The floating window has its own tab control, and the document is its only tab,
                 ' at index 0.
                 TabMenu(l_Main, CType(l_Window.Parent, TabControl), 0, "TabbedDocument")
                 ' The wait result is not asserted. The pixel check below is what shows whether
                 ' the returned document became the one shown and active.
                 PumpUntil(Function() l_Tabs.SelectedTab Is l_Window AndAlso l_Main.ActiveCtlPPPImage Is l_Blue)
                 l_Main.MenuNegative.PerformClick()
                 Using l_Bmp As Bitmap = l_Tabs.SelectedTab.Controls.OfType(Of FrmImage).First.CtlPPPImager1.GetEntireImageFlatView()
                     ' Blue negated gives yellow: each RGB component goes from (0, 0, 255) to
                     ' (255, 255, 0). So the negative went to the document shown in the selected
                     ' tab.
                     Assert.Equal(Color.Yellow.ToArgb, l_Bmp.GetPixel(20, 15).ToArgb)
                 End Using
             End Sub)
    End Sub
#End Region
End Class
