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
        Pump(300)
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
                     Pump(200)
                     Dim l_Bar As Rectangle = l_Main.RadCommandBarUp.RectangleToScreen(l_Main.RadCommandBarUp.ClientRectangle)
                     For Each l_Strip As ToolStrip In {If(l_Tool Is l_Main.TSBtnCommonShapes, l_Main.CommandBarStripShapes, l_Main.CommandBarStripPaintBrush), l_Main.CommandBarStripObjects}
                         For Each l_Item As ToolStripItem In l_Strip.Items.Cast(Of ToolStripItem).Where(Function(i) i.Available)
                             Dim l_Rect As Rectangle = l_Strip.RectangleToScreen(l_Item.Bounds)
                             Assert.True(l_Bar.Contains(l_Rect) AndAlso l_Strip.RectangleToScreen(l_Strip.ClientRectangle).Contains(l_Rect), l_Item.Name)
                         Next
                     Next
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub CollapsedHostedControlsAreHidden()
        OnUI(Sub()
                 Dim l_Main As FrmMain = Start()
                 Dim l_Shown As Func(Of ToolStripItem, Control, Boolean) = Function(t, c)
                                                                               t.PerformClick()
                                                                               Pump(200)
                                                                               Return c.Visible
                                                                           End Function
                 Assert.True(l_Shown(l_Main.TSBtnRefinersBrushe_RefineBrightness, l_Main.CtlRefinerParam1))
                 Assert.False(l_Shown(l_Main.TSBtnPaintBrushesGeo, l_Main.CtlRefinerParam1))
                 Assert.False(l_Shown(l_Main.TSBtnLines, l_Main.CommandBarDropDownCurveJoinMode.ComboBox))
             End Sub)
    End Sub

    <Fact>
    Public Sub CtrlNMakesANewBlankImageAndCtrlOOpensTheOpenMenu()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 CloseAllImages()
                 Dim l_Key As Action(Of Keys) = Sub(k) GetType(RadForm).GetMethod("ProcessCmdKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l_Main, {New Message, k})
                 Answering(DialogResult.OK, Sub() l_Key(Keys.Control Or Keys.N))
                 Pump(300)
                 Assert.Equal(1, Application.OpenForms.OfType(Of FrmImage).Count)
                 l_Key(Keys.Control Or Keys.O)
                 Assert.True(l_Main.MenuOpen.DropDown.Visible)
                 l_Main.MenuFile.HideDropDown()
             End Sub)
    End Sub
End Class
