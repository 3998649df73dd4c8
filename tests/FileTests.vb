Imports Photo_Pos_Pro_3
Imports PosIpCtl_2010
Imports Xunit

''' <summary>The file jobs joined to the menus and the freeware save-size rule.</summary>
Public Class FileTests

    ''' <summary>
    ''' Runs the action while each modal dialog that opens takes the next step: a button's name or
    ''' text is clicked; "=text" fills the dialog's text boxes and confirms (Open/Save/OK). A dialog
    ''' the step does not fit is answered OK; with no step left, Cancel. Returns the dialogs' texts.
    ''' </summary>
    Friend Shared Function Driving(ByVal l_Action As Action, ByVal ParamArray l_Steps() As String) As List(Of String)
        ' Steps are consumed in order, one per dialog they fit; a step that does not fit waits for
        ' a later dialog.
        Dim l_Queue As New Queue(Of String)(l_Steps)
        Dim l_Texts As New List(Of String)
        ' This is a Windows Forms timer, so its ticks run on the UI thread inside a modal dialog's
        ' own message loop, while the action is still blocked in ShowDialog.
        Dim l_Timer As New Timer With {.Interval = 150}
        ' A dialog is acted on once while it shows (its button is clicked after the tick returns, a file
        ' dialog's at once).
        Dim l_Done As New HashSet(Of Form)
        AddHandler l_Timer.Tick, Sub()
                                     ' Forgetting forms that have hidden lets a dialog that is
                                     ' shown again, such as the size-limit dialog after a refused
                                     ' key, take a new step.
                                     l_Done.RemoveWhere(Function(f) Not f.Visible)
                                     ' The forms are copied to a list first, because clicking a
                                     ' button can change Application.OpenForms.
                                     For Each l_Form As Form In Application.OpenForms.Cast(Of Form).ToList
                                         If Not (l_Form.Modal AndAlso l_Form.Visible) OrElse l_Done.Contains(l_Form) Then Continue For
                                         ' Mono's file dialog, at Open or Cancel, waits here for a lock that its thumbnail thread
                                         ' holds while it waits for this thread: its button is clicked at once, holding that lock.
                                         Dim l_Controls As List(Of Control) = AllControls(l_Form)
                                         Dim l_View As Control = l_Controls.FirstOrDefault(Function(c) c.GetType.Name = "MWFFileView")
                                         ' The reflection reads private fields of the file view.
                                         ' When there is no file view, a new object stands in as
                                         ' the lock, so TryEnter always succeeds.
                                         Dim l_Creator As Object = If(l_View Is Nothing, Nothing, l_View.GetType.GetField("thumbCreator", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(l_View))
                                         Dim l_Lock As Object = If(l_Creator Is Nothing, New Object, l_Creator.GetType.GetField("lockobject", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(l_Creator))
                                         ' While the thumbnail thread holds the lock, the dialog
                                         ' is left for a later tick.
                                         If Not Threading.Monitor.TryEnter(l_Lock) Then Continue For
                                         l_Done.Add(l_Form)
                                         Try
                                             Dim l_Field = l_Form.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                             ' The text recorded is "title: message"; forms
                                             ' without a msgbox_text field give "title: ", as with
                                             ' the print test's "Print: ".
                                             l_Texts.Add(l_Form.Text & ": " & If(l_Field Is Nothing, "", CStr(l_Field.GetValue(l_Form))))
                                             Dim l_Step As String = If(l_Queue.Count > 0, l_Queue.Peek, "")
                                             ' An "=" step fits any dialog with a text box or
                                             ' combo box; any other step fits a control whose
                                             ' name, or text without "&", equals it.
                                             Dim l_Fits As Boolean = l_Step <> "" AndAlso If(l_Step.StartsWith("="), l_Controls.Any(Function(c) TypeOf c Is TextBox Or TypeOf c Is ComboBox), l_Controls.Any(Function(c) c.Name = l_Step Or c.Text.Replace("&", "").Trim = l_Step))
                                             ' An unfitting step is not dequeued but is replaced
                                             ' by "OK" for this dialog only; when the queue is
                                             ' empty, l_Step stays "" and later leads to Cancel.
                                             If l_Fits Then l_Queue.Dequeue() Else If l_Step <> "" Then l_Step = "OK"
                                             If l_Step.StartsWith("=") Then
                                                 For Each l_Box As Control In l_Controls.Where(Function(c) TypeOf c Is TextBox Or TypeOf c Is ComboBox)
                                                     ' Every text box and combo box gets the text after
                                                     ' "=", which is how file dialogs receive a whole
                                                     ' path.
                                                     l_Box.Text = l_Step.Substring(1)
                                                 Next
                                                 ' After typing, whichever of Open, Save or OK the
                                                 ' dialog has confirms it.
                                                 l_Step = "Open|Save|OK"
                                             End If
                                             ' A Split on "|" lets one step name several button
                                             ' texts; an empty step matches no button.
                                             Dim l_Button As Button = l_Controls.OfType(Of Button).FirstOrDefault(Function(b) l_Step <> "" And (b.Name = l_Step Or l_Step.Split("|"c).Contains(b.Text.Replace("&", "").Trim)))
                                             ' Continue For inside Try still runs the Finally, so
                                             ' the lock is released after the immediate click.
                                             If l_View IsNot Nothing AndAlso l_Button IsNot Nothing Then l_Button.PerformClick() : Continue For
                                             ' BeginInvoke defers the click until the tick
                                             ' returns. When no button matches, setting
                                             ' DialogResult closes the modal form: Cancel when no
                                             ' steps remain, OK otherwise.
                                             If l_Button IsNot Nothing Then l_Button.BeginInvoke(New Action(AddressOf l_Button.PerformClick)) Else l_Form.DialogResult = If(l_Step = "", DialogResult.Cancel, DialogResult.OK)
                                         Finally
                                             Threading.Monitor.Exit(l_Lock)
                                         End Try
                                     Next
                                 End Sub
        l_Timer.Start()
        Try
            l_Action()
            ' A dialog that opens after the action returns still takes its steps.
            PumpUntil(Function() l_Queue.Count = 0, 5)
        Finally
            ' Disposing the timer stops it from acting on dialogs opened by later tests.
            l_Timer.Dispose()
        End Try
        Return l_Texts
    End Function

    Private Function PixelOf(ByVal l_Imager As CtlPPPImager) As Color
        Using l_Flat As Bitmap = l_Imager.GetEntireImageFlatView
            ' The centre pixel for W x H is (W \ 2, H \ 2). For example, the 12 x 8 file in the
            ' RGB test gives (6,4).
            Return l_Flat.GetPixel(l_Flat.Width \ 2, l_Flat.Height \ 2)
        End Using
    End Function

    ''' <summary>Closes the document window as its tab's Close command does, answering No; returns the dialogs' texts.</summary>
    ''' <summary>Closes the tab as its Close command does, answering No to the save prompt or taking the steps given.</summary>
    Private Function CloseTab(ByVal l_Window As Telerik.WinControls.UI.Docking.DockWindow, ByVal ParamArray l_Steps() As String) As List(Of String)
        ' RadDock's CloseWindow is non-public, so it is invoked by reflection on the main form's
        ' dock with the window to close.
        Dim l_Close As Action = Sub() GetType(Telerik.WinControls.UI.Docking.RadDock).GetMethod("CloseWindow", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(MainForm.Controls("RadDock1"), {l_Window})
        ' Without steps, every dialog gets No; with steps, Driving matches them to dialogs by
        ' button name or text.
        Return If(l_Steps.Length = 0, Answering(DialogResult.No, l_Close), Driving(l_Close, l_Steps))
    End Function

    <Fact>
    Public Sub DroppedFilesOpenAsDocumentsAndRecentFilesAndAMissingOneIsReported()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 CloseAllImages()
                 Dim l_Path As String = MakeImageFile(Color.Blue, ".bmp")
                 ' OnDragDrop is protected, so reflection calls it on the main form as if files
                 ' had been dropped on it.
                 Dim l_Drop As Reflection.MethodInfo = GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                 Dim l_Missing As String = IO.Path.Combine(IO.Path.GetTempPath(), "ppptest_missing.png")
                 l_Drop.Invoke(l_Main, {New DragEventArgs(New DataObject(DataFormats.FileDrop, {l_Path}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
                 Dim l_Imager As CtlPPPImager = WaitForActiveImage(Function(i) i.InEditFilePath = l_Path)
                 Assert.NotNull(l_Imager)
                 Assert.Equal(Color.Blue.ToArgb, PixelOf(l_Imager).ToArgb)
                 ' The entry at index Count, the last, must be the dropped file's path.
                 Assert.Equal(l_Path, PPPSettings.RecentFilesClc(PPPSettings.RecentFilesClc.Count))
                 ' With no steps given, the message dialog is closed with Cancel, but its text is
                 ' still returned for the check.
                 Dim l_Texts As List(Of String) = Driving(Sub() l_Drop.Invoke(l_Main, {New DragEventArgs(New DataObject(DataFormats.FileDrop, {l_Missing}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)}))
                 Assert.Contains(l_Texts, Function(t) t.Contains("File not found: " & l_Missing))
             End Sub)
    End Sub

    <Fact>
    Public Sub SaveAsWritesTheImageToTheChosenFile()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 Dim l_Imager As CtlPPPImager = OpenImage(MakeImageFile(Color.Lime, ".png"))
                 Dim l_Target As String = IO.Path.Combine(IO.Path.GetTempPath(), "ppptest_saveas_" & Guid.NewGuid.ToString("N") & ".jpg")
                 Driving(Sub() l_Main.MenuSaveAs.PerformClick(), "=" & l_Target)
                 Assert.Equal(l_Target, l_Imager.InEditFilePath)
                 Using l_Saved As New Bitmap(l_Target)
                     ' JPEG is lossy, so only near-lime values are checked, not the exact colour.
                     Assert.True(l_Saved.GetPixel(20, 15).G > 240 And l_Saved.GetPixel(20, 15).R < 20)
                 End Using
                 Assert.Equal(l_Target, PPPSettings.RecentFilesClc(PPPSettings.RecentFilesClc.Count))
             End Sub)
    End Sub

    <Fact>
    Public Sub RecentFilesMenuListsTheNewestFirstAndOpensIt()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 CloseAllImages()
                 Dim l_Older As String = MakeImageFile(Color.Red, ".jpg")
                 Dim l_Newest As String = MakeImageFile(Color.Yellow, ".png")
                 PPPSettings.AddRecentFile(l_Older)
                 ' The newest file is added last, so the menu must show it first.
                 PPPSettings.AddRecentFile(l_Newest)
                 ' Opening and closing the File drop-down fills the recent items, whose Tag holds
                 ' each path.
                 l_Main.MenuFile.ShowDropDown()
                 l_Main.MenuFile.HideDropDown()
                 Assert.Equal(l_Newest, l_Main.MenuRecent1.Tag)
                 Assert.Equal(l_Older, l_Main.MenuRecent2.Tag)
                 l_Main.MenuRecent1.PerformClick()
                 Assert.NotNull(WaitForActiveImage(Function(i) i.InEditFilePath = l_Newest))
             End Sub)
    End Sub

    ''' <summary>
    ''' Mono's clipboard carries no images, so only the empty-clipboard branch can be driven here.
    ''' </summary>
    <Fact>
    Public Sub PasteAsNewImageSaysWhenTheClipboardHoldsNoImage()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 Clipboard.Clear()
                 ' The main form is told of the cleared clipboard, so it can disable the paste
                 ' item.
                 l_Main.ClipBoardChanged()
                 Assert.False(l_Main.MenuPasteAsNewImage.Enabled)
                 ' The method is called directly because its menu item is disabled. The
                 ' empty-clipboard message shows in a dialog.
                 Assert.Contains(Driving(Sub() l_Main.CreateNewPasteBasedImageFile()), Function(t) t.Contains("The clipboard holds no image."))
             End Sub)
    End Sub

    <Fact>
    Public Sub ClearClipboardDropsTheCopiedPixelsSoNothingIsPasted()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 CloseAllImages()
                 Dim l_Imager As CtlPPPImager = OpenImage(MakeImageFile(Color.Navy))
                 l_Main.MenuCopy.PerformClick()
                 ' The paste items also ask the clipboard for an image, which Mono's never holds (README): they are switched on here.
                 l_Main.MenuPasteIntoCurrentImage.Enabled = True
                 l_Main.MenuPasteIntoCurrentImage.PerformClick()
                 ' The paste adds the copied pixels as a second layer.
                 Assert.Equal(2, l_Imager.Layers.Count)
                 l_Main.MenuClearClipboard.PerformClick()
                 l_Main.MenuPasteIntoCurrentImage.Enabled = True
                 l_Main.MenuPasteIntoCurrentImage.PerformClick()
                 ' After Clear Clipboard, pasting adds no layer, so the count stays at 2.
                 Assert.Equal(2, l_Imager.Layers.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub SplitToRGBThenCombineGivesTheColourBack()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 CloseAllImages()
                 Dim l_Color As Color = Color.FromArgb(200, 100, 50)
                 Dim l_Imager As CtlPPPImager = OpenImage(MakeImageFile(l_Color, ".png", 12, 8))
                 l_Main.MenuSplittoRGB.PerformClick()
                 ' The channel images are gray. The blue one is found by its centre red of 50,
                 ' from the colour (200,100,50).
                 Dim l_Blue As CtlPPPImager = WaitForActiveImage(Function(i) i IsNot l_Imager AndAlso PixelOf(i).R = 50)
                 Assert.NotNull(l_Blue)
                 Assert.Equal(Color.FromArgb(50, 50, 50).ToArgb, PixelOf(l_Blue).ToArgb)
                 l_Main.MenuCombineFromRGB.PerformClick()
                 ' After combining, the new active image is any one other than the blue channel.
                 Dim l_Combined As CtlPPPImager = WaitForActiveImage(Function(i) i IsNot l_Blue)
                 ' The file is PNG, so the colour must come back exactly through split and
                 ' combine.
                 Assert.Equal(l_Color.ToArgb, PixelOf(l_Combined).ToArgb)
             End Sub)
    End Sub

    <Fact>
    Public Sub SaveOfAnImageOverTheFreewareLimitIsBlockedWhenTheDialogIsCancelled()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 ' The width is 10 pixels over the freeware limit.
                 Dim l_Path As String = MakeImageFile(Color.White, ".png", Freeware_MaxSaveWiHe + 10, 20)
                 Dim l_Imager As CtlPPPImager = OpenImage(l_Path)
                 ' The flip marks the image as changed, so Save has something to write.
                 l_Main.MenuFlipH_AllLayers.PerformClick()
                 Dim l_Written As Date = IO.File.GetLastWriteTime(l_Path)
                 Assert.Contains(Driving(Sub() l_Main.MenuSave.PerformClick(), "CtlPosCancelBtn1"), Function(t) t.StartsWith("File Size Limit Exceeded"))
                 Assert.True(l_Imager.ImageChangedSinceLastSave)
                 ' An unchanged write time shows that the cancelled save wrote nothing to the
                 ' file.
                 Assert.Equal(l_Written, IO.File.GetLastWriteTime(l_Path))
             End Sub)
    End Sub

    <Fact>
    Public Sub FreewareSizeRuleAllowsSmallImagesResizesOnRequestAndRefusesTheKey()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 Assert.Equal(PosIpCtl_2010.MdlMain.PhotoPosProVersionType.Freeware, SoftwareVersionType)
                 ' A width exactly at the limit is allowed: no dialog opens, and the call returns
                 ' False.
                 OpenImage(MakeImageFile(Color.Gray, ".png", Freeware_MaxSaveWiHe, 10))
                 ' Starting at True proves that the call really set l_Result to False.
                 Dim l_Result As Boolean = True
                 Assert.Empty(Driving(Sub() l_Result = l_Main.FreewareFileSizeLimitExceed(True)))
                 Assert.False(l_Result)

                 Dim l_Imager As CtlPPPImager = OpenImage(MakeImageFile(Color.Gray, ".png", Freeware_MaxSaveWiHe * 2, 100))
                 ' A key is asked for, the server refuses it (its reply is shown) and the dialog comes back; Cancel then blocks.
                 Dim l_Texts As List(Of String) = Driving(Sub() l_Result = l_Main.FreewareFileSizeLimitExceed(True), "BtnGetFreeSaveKey", "=12ab345", "CtlPosCancelBtn1")
                 Assert.True(l_Result)
                 Assert.Equal(2, l_Texts.Where(Function(t) t.StartsWith("File Size Limit Exceeded")).Count)
                 ' Cancel blocks the save without resizing.
                 Assert.Equal(Freeware_MaxSaveWiHe * 2, l_Imager.ActiveFrameWidthPx)

                 Driving(Sub() l_Result = l_Main.FreewareFileSizeLimitExceed(True), "BtnResizeAndSave")
                 Assert.False(l_Result)
                 ' The resize keeps the aspect ratio: 2 x limit by 100 becomes limit by 50.
                 Assert.Equal(New Size(Freeware_MaxSaveWiHe, 50), New Size(l_Imager.ActiveFrameWidthPx, l_Imager.ActiveFrameHeightPx))
                 ' The resized copy is saved under a name starting with "resized_".
                 Assert.StartsWith("resized_", IO.Path.GetFileName(l_Imager.PPPImgActiveFilePath))
             End Sub)
    End Sub

    <Fact>
    Public Sub ResizeAndSaveOfAnUntitledImageGoesOnToSaveAs()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 OpenImage(MakeImageFile(Color.Gray, ".png", Freeware_MaxSaveWiHe * 2, 40))
                 ' Split to RGB opens the channels as untitled images.
                 l_Main.MenuSplittoRGB.PerformClick()
                 Assert.NotNull(WaitForActiveImage(Function(i) i.InEditFilePath = "Untitled"))
                 ' Save As opens in the folder last saved to: one of the test's own.
                 Dim l_Target As String = IO.Path.Combine(DialogFolder(l_Main, "LastSaveImageDialogPath"), "resized.png")
                 ' Resize-and-save of an untitled image continues into Save As, where the typed
                 ' path is confirmed.
                 Driving(Sub() l_Main.MenuSave.PerformClick(), "BtnResizeAndSave", "=" & l_Target)
                 ' The file's bytes are read into a stream, so the bitmap does not hold the file
                 ' open.
                 Using l_Saved As New Bitmap(New IO.MemoryStream(IO.File.ReadAllBytes(l_Target)))
                     ' 2 x limit by 40 halves to limit by 20.
                     Assert.Equal(New Size(Freeware_MaxSaveWiHe, 20), l_Saved.Size)
                 End Using
                 CloseAllImages()
             End Sub)
    End Sub

    <Fact>
    Public Sub SaveAsTextureLandsInTheTextureFolder()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 OpenImage(MakeImageFile(Color.Orange, ".png"))
                 Dim l_Name As String = "ppptest_" & Guid.NewGuid.ToString("N")
                 Dim l_Path As String = PosIpCtl_2010.MdlMain.AppTexturePath & "\" & l_Name & ".bmp"
                 ' Only the name is typed; the .bmp file is expected in the texture folder.
                 Driving(Sub() l_Main.MenuSaveasBitmapTexture.PerformClick(), "=" & l_Name)
                 Using l_Saved As New Bitmap(New IO.MemoryStream(IO.File.ReadAllBytes(l_Path)))
                     Assert.Equal(Color.Orange.ToArgb, l_Saved.GetPixel(20, 15).ToArgb)
                 End Using
                 IO.File.Delete(l_Path)
             End Sub)
    End Sub

    <Fact>
    Public Sub FilePasswordIsAskedForWhenTheSavedFileIsOpenedAgain()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 CloseAllImages()
                 Dim l_Path As String = MakeImageFile(Color.Teal, ".png")
                 OpenImage(l_Path)
                 Driving(Sub() l_Main.MenuSetFilePassword.PerformClick(), "=secret")
                 l_Main.MenuSave.PerformClick()
                 CloseAllImages()
                 ' A wrong password must give the "Unable to open" message rather than the
                 ' picture.
                 Assert.Contains(Driving(Sub() l_Main.OpenImageFromFile(l_Path, False), "=wrong"), Function(t) t.Contains("Unable to open"))
                 Driving(Sub() l_Main.OpenImageFromFile(l_Path, False), "=secret")
                 ' With the right password, the saved teal picture opens.
                 Assert.Equal(Color.Teal.ToArgb, PixelOf(WaitForActiveImage(Function(i) i.InEditFilePath = l_Path)).ToArgb)
             End Sub)
    End Sub

    <Fact>
    Public Sub AfterAFocusMoveOrATabClosedTheShownImageIsActiveAndAChangedOnePrompts()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 CloseAllImages()
                 Dim l_A As CtlPPPImager = OpenImage(MakeImageFile(Color.Red))
                 l_Main.MenuFlipH_AllLayers.PerformClick()
                 Dim l_PathB As String = MakeImageFile(Color.Blue)
                 Dim l_B As CtlPPPImager = OpenImage(l_PathB)
                 l_Main.MenuFlipH_AllLayers.PerformClick()
                 Dim l_Dock As Telerik.WinControls.UI.Docking.RadDock = CType(l_Main.Controls("RadDock1"), Telerik.WinControls.UI.Docking.RadDock)
                 Dim l_TabOf As Func(Of CtlPPPImager, Telerik.WinControls.UI.Docking.DockWindow) = Function(i) l_Dock.DockWindows.First(Function(w) w.Contains(i))
                 ' Tab A is clicked and the layers panel takes the focus at once.
                 l_Dock.ActiveWindow = l_TabOf(l_A)
                 ' Moving the focus to the layers panel must not change which image is active.
                 l_Main.CtlLayersManage1.Focus()
                 WaitForDocumentsShown()
                 Assert.Same(l_A, l_Main.ActiveCtlPPPImage)
                 ' Closing A's tab answers No to its save prompt, so A's change is discarded.
                 CloseTab(l_TabOf(l_A))
                 WaitForDocumentsShown()
                 Assert.Same(l_B, l_Main.ActiveCtlPPPImage)
                 l_Main.MenuFlipH_AllLayers.PerformClick()
                 ' The history panel's list must hold B's steps, showing that the panels follow
                 ' the new active image.
                 Assert.Equal(l_B.HistoryStepsNames.Length, AllControls(l_Main.CtlHistoryManage1).OfType(Of ListBox).First.Items.Count)
                 ' The home page is shown and closed: B, then the only tab, is closed last.
                 l_Main.MenuHome.PerformClick()
                 WaitForDocumentsShown()
                 ' The home page's dock window is found by the prefix of its name.
                 CloseTab(l_Dock.DockWindows.First(Function(w) w.Name.StartsWith("FrmHomeScreen")))
                 WaitForDocumentsShown()
                 ' B was changed, so closing its tab prompts with its file name; the prompt is
                 ' answered No.
                 Assert.Contains(CloseTab(l_TabOf(l_B)), Function(t) t.Contains(IO.Path.GetFileName(l_PathB) & " has been modified"))
                 WaitForDocumentsShown()
                 Assert.Null(l_Main.ActiveCtlPPPImage)
                 ' The home page is shown again, so later tests start from that screen.
                 l_Main.MenuHome.PerformClick()
             End Sub)
    End Sub

    <Fact>
    Public Sub AChangedUntitledImageIsNamedInItsTabAndItsPrompt()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 CloseAllImages()
                 Answering(DialogResult.OK, Sub() l_Main.MenuNewBlankImage.PerformClick())
                 Dim l_Img As CtlPPPImager = WaitForActiveImage(Function(i) True)
                 ' The flip marks the untitled image as changed, so closing its tab prompts.
                 l_Main.MenuFlipH_AllLayers.PerformClick()
                 Dim l_Tab As Telerik.WinControls.UI.Docking.DockWindow = CType(l_Main.Controls("RadDock1"), Telerik.WinControls.UI.Docking.RadDock).DockWindows.First(Function(w) w.Contains(l_Img))
                 Assert.Equal("Untitled", l_Tab.Text)
                 ' Yes, then Cancel in the Save As that follows, keeps the image and its tab.
                 CloseTab(l_Tab, "Yes", "Cancel")
                 ' The image is not disposed, so the cancelled Save As kept the tab open.
                 Assert.False(l_Img.IsDisposed)
                 ' The second close answers No, and the prompt names the image as "Untitled".
                 Assert.Contains(CloseTab(l_Tab), Function(t) t.Contains(": Untitled has been modified"))
             End Sub)
    End Sub

#Region "Menu file jobs"

    ''' <summary>
    ''' A new folder of the test's own, set as the folder the file dialogs of the FrmMain field
    ''' (last open or save folder) start in: Mono's dialog loses a typed name while it lists a
    ''' folder as large as the temp folder.
    ''' </summary>
    Private Shared Function DialogFolder(ByVal l_Main As FrmMain, ByVal l_Field As String) As String
        ' A GUID-named folder under temp gives each test its own empty folder.
        Dim l_Folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "ppptest_" & Guid.NewGuid.ToString("N"))).FullName
        ' The FrmMain field is non-public, so it is set by reflection.
        GetType(FrmMain).GetField(l_Field, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(l_Main, l_Folder)
        Return l_Folder
    End Function

    <Fact>
    Public Sub NewBlankImageTakesTheTypedSizeAndAMistakenOneTheFieldsLeast()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 CloseAllImages()
                 ' l_Typing builds a handler that types the three strings into the dialog's first
                 ' three NumericUpDown fields, in order.
                 Dim l_Typing As Func(Of String(), Action(Of Form)) = Function(v) Sub(f)
                                                                                     Dim l_Fields As List(Of NumericUpDown) = AllControls(f).OfType(Of NumericUpDown).ToList
                                                                                     For i As Integer = 0 To 2 : l_Fields(i).Text = v(i) : Next
                                                                                 End Sub
                 ' Typing 300, 200 and 150 gives a 300 x 200 white image at 150 DPI.
                 Answering(DialogResult.OK, Sub() l_Main.MenuNewBlankImage.PerformClick(), , l_Typing({"300", "200", "150"}))
                 Dim l_Img As CtlPPPImager = WaitForActiveImage(Function(i) True)
                 Assert.Equal(New Size(300, 200), New Size(l_Img.ActiveFrameWidthPx, l_Img.ActiveFrameHeightPx))
                 Assert.Equal(150.0F, l_Img.DPI)
                 Assert.Equal(Color.White.ToArgb, PixelOf(l_Img).ToArgb)
                 Answering(DialogResult.OK, Sub() l_Main.TSMenuNewBlankImage.PerformClick(), , l_Typing({"0", "abc", "96"}))
                 ' The second image is told apart from the first by its width not being 300.
                 l_Img = WaitForActiveImage(Function(i) i.ActiveFrameWidthPx <> 300)
                 ' The typed 0 width gives 1, and the unreadable height gives 600.
                 Assert.Equal(New Size(1, 600), New Size(l_Img.ActiveFrameWidthPx, l_Img.ActiveFrameHeightPx))
                 CloseAllImages()
             End Sub)
    End Sub

    <Fact>
    Public Sub OpenDialogOpensTheChosenFileAndKeepsItsFolder()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 Dim l_Path As String = IO.Path.Combine(DialogFolder(l_Main, "LastOpenImageDialogPath"), "purple.png")
                 ' The generated file is moved into the dialog folder, so the typed path lies
                 ' inside it.
                 IO.File.Move(MakeImageFile(Color.Purple), l_Path)
                 Driving(Sub() l_Main.MenuOpenFile.PerformClick(), "=" & l_Path)
                 Assert.Equal(Color.Purple.ToArgb, PixelOf(WaitForActiveImage(Function(i) i.InEditFilePath = l_Path)).ToArgb)
                 ' The Open dialog stores the folder of the opened file as its last path.
                 Assert.Equal(IO.Path.GetDirectoryName(l_Path), GetSetting(GlblSavePropertiesKey1, "CtlCustFileDlg", "LastPath", ""))
             End Sub)
    End Sub

    <Fact>
    Public Sub OpenFromURLDownloadsTheImageAndListsTheAddress()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 ' The address points to the test web server, so no outside network is needed.
                 Dim l_URL As String = WebTests.Server().RootURL & "/PhotoPosPro_FreePhotoEditor_v3/cgi-bin/PXBStock/Images/red-apple-fruit.png"
                 Answering(DialogResult.OK, Sub() l_Main.MenuOpenFromURL.PerformClick(), l_URL)
                 Dim l_Img As CtlPPPImager = WaitForActiveImage(Function(i) i.ActiveFrameWidthPx = 320)
                 Assert.Equal(240, l_Img.ActiveFrameHeightPx)
                 ' The downloaded image must be 320 x 240 with a red top-left pixel, and its
                 ' address becomes the newest recent entry.
                 Assert.Equal(Color.Red.ToArgb, ToolsTests.Pixel(l_Img, 0, 0).ToArgb)
                 Assert.Equal(l_URL, PPPSettings.RecentFilesClc(PPPSettings.RecentFilesClc.Count))
             End Sub)
    End Sub

    <Fact>
    Public Sub SaveWritesTheChangedImageToItsFile()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 Dim l_Path As String = MakeImageFile(Color.Red)
                 Dim l_Img As CtlPPPImager = OpenImage(l_Path)
                 ' The negative of red (255,0,0) is cyan (0,255,255), which the saved file must
                 ' then hold.
                 l_Main.MenuNegative.PerformClick()
                 l_Main.MenuSave.PerformClick()
                 Assert.False(l_Img.ImageChangedSinceLastSave)
                 Using l_Saved As New Bitmap(New IO.MemoryStream(IO.File.ReadAllBytes(l_Path)))
                     Assert.Equal(Color.Cyan.ToArgb, l_Saved.GetPixel(20, 15).ToArgb)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub SaveForWebWritesAJpegCopyAndTellsItsSize()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 Dim l_Path As String = MakeImageFile(Color.Blue)
                 Dim l_Img As CtlPPPImager = OpenImage(l_Path)
                 Dim l_Target As String = IO.Path.Combine(DialogFolder(l_Main, "LastSaveImageDialogPath"), "web.jpg")
                 ' The steps are the quality typed into the first dialog, then the target path.
                 Dim l_Texts As List(Of String) = Driving(Sub() l_Main.MenuSaveAsForWeb.PerformClick(), "=90", "=" & l_Target)
                 ' The size is the file length in KB, rounded up. For example, 1500 bytes gives 2
                 ' KB.
                 Assert.Contains(l_Texts, Function(t) t.EndsWith("Saved web.jpg: " & Math.Ceiling(FileLen(l_Target) / 1024) & " KB"))
                 Using l_Saved As New Bitmap(New IO.MemoryStream(IO.File.ReadAllBytes(l_Target)))
                     Assert.Equal(Imaging.ImageFormat.Jpeg.Guid, l_Saved.RawFormat.Guid)
                     Assert.True(l_Saved.GetPixel(20, 15).B > 230 And l_Saved.GetPixel(20, 15).R < 25)
                 End Using
                 ' Save for Web writes a copy, so the image keeps its original path.
                 Assert.Equal(l_Path, l_Img.InEditFilePath)
             End Sub)
    End Sub

    <Fact>
    Public Sub BatchConvertsTheChosenFilesIntoTheBatchFolder()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 Dim l_Folder As String = DialogFolder(l_Main, "LastOpenImageDialogPath")
                 Dim l_File As String = IO.Path.Combine(l_Folder, "one.png")
                 IO.File.Move(MakeImageFile(Color.Green), l_File)
                 ' No script (Cancel in its dialog): the files are only converted.
                 Dim l_Texts As List(Of String) = Driving(Sub() l_Main.MenuBatch.PerformClick(), "=" & l_File, "Cancel", "=bmp")
                 ' The converted files go into a Batch subfolder of the source folder.
                 Assert.Contains(l_Texts, Function(t) t.EndsWith("1 of 1 files saved into " & l_Folder & "\Batch"))
                 Using l_Saved As New Bitmap(New IO.MemoryStream(IO.File.ReadAllBytes(IO.Path.Combine(l_Folder, "Batch", "one.bmp"))))
                     Assert.Equal(Imaging.ImageFormat.Bmp.Guid, l_Saved.RawFormat.Guid)
                     Assert.Equal(Color.Green.ToArgb, l_Saved.GetPixel(20, 15).ToArgb)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub ScanFromTheSelectedSourceOpensThePageAtTheTypedResolution()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 Driving(Sub() l_Main.MenuSelectTwainSource.PerformClick(), "Select")
                 ' The chosen source is stored in the settings under FrmMain's TwainSource.
                 Assert.Equal("Test Page Scanner", GetSetting(AppGlobalRegEntryKey, "FrmMain", "TwainSource", ""))
                 Assert.Contains(Driving(Sub() l_Main.MenuScan.PerformClick(), "=20"), Function(t) t.StartsWith("Scan - Test Page Scanner"))
                 Dim l_Img As CtlPPPImager = WaitForActiveImage(Function(i) i.DPI = 20)
                 ' 170 / 20 = 8.5 and 220 / 20 = 11, so the page measures 8.5 x 11 inches at the
                 ' typed 20 DPI.
                 Assert.Equal(New Size(170, 220), New Size(l_Img.ActiveFrameWidthPx, l_Img.ActiveFrameHeightPx))
             End Sub)
    End Sub

    ''' <summary>This machine has no printer: each print ends at the printing message after its dialogs.</summary>
    <Fact>
    Public Sub PrintPageSetupAndPosterShowThePrintDialogThenPrint()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 OpenImage(MakeImageFile(Color.Red))
                 ' Without a printer, every print records its dialog's title, then the printing
                 ' error.
                 Dim l_Printed As String() = {"Print: ", "PhotoPosPro3: Unable to print: No printers are installed."}
                 Assert.Equal(l_Printed, Driving(Sub() l_Main.MenuPrint.PerformClick(), "OK"))
                 Assert.Equal(l_Printed, Driving(Sub() l_Main.MenuPrintPageSetup.PerformClick(), "OK"))
                 ' The poster first asks for a count, here 2, then prints like the others.
                 Assert.Equal({"Print Poster: "}.Concat(l_Printed), Driving(Sub() l_Main.MenuPrintPoster.PerformClick(), "=2", "OK"))
                 ' A count of 0 ends the poster job at its own dialog, with nothing printed.
                 Assert.Equal({"Print Poster: "}, Driving(Sub() l_Main.MenuPrintPoster.PerformClick(), "=0"))
             End Sub)
    End Sub

    <Fact>
    Public Sub DragFileModeAddsTheDroppedFileAsALayerOrOpensItAsANewImage()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 ' The current mode is saved, so it can be restored at the end for later tests.
                 Dim l_Mode As CtlPPPImager.DragIntoNoneEmptyControlMode = l_Main.Properties_DragOnNoneEmptyControlMode
                 Dim l_Img As CtlPPPImager = OpenImage(MakeImageFile(Color.Red))
                 Dim l_Blue As String = MakeImageFile(Color.Blue)
                 ' The file is dropped on the imager itself, not on the main form, so the drag
                 ' mode decides what happens.
                 Dim l_Drop As Action = Sub() GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l_Img, {New DragEventArgs(New DataObject(DataFormats.FileDrop, {l_Blue}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
                 l_Main.RadMenuViewDragFileModeAddIntoCurrentImage.PerformClick()
                 l_Drop()
                 Assert.Equal(2, l_Img.Layers.Count)
                 ' In add-into mode, the blue file becomes a second layer that shows on top.
                 Assert.Equal(Color.Blue.ToArgb, PixelOf(l_Img).ToArgb)
                 l_Main.RadMenuDragFileModeCreateAsNewImage.PerformClick()
                 l_Drop()
                 Assert.NotNull(WaitForActiveImage(Function(i) i.InEditFilePath = l_Blue))
                 ' In new-image mode, the drop opens a separate image and leaves the red one's
                 ' layers unchanged.
                 Assert.Equal(2, l_Img.Layers.Count)
                 l_Main.Properties_DragOnNoneEmptyControlMode = l_Mode
             End Sub)
    End Sub

    <Fact>
    Public Sub ExitAsksToSaveTheChangedImagesCancelStaysAndYesSaves()
        ' The file is made before OnUI, since its path is needed both inside and after the UI
        ' work.
        Dim l_Path As String = MakeImageFile(Color.Red)
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 CloseAllImages()
                 OpenImage(l_Path)
                 l_Main.MenuNegative.PerformClick()
                 Answering(DialogResult.OK, Sub() l_Main.MenuNewBlankImage.PerformClick())
                 WaitForActiveImage(Function(i) i.InEditFilePath = "Untitled")
                 l_Main.MenuNegative.PerformClick()
                 ' The prompt names the changed file; the Cancel step stops the exit, so the main
                 ' form stays.
                 Assert.Contains(Driving(Sub() l_Main.MenuEndProgram.PerformClick(), "Yes", "Cancel"), Function(t) t.Contains(IO.Path.GetFileName(l_Path) & " has been modified"))
                 Assert.False(l_Main.IsDisposed)
                 ' Yes saves the file; for the untitled image Yes leads to Save As, whose Cancel stays too.
                 Assert.Contains(Driving(Sub() l_Main.MenuEndProgram.PerformClick(), "Yes", "Yes", "Yes", "Cancel"), Function(t) t.Contains("Untitled has been modified"))
                 Assert.False(l_Main.IsDisposed)
                 Using l_Saved As New Bitmap(New IO.MemoryStream(IO.File.ReadAllBytes(l_Path)))
                     ' The red file was negated, so the saved file must hold cyan.
                     Assert.Equal(Color.Cyan.ToArgb, l_Saved.GetPixel(20, 15).ToArgb)
                 End Using
                 CloseAllImages()
                 ' With no images open, Yes to the exit question closes and disposes the main
                 ' form.
                 Answering(DialogResult.Yes, Sub() l_Main.MenuEndProgram.PerformClick())
                 Assert.True(l_Main.IsDisposed)
             End Sub)
        ' The program's end is awaited outside OnUI, after the UI code has returned.
        Assert.True(WaitForProgramEnd())
    End Sub

#End Region

End Class
