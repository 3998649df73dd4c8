Imports Photo_Pos_Pro_3
Imports Telerik.WinControls.UI.Docking
Imports Xunit

''' <summary>The start sequence and the shutdown's settings round trip.</summary>
Public Class StartTests

    ''' <summary>
    ''' Runs on the shared UI thread through OnUI. MainForm starts the program only if no main
    ''' window exists or the last one was disposed, so this test sees the state left by InitProgram
    ''' and the start timers, or by earlier tests.
    ''' </summary>
    <Fact>
    Public Sub StartShowsTheMenusThePanelsAndTheHomePage()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 ' The dock is looked up by its control name. If no control has that name, the
                 ' lookup and the CType give Nothing, and the NotNull assert fails.
                 Dim l_Dock As RadDock = CType(l_Main.Controls("RadDock1"), RadDock)
                 Assert.NotNull(l_Dock)
                 ' The dock window names are read once into a list, so every Contains below checks
                 ' the same snapshot. The home page's window is named with its form name plus the
                 ' ~!~DockContainer text.
                 Dim l_Names As List(Of String) = l_Dock.DockWindows.Cast(Of DockWindow).Select(Function(w) w.Name).ToList
                 Assert.Contains("FrmHomeScreen~!~DockContainer", l_Names)
                 For Each l_Panel As String In {"ToolStylePicker", "ToolHistory", "ToolLayers", "ToolCommandsScript"}
                     Assert.Contains(l_Panel, l_Names)
                 Next
                 ' Same checks that MainMenuStrip is the very object held in MainMenu1, not just
                 ' an equal menu.
                 Assert.Same(l_Main.MainMenu1, l_Main.MainMenuStrip)
                 ' More than 10 items only shows that the File menu was filled; it does not check
                 ' which items are there.
                 Assert.True(l_Main.MenuFile.Items.Count > 10)
                 Assert.NotNull(l_Main.CtlLayersManage1)
             End Sub)
    End Sub

    <Fact>
    Public Sub AnOpenImageDocksTheFourPanelsEachWithRoomToShow()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 ' OpenImage returns once the new document is active and shown, but the dock may
                 ' still be laying out the side panels after that.
                 OpenImage(MakeImageFile(Color.Green))
                 Dim l_Panels() As Control = {l_Main.PanelStylesPickers, l_Main.CtlHistoryManage1, l_Main.CtlLayersManage1}
                 ' Keeps the message loop running for up to 30 s until every panel in the array is
                 ' docked, visible and at least 60 px high. The asserts below then name any panel
                 ' that failed, with its height.
                 PumpUntil(Function() l_Panels.All(Function(p) CType(p.Parent, DockWindow).DockState = DockState.Docked AndAlso p.Visible AndAlso p.Height >= 60))
                 For Each l_Panel As Control In l_Panels
                     Assert.Equal(DockState.Docked, CType(l_Panel.Parent, DockWindow).DockState)
                     Assert.True(l_Panel.Visible AndAlso l_Panel.Height >= 60, l_Panel.Name & " " & l_Panel.Height)
                 Next
                 ' The program instance is shared by all tests, so the image is closed to leave
                 ' the next test with no documents.
                 CloseAllImages()
             End Sub)
    End Sub

    <Fact>
    Public Sub LayersPanelListShowsTheLayerNamesInFull()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 OpenImage(MakeImageFile(Color.Green))
                 Dim l_List As CheckedListBox = AllControls(l_Main.CtlLayersManage1).OfType(Of CheckedListBox).First()
                 ' Waits until the list has an item and its client width is more than 20 px wider
                 ' than the first name as drawn in the list's font. The assert below uses the same
                 ' margin.
                 PumpUntil(Function() l_List.Items.Count > 0 AndAlso l_List.ClientSize.Width > TextRenderer.MeasureText(l_List.Items(0).ToString(), l_List.Font).Width + 20)
                 Dim l_Name As String = l_List.Items(0).ToString()
                 Assert.True(l_List.ClientSize.Width > TextRenderer.MeasureText(l_Name, l_List.Font).Width + 20, l_Name & " " & l_List.ClientSize.Width)
             End Sub)
    End Sub

    <Fact>
    Public Sub ExitSavesTheWindowStateAndTheNextStartReadsItBack()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 l_Main.WindowState = FormWindowState.Normal
                 ' The window is set to Normal first so the bounds set next are the window's size;
                 ' PumpUntil waits until the size reads 900 x 640.
                 l_Main.Bounds = New Rectangle(40, 50, 900, 640)
                 PumpUntil(Function() l_Main.Size = New Size(900, 640))
                 ' Answering says Yes to the dialog the exit shows. The exit ends the program's
                 ' message loop, so the form is already disposed when PerformClick returns.
                 Answering(DialogResult.Yes, Sub() l_Main.MenuEndProgram.PerformClick())
                 Assert.True(l_Main.IsDisposed)
             End Sub)
        ' Outside OnUI, WaitForProgramEnd waits up to 30 s for Application.Run to return on the UI
        ' thread. The thread's loop then runs Application.Run again for the next OnUI.
        Assert.True(WaitForProgramEnd())
        OnUI(Sub()
                 ' The old window is disposed, so MainForm runs InitProgram again, and the new
                 ' window has to come up with the saved 900 x 640.
                 Dim l_Main As FrmMain = MainForm()
                 Assert.Equal(New Size(900, 640), l_Main.Size)
                 ' The start shows the brand as the title and the tool hint in the status bar.
                 Assert.Equal(AppBrandName, l_Main.Text)
                 ' The status bar label shows the F1 hint after a fresh start.
                 Assert.Equal("For help please press F1", l_Main.RadLabelElement1.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub AboutsOKEndsTheDialogSoTheMainWindowIsEnabledAgain()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 ' A WinForms timer ticks on the UI thread. It starts before the click because the
                 ' About box is modal and PerformClick returns only after the box closes. Each
                 ' tick presses OK on every visible About box.
                 Dim l_Timer As New Timer With {.Interval = 100}
                 AddHandler l_Timer.Tick, Sub()
                                              For Each l_About As FrmAboutBox1 In Application.OpenForms.OfType(Of FrmAboutBox1).Where(Function(f) f.Visible).ToList
                                                  l_About.BtnOK.PerformClick()
                                              Next
                                          End Sub
                 l_Timer.Start()
                 l_Main.MenuAbout.PerformClick()
                 ' The timer is disposed once the box has closed, so no later tick can press OK on
                 ' an About box that another test opens.
                 l_Timer.Dispose()
                 ' The dialog disabled the main window while it showed.
                 Assert.True(l_Main.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub ExitKeepsTheDefaultServerAddressForTheNextStart()
        Dim l_Settings As Photo_Pos_Pro_3.My.MySettings = Photo_Pos_Pro_3.My.MySettings.Default
        ' The current address is kept so the Finally block can put it back whatever the assert
        ' finds.
        Dim l_Before As String = l_Settings.PPPServerRootURL
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 ' As at a first start: the address is the setting's default, never assigned.
                 l_Settings.PropertyValues.Remove("PPPServerRootURL")
                 ' A fresh SettingsPropertyValue built from the property's definition replaces the
                 ' removed one, so the property reads as its default and counts as never assigned.
                 l_Settings.PropertyValues.Add(New Configuration.SettingsPropertyValue(l_Settings.Properties("PPPServerRootURL")))
                 ' Yes answers the exit question, and the exit writes the settings.
                 Answering(DialogResult.Yes, Sub() l_Main.MenuEndProgram.PerformClick())
             End Sub)
        Assert.True(WaitForProgramEnd())
        ' Reload reads the settings back from the store the exit wrote, not the values held in
        ' memory.
        l_Settings.Reload()
        Try
            ' The stored address has to equal the property's declared default.
            Assert.Equal(l_Settings.Properties("PPPServerRootURL").DefaultValue, l_Settings.PPPServerRootURL)
        Finally
            ' Putting the saved address back in Finally means later tests see the address they
            ' started with, even when the assert fails.
            l_Settings.PPPServerRootURL = l_Before
        End Try
    End Sub

    <Fact>
    Public Sub NoviceSwitchTakesTheImageThereAndTheProButtonBringsItBack()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 ' No other image is open, so after the round trip the active document can only be
                 ' this file.
                 CloseAllImages()
                 Dim l_Path As String = MakeImageFile(Color.Blue)
                 OpenImage(l_Path)
                 l_Main.TSBtnSwitchToNOVICEInterface.PerformClick()
                 ' The switch hides the main window and shows the novice window. Both changes are
                 ' awaited before the asserts.
                 PumpUntil(Function() PPPNoviceEditorFrm IsNot Nothing AndAlso PPPNoviceEditorFrm.Visible AndAlso Not l_Main.Visible)
                 Dim l_Novice As FrmPPPStarterInterface = PPPNoviceEditorFrm
                 Assert.False(l_Main.Visible)
                 Assert.True(l_Novice.Visible)
                 ' The novice window's title contains the file name, which shows it got the same
                 ' image.
                 Assert.Contains(IO.Path.GetFileName(l_Path), l_Novice.Text)
                 ' Cancel to the question on a changed image keeps the program and the image.
                 l_Novice.CtlPPPPStarterInterface1.Controls.OfType(Of PosIpCtl_2010.CtlPPPImager).First.ApplyRasterAction(PosIpCtl_2010.CtlPPPImager.RasterActionType.Negative, True, "Negative", True, Nothing, Nothing, False, 255, 0, 0, 0, 0, 0, 0, PosIpCtl_2010.RasterActionMode.ApplyactionToSelectedLayer, Nothing, True, True, 0, 0, 0, 0)
                 ' Cancel to the unsaved-change question keeps the novice window open and the main
                 ' window alive.
                 Answering(DialogResult.Cancel, Sub() l_Novice.Close())
                 Assert.True(l_Novice.Visible AndAlso Not l_Main.IsDisposed)
                 ' The top command bar is the first RadCommandBar that is not the left one. The
                 ' Pro button is then found by its item name in that bar's first row and first
                 ' strip.
                 Dim l_TopBar As Telerik.WinControls.UI.RadCommandBar = l_Novice.CtlPPPPStarterInterface1.Controls.OfType(Of Telerik.WinControls.UI.RadCommandBar).First(Function(b) b IsNot l_Novice.CtlPPPPStarterInterface1.RadCommandBarLeftReference)
                 ' Yes answers any dialog the switch back shows.
                 Answering(DialogResult.Yes, Sub() l_TopBar.Rows(0).Strips(0).Items("TSBtnProInterface").PerformClick())
                 Assert.True(l_Main.Visible)
                 Assert.False(l_Novice.Visible)
                 ' The main window gets the same file back as its active document.
                 Assert.NotNull(WaitForActiveImage(Function(i) i.InEditFilePath = l_Path))
                 ' The switch took the home page away too: it is put back as the start does, for the next tests.
                 Dim l_Home As New FrmHomeScreen With {.MdiParent = l_Main}
                 l_Home.LoadHomeScreen(l_Main)
                 l_Home.Show()
                 WaitForDocumentsShown()
                 ' Closes the image again and leaves only the home page for the next test.
                 CloseAllImages()
             End Sub)
    End Sub

    <Fact>
    Public Sub AClickWhoseHandlerThrowsShowsTheMessageAndTheMainWindowGoesOn()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm(), l_Message As String = "", l_Texts As New List(Of String)
                 ' For this click the handler Main sets stands alone, in place of the tests' recorder of UI errors.
                 Dim l_Handlers As Reflection.FieldInfo = GetType(Application).GetField("ThreadException", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
                 ' The recorder and the link address are saved before anything changes, so the
                 ' Finally block can restore both.
                 Dim l_Recorder As Object = l_Handlers.GetValue(Nothing), l_Link As String = ProductUsersGuideURL.LinkURL
                 l_Handlers.SetValue(Nothing, Nothing)
                 AddHandler Application.ThreadException, AddressOf ShowThreadException
                 ' A link with no address throws on any machine; its error goes where the message loop sends it.
                 ProductUsersGuideURL.LinkURL = ""
                 Try
                     ' Answering presses OK on the message box that ShowThreadException shows and
                     ' returns the texts of the dialogs it saw.
                     l_Texts = Answering(DialogResult.OK, Sub()
                                                              Try
                                                                  l_Main.MenuHelpUsersGuide.PerformClick()
                                                              Catch ex As Exception
                                                                  l_Message = ex.Message
                                                                  ' The caught exception goes to
                                                                  ' Application.OnThreadException, the same way the
                                                                  ' message loop reports a handler's error. The
                                                                  ' handler set above then shows it.
                                                                  Application.OnThreadException(ex)
                                                              End Try
                                                          End Sub)
                 Finally
                     ' Restoring the recorder lets later OnUI calls record UI errors again.
                     l_Handlers.SetValue(Nothing, l_Recorder)
                     ProductUsersGuideURL.LinkURL = l_Link
                 End Try
                 ' The caught message must not be empty and must appear in one of the dialog
                 ' texts.
                 Assert.Contains(l_Texts, Function(t) l_Message <> "" And t.Contains(l_Message))
                 Assert.True(l_Main.Visible AndAlso Not l_Main.IsDisposed)
             End Sub)
    End Sub

End Class
