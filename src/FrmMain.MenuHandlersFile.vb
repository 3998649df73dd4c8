Imports Telerik.WinControls
Imports Telerik.WinControls.UI.Docking
Imports PosIpCtl_2010

Partial Public Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

#Region "Main Menu File: home, open, recent files"
    ''' <summary>
    ''' Brings the home page tab to the front; when it was closed, a new one is docked as at start.
    ''' </summary>
    Private Sub MenuHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHome.Click, TSBtnHome.Click
        ' Looks up the docking host by its control name. CType of Nothing stays Nothing, so when
        ' there is no "RadDock1" the search is skipped and a new home screen is created.
        Dim l_RadDock As RadDock = CType(Me.Controls("RadDock1"), RadDock)
        If l_RadDock IsNot Nothing Then
            For Each l_Window As DockWindow In l_RadDock.DockWindows
                ' The home screen's dock window is recognised by this generated name. Activating
                ' it and leaving keeps a second home tab from being created.
                If l_Window.Name = "FrmHomeScreen~!~DockContainer" Then
                    l_RadDock.ActiveWindow = l_Window
                    Exit Sub
                End If
            Next
        End If
        Dim l_FrmHomeScreen As New FrmHomeScreen
        ' MdiParent is set and LoadHomeScreen receives this main form before Show, so the child is
        ' filled before it appears.
        l_FrmHomeScreen.MdiParent = Me
        l_FrmHomeScreen.LoadHomeScreen(Me)
        l_FrmHomeScreen.Show()
    End Sub

    Private Sub MenuOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOpenFile.Click, TSOpenFile.Click
        OpenImageFromFile_ViaFileOpenDialog()
    End Sub

    Private Sub MenuOpenFromURL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOpenFromURL.Click, TSOpenFromURL.Click
        OpenFromURLViaInterface()
    End Sub

    Private Sub MenuOpenFreeImageStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOpenFreeImageStock.Click, TSOpenFreeImageStock.Click
        Dim l_FrmDownloadPXBimage As New FrmDownloadPXBimage
        l_FrmDownloadPXBimage.SearchPXBstock(Me, False)
    End Sub

    ''' <summary>
    ''' MenuRecent1 is the newest of the recent files; items without a file are hidden.
    ''' </summary>
    Private Sub MenuFile_DropDownOpening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MenuFile.DropDownOpening
        ' The four fixed menu items are mapped onto the tail of the recent-files collection, which
        ' is indexed from 1, as the >= 1 test assumes.
        Dim l_Items() As Telerik.WinControls.UI.RadMenuItem = {MenuRecent1, MenuRecent2, MenuRecent3, MenuRecent4}
        For l_Cntr As Integer = 0 To UBound(l_Items)
            ' The index counts down from the end. With 6 entries the items get 6, 5, 4, 3. With 2
            ' entries they get 2, 1, 0, -1, so the last two items are collapsed.
            Dim l_Index As Integer = PPPSettings.RecentFilesClc.Count - l_Cntr
            With l_Items(l_Cntr)
                ' When the recent-files switch is off, every item is collapsed even if the
                ' collection has entries.
                If SwitchProperties_RecentFilesListEnabled And l_Index >= 1 Then
                    .Tag = PPPSettings.RecentFilesClc(l_Index)
                    ' The caption shows the position and only the file name, while Tag keeps the
                    ' full path or address that MenuRecent_Click opens.
                    .Text = (l_Cntr + 1) & "  " & FileIO.FileSystem.GetName(.Tag)
                    .Visibility = ElementVisibility.Visible
                Else
                    ' An empty Tag makes a click on a hidden item leave at the empty check in
                    ' MenuRecent_Click.
                    .Tag = ""
                    .Visibility = ElementVisibility.Collapsed
                End If
            End With
        Next
        ' Indexes count down from Count, so MenuRecent1 is visible exactly when any recent item
        ' is. The separator therefore appears only when there is at least one entry.
        MenuFileRectensSeparator1.Visibility = MenuRecent1.Visibility
    End Sub

    ''' <summary>
    ''' A recent file that is an address is downloaded again; a file that is gone leaves the list.
    ''' </summary>
    Private Sub MenuRecent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRecent1.Click, MenuRecent2.Click, MenuRecent3.Click, MenuRecent4.Click
        ' sender is an Object, so Tag is read late-bound.
        Dim l_FilePath As String = sender.Tag
        If l_FilePath = "" Then Exit Sub
        ' LCase makes the test case-insensitive. Any entry beginning with "http", including
        ' "https", goes to the URL loader rather than the file check.
        If LCase(l_FilePath).StartsWith("http") Then
            LoadImageFromURL(l_FilePath, True)
        ElseIf FileIO.FileSystem.FileExists(l_FilePath) Then
            OpenImageFromFile(l_FilePath, True)
        Else
            MsgBox("File not found: " & l_FilePath & vbCrLf & "It is removed from the recent files.")
            ' The loop runs backwards so that removing an entry does not shift the indexes still
            ' to be visited. With matches at 2 and 4, entry 4 goes first and entry 2 is still at
            ' 2. Every duplicate of the path is removed.
            For l_Cntr As Integer = PPPSettings.RecentFilesClc.Count To 1 Step -1
                If PPPSettings.RecentFilesClc(l_Cntr) = l_FilePath Then PPPSettings.RecentFilesClc.Remove(l_Cntr)
            Next
        End If
    End Sub
#End Region

#Region "Main Menu File: save"
    ''' <summary>
    ''' Every save runs the freeware size rule first, as the close prompts do: True blocks it.
    ''' </summary>
    Private Sub MenuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSave.Click, TSBtnSave.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ' A True result means the size rule refused the save, so nothing is written.
        If FreewareFileSizeLimitExceed(True) Then Exit Sub
        SaveImage()
    End Sub

    Private Sub MenuSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSaveAs.Click, TSBtnSaveAs.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        If FreewareFileSizeLimitExceed(True) Then Exit Sub
        SaveImageAs()
    End Sub

    ''' <summary>
    ''' Saves a JPEG copy at the asked quality; the image keeps its own file. The size is reported.
    ''' </summary>
    Private Sub MenuSaveAsForWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSaveAsForWeb.Click
        Dim l_Imager As CtlPPPImager = ActiveCtlPPPImage
        If l_Imager Is Nothing Then Exit Sub
        If FreewareFileSizeLimitExceed(True) Then Exit Sub
        ' InputBox returns "" on Cancel, and Val of that, or of any text that is not a number, is
        ' 0, which the range check rejects. Val("85.6") is stored as 86.
        Dim l_Quality As Integer = Val(InputBox("JPEG quality (1 - 100):", "Save For Web", "80"))
        If l_Quality < 1 Or l_Quality > 100 Then Exit Sub
        ' The dialog starts in the last folder saved to, which is updated only after a successful
        ' write below.
        Dim l_Dlg As New SaveFileDialog With {.InitialDirectory = LastSaveImageDialogPath, .Filter = "JPEG|*.jpg"}
        ' The suggested name keeps the base name of the image's file and adds "_web". For example,
        ' "photo.png" becomes "photo_web.jpg".
        l_Dlg.FileName = IO.Path.GetFileNameWithoutExtension(l_Imager.InEditFilePath) & "_web.jpg"
        If l_Dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        Try
            ' JPEG stores no alpha, so the flattened view is drawn onto an opaque white 24-bit
            ' canvas and transparent areas come out white. Both bitmaps are disposed when the
            ' Using block ends.
            Using l_Flat As Bitmap = l_Imager.GetEntireImageFlatView, l_Out As New Bitmap(l_Flat.Width, l_Flat.Height, Imaging.PixelFormat.Format24bppRgb)
                Using g As Graphics = Graphics.FromImage(l_Out)
                    g.Clear(Color.White)
                    g.DrawImageUnscaled(l_Flat, 0, 0)
                End Using
                Dim l_Params As New Imaging.EncoderParameters(1)
                ' The GDI+ JPEG quality parameter takes a 64-bit value, hence the CLng.
                l_Params.Param(0) = New Imaging.EncoderParameter(Imaging.Encoder.Quality, CLng(l_Quality))
                ' The JPEG encoder is found by its format GUID. If none were found, First would
                ' throw, and the Catch below reports it.
                l_Out.Save(l_Dlg.FileName, Imaging.ImageCodecInfo.GetImageEncoders.First(Function(c) c.FormatID = Imaging.ImageFormat.Jpeg.Guid), l_Params)
            End Using
            LastSaveImageDialogPath = FileIO.FileSystem.GetParentPath(l_Dlg.FileName)
            ' The size is rounded up to whole kilobytes: 150,001 bytes is 146.5 KB, shown as 147
            ' KB.
            MsgBox("Saved " & FileIO.FileSystem.GetName(l_Dlg.FileName) & ": " & Math.Ceiling(FileLen(l_Dlg.FileName) / 1024) & " KB")
        Catch ex As Exception
            ' On any failure the remembered save folder is left unchanged.
            MsgBox("Unable to save " & l_Dlg.FileName & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The password protects the file from its next save on; an empty answer removes it.
    ''' </summary>
    Private Sub MenuSetFilePassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSetFilePassword.Click
        Dim l_Imager As CtlPPPImager = ActiveCtlPPPImage
        If l_Imager Is Nothing Then Exit Sub
        ' InputBox returns "" both for Cancel and for an empty answer, so Cancel is treated as a
        ' request to remove the password.
        Dim l_Password As String = InputBox("Password for the image file (it is protected from its next save on):", "Set File Password", "")
        If l_Password = "" Then
            ' No new password and none set means there is nothing to change.
            If l_Imager.FilePassword = "" Then Exit Sub
            If MsgBox("Remove the file's password?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        End If
        ' Only the imager's property changes here. The file on disk is untouched until the next
        ' save.
        l_Imager.FilePassword = l_Password
    End Sub

    Private Sub MenuSaveasBitmapTexture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSaveasBitmapTexture.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        ' The flattened copy of the whole image is handed to SaveBitmapIntoFolder for the texture
        ' folder.
        SaveBitmapIntoFolder(ActiveCtlPPPImage.GetEntireImageFlatView, PosIpCtl_2010.MdlMain.AppTexturePath, "Texture")
    End Sub

    Private Sub MenuSaveasBitmapPattern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSaveasBitmapPattern.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        SaveBitmapIntoFolder(ActiveCtlPPPImage.GetEntireImageFlatView, PosIpCtl_2010.MdlMain.AppPatternPath, "Pattern")
    End Sub

    Private Sub MenuSaveasBitmapBrush_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSaveasBitmapBrush.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        SaveBitmapIntoFolder(ActiveCtlPPPImage.GetEntireImageFlatView, PosIpCtl_2010.MdlMain.AppPaintBrushesPath, "Brush")
    End Sub

    ''' <summary>
    ''' The current brush's tip becomes a bitmap brush of the brushes folder (TSBtnLoadBrush reads
    ''' it). A bitmap brush paints where its file is dark, so the tip's alpha is written as grey ink.
    ''' </summary>
    Private Sub TSBtnSaveBrush_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnSaveBrush.Click
        ' A bitmap tip is required; brushes without an inner buffer cannot be saved this way.
        If ForeBrush Is Nothing OrElse ForeBrush.InnerBuffer Is Nothing Then Exit Sub
        Dim l_Tip As Bitmap = ForeBrush.InnerBuffer, l_Bmp As New Bitmap(l_Tip.Width, l_Tip.Height)
        For l_Y As Integer = 0 To l_Tip.Height - 1
            For l_X As Integer = 0 To l_Tip.Width - 1
                ' Ink is the inverse of coverage: alpha 255 gives 0 (black, paints fully), alpha 0
                ' gives 255 (white, no paint), and alpha 128 gives 127. The tip's colour is
                ' dropped and only its shape is kept.
                Dim l_Ink As Integer = 255 - l_Tip.GetPixel(l_X, l_Y).A
                ' The three-argument FromArgb makes every pixel opaque.
                l_Bmp.SetPixel(l_X, l_Y, Color.FromArgb(l_Ink, l_Ink, l_Ink))
            Next
        Next
        ' Only the new grey bitmap is passed on, so the brush's own tip buffer is not disposed by
        ' the save.
        SaveBitmapIntoFolder(l_Bmp, PosIpCtl_2010.MdlMain.AppPaintBrushesPath, "Brush")
    End Sub

    Private Sub TSBtnBrushDynamics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnBrushDynamics.Click
        If ForeBrush Is Nothing Then Exit Sub
        With ForeBrush.BrushDynamicProperties
            .DynamicsEnabled = Not .DynamicsEnabled
            ' The tooltip is set after the toggle, so it shows the new state.
            TSBtnBrushDynamics.ToolTipText = "Brush dynamics: " & IIf(.DynamicsEnabled, "on", "off")
        End With
        ' The brushes are rebuilt after the flag flips, so the following strokes use the new
        ' setting.
        RefreshBrushes()
    End Sub

    ''' <summary>
    ''' Asks for a name and saves the bitmap as "name.bmp" into the folder the pickers read.
    ''' </summary>
    Private Sub SaveBitmapIntoFolder(ByVal l_Bmp As Bitmap, ByVal l_Folder As String, ByVal l_Kind As String)
        ' The default name is the kind followed by the current time as yyyyMMdd HHmmss. Trim
        ' strips surrounding spaces, and Cancel gives "", which leaves at once.
        Dim l_Name As String = Trim(InputBox(l_Kind & " name:", "Save as " & l_Kind, l_Kind & " " & Format(Now, "yyyyMMdd HHmmss")))
        If l_Name = "" Then Exit Sub
        ' A separator or other invalid character would otherwise point the file outside the folder
        ' or make Save fail.
        If l_Name.IndexOfAny(IO.Path.GetInvalidFileNameChars) >= 0 Then
            MsgBox("The name may not hold any of \ / : * ? "" < > |")
            Exit Sub
        End If
        Try
            ' CreateDirectory also makes missing parent folders and does nothing when the folder
            ' already exists.
            FileIO.FileSystem.CreateDirectory(l_Folder)
            ' Bitmap.Save takes no mapped path, so the separators are the system's own.
            l_Bmp.Save((l_Folder & "\" & l_Name & ".bmp").Replace("\", IO.Path.DirectorySeparatorChar), Imaging.ImageFormat.Bmp)
            MsgBox(l_Kind & " saved: " & l_Folder & "\" & l_Name & ".bmp")
        Catch ex As Exception
            MsgBox("Unable to save the " & LCase(l_Kind) & ": " & ex.Message)
        Finally
            ' Finally disposes the bitmap whether the save worked or not, so callers must not use
            ' it after a save is attempted.
            l_Bmp.Dispose()
        End Try
    End Sub
#End Region

#Region "Main Menu File: print, scan, batch"
    Private Sub MenuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPrint.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        PrintImage(ActiveCtlPPPImage.GetEntireImageFlatView())
    End Sub

    Private Sub MenuSelectTwainSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSelectTwainSource.Click
        ' The stored source is offered as the preselection. An empty result leaves the stored
        ' choice as it was.
        Dim l_Source As String = TwainScanner.TwainSource.SelectSource(Me, GetSetting(AppGlobalRegEntryKey, "FrmMain", "TwainSource", ""))
        If l_Source <> "" Then SaveSetting(AppGlobalRegEntryKey, "FrmMain", "TwainSource", l_Source)
    End Sub

    ''' <summary>
    ''' Scans a page from the chosen source (the first one if none was chosen) into a new image.
    ''' </summary>
    Private Sub MenuScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuScan.Click
        Dim l_Source As String = GetSetting(AppGlobalRegEntryKey, "FrmMain", "TwainSource", TwainScanner.TwainSource.SourceNames(0))
        Dim l_Answer As String = InputBox("Scan resolution (dpi):", "Scan - " & l_Source, "100")
        If l_Answer = "" Then Exit Sub
        ' Val turns a non-numeric answer into 0. A Nothing result is taken to mean nothing was
        ' scanned.
        Dim l_Page As Bitmap = TwainScanner.TwainSource.Acquire(l_Source, Val(l_Answer))
        ' GetSetting evaluates its default argument first, so the first source name is read on
        ' every call, but it is only used when no source has been stored yet.
        If l_Page Is Nothing Then
            MsgBox("Nothing was scanned. Check the source (File > Select Source) and use a resolution of 10 to 600 dpi.")
            Exit Sub
        End If
        Dim l_FrmImage As FrmImage = NewImageDocument("Scanned image")
        ' The scanner's horizontal resolution becomes the new image's DPI. Because the page is
        ' disposed on the next line, NewImageFromBitmap must not keep a reference to it.
        l_FrmImage.CtlPPPImager1.NewImageFromBitmap(l_Page, l_Page.HorizontalResolution)
        l_Page.Dispose()
        ShowImageDocument(l_FrmImage)
    End Sub

    ''' <summary>
    ''' Runs a command script of the scripts folder (the actions manager's kind: one raster action a
    ''' line) on each chosen file, or none to only convert them, and saves the results in the chosen
    ''' format into a "Batch" folder beside the first file. Scripts are a premium feature; the
    ''' freeware size limit skips the files over it.
    ''' </summary>
    Private Sub MenuBatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBatch.Click
        Dim l_FilesDlg As New OpenFileDialog With {.Multiselect = True, .Title = "Batch: files to process", .InitialDirectory = LastOpenImageDialogPath, .Filter = "Images|*.png;*.jpg;*.jpeg;*.bmp;*.gif;*.tif;*.tiff"}
        If l_FilesDlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        ' Cancelling this dialog leaves the action list empty, so the files are only converted.
        Dim l_ScriptDlg As New OpenFileDialog With {.Title = "Batch: script to run on each file (Cancel: none, only convert)", .InitialDirectory = PosIpCtl_2010.MdlMain.AppScriptsPath}
        Dim l_Actions As New List(Of CtlPPPImager.RasterActionType)
        If l_ScriptDlg.ShowDialog(Me) = DialogResult.OK Then
            Dim l_Allow As Boolean = True
            ' l_Allow starts True, and the batch stops when the premium check leaves it False.
            ActiveCtlPPPImage_PremiumFeatureRequested("CommandActionsEnabled", l_Allow)
            If l_Allow = False Then Exit Sub
            For Each l_Line As String In IO.File.ReadAllLines(l_ScriptDlg.FileName)
                Dim l_Action As CtlPPPImager.RasterActionType
                ' Blank lines and lines starting with an apostrophe are skipped as comments.
                If Trim(l_Line) = "" Or Trim(l_Line).StartsWith("'") Then Continue For
                ' Names match the action enum regardless of case. Enum.TryParse also accepts a
                ' numeric string as a value.
                If [Enum].TryParse(Trim(l_Line), True, l_Action) = False Then
                    ' One unknown line aborts the whole batch before any file is opened.
                    MsgBox("Unknown command in the script: " & l_Line)
                    Exit Sub
                End If
                l_Actions.Add(l_Action)
            Next
        End If
        Dim l_Ext As String = LCase(Trim(InputBox("Save the results as (png, jpg, bmp, gif, tif):", "Batch", "png")))
        If l_Ext = "" Then Exit Sub
        ' Only these five exact extensions are accepted, so "jpeg" or "tiff" are refused. The
        ' extension is the only format choice passed to SaveImageFile.
        If Array.IndexOf({"png", "jpg", "bmp", "gif", "tif"}, l_Ext) < 0 Then
            MsgBox("Unknown file type: " & l_Ext)
            Exit Sub
        End If

        Dim dummy1 As New ClsHourGlass
        ' All results go to one folder beside the first selected file. For example, files in
        ' "Pics" go to "Pics\Batch".
        Dim l_OutDir As String = FileIO.FileSystem.GetParentPath(l_FilesDlg.FileNames(0)) & "\Batch"
        Dim l_Done As Integer = 0
        Dim l_Report As String = ""
        ' One imager that is never shown is reused for every file and disposed when the loop ends.
        Using l_Imager As New CtlPPPImager
            For Each l_FilePath As String In l_FilesDlg.FileNames
                ' A file that fails to open is listed in the report, and the loop moves on.
                If l_Imager.OpenImageFile(l_FilePath) = False Then
                    l_Report &= vbCrLf & FileIO.FileSystem.GetName(l_FilePath) & ": not an image"
                ElseIf SoftwareVersionType = PhotoPosProVersionType.Freeware And (l_Imager.ActiveFrameWidthPx > Freeware_MaxSaveWiHe Or l_Imager.ActiveFrameHeightPx > Freeware_MaxSaveWiHe) Then
                    l_Report &= vbCrLf & FileIO.FileSystem.GetName(l_FilePath) & ": over the free version's size limit of " & Freeware_MaxSaveWiHe & " x " & Freeware_MaxSaveWiHe
                Else
                    For Each l_Action As CtlPPPImager.RasterActionType In l_Actions
                        ' The actions run in script order on the selected layer, each with the
                        ' same fixed argument list.
                        l_Imager.ApplyRasterAction(l_Action, True, l_Action.ToString, False, Nothing, Nothing, False, 255, 0, 0, 0, 0, 0, 0, RasterActionMode.ApplyactionToSelectedLayer, Nothing, False, True, 0, 0, 0, 0)
                    Next
                    ' The folder is created only once a file reaches saving, so no empty Batch
                    ' folder is left when every file is skipped.
                    FileIO.FileSystem.CreateDirectory(l_OutDir)
                    ' Only saves that report success are counted.
                    If l_Imager.SaveImageFile(l_OutDir & "\" & IO.Path.GetFileNameWithoutExtension(l_FilePath) & "." & l_Ext) Then l_Done += 1
                End If
            Next
        End Using
        MsgBox(l_Done & " of " & l_FilesDlg.FileNames.Length & " files saved into " & l_OutDir & l_Report)
    End Sub
#End Region

#Region "Combine from RGB, style swap"
    ''' <summary>
    ''' Combines the three newest open images of the active image's size (as Split to RGB leaves
    ''' them: red, green, blue) into a new colour image; each gives its channel from its grey.
    ''' </summary>
    Private Sub MenuCombineFromRGB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCombineFromRGB.Click
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        Dim l_Size As New Size(ActiveCtlPPPImage.ActiveFrameWidthPx, ActiveCtlPPPImage.ActiveFrameHeightPx)
        ' All open image forms with the active frame size are kept, including the active one. They
        ' are ordered by the number Val reads from the ninth character of the form's Name; for a
        ' name like "FrmImage12" that is 12, and higher numbers count as newer.
        Dim l_Channels As List(Of FrmImage) = Application.OpenForms.OfType(Of FrmImage).Where(Function(f) New Size(f.CtlPPPImager1.ActiveFrameWidthPx, f.CtlPPPImager1.ActiveFrameHeightPx) = l_Size).OrderBy(Function(f) Val(Mid(f.Name, 9))).ToList
        If l_Channels.Count < 3 Then
            MsgBox("Combine from RGB needs three open images of the same size: the red, green and blue channels (Split to RGB makes them).")
            Exit Sub
        End If
        Dim dummy1 As New ClsHourGlass
        ' The last three after sorting are used. The first gives red, the second green and the
        ' third blue.
        Dim l_Bmps() As Bitmap = l_Channels.Skip(l_Channels.Count - 3).Select(Function(f) f.CtlPPPImager1.GetEntireImageFlatView).ToArray
        ' The three-argument FromArgb below sets alpha to 255, so the combined image is fully
        ' opaque.
        Dim l_Bmp As New Bitmap(l_Size.Width, l_Size.Height, Imaging.PixelFormat.Format32bppArgb)
        For l_Y As Integer = 0 To l_Size.Height - 1
            For l_X As Integer = 0 To l_Size.Width - 1
                ' Only R is read from the first image, G from the second and B from the third. For
                ' grey images R, G and B are equal, so each channel's grey value carries over.
                l_Bmp.SetPixel(l_X, l_Y, Color.FromArgb(l_Bmps(0).GetPixel(l_X, l_Y).R, l_Bmps(1).GetPixel(l_X, l_Y).G, l_Bmps(2).GetPixel(l_X, l_Y).B))
            Next
        Next
        Dim l_FrmImage As FrmImage = NewImageDocument("RGB combined")
        ' The new image takes the active image's DPI.
        l_FrmImage.CtlPPPImager1.NewImageFromBitmap(l_Bmp, ActiveCtlPPPImage.DPI)
        ' The flattened channel copies are disposed only after the new image has been built from
        ' l_Bmp.
        For Each l_Channel As Bitmap In l_Bmps
            l_Channel.Dispose()
        Next
        ShowImageDocument(l_FrmImage)
    End Sub

    ''' <summary>Swaps the fore and back styles, then rebuilds the brushes from them.</summary>
    Private Sub BtnStyleReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStyleReplace.Click, PicStyleReplace.Click
        ' The fore style is serialised first because the next line overwrites it with the back
        ' style.
        Dim l_ForeStyle As String = CtlStyleForePicker.ActiveStyle.GetClassDataToString(False, True, False, False, False)
        CtlStyleForePicker.ActiveStyle.SetClassDataFromString(CtlStyleBackPicker.ActiveStyle.GetClassDataToString(False, True, False, False, False), True)
        CtlStyleBackPicker.ActiveStyle.SetClassDataFromString(l_ForeStyle, True)
        ' Both pickers are updated only after both styles are set, so neither shows a half-swapped
        ' state.
        CtlStyleForePicker.UpdateDesObjStyle(True)
        CtlStyleBackPicker.UpdateDesObjStyle(True)
        RefreshBrushes()
    End Sub
#End Region

End Class
