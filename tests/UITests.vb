Imports Photo_Pos_Pro_3
Imports PosIpCtl_2010
Imports Telerik.WinControls.UI
Imports Xunit

''' <summary>The main window's tools, option strips and shortcuts reached by mouse and keys (issue 11).</summary>
Public Class UITests

    ''' <summary>Moves to, presses and releases the left button at the point of the strip (strip coordinates).</summary>
    Private Shared Sub Click(ByVal l_Strip As ToolStrip, ByVal l_Pt As Point)
        For Each l_Name As String In {"OnMouseMove", "OnMouseDown", "OnMouseUp"}
            GetType(ToolStrip).GetMethod(l_Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l_Strip, {New MouseEventArgs(MouseButtons.Left, 1, l_Pt.X, l_Pt.Y, 0)})
        Next
    End Sub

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
                 Click(l_Main.CommandBarStripTools1, New Point(l_Btn.Bounds.Right - 3, l_Btn.Bounds.Top + l_Btn.Bounds.Height \ 2))
                 Assert.True(l_Btn.DropDown.Visible)
                 Dim l_Item As ToolStripItem = l_Main.TSBtnShapedText
                 Click(l_Btn.DropDown, New Point(l_Item.Bounds.X + 5, l_Item.Bounds.Y + l_Item.Bounds.Height \ 2))
                 Assert.Equal(CtlPPPImager.EditingToolType.ShapedText, l_Main.CurrentMainWorkingTool)
             End Sub)
    End Sub

    <Fact>
    Public Sub BrushAndShapeOptionsAndTheObjectsStripAreAllOnTheBarAt1264Pixels()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Start()
                 l_Main.ClientSize = New Size(1264, l_Main.ClientSize.Height)
                 For Each l_Tool As ToolStripItem In {l_Main.TSBtnPaintBrushesGeo, l_Main.TSBtnCommonShapes}
                     l_Tool.PerformClick()
                     Dim l_Strips() As ToolStrip = {If(l_Tool Is l_Main.TSBtnCommonShapes, l_Main.CommandBarStripShapes, l_Main.CommandBarStripPaintBrush), l_Main.CommandBarStripObjects}
                     ' The names of the items not wholly on the bar and on their strip.
                     Dim l_Outside As Func(Of String) = Function() String.Join(" ", From l_Strip In l_Strips From l_Item In l_Strip.Items.Cast(Of ToolStripItem)
                                                                                    Where l_Item.Available AndAlso Not (l_Main.RadCommandBarUp.RectangleToScreen(l_Main.RadCommandBarUp.ClientRectangle).Contains(l_Strip.RectangleToScreen(l_Item.Bounds)) AndAlso l_Strip.ClientRectangle.Contains(l_Item.Bounds))
                                                                                    Select l_Item.Name)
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
                                                                                        t.PerformClick()
                                                                                        Return PumpUntil(Function() c.Visible = v)
                                                                                    End Function
                 Assert.True(l_Shows(l_Main.TSBtnRefinersBrushe_RefineBrightness, l_Main.CtlRefinerParam1, True))
                 Assert.True(l_Shows(l_Main.TSBtnPaintBrushesGeo, l_Main.CtlRefinerParam1, False))
                 Assert.True(l_Shows(l_Main.TSBtnLines, l_Main.CommandBarDropDownCurveJoinMode.ComboBox, False))
             End Sub)
    End Sub

    <Fact>
    Public Sub CtrlNMakesANewBlankImageAndCtrlOOpensTheOpenMenu()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 CloseAllImages()
                 Dim l_Key As Action(Of Keys) = Sub(k) GetType(RadForm).GetMethod("ProcessCmdKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l_Main, {New Message, k})
                 Answering(DialogResult.OK, Sub() l_Key(Keys.Control Or Keys.N))
                 Assert.True(PumpUntil(Function() Application.OpenForms.OfType(Of FrmImage).Count = 1))
                 l_Key(Keys.Control Or Keys.O)
                 Assert.True(l_Main.MenuOpen.DropDown.Visible)
                 l_Main.MenuFile.HideDropDown()
             End Sub)
    End Sub

    <Fact>
    Public Sub ASliderWithoutItsButtonOpensFromItsValueAndTheValueReachesTheTool()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Start()
                 l_Main.TSBtnSmartSelections_MagicWand.PerformClick()
                 Dim l_Field As Func(Of String, Object) = Function(n) GetType(CtlPosPopupCombSlider).GetField(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(l_Main.CtlMagicWandTolerance)
                 GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(AllControls(l_Main.CtlMagicWandTolerance).OfType(Of TextBox).First, {EventArgs.Empty})
                 Dim l_Popup As CtlPosPopup = CType(l_Field("l_Popup"), CtlPosPopup)
                 Assert.True(l_Popup.Visible)
                 ' The slider lies inside the popup, where it can be seen and dragged.
                 Assert.True(l_Popup.ClientRectangle.Contains(CType(l_Popup.Items(0), ToolStripControlHost).Control.Bounds))
                 Dim l_Slide As Action(Of Integer) = Sub(v)
                                                         Dim l_Bar As TrackBar = AllControls(CType(l_Popup.Items(0), ToolStripControlHost).Control).OfType(Of TrackBar).First
                                                         l_Bar.Value = v
                                                         GetType(TrackBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l_Bar, {EventArgs.Empty})
                                                         PumpUntil(Function() CInt(l_Main.ActiveCtlPPPImage.Tool_MagicWandSelection_Propetries.WandTolerance) = v)
                                                     End Sub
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
                 Dim l_Dock As Docking.RadDock = CType(l_Main.Controls("RadDock1"), Docking.RadDock)
                 Dim l_Field As Func(Of String, Object) = Function(n) GetType(Docking.RadDock).GetField(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(l_Dock)
                 Dim l_Menu As ContextMenuStrip = CType(l_Field("m_Menu"), ContextMenuStrip)
                 Dim l_Tabs As TabControl = CType(l_Field("m_DocTabs"), TabControl)
                 ' A right click: the window under the pointer gets WM_CONTEXTMENU, which goes up to the tabs' menu.
                 Dim l_RightClick As Func(Of Control, Point, Boolean) = Function(c, p)
                                                                            Cursor.Position = c.PointToScreen(p)
                                                                            Dim l_Msg As Message = Message.Create(c.Handle, &H7B, c.Handle, New IntPtr(Cursor.Position.Y << 16 Or Cursor.Position.X))
                                                                            GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {l_Msg})
                                                                            Dim l_Shown As Boolean = l_Menu.Visible
                                                                            l_Menu.Close()
                                                                            Return l_Shown
                                                                        End Function
                 Dim l_Img As CtlPPPImager = l_Main.ActiveCtlPPPImage
                 Assert.False(l_RightClick(l_Img, New Point(l_Img.Width \ 2, l_Img.Height \ 2)))
                 Dim l_Tab As Rectangle = l_Tabs.GetTabRect(l_Tabs.SelectedIndex)
                 Assert.True(l_RightClick(l_Tabs, New Point(l_Tab.X + l_Tab.Width \ 2, l_Tab.Y + l_Tab.Height \ 2)))
             End Sub)
    End Sub
End Class
