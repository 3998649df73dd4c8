Imports System.Reflection
Imports Photo_Pos_Pro_3
Imports PosIpCtl_2010
Imports PPPWebServer
Imports Xunit

''' <summary>View themes, the server's answers, the home page's links and the licence gates.</summary>
Public Class WebTests
    Private Shared l_Server As ClsPPPWebServer
    ''' <summary>
    ''' The stand-in server on a free loopback port, the program's setting pointed at it and the
    ''' program's links rebuilt from it (InitURLs, as at start).
    ''' </summary>
    Friend Shared Function Server() As ClsPPPWebServer
        If l_Server Is Nothing Then
            Dim l_Port As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
            l_Port.Start()
            Dim l_Address As String = "http://127.0.0.1:" & CType(l_Port.LocalEndpoint, Net.IPEndPoint).Port & "/"
            l_Port.Stop()
            l_Server = New ClsPPPWebServer
            l_Server.Start(l_Address)
            ' The root URL setting is written before InitURLs runs below, since the links are
            ' rebuilt from it.
            Photo_Pos_Pro_3.My.MySettings.Default.PPPServerRootURL = l_Address
        End If
        Dim l_Main As FrmMain = MainForm()
        ' These three steps run on every call, not only the first, so each test starts with links
        ' and server variables reloaded from the current server even after an earlier test changed
        ' them; the order is root URL, then links, then server variables.
        WatchDogInitPPPRootURL()
        Private_(l_Main, "InitURLs")
        GetPPP3_ServerVars()
        Return l_Server
    End Function

    ''' <summary>
    ''' Finds a non-public instance method by name and invokes it with l_Args as its arguments; a
    ''' Sub gives Nothing. An unknown name leaves GetMethod returning Nothing, so Invoke fails. An
    ''' overloaded name makes GetMethod throw AmbiguousMatchException. Exceptions raised inside the
    ''' method arrive wrapped in TargetInvocationException.
    ''' </summary>
    Private Shared Function Private_(ByVal l_Object As Object, ByVal l_Name As String, ParamArray l_Args() As Object) As Object
        Return l_Object.GetType.GetMethod(l_Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(l_Object, l_Args)
    End Function

    <Fact>
    Public Sub ThemeIsSavedAndReadBackAtStart()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 ' InitProgram replaces the global editor forms, so both originals are kept here
                 ' and put back in Finally.
                 Dim l_Novice As FrmPPPStarterInterface = PPPNoviceEditorFrm
                 ' The menu click may raise a dialog, which is answered OK; InitProgram then reads
                 ' the saved theme back as a start would.
                 Answering(DialogResult.OK, Sub() l_Main.MenuThemeHighContrast.PerformClick())
                 Try
                     InitProgram()
                     Assert.Equal(ThemeStyle.HighContrast, EditorTheme)
                     Assert.Equal("VisualStudio2012Dark", Telerik.WinControls.ThemeResolutionService.ApplicationThemeName)
                     ' The forms built by InitProgram are disposed before the originals are
                     ' restored, leaving no extra editor windows open.
                     PPPMainEditorFrm.Dispose()
                     PPPNoviceEditorFrm.Dispose()
                 Finally
                     PPPMainEditorFrm = l_Main
                     PPPNoviceEditorFrm = l_Novice
                     ' The classic theme is both clicked, so it is saved, and assigned, so the
                     ' variable matches at once; later tests then see the default theme.
                     Answering(DialogResult.OK, Sub() l_Main.MenuThemeClassic.PerformClick())
                     EditorTheme = ThemeStyle.Classic
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub ServerVariablesAndTheStartLogReachTheProgram()
        OnUI(Sub()
                 Dim l_Server As ClsPPPWebServer = Server()
                 ' The value is 777 only while it is being read; it goes back to 1024 right after,
                 ' and the read at the end reloads 1024 into the program too.
                 l_Server.ServerVars("Freeware_MaxSaveWiHe") = "777"
                 ' The count is taken before logging, so exactly one new start entry is expected.
                 Dim l_Logs As Integer = l_Server.StartLog.Count
                 LogPPPToServer()
                 GetPPP3_ServerVars()
                 l_Server.ServerVars("Freeware_MaxSaveWiHe") = "1024"
                 Assert.True(Glbl_ServerConnectionEstablidhed)
                 Assert.Equal(777, Freeware_MaxSaveWiHe)
                 Assert.Equal(l_Logs + 1, l_Server.StartLog.Count)
                 ' No licence key is stored in these tests, so the program should stay freeware.
                 Assert.Equal(PosIpCtl_2010.MdlMain.PhotoPosProVersionType.Freeware, SoftwareVersionType)
                 GetPPP3_ServerVars()
             End Sub)
    End Sub

    <Fact>
    Public Sub FreeSaveKeyIsRefused()
        OnUI(Sub()
                 Server()
                 Dim l_Texts As List(Of String) = Nothing
                 Dim l_Used As Object = Nothing
                 ' UseFreeSaveKey runs inside Answering with the dialog answered OK and the given
                 ' text; the texts the dialogs showed come back so the refusal message can be
                 ' checked, and the method's own result must be False.
                 l_Texts = Answering(DialogResult.OK, Sub() l_Used = Private_(MainForm, "UseFreeSaveKey"), "20ab2030")
                 Assert.False(CBool(l_Used))
                 Assert.Contains(l_Texts, Function(t) t.Contains("not valid"))
             End Sub)
    End Sub

    <Fact>
    Public Sub HomePageIsBuiltAndItsLinksAreDispatched()
        OnUI(Sub()
                 Server() : Dim l_Main As FrmMain = MainForm()
                 Dim l_File As String = MakeImageFile(Color.Red)
                 OpenImage(l_File)
                 CloseAllImages()
                 Dim l_Home As New FrmHomeScreen
                 l_Home.LoadHomeScreen(l_Main)
                 ' BuildPage returns the home page HTML, which must name the recent file and carry
                 ' the stock and tip links built from the server's root URL.
                 Dim l_Page As String = Private_(l_Home, "BuildPage")
                 Assert.Contains(IO.Path.GetFileName(l_File), l_Page)
                 Assert.Contains(l_Server.RootURL & "/PhotoPosPro_FreePhotoEditor_v3/cgi-bin/PXBStock/Browser.aspx", l_Page)
                 Assert.Contains(l_Server.RootURL & "/PhotoPosPro_FreePhotoEditor_v3/cgi-bin/TipOfTheDay/GetTip.aspx?TipID=", l_Page)

                 ' The page is loaded: links are now handled by the program instead of followed.
                 l_Home.GetType.GetField("docComplete", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(l_Home, True)
                 ' A click is simulated by calling the Navigating handler directly with the link's
                 ' URI, as the browser control would, without loading anything.
                 Dim Click As Action(Of String) = Sub(l_URL) Private_(l_Home, "WebBrowser1_Navigating", l_Home, New WebBrowserNavigatingEventArgs(New Uri(l_URL), ""))
                 ' A recent file's card, clicked twice: the file opens under its own path and is listed once.
                 Assert.Contains("about:Open_ImageFileFromPath" & l_File, l_Page)
                 ' The card is clicked twice, so the recent list must still hold the file only
                 ' once afterwards.
                 Click("about:Open_ImageFileFromPath" & l_File)
                 Click("about:Open_ImageFileFromPath" & l_File)
                 Assert.Equal(l_File, WaitForActiveImage(Function(i) True).InEditFilePath)
                 Assert.Equal(1, PPPSettings.RecentFilesClc.Cast(Of String).Count(Function(f) f.EndsWith(IO.Path.GetFileName(l_File))))
                 ' Val of the stored tip ID, read with "0" as the default, gives the starting
                 ' place; Next Tip must raise it by exactly one, e.g. 6 becomes 7.
                 Dim l_Tip As Long = Val(GetSetting(AppGlobalRegEntryKey, "Vars", "CurTipID", "0"))
                 Click("about:NextTip")
                 Assert.Equal(l_Tip + 1, CLng(Val(GetSetting(AppGlobalRegEntryKey, "Vars", "CurTipID", "0"))))
                 ' The clear command asks for confirmation first, answered Yes here; the recent
                 ' list must then be empty.
                 Answering(DialogResult.Yes, Sub() Click("about:RecentFiles_Clear"))
                 Assert.Equal(0, PPPSettings.RecentFilesClc.Count)
                 ' A stock image link opens the image from the server in the editor.
                 Dim l_Stock As String = RUN_URL_GET(l_Server.RootURL & "/PhotoPosPro_FreePhotoEditor_v3/cgi-bin/PXBStock/SearchImages.aspx?SearchWords=sky").Trim
                 Assert.EndsWith("blue-sky-clouds.png", l_Stock)
                 Click(l_Stock)
                 ' The predicate waits until the active image is the 320-pixel-wide stock image,
                 ' not the file that was active before.
                 Assert.Equal(320, WaitForActiveImage(Function(i) i.ActiveFrameWidthPx = 320).ActiveFrameWidthPx)
                 CloseAllImages()
                 l_Home.Dispose()
             End Sub)
    End Sub

    <Fact>
    Public Sub StockSearchTellsNoMatchFromNoServer()
        OnUI(Sub()
                 Server()
                 Dim l_Stock As New FrmDownloadPXBimage
                 l_Stock.Show()
                 l_Stock.TxtSearch.Text = "zebra"
                 ' The server is running, so the message must be the no-match one and not a
                 ' connection failure.
                 Assert.Contains(Answering(DialogResult.OK, Sub() l_Stock.BtnSearch.PerformClick()), Function(t) t.Contains("No images were found for ""zebra""."))
                 l_Stock.Dispose()
             End Sub)
    End Sub

    <Fact>
    Public Sub NoToTheForcedUpdateEndsTheProgramCleanly()
        OnUI(Sub()
                 ' A minimum version of 99 makes the start ask for the forced update; answering
                 ' Cancel refuses it.
                 Server().ServerVars("PPP3_FreewareMinVer") = "99"
                 Try
                     ' A new start: No (Cancel under Mono) to the update question ends the program.
                     Assert.Contains(Answering(DialogResult.Cancel, Sub()
                                                                        InitProgram()
                                                                        PPPMainEditorFrm.Show()
                                                                    End Sub), Function(t) t.Contains("no longer supported"))
                     ' Refusing the update must leave the main form disposed.
                     Assert.True(PPPMainEditorFrm.IsDisposed)
                 Finally
                     ' Put back in Finally so later tests get a minimum version of 0 even if an
                     ' assertion failed.
                     l_Server.ServerVars("PPP3_FreewareMinVer") = "0"
                     GetPPP3_ServerVars()
                 End Try
             End Sub)
        ' Checked outside OnUI, after the UI callback has returned, that the program then ends.
        Assert.True(WaitForProgramEnd())
    End Sub

    <Fact>
    Public Sub NewFromTheFirstTemplateCategoryOpensTheShippedTemplate()
        OnUI(Sub()
                 Server() : Dim l_Main As FrmMain = MainForm()
                 ' The category File > New lists first; its menu item calls this with the category.
                 Dim l_Category As String = PPPWebTypesMisc.GetPPPWebTypeSubCategories(PPPWebTypesMisc.PPPWebType.PPWTT_Podklady, ProductRootURL.LinkURL)(0).FieldValue
                 ' The first file in that folder is taken, and its own name is typed into the
                 ' dialog below, so the comparison is with the file that was opened.
                 Dim l_Template As String = IO.Directory.GetFiles((PosIpCtl_2010.MdlMain.AppDataRoot & "\Templates\" & l_Category).Replace("\", "/"))(0)
                 ' The template is picked by its name in the category's folder, where the dialog opens.
                 FileTests.Driving(Sub() l_Main.CreateNewTemplateBasedImageFile(l_Category), "=" & IO.Path.GetFileName(l_Template))
                 ' An image made from a template has not been saved, so its path reads "Untitled".
                 Dim l_Imager As CtlPPPImager = WaitForActiveImage(Function(i) i.InEditFilePath = "Untitled")
                 Using l_File As New Bitmap(l_Template), l_Flat As Bitmap = l_Imager.GetEntireImageFlatView
                     Assert.Equal(l_File.Size, l_Flat.Size)
                     ' One pixel at a quarter of the width and height is compared, e.g. (200, 150)
                     ' in an 800 x 600 template; integer division keeps it in range.
                     Assert.Equal(l_File.GetPixel(l_File.Width \ 4, l_File.Height \ 4).ToArgb, l_Flat.GetPixel(l_File.Width \ 4, l_File.Height \ 4).ToArgb)
                 End Using
                 CloseAllImages()
             End Sub)
    End Sub

    <Fact>
    Public Sub NoKeyNoPremium()
        OnUI(Sub()
                 Server() : Dim l_Main As FrmMain = MainForm()
                 ' The handler's second parameter is written back into this array by Invoke, so
                 ' l_Allow(1) starts True and must read False after a refusal.
                 Dim l_Allow As Object() = {"Leveler", True}
                 Try
                     l_Main.GetType.GetMethod("ActiveCtlPPPImage_PremiumFeatureRequested", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(l_Main, l_Allow)
                     Assert.False(CBool(l_Allow(1)))
                 Catch ex As TargetInvocationException When TypeOf ex.InnerException Is ComponentModel.Win32Exception
                     ' Refused: the premium page was to open, and this machine has no browser.
                 End Try

                 ' The licence dialog is given a key that is not this computer's: nothing is stored.
                 Dim l_Clicked As Boolean = False
                 ' The timer polls every 20 ms while the premium dialogs run modally, so the
                 ' licence form can be filled in from a Tick; l_Clicked makes it enter the key
                 ' only once.
                 Dim l_Timer As New Timer With {.Interval = 20}
                 AddHandler l_Timer.Tick, Sub()
                                              For Each l_Form As Form In Application.OpenForms.Cast(Of Form).ToList
                                                  If TypeOf l_Form Is FrmRegApp And l_Form.Visible And Not l_Clicked Then
                                                      l_Clicked = True
                                                      CType(l_Form, FrmRegApp).TxtKey.Text = "0123456789ABCDEF0123456789ABCDEF01234567"
                                                      CType(l_Form, FrmRegApp).BtnRegister.PerformClick()
                                                  End If
                                              Next
                                          End Sub
                 l_Timer.Start()
                 ' Cancel answers the remaining dialogs; their texts must include the "not valid"
                 ' refusal.
                 Dim l_Texts As List(Of String) = Answering(DialogResult.Cancel, Sub() l_Main.MenuHelpPremiumSubscription.PerformClick())
                 l_Timer.Dispose()
                 Assert.True(l_Clicked)
                 Assert.Contains(l_Texts, Function(t) t.Contains("not valid"))
                 ' "123" is returned when nothing is stored; the check is only that the entered
                 ' key was not saved.
                 Assert.NotEqual("0123456789ABCDEF0123456789ABCDEF01234567", GetSetting(AppGlobalRegEntryKey, "Vars", "rkval", "123"))
                 Assert.Equal(PosIpCtl_2010.MdlMain.PhotoPosProVersionType.Freeware, SoftwareVersionType)
             End Sub)
    End Sub

    <Fact>
    Public Sub HelpLinksOpenAtTheServersAddress()
        OnUI(Sub()
                 Server() : Dim l_Main As FrmMain = MainForm()
                 ' InitURLs built the guide link from the server's root URL.
                 Assert.Equal(l_Server.RootURL & "/PhotoPosPro_FreePhotoEditor_v3/PPP3Help.aspx", ProductUsersGuideURL.LinkURL)
                 Assert.Contains("/PPP3Help.aspx", RUN_URL_GET(ProductUsersGuideURL.LinkURL))
                 ' Opened in the system's browser; with none (Mono here) Process.Start throws.
                 Try
                     ' Only the browser launch may fail; any other exception fails the test.
                     l_Main.MenuHelpUsersGuide.PerformClick()
                 Catch ex As ComponentModel.Win32Exception
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub ZoomCommandsAndTheZoomBoxMoveTogether()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 Dim l_Im As CtlPPPImager = OpenImage(MakeImageFile(Color.Red, ".png", 400, 300))
                 ' Actual size sets 100 %, so one zoom in must pass 100 and two zoom outs must
                 ' fall below it.
                 l_Main.MenuActualSize.PerformClick()
                 l_Main.MenuZoomIn.PerformClick()
                 Assert.True(l_Im.Zoom > 100)
                 ' The zoom box shows the number followed by "%".
                 Assert.Equal(l_Im.Zoom & "%", l_Main.TSDropDownZoom.Text)
                 l_Main.MenuZoomOut.PerformClick() : l_Main.MenuZoomOut.PerformClick()
                 Assert.True(l_Im.Zoom < 100)
                 ' A typed zoom is kept within 10-1600 %.
                 l_Main.TSDropDownZoom.Text = "5000%"
                 ' 5000 % is above the limit, so both the image and the box show 1600.
                 Assert.Equal(1600.0F, l_Im.Zoom)
                 Assert.Equal("1600%", l_Main.TSDropDownZoom.Text)
                 CloseAllImages()
             End Sub)
    End Sub

    <Fact>
    Public Sub UnitsAndGridReachEveryOpenImage()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 Dim l_First As CtlPPPImager = OpenImage(MakeImageFile(Color.Red))
                 Dim l_Second As CtlPPPImager = OpenImage(MakeImageFile(Color.Blue))
                 ' The brush width text is kept so it can be put back in Finally.
                 Dim l_Wi As String = l_Main.TSBtnPaintBrushWi.Text
                 l_Main.MenuUnitsCentimeters.PerformClick()
                 ' The grid state is read before the toggle, so both images must then show its
                 ' opposite.
                 Dim l_Grid As Boolean = l_Main.Properties_ShowGrid
                 ' The lost-focus handler is called directly, since that is where a typed brush
                 ' size is applied and shown again.
                 Dim l_LeaveBrushBox As Action = Sub() GetType(FrmMain).GetMethod("TSBtnPaintBrushWiHe_LostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(l_Main, {l_Main.TSBtnPaintBrushWi, EventArgs.Empty})
                 l_Main.MenuToggleGrid.PerformClick()
                 Try
                     Assert.Equal({EnumUnitsName.Centimeter, EnumUnitsName.Centimeter}, {l_First.Units, l_Second.Units})
                     Assert.Equal("(cm)", l_Main.TSBtnUnits.Text)
                     Assert.Equal({Not l_Grid, Not l_Grid}, {l_First.Switch_ShowGrid, l_Second.Switch_ShowGrid})
                     ' A brush size typed in cm is still shown in cm once its box is left.
                     l_Main.TSBtnPaintBrushWi.Text = "1"
                     l_LeaveBrushBox()
                     ' Still "1" once applied: the size is not redisplayed in pixels.
                     Assert.Equal("1", l_Main.TSBtnPaintBrushWi.Text)
                 Finally
                     ' Units, brush width, which is reapplied in pixels, and the grid are all put
                     ' back before the images close.
                     l_Main.MenuUnitsPixels.PerformClick()
                     l_Main.TSBtnPaintBrushWi.Text = l_Wi
                     l_LeaveBrushBox()
                     l_Main.MenuToggleGrid.PerformClick()
                     CloseAllImages()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub TipOfTheDayShowsTheServersNextTipsAndKeepsThePlaceAndTheStartupChoice()
        OnUI(Sub()
                 Server() : Dim l_Main As FrmMain = MainForm()
                 ' With 6 stored, the window opens at tip 7; Next moves to 8 and stores it.
                 SaveSetting(AppGlobalRegEntryKey, "Vars", "CurTipID", "6")
                 l_Main.MenuTipOfTheDay.PerformClick()
                 ' Last() takes the most recently opened tip window in case another is still open.
                 Dim l_Tip As FrmTipOfTheDay = Application.OpenForms.OfType(Of FrmTipOfTheDay).Last()
                 ' Tip 7 of the server's five is its second; Next shows the third and keeps the place.
                 Assert.StartsWith("Tip 2 of 5 Ctrl+V", l_Tip.TxtTip.Text)
                 l_Tip.BtnNextTip.PerformClick()
                 Assert.StartsWith("Tip 3 of 5 View > Units", l_Tip.TxtTip.Text)
                 Assert.Equal("8", GetSetting(AppGlobalRegEntryKey, "Vars", "CurTipID", "0"))
                 l_Tip.ChkShowOnStartup.Checked = False
                 ' Unchecking writes "0" at once; the default "1" would be read if nothing were
                 ' written. The box is checked again after, restoring the startup choice.
                 Assert.Equal("0", GetSetting(AppGlobalRegEntryKey, "FrmTipOfTheDay", "ShowOnStartup", "1"))
                 l_Tip.ChkShowOnStartup.Checked = True
                 l_Tip.BtnClose.PerformClick()
                 Assert.True(l_Tip.IsDisposed)
             End Sub)
    End Sub

    <Fact>
    Public Sub FreewareMessagesAndBannersComeFromTheServerOnTheirTimers()
        OnUI(Sub()
                 ' The gap of 45 is reloaded into the program before any timer runs.
                 Server().ServerVars("AdsTimeGap") = "45"
                 GetPPP3_ServerVars()
                 Dim l_Main As FrmMain = MainForm()
                 CloseAllImages()
                 OpenImage(MakeImageFile(Color.Red))
                 Dim l_Image As FrmImage = l_Main.GetActiveImageForm()
                 ' The open forms are listed now so the message window can be found later as the
                 ' one form not in this list.
                 Dim l_Forms As New List(Of Form)(Application.OpenForms.Cast(Of Form))
                 ' Starting at message 1 and 10 ms intervals makes both timers fire almost at once
                 ' while PumpUntil processes events.
                 l_Main.MessageRotator.NextAdId = 1
                 l_Main.TimerMessager.Interval = 10
                 l_Main.TimerBaners1.Interval = 10
                 ' One banner round: its first tick puts the next one the program's gap away (a second load would cancel the first).
                 Dim l_OneRound As EventHandler = Sub(s, e) l_Main.TimerBaners1.Interval = BannersTimeGap * 60000
                 AddHandler l_Main.TimerBaners1.Tick, l_OneRound
                 Try
                     ' The second message shows in a window of its own; the next gap is the server's 45 minutes kept to 30.
                     Assert.True(PumpUntil(Function() Application.OpenForms.Cast(Of Form).Except(l_Forms).Any()))
                     ' Single fails if more than one new window opened.
                     Dim l_Message As Form = Application.OpenForms.Cast(Of Form).Except(l_Forms).Single()
                     Assert.Equal("New templates are waiting in File > New.", l_Message.Controls(0).Text)
                     l_Message.Close()
                     Assert.Equal(2, l_Main.MessageRotator.NextAdId)
                     ' The server's 45 minutes are capped at 30, giving 1800000 ms.
                     Assert.Equal(30 * 60000, l_Main.TimerMessager.Interval)
                     ' The banner under the active image is the server's.
                     Assert.True(PumpUntil(Function() l_Image.CtlTorbenixBanner1.Image IsNot Nothing AndAlso l_Image.CtlTorbenixBanner1.Image.Width = 468))
                     Assert.True(l_Image.CtlTorbenixBanner1.Visible)
                     Assert.Equal(New Size(468, 60), l_Image.CtlTorbenixBanner1.Image.Size)
                 Finally
                     RemoveHandler l_Main.TimerBaners1.Tick, l_OneRound
                     ' The banner handler is removed and the interval, the server's gap and the
                     ' program's copy of it are restored for later tests.
                     l_Main.TimerBaners1.Interval = BannersTimeGap * 60000
                     l_Server.ServerVars("AdsTimeGap") = "10"
                     GetPPP3_ServerVars()
                     CloseAllImages()
                 End Try
             End Sub)
    End Sub

End Class
