' Connects the main window's menus, toolbar buttons and context menu to the image control that
' currently has focus, and answers that control's events. Most command handlers first check that
' ActiveCtlPPPImage is set and then pass the call to it. Its events flow back the other way:
' progress, zoom, title, undo state and requests for styles or drawing-object settings update or
' feed the main window's own controls. The ViewUnits property keeps the unit menu items, the unit
' buttons and every open image window using the same unit. Theme and icon-size choices are only
' saved as settings and apply after the program restarts.
Imports PosIpCtl_2010.MdlMain
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports Telerik.WinControls.UI.Docking
Imports Telerik.WinControls.UI
Imports PosIpCtl_2010
Imports System.ComponentModel
Imports Telerik.WinControls

Partial Public Class FrmMain
    Inherits RadForm

    ''' <summary>
    ''' Flattens the whole active image into one bitmap through GetEntireImageFlatView and sends it
    ''' to PrintPoster. Does nothing when no image is active.
    ''' </summary>
    Private Sub MenuPrintPoster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPrintPoster.Click
        If ActiveCtlPPPImage IsNot Nothing Then
            Dim lBmp As Bitmap = ActiveCtlPPPImage.GetEntireImageFlatView()
            PrintPoster(lBmp)
        End If
    End Sub

    ''' <summary>
    ''' Builds the same flattened bitmap as the poster command but sends it to PrintImage.
    ''' </summary>
    Private Sub MenuPrintPageSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPrintPageSetup.Click
        If ActiveCtlPPPImage IsNot Nothing Then
            Dim lBmp As Bitmap = ActiveCtlPPPImage.GetEntireImageFlatView()
            PrintImage(lBmp)
        End If
    End Sub

    ''' <summary>
    ''' Closes the form only after the user answers Yes to the Msg_EndProgram prompt. Answering No
    ''' leaves everything as it was.
    ''' </summary>
    Private Sub MenuEndProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEndProgram.Click
        If MsgBox(Msg_EndProgram, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Close()
        End If
    End Sub

#Region "Clipboard And Editing"
    ''' <summary>
    ''' Calls ClipBoardChanged whenever the Edit menu or the general context menu opens. Whatever
    ''' that call updates then matches the clipboard at the moment the menu appears, not when it
    ''' last changed.
    ''' </summary>
    Private Sub MenuEditAndGeneralContext_DropDownOpening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MenuEdit.DropDownOpening, ContextMenuGeneral.DropDownOpening
        ClipBoardChanged()
    End Sub


    ''' <summary>
    ''' The menu item and the toolbar button share this handler. The call is made only when an image
    ''' is active.
    ''' </summary>
    Private Sub TSBtnUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuUndo.Click, TSBtnUndo.Click
        If ActiveCtlPPPImage Is Nothing = False Then
            ActiveCtlPPPImage.HistoryUndo(True)
        End If
    End Sub

    Private Sub TSBtnRedo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRedo.Click, TSBtnRedo.Click
        If ActiveCtlPPPImage Is Nothing = False Then
            ActiveCtlPPPImage.HistoryRedo(True)
        End If
    End Sub

    ''' <summary>
    ''' The menu, toolbar and popup entries for Cut all run this one handler, so the three stay
    ''' consistent.
    ''' </summary>
    Private Sub MenuCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCut.Click, TSBtnCut.Click, RadMenuPUCut.Click
        If ActiveCtlPPPImage Is Nothing = False Then
            ActiveCtlPPPImage.Cut()
        End If
    End Sub

    Private Sub MenuCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCopy.Click, TSBtnCopy.Click, RadMenuPUCopy.Click
        If ActiveCtlPPPImage Is Nothing = False Then
            ActiveCtlPPPImage.Copy(True)
        End If
    End Sub

    Private Sub MenuCopyMerged_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCopyMerged.Click, TSBtnCopyMerged.Click, RadMenuPUCopyMerged.Click
        If ActiveCtlPPPImage Is Nothing = False Then
            ActiveCtlPPPImage.CopyMerged(True)
        End If
    End Sub

    ''' <summary>
    ''' This handler and the next two differ only in the CopyObjectPropertiesMode they pass: style
    ''' only, effects only, or both.
    ''' </summary>
    Private Sub MenuCopyObjectStyle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCopyObjectStyle.Click, RadMenuPUCopyObjectStyle.Click
        If ActiveCtlPPPImage Is Nothing = False Then
            ActiveCtlPPPImage.CopyProperties(CopyObjectPropertiesMode.StyleOnly, True)
        End If
    End Sub

    Private Sub MenuCopyObjectEffects_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCopyObjectEffects.Click, RadMenuPUCopyObjectEffects.Click
        If ActiveCtlPPPImage Is Nothing = False Then
            ActiveCtlPPPImage.CopyProperties(CopyObjectPropertiesMode.EffectsOnly, True)
        End If
    End Sub

    Private Sub MenuCopyObjectStyleAndEffects_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCopyObjectStyleAndEffects.Click, RadMenuPUCopyObjectStyleandEffects.Click
        If ActiveCtlPPPImage Is Nothing = False Then
            ActiveCtlPPPImage.CopyProperties(CopyObjectPropertiesMode.StyleAndEffect, True)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other paste commands, this one does not need an active image, because it creates
    ''' a new image file from the clipboard.
    ''' </summary>
    Private Sub MenuPasteAsNewImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPasteAsNewImage.Click, TSBtnPasteAsNewImage.Click, RadMenuPUPasteAsNewImage.Click
        CreateNewPasteBasedImageFile()
    End Sub

    ''' <summary>
    ''' Pastes using the fore style picker's current style, so the result depends on what that
    ''' picker holds at the moment of the click.
    ''' </summary>
    Private Sub MenuPasteIntoCurrentImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPasteIntoCurrentImage.Click, TSBtnPasteIntoCurrentImage.Click, RadMenuPUPasteIntoCurrentImage.Click
        If ActiveCtlPPPImage Is Nothing = False Then
            ActiveCtlPPPImage.PasteIntoCurrentImage(CtlStyleForePicker.ActiveStyle)
        End If
    End Sub

    ''' <summary>
    ''' After pasting, switches to the area edit tool so the user can start working on the new
    ''' outlined selection right away.
    ''' </summary>
    Private Sub MenuPasteAsNewOutlineSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPasteAsNewOutlineSelection.Click, RadMenuPUPastePasteasNewAreaSelection.Click
        If ActiveCtlPPPImage Is Nothing = False Then
            ActiveCtlPPPImage.PasteAsNewOutlinedSelection(True, True)
            AutoSelectWorkingTool(CtlPPPImager.EditingToolType.AreaEditTool, CtlPPPImager.ExtraVObjectInterfaceType.None)
        End If
    End Sub

    ''' <summary>
    ''' Switches to the Operating tool with no extra interface, then sets the extra interface to
    ''' Menu. Because the assignment comes after AutoSelectWorkingTool returns, the property always
    ''' ends as Menu, whatever that call did to it.
    ''' </summary>
    Private Sub MenuPasteIntoCurrentSelectedArea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPasteIntoCurrentSelectedArea.Click, RadMenuPUPastePasteIntoCurrentSelectedArea.Click
        If ActiveCtlPPPImage Is Nothing = False Then
            ActiveCtlPPPImage.PasteIntoCurrentSelectedArea(True, True)
            AutoSelectWorkingTool(CtlPPPImager.EditingToolType.Operating, CtlPPPImager.ExtraVObjectInterfaceType.None)
            CurrentMainWorkingToolExtraInterface = CtlPPPImager.ExtraVObjectInterfaceType.Menu
        End If
    End Sub

    Private Sub MenuPasteAsCurrentObjectsProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPasteAsCurrentObjectsProperties.Click, RadMenuPUPasteAsCurrentObjectsStyleEffects.Click
        If ActiveCtlPPPImage Is Nothing = False Then
            ActiveCtlPPPImage.PasteObjectProperties(True, True)
        End If
    End Sub

    Private Sub MenuClearClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuClearClipboard.Click
        ClearClipboardAndRelatedData()
    End Sub
#End Region

#Region "View Menu"
    Private Sub MenuFullScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFullScreen.Click, TSBtnFullScreen.Click
        FullScreenPreview()
    End Sub

    ''' <summary>
    ''' Opens a full-screen preview of the open images. With the MDIWindowInterface layout, the list
    ''' of image forms comes from the windows of the RadDock control. With any other layout, it uses
    ''' MdiChildren and ActiveMdiChild.
    ''' </summary>
    Private Sub FullScreenPreview()
        If ActiveCtlPPPImage Is Nothing = False Then
            Dim l_FrmFullScreenPreview As New FrmFullScreenPreview
            If AppInterfaceType = InterfaceTypeEnum.MDIWindowInterface Then
                Dim lDock As RadDock = CType(Controls("RadDock1"), RadDock)
                Dim I As Integer = 0
                Dim lFormOfImages() As Object = Nothing
                If lDock.DockWindows.Count > 0 Then
                    For X As Integer = 0 To lDock.DockWindows.Count - 1
                        Dim lOwnerForm As FrmImage
                        lOwnerForm = GetOwnerChiledForm(lDock.DockWindows(X))
                        If lOwnerForm Is Nothing = False Then
                            ReDim Preserve lFormOfImages(I)
                            lFormOfImages(I) = lOwnerForm
                            I = I + 1
                        End If
                        lOwnerForm = Nothing
                    Next
                End If
                ' When no dock window resolves to an image form, the array is still Nothing and no
                ' preview opens.
                If lFormOfImages Is Nothing = False Then l_FrmFullScreenPreview.FullScreenPreview(lFormOfImages, pActiveImgFrm)
            Else
                l_FrmFullScreenPreview.FullScreenPreview(MdiChildren, ActiveMdiChild)
            End If
            l_FrmFullScreenPreview = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Flips the grid setting and sets the menu item's toggle state to match. The toolbar button is
    ''' updated only when the click came from the menu item. A click on the button itself leaves the
    ''' button's state alone.
    ''' </summary>
    Private Sub MenuToggleGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuToggleGrid.Click, TSBtnToggleGrid.Click
        Properties_ShowGrid = Not Properties_ShowGrid
        MenuToggleGrid.ToggleState = getRadMenuToggleMode(Properties_ShowGrid)
        If TypeOf sender Is RadMenuItem Then
            TSBtnToggleGrid.ToggleState = getRadMenuToggleMode(Properties_ShowGrid)
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the grid toggle: flip the setting, mirror it on the menu item,
    ''' and set the toolbar button only when the menu item was clicked.
    ''' </summary>
    Private Sub MenuToggleRulers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuToggleRulers.Click, TSBtnToggleRulers.Click
        Properties_ShowRulers = Not Properties_ShowRulers
        MenuToggleRulers.ToggleState = getRadMenuToggleMode(Properties_ShowRulers)
        If TypeOf sender Is RadMenuItem Then
            TSBtnToggleRulers.ToggleState = getRadMenuToggleMode(Properties_ShowRulers)
        End If
    End Sub

    Private Sub MenuToggleAxisLines_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuToggleAxisLines.Click, TSBtnToggleAxisLines.Click
        Properties_AxisLines = Not Properties_AxisLines
        MenuToggleAxisLines.ToggleState = getRadMenuToggleMode(Properties_AxisLines)
        If TypeOf sender Is RadMenuItem Then
            TSBtnToggleAxisLines.ToggleState = getRadMenuToggleMode(Properties_AxisLines)
        End If
    End Sub
    ''' <summary>
    ''' Clears the check on all six unit items, the three menu items and the three buttons. The
    ''' ViewUnits setter calls this first so that only the pair it then checks is left marked.
    ''' </summary>
    Private Sub UncheckedUnitMenus()
        MenuUnitsPixels.IsChecked = False
        MenuUnitsInches.IsChecked = False
        MenuUnitsCentimeters.IsChecked = False
        TSBtnUnitsPixels.IsChecked = False
        TSBtnUnitsInches.IsChecked = False
        TSBtnUnitsCentimeters.IsChecked = False
    End Sub

    ''' <summary>
    ''' The three menu handlers and the three toolbar handlers below only assign ViewUnits. All the
    ''' syncing between them happens in the property setter.
    ''' </summary>
    Private Sub MenuUnitsPixels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuUnitsPixels.Click
        ViewUnits = EnumUnitsName.pixels
    End Sub

    Private Sub MenuUnitsInches_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuUnitsInches.Click
        ViewUnits = EnumUnitsName.Inches
    End Sub

    Private Sub MenuUnitsCentimeters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuUnitsCentimeters.Click
        ViewUnits = EnumUnitsName.Centimeter
    End Sub

    Private Sub TSBtnUnitsPixels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnUnitsPixels.Click
        ViewUnits = EnumUnitsName.pixels
    End Sub

    Private Sub TSBtnUnitsInches_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnUnitsInches.Click
        ViewUnits = EnumUnitsName.Inches
    End Sub

    Private Sub TSBtnUnitsCentimeters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnUnitsCentimeters.Click
        ViewUnits = EnumUnitsName.Centimeter
    End Sub

    ''' <summary>
    ''' Current measurement unit for the whole UI, stored in l_ViewUnits. The getter just returns
    ''' the stored value. Setting it rebuilds every piece of state that depends on the unit.
    ''' </summary>
    Public Property ViewUnits() As EnumUnitsName
        Get
            ViewUnits = l_ViewUnits
        End Get
        Set(ByVal value As EnumUnitsName)
            l_ViewUnits = value
            UncheckedUnitMenus()
            ' Checks the matching menu item and button and sets the short label on TSBtnUnits. A
            ' value outside these three cases leaves all six items unchecked and the label
            ' unchanged.
            Select Case l_ViewUnits
                Case EnumUnitsName.pixels
                    MenuUnitsPixels.IsChecked = True
                    TSBtnUnitsPixels.IsChecked = True
                    TSBtnUnits.Text = "(px)"
                Case EnumUnitsName.Inches
                    MenuUnitsInches.IsChecked = True
                    TSBtnUnitsInches.IsChecked = True
                    TSBtnUnits.Text = "(in)"
                Case EnumUnitsName.Centimeter
                    MenuUnitsCentimeters.IsChecked = True
                    TSBtnUnitsCentimeters.IsChecked = True
                    TSBtnUnits.Text = "(cm)"
            End Select
            ' Pushes the unit to the imager of each open FrmImage, so images that are not active
            ' change too.
            Dim FrmI As Form
            For Each FrmI In Application.OpenForms
                If TypeOf FrmI Is FrmImage Then
                    CType(FrmI, FrmImage).CtlPPPImager1.Units = l_ViewUnits
                End If
            Next
            ' The crop ratio list is rebuilt for the new unit before the toolbars are synced.
            FillCropRationList(l_ViewUnits)
            UpdateToolbars()
        End Set
    End Property
#End Region

#Region "Other"
    ''' <summary>
    ''' Saves the theme choice under the MdlMain section of AppGlobalRegEntryKey. Nothing changes on
    ''' screen until the program restarts, as the message tells the user.
    ''' </summary>
    Private Sub MenuThemeClassic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuThemeClassic.Click
        SaveSetting(AppGlobalRegEntryKey, "MdlMain", "EditorTheme", EditorThemeEnum.ClassicTheme)
        MsgBox("Done, Please restart the software for the changes take effect")
    End Sub

    Private Sub MenuThemeHighContrast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuThemeHighContrast.Click
        SaveSetting(AppGlobalRegEntryKey, "MdlMain", "EditorTheme", EditorThemeEnum.HighContrast)
        MsgBox("Done, Please restart the software for the changes take effect")
    End Sub

    Private Sub MenuThemeSilver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuThemeSilver.Click
        SaveSetting(AppGlobalRegEntryKey, "MdlMain", "EditorTheme", EditorThemeEnum.Silver)
        MsgBox("Done, Please restart the software for the changes take effect")
    End Sub

    ''' <summary>
    ''' Saves the icon size as 16. Like the theme, it is read back only when the program next
    ''' starts.
    ''' </summary>
    Private Sub MenuSetIconSize16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSetIconSize16.Click
        SaveSetting(AppGlobalRegEntryKey, "MdlMain", "EditorIconSize", 16)
        MsgBox("Done, Please restart the software for the changes take effect")
    End Sub

    Private Sub MenuSetIconSize24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSetIconSize24.Click
        SaveSetting(AppGlobalRegEntryKey, "MdlMain", "EditorIconSize", 24)
        MsgBox("Done, Please restart the software for the changes take effect")
    End Sub

    ''' <summary>
    ''' After a Yes answer, puts back the High Contrast theme and 16-pixel icons, flags
    ''' ResetViewNextRestart, and deletes the saved interface and theme choices.
    ''' </summary>
    Private Sub MenuResetView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuResetView.Click
        If MsgBox("Are you sure you want to RESET?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' The three saves come before the first delete. A failed delete then cannot stop them
            ' from being written.
            Try
                SaveSetting(AppGlobalRegEntryKey, "MdlMain", "EditorTheme", EditorThemeEnum.HighContrast)
                SaveSetting(AppGlobalRegEntryKey, "MdlMain", "EditorIconSize", 16)
                SaveSetting(AppGlobalRegEntryKey, "FrmMain", "ResetViewNextRestart", "1")
                DeleteSetting(AppGlobalRegEntryKey, "FrmSelectSoftwareInterface")
            Catch ex As Exception

            End Try
            ' This delete has its own Try block, so it still runs when deleting the interface
            ' section failed. DeleteSetting raises an error when the section is missing.
            Try
                DeleteSetting(AppGlobalRegEntryKey, "FrmSelectSoftwareTheme")
            Catch ex As Exception

            End Try
            MsgBox("Done, Please restart the software for the changes take effect")
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Gives the image form behind the active dock window, only when the MDIWindowInterface layout
    ''' is in use. In all other cases the function returns Nothing.
    ''' </summary>
    Public Function GetActiveImageForm() As FrmImage
        If AppInterfaceType = InterfaceTypeEnum.MDIWindowInterface Then
            ' A dock window's name carries the owning form's name before the ~!~ separator. Only
            ' that first part is used to look up the open form.
            Dim pName As String() = Split(CType(Controls("RadDock1"), RadDock).ActiveWindow.Name, "~!~")
            Dim frm As Form = Application.OpenForms(pName(0))
            If TypeOf frm Is FrmImage Then
                GetActiveImageForm = frm
            End If
        End If
    End Function

#Region "Hook To Image Control"
    ''' <summary>
    ''' Decides whether the active image control may use a feature. Every feature is allowed unless
    ''' the software is the free version. Then only the three named features can pass, each one only
    ''' when its FreewareEnable flag is set, and any other name is refused. For example,
    ''' "GroupLayers" in the free version with FreewareEnable_GroupLayers set to False is refused,
    ''' and FreewareUser_PremiumFeatureRequested is called with "GroupLayers".
    ''' </summary>
    Private Sub ActiveCtlPPPImage_PremiumFeatureRequested(ByVal FeatureName As String, ByRef AllowFeature As Boolean) Handles ActiveCtlPPPImage.PremiumFeatureRequested
        AllowFeature = True
        If SoftwareVersionType = PhotoPosProVersionType.Free Then
            Select Case FeatureName
                Case "FunctionModeRunOnMask"
                    If FreewareEnable_FunctionModeRunOnMask = False Then AllowFeature = False
                Case "GroupLayers"
                    If FreewareEnable_GroupLayers = False Then AllowFeature = False
                Case "CommandActionsEnabled"
                    If FreewareEnable_CommandActionsEnabled = False Then AllowFeature = False
                Case Else
                    AllowFeature = False
            End Select
            If AllowFeature = False Then
                FreewareUser_PremiumFeatureRequested(FeatureName)
            End If
        End If
    End Sub
    Private Sub ActiveCtlPPPImage_RequestParentToolbarsAutoSelectTool() Handles ActiveCtlPPPImage.RequestParentToolbarsAutoSelectTool
        AutoSelectTool()
    End Sub

    ''' <summary>
    ''' Opens each dropped file in the order it was given, through the same OpenImageFromFile path
    ''' as a normal open.
    ''' </summary>
    Private Sub ActiveCtlPPPImage_DragFileToOpen(ByVal l_FilePath() As String) Handles ActiveCtlPPPImage.DragFileToOpen
        For Each fil As String In l_FilePath
            OpenImageFromFile(fil, True)
        Next
    End Sub

    ''' <summary>
    ''' Resets and shows the status bar progress, then calls Refresh so the bar is painted at once
    ''' instead of waiting for a later repaint.
    ''' </summary>
    Private Sub ActiveCtlPPPImager1_LoadFileStarted() Handles ActiveCtlPPPImage.LoadFileStarted
        TSPB1.Value = TSPB1.Minimum
        TSPB1.Visible = True
        RadStatusStrip1.Refresh()
        Refresh()
    End Sub

    ''' <summary>
    ''' Sets Maximum to one more than the stage count. For example, with 4 stages the maximum is 5,
    ''' so reaching stage 4 still leaves the bar just short of full.
    ''' </summary>
    Private Sub ActiveCtlPPPImager1_Progress(ByVal TotalStages As Long, ByVal CurrentSatge As Long) Handles ActiveCtlPPPImage.Progress
        TSPB1.Minimum = 0
        TSPB1.Maximum = TotalStages + 1
        TSPB1.Value = CurrentSatge
    End Sub

    Private Sub ActiveCtlPPPImager1_LoadFileFinished(ByVal FileLoaded As Boolean) Handles ActiveCtlPPPImage.LoadFileFinished
        TSPB1.Visible = False
        RadStatusStrip1.Refresh()
        Refresh()
    End Sub
    ''' <summary>
    ''' After a zoom, resizes a normal-state image window so its client area fits the imager's ideal
    ''' size, plus its border and status strip height. The window is capped so that its edge stays
    ''' within 90% of the main window's client area.
    ''' </summary>
    Private Sub ActiveCtlPPPImage_ZoomChanged(ByVal CurZoom As Integer) Handles ActiveCtlPPPImage.ZoomChanged
        Dim l_FrmImage As FrmImage = GetOwnerChiledForm(ActiveCtlPPPImage)
        If l_FrmImage Is Nothing = False Then
            If l_FrmImage.WindowState = FormWindowState.Normal Then
                ' Example: window width 816 with client width 800 gives a border of 16. With an
                ' ideal client width of 600, lw is 616. If the main client width is 1000 and Left
                ' is 400, then 400 + 616 is more than 900, so lw becomes 500.
                Dim lw As Integer = l_FrmImage.Width - l_FrmImage.ClientSize.Width + l_FrmImage.CtlPPPImager1.IdialParentClientWidth
                Dim lh As Integer = l_FrmImage.Height - l_FrmImage.ClientSize.Height + l_FrmImage.CtlPPPImager1.IdialParentClientHeight + l_FrmImage.RadStatusStrip1.Height
                If l_FrmImage.Left + lw > Me.ClientSize.Width * 0.9 Then
                    lw = (Me.ClientSize.Width * 0.9 - l_FrmImage.Left)
                End If
                ' The height limit first takes the main menu and status strip heights away from
                ' the main client height, then applies the 90% cap.
                If l_FrmImage.Top + lh > (Me.ClientSize.Height - Me.MainMenu1.Height - RadStatusStrip1.Height) * 0.9 Then
                    lh = ((Me.ClientSize.Height - Me.MainMenu1.Height - RadStatusStrip1.Height) * 0.9 - l_FrmImage.Top)
                End If
                ' With the MDIWindowInterface layout, only floating document windows are resized.
                ' A floating host in normal state gets 10 extra pixels on each side of its client
                ' area. Docked windows keep their size.
                If AppInterfaceType = InterfaceTypeEnum.MDIWindowInterface Then
                    Dim lDockWnd As Object = l_FrmImage.Parent
                    If TypeOf lDockWnd Is DocumentWindow Then
                        Dim l_DockWindow As DocumentWindow = CType(lDockWnd, DocumentWindow)
                        If l_DockWindow.DockState = DockState.Floating Then
                            Dim l_FloatingWindow As FloatingWindow = l_DockWindow.FloatingParent
                            If l_FloatingWindow.WindowState = FormWindowState.Normal Then
                                l_FloatingWindow.ClientSize = New System.Drawing.Size(lw + 10, lh + 10)
                            End If
                            l_FrmImage.Size = New System.Drawing.Size(lw, lh)
                        End If
                    End If
                Else
                    l_FrmImage.Size = New System.Drawing.Size(lw, lh)
                End If
            End If
        End If

        ' Detaches TSDropDownZoom_TextChanged while the zoom text is set from code. Otherwise
        ' writing the text would run that handler as if the user had typed a zoom value.
        RemoveHandler TSDropDownZoom.TextChanged, AddressOf TSDropDownZoom_TextChanged
        TSDropDownZoom.Text = Math.Round(ActiveCtlPPPImage.Zoom) & "%"
        AddHandler TSDropDownZoom.TextChanged, AddressOf TSDropDownZoom_TextChanged
    End Sub

    Private Sub ActiveCtlPPPImage_Disposed(sender As Object, e As EventArgs) Handles ActiveCtlPPPImage.Disposed
        Text = AppBrandName
    End Sub

    ''' <summary>
    ''' The image window's caption becomes just the file name from InEditFilePath. The main window's
    ''' caption shows the brand name with the title that the event passed in.
    ''' </summary>
    Private Sub ActiveCtlPPPImage_TitleTextChanged(ByVal NewTitle As String) Handles ActiveCtlPPPImage.TitleTextChanged
        Dim l_FrmImage As FrmImage = GetOwnerChiledForm(ActiveCtlPPPImage)
        If l_FrmImage Is Nothing = False Then
            l_FrmImage.Text = FileIO.FileSystem.GetName(ActiveCtlPPPImage.InEditFilePath)
        End If
        Text = AppBrandName & " [" & NewTitle & "]"
    End Sub

    ''' <summary>
    ''' Hooks the style pickers, the history, actions and layers panels to the image that has just
    ''' become active. It then enables the panels and refreshes the caption, zoom box and toolbars.
    ''' ActiveCtlPPPImage must already be set, because it is used without a check.
    ''' </summary>
    Public Sub ChiledFormActivated()
        'Attach Style Picker 2010
        CtlStyleForePicker.HookToPPPImager(ActiveCtlPPPImage)
        CtlStyleBackPicker.HookToPPPImager(ActiveCtlPPPImage, CtlStylePicker.HookStyleMode.BackStyle)
        CtlHistoryManage1.HookToPPPImgCtl(ActiveCtlPPPImage)
        CtlPosActionsManager1.HookToPPPImgCtl(ActiveCtlPPPImage)
        CtlLayersManage1.HookToPPPImgCtl(ActiveCtlPPPImage)
        ActiveCtlPPPImage.EnableTextOverPathEdit()
        CtlHistoryManage1.Enabled = True
        CtlLayersManage1.Enabled = True
        SetControlsEnableMode(True)
        Text = AppBrandName & " [" & ActiveCtlPPPImage.ImageTitleText & "]"
        RemoveHandler TSDropDownZoom.TextChanged, AddressOf TSDropDownZoom_TextChanged
        TSDropDownZoom.Text = Math.Round(ActiveCtlPPPImage.Zoom) & "%"
        AddHandler TSDropDownZoom.TextChanged, AddressOf TSDropDownZoom_TextChanged
        UpdateToolbars()
    End Sub
    ''' <summary>
    ''' Disables undo, redo, group and ungroup. UpdateToolbars turns group and ungroup back on only
    ''' while an image is active.
    ''' </summary>
    Private Sub ResetToolbarsDefualts()
        TSBtnUndo.Enabled = False
        TSBtnRedo.Enabled = False
        TSBtnGroup.Enabled = False
        TSBtnUngroup.Enabled = False
    End Sub
    ''' <summary>
    ''' With no active image, nothing changes. Otherwise group and ungroup are enabled and each tool
    ''' toolbar is synced to the active image.
    ''' </summary>
    Private Sub UpdateToolbars()
        If ActiveCtlPPPImage IsNot Nothing Then
            TSBtnUngroup.Enabled = True
            TSBtnGroup.Enabled = True

            SyncObjectsToolbarInterface()
            SyncLinesAndCurvesToolbarInterface()
            SyncShapesToolbarInterface()
            SyncCropToolbarInterface()
            SyncTextsToolbarInterface()
            SyncSelectionBrushToolbarInterface()
            SyncPaintBrushToolbarInterface()
        End If
    End Sub
    Private Sub ActiveCtlPPPImage_InEditFilePath_Changed(ByVal NewInEditFilePath As String) Handles ActiveCtlPPPImage.InEditFilePath_Changed
        Dim l_FrmImage As FrmImage = GetOwnerChiledForm(ActiveCtlPPPImage)
        If l_FrmImage Is Nothing = False Then
            l_FrmImage.Text = FileIO.FileSystem.GetName(ActiveCtlPPPImage.InEditFilePath)
        End If
        Text = AppBrandName & " [" & ActiveCtlPPPImage.ImageTitleText & "]"
    End Sub
    ''' <summary>
    ''' Returns the control's parent form when that form is a FrmImage. Returns Nothing when the
    ''' parent form is some other type or there is none.
    ''' </summary>
    Public Function GetOwnerChiledForm(ByRef l_CtlPPPImage As CtlPPPImager) As FrmImage
        If l_CtlPPPImage.ParentForm Is Nothing = False Then
            If TypeOf l_CtlPPPImage.ParentForm Is FrmImage Then
                Return CType(l_CtlPPPImage.ParentForm, FrmImage)
            Else
                Return Nothing
            End If
        End If
    End Function
    ''' <summary>
    ''' Resolves a dock window to its image form by the name part before ~!~. If no open form has
    ''' that name, or the form is not a FrmImage, or the MDIWindowInterface layout is not in use,
    ''' the result is Nothing.
    ''' </summary>
    Public Function GetOwnerChiledForm(ByRef dw As DockWindow) As FrmImage
        If AppInterfaceType = InterfaceTypeEnum.MDIWindowInterface Then
            Dim pName As String() = Split(dw.Name, "~!~")
            Dim frm As Form = Application.OpenForms(pName(0))
            If TypeOf frm Is FrmImage Then
                GetOwnerChiledForm = frm
            End If
        End If
    End Function
    ''' <summary>
    ''' Enables and disables undo and redo on both the toolbar and the menu. The toolbar tooltips
    ''' show the action descriptions, and the same values are passed to the history panel so it
    ''' stays in step.
    ''' </summary>
    Private Sub ActiveCtlPPPImage_RefreshUndoRedoButtons(ByVal HistoryCanUndo As Boolean, ByVal HistoryCanRedo As Boolean, ByVal HistoryUndoActionDescription As String, ByVal HistoryRedoActionDescription As String) Handles ActiveCtlPPPImage.RefreshUndoRedoButtons
        TSBtnUndo.ToolTipText = HistoryUndoActionDescription
        TSBtnUndo.Enabled = HistoryCanUndo
        MenuUndo.Enabled = HistoryCanUndo
        TSBtnRedo.ToolTipText = HistoryRedoActionDescription
        TSBtnRedo.Enabled = HistoryCanRedo
        MenuRedo.Enabled = HistoryCanRedo
        CtlHistoryManage1.ActiveHistoryPPPImgCtl_RefreshUndoRedoButtons(HistoryCanUndo, HistoryCanRedo, HistoryUndoActionDescription, HistoryRedoActionDescription)
    End Sub

    Private Sub ActiveCtlPPPImage_SelectedObjectsCountChanged(ByVal CurSelectedObjectCount As Integer) Handles ActiveCtlPPPImage.SelectedObjectsCountChanged
        UpdateToolbars()
    End Sub
    ''' <summary>
    ''' The imager asks for its fill style through a ByRef argument. The fore picker supplies it,
    ''' and the outline style comes from the back picker.
    ''' </summary>
    Private Sub ActiveCtlPPPImage_FillStyleNeeded(ByRef pFillStyle As Cls2010Styles) Handles ActiveCtlPPPImage.FillStyleNeeded
        pFillStyle = CtlStyleForePicker.ActiveStyle
    End Sub
    Private Sub ActiveCtlPPPImage_OutlineStyleNeeded(ByRef pFillStyle As Cls2010Styles) Handles ActiveCtlPPPImage.OutlineStyleNeeded
        pFillStyle = CtlStyleBackPicker.ActiveStyle
    End Sub
    ''' <summary>
    ''' Copies the line settings from IdlBfr_VOBJLines into the object the imager passed in, using
    ''' CloneTo. The curve, shape, text and fill handlers below do the same with their own buffers.
    ''' </summary>
    Private Sub ActiveCtlPPPImage_LinePropertiesObjectdNeeded(ByRef pLinePorpObj As Cls2010VectorialObject) Handles ActiveCtlPPPImage.LinePropertiesObjectdNeeded
        IdlBfr_VOBJLines.CloneTo(pLinePorpObj)
    End Sub

    Private Sub ActiveCtlPPPImage_CurvePropertiesObjectdNeeded(ByRef pCurvePorpObj As Cls2010VectorialObject) Handles ActiveCtlPPPImage.CurvePropertiesObjectdNeeded
        IdlBfr_VOBJCurves.CloneTo(pCurvePorpObj)
    End Sub

    Private Sub ActiveCtlPPPImage_CurveClosePropertiesObjectdNeeded(ByRef pCurvePorpObj As Cls2010VectorialObject) Handles ActiveCtlPPPImage.CurveClosePropertiesObjectdNeeded
        IdlBfr_VOBJClosedCurves.CloneTo(pCurvePorpObj)
    End Sub

    Private Sub ActiveCtlPPPImage_ShapePropertiesObjectdNeeded(ByRef pShapePorpObj As Cls2010VectorialObject) Handles ActiveCtlPPPImage.ShapePropertiesObjectdNeeded
        IdlBfr_VOBJShapes.CloneTo(pShapePorpObj)
    End Sub
    Private Sub ActiveCtlPPPImage_RTFTextPropertiesObjectdNeeded(ByRef pRTFTextPorpObj As Cls2010VectorialObject) Handles ActiveCtlPPPImage.RTFTextPropertiesObjectdNeeded
        IdlBfr_VOBJRtfText.CloneTo(pRTFTextPorpObj)
    End Sub
    Private Sub ActiveCtlPPPImage_TextOverPathPropertiesObjectdNeeded(ByRef pTextOverPathPorpObj As Cls2010VectorialObject) Handles ActiveCtlPPPImage.TextOverPathPropertiesObjectdNeeded
        IdlBfr_VOBJTextOverPath.CloneTo(pTextOverPathPorpObj)
    End Sub
    Private Sub ActiveCtlPPPImage_FloodOrMagicFillObjectdNeeded(ByRef pFloodFillPorpObj As Cls2010VectorialObject) Handles ActiveCtlPPPImage.FloodOrMagicFillObjectdNeeded
        IdlBfr_VOBJFloodFill.CloneTo(pFloodFillPorpObj)
    End Sub
    ''' <summary>
    ''' Unlike the handlers above, the paint brush handlers assign the buffer itself to the ByRef
    ''' argument instead of calling CloneTo.
    ''' </summary>
    Private Sub ActiveCtlPPPImage_ForePaintBrushNeeded(ByRef pBrush As ClsPaintBrush) Handles ActiveCtlPPPImage.ForePaintBrushNeeded
        pBrush = IdlBfr_VOBJPaintBrush
    End Sub

    Private Sub ActiveCtlPPPImage_BackPaintBrushNeeded(ByRef pBrush As ClsPaintBrush) Handles ActiveCtlPPPImage.BackPaintBrushNeeded
        pBrush = IdlBfr_VOBJBackPaintBrush
    End Sub
#End Region

End Class
