' Builds the main window's docking layout and its template menus, and switches whole groups of
' image commands on or off. InitRadDock creates the dock at run time and places the four tool
' windows. It then lets a saved or default XML layout replace that placement, hooks the dock
' events, and ends with the image commands disabled. The timer tick turns them back on when the
' last shown document belongs to an open FrmImage. While an image form is active, drag previews
' only let a window be filled into a document container.
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Docking
Imports PosIpCtl_2010

Partial Public Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm


    Private Sub InitCreateTemplateBasedMenus()

        ' Each entry becomes two items, one under the New menu and one under the New toolbar
        ' button. Both items carry the same text, the same Tag and one shared click handler, so
        ' the handler can tell templates apart only by Tag or Text.
        Dim l_MenuItemsList As List(Of ClsVObjDataField) = PPPWebTypesMisc.GetPPPWebTypeSubCategories(PPPWebTypesMisc.PPPWebType.PPWTT_Podklady, ProductRootURL.LinkURL)
        Dim l_IconImg As Bitmap

        If l_MenuItemsList Is Nothing = False Then

            For l_Cntr As Integer = 0 To l_MenuItemsList.Count - 1 Step 1
                Dim Menu As New RadMenuItem()
                ' The icon is looked up by FieldName in the image list for the current icon size.
                ' Any exception is swallowed, so a missing key or image leaves the item without an
                ' icon instead of stopping the loop.
                Try
                    Select Case AppIconSize
                        Case AppIconsSize.IconsSize_16x16
                            l_IconImg = ImgLstTemplatesMenu16px.Images.Item(l_MenuItemsList(l_Cntr).FieldName)
                        Case AppIconsSize.IconsSize_24x24
                            l_IconImg = ImgLstTemplatesMenu24px.Images.Item(l_MenuItemsList(l_Cntr).FieldName)
                    End Select
                Catch ex As Exception
                End Try

                Menu.Name = "MenuCreateTemplateBased_" & l_MenuItemsList(l_Cntr).FieldName
                Menu.Text = l_MenuItemsList(l_Cntr).FieldName
                ' FieldValue rides in Tag so the click handler can read it back from the clicked
                ' item.
                Menu.Tag = l_MenuItemsList(l_Cntr).FieldValue
                If l_IconImg Is Nothing = False Then
                    Menu.Image = l_IconImg
                End If
                MenuNew.Items.Add(Menu)
                AddHandler Menu.Click, AddressOf MenuCreateTemplateBasedImage_Click

                Dim ToolbarMenu As New RadMenuItem()
                ToolbarMenu.Name = "ToolbarMenuCreateTemplateBased_" & l_MenuItemsList(l_Cntr).FieldName
                ToolbarMenu.Text = l_MenuItemsList(l_Cntr).FieldName
                ToolbarMenu.Tag = l_MenuItemsList(l_Cntr).FieldValue
                If l_IconImg Is Nothing = False Then
                    ToolbarMenu.Image = l_IconImg
                End If
                TSBtnNew.Items.Add(ToolbarMenu)
                AddHandler ToolbarMenu.Click, AddressOf MenuCreateTemplateBasedImage_Click

                ' Resetting is needed because l_IconImg lives outside the loop. Without it, an
                ' entry whose lookup throws, or whose icon size matches neither case, would
                ' inherit the previous entry's icon.
                l_IconImg = Nothing
                Menu = Nothing
                ToolbarMenu = Nothing
            Next l_Cntr

        End If

    End Sub

    Private Sub InitCreateTemplateBasedMenus_OLD01042021()
        ' This variant builds the same pair of items from the subfolder names under
        ' l_TemplatesRootDir instead of from a fetched list, and sets no Tag.
        Dim l_ImgsSubDirs() = PosIpCtl_2010.MdlMain.GetSubFolders(l_TemplatesRootDir)
        Dim l_IconImg As Bitmap
        Dim l_ImgPath As String = ""

        If l_ImgsSubDirs Is Nothing = False Then
            For l_Cntr = 0 To UBound(l_ImgsSubDirs) Step 1
                ' The icon file is expected inside its own folder under the folder's name. For
                ' example, subfolder "Cards" gives l_TemplatesRootDir\Cards\Cards.png.
                l_ImgPath = l_TemplatesRootDir & "\" & l_ImgsSubDirs(l_Cntr) & "\" & l_ImgsSubDirs(l_Cntr) & ".png"
                If FileIO.FileSystem.FileExists(l_ImgPath) Then
                    l_IconImg = ToolbarGetSizedIcon(New Bitmap(l_ImgPath))
                Else
                    Try
                        Select Case AppIconSize
                            Case AppIconsSize.IconsSize_16x16
                                l_IconImg = ImgLstTemplatesMenu16px.Images.Item(l_ImgsSubDirs(l_Cntr))
                            Case AppIconsSize.IconsSize_24x24
                                ' For 24x24 there is no separate list here, so the 16px image is
                                ' passed through ToolbarGetSizedIcon.
                                l_IconImg = ToolbarGetSizedIcon(ImgLstTemplatesMenu16px.Images.Item(l_ImgsSubDirs(l_Cntr)))
                        End Select
                    Catch ex As Exception
                    End Try
                End If

                Dim Menu As New RadMenuItem()
                Menu.Name = "MenuCreateTemplateBased_" & l_ImgsSubDirs(l_Cntr)
                Menu.Text = l_ImgsSubDirs(l_Cntr)
                If l_IconImg Is Nothing = False Then
                    Menu.Image = l_IconImg
                End If
                MenuNew.Items.Add(Menu)
                AddHandler Menu.Click, AddressOf MenuCreateTemplateBasedImage_Click

                Dim ToolbarMenu As New RadMenuItem()
                ToolbarMenu.Name = "ToolbarMenuCreateTemplateBased_" & l_ImgsSubDirs(l_Cntr)
                ToolbarMenu.Text = l_ImgsSubDirs(l_Cntr)
                If l_IconImg Is Nothing = False Then
                    ToolbarMenu.Image = l_IconImg
                End If
                TSBtnNew.Items.Add(ToolbarMenu)
                AddHandler ToolbarMenu.Click, AddressOf MenuCreateTemplateBasedImage_Click

                l_IconImg = Nothing
                Menu = Nothing
                ToolbarMenu = Nothing
            Next l_Cntr

        End If

    End Sub
    ''' <summary>
    ''' Collapsed strips take no room in the bar, so the remaining strips close up.
    ''' CommandBarStripTools1 is not touched and stays visible.
    ''' </summary>
    Private Sub HideToolsPropertiesToolbars()

        CommandBarStripCommonEditFunctions.Visibility = ElementVisibility.Collapsed
        CommandBarStripToolZoom.Visibility = ElementVisibility.Collapsed
        CommandBarStripObjects.Visibility = ElementVisibility.Collapsed
        CommandBarStripStandardSelection.Visibility = ElementVisibility.Collapsed
        CommandBarStripSelectionsCommon.Visibility = ElementVisibility.Collapsed
        CommandBarStripMagicWandSelection.Visibility = ElementVisibility.Collapsed
        CommandBarStripMagneticSelection.Visibility = ElementVisibility.Collapsed
        CommandBarStripSelectionBrush.Visibility = ElementVisibility.Collapsed
        CommandBarStripLines.Visibility = ElementVisibility.Collapsed
        CommandBarStripShapes.Visibility = ElementVisibility.Collapsed
        CommandBarStripCrop.Visibility = ElementVisibility.Collapsed
        CommandBarStripSampler.Visibility = ElementVisibility.Collapsed
        CommandBarStripTexts.Visibility = ElementVisibility.Collapsed
        CommandBarStripPaintBrush.Visibility = ElementVisibility.Collapsed

        HideIREraserbrushOptions(False)

        ' Refresh redraws the command bar at once after the visibility changes.
        RadCommandBarUp.Refresh()
    End Sub
    ''' <summary>
    ''' Passing False is how the form shows that no image is active. InitRadDock and the timer tick
    ''' both call this.
    ''' </summary>
    Private Sub SetControlsEnableMode(Optional ByVal ControlsEnabled As Boolean = True)

        'Toolbar Buttons
        TSBtnSave.Enabled = ControlsEnabled
        TSBtnSaveAs.Enabled = ControlsEnabled
        TSBtnCut.Enabled = ControlsEnabled
        TSBtnCopy.Enabled = ControlsEnabled
        TSBtnCopyMerged.Enabled = ControlsEnabled
        TSBtnPasteIntoCurrentImage.Enabled = ControlsEnabled
        TSBtnFullScreen.Enabled = ControlsEnabled
        TSBtnToggleGrid.Enabled = ControlsEnabled
        TSBtnToggleRulers.Enabled = ControlsEnabled
        TSBtnToggleAxisLines.Enabled = ControlsEnabled
        TSBtnUnits.Enabled = ControlsEnabled
        ' The toolbar Undo and Redo buttons are set to False whichever mode is passed, while
        ' MenuUndo and MenuRedo below follow ControlsEnabled.
        TSBtnUndo.Enabled = False
        TSBtnRedo.Enabled = False
        TSBtnRotateClockwise.Enabled = ControlsEnabled
        TSBtnRotateCounterClockwise.Enabled = ControlsEnabled
        TSBtnRotate.Enabled = ControlsEnabled
        TSBtnFlipH.Enabled = ControlsEnabled
        TSBtnFlipV.Enabled = ControlsEnabled
        TBBrightnessContrast.Enabled = ControlsEnabled
        TSBtnHSL.Enabled = ControlsEnabled
        TSBtnColdWarm.Enabled = ControlsEnabled
        TSBtnSharpen.Enabled = ControlsEnabled
        TSBtnBlur.Enabled = ControlsEnabled
        TSBtnAutoWhiteBalance.Enabled = ControlsEnabled
        TSBtnGrayscale.Enabled = ControlsEnabled
        TSBtnNegative.Enabled = ControlsEnabled

        'Command Bar Strips
        CommandBarStripTools1.Enabled = ControlsEnabled    'Tools
        CommandBarStripToolZoom.Enabled = ControlsEnabled
        CommandBarStripObjects.Enabled = ControlsEnabled
        CommandBarStripStandardSelection.Enabled = ControlsEnabled   'Selections
        CommandBarStripSelectionsCommon.Enabled = ControlsEnabled
        CommandBarStripMagicWandSelection.Enabled = ControlsEnabled
        CommandBarStripMagneticSelection.Enabled = ControlsEnabled
        CommandBarStripSelectionBrush.Enabled = ControlsEnabled
        CommandBarStripLines.Enabled = ControlsEnabled    'Shapes
        CommandBarStripShapes.Enabled = ControlsEnabled
        CommandBarStripCrop.Enabled = ControlsEnabled
        CommandBarStripSampler.Enabled = ControlsEnabled
        CommandBarStripTexts.Enabled = ControlsEnabled
        CommandBarStripPaintBrush.Enabled = ControlsEnabled

        'Menus
        MenuSave.Enabled = ControlsEnabled
        MenuSaveAs.Enabled = ControlsEnabled
        MenuSaveAsForWeb.Enabled = ControlsEnabled
        MenuSetFilePassword.Enabled = ControlsEnabled
        MenuPrint.Enabled = ControlsEnabled
        MenuPrintPageSetup.Enabled = ControlsEnabled
        MenuUndo.Enabled = ControlsEnabled
        MenuRedo.Enabled = ControlsEnabled
        MenuCut.Enabled = ControlsEnabled
        MenuCopy.Enabled = ControlsEnabled
        MenuCopyMerged.Enabled = ControlsEnabled
        MenuCopyObjectProperties.Enabled = ControlsEnabled
        MenuPasteIntoCurrentImage.Enabled = ControlsEnabled
        MenuPasteAsCurrentObjectsProperties.Enabled = ControlsEnabled
        MenuPasteAsNewOutlineSelection.Enabled = ControlsEnabled
        MenuPasteIntoCurrentSelectedArea.Enabled = ControlsEnabled
        DisableRadMenuSubMenuItems(MenuView, ControlsEnabled)
        ' These three are forced on after the View pass, so they stay usable even when
        ' ControlsEnabled is False. Moving them above that call could let it switch them off.
        MenuSoftwareSkin.Enabled = True
        MenuIconSize.Enabled = True
        MenuResetView.Enabled = True
        DisableRadMenuSubMenuItems(MenuImage, ControlsEnabled)
        DisableRadMenuSubMenuItems(MenuAdjustments, ControlsEnabled)
        DisableRadMenuSubMenuItems(MenuFilters, ControlsEnabled)
        DisableRadMenuSubMenuItems(MenuEffects, ControlsEnabled)
        DisableRadMenuSubMenuItems(MenuLayersAndObjects, ControlsEnabled)
        DisableRadMenuSubMenuItems(MenuSelections, ControlsEnabled)

        ' This runs last, so any state it sets overrides the blanket assignments above.
        ClipBoardChanged()

    End Sub
    ''' <summary>
    ''' Only the direct children are set, not nested submenus, and the parent item itself is left
    ''' alone. Despite the name, passing True enables them. Nothing happens for a Nothing menu or
    ''' one with no items.
    ''' </summary>
    Private Sub DisableRadMenuSubMenuItems(ByRef l_Menu As RadMenuItem, Optional ByVal ControlsEnabled As Boolean = True)
        If l_Menu Is Nothing = False Then
            If l_Menu.Items.Count > 0 Then

                For l_SubItem As Integer = 0 To l_Menu.Items.Count - 1 Step 1
                    l_Menu.Items.Item(l_SubItem).Enabled = ControlsEnabled
                Next l_SubItem

            End If
        End If
    End Sub
    Private Sub InitRadDock()

        ' The dock is created here rather than in the designer. It is found later through
        ' Me.Controls by the name "RadDock1".
        Dim l_RadDock As New RadDock
        l_RadDock.Name = "RadDock1"

        Dim dragDropService As Telerik.WinControls.UI.Docking.DragDropService = l_RadDock.GetService(Of DragDropService)()
        AddHandler dragDropService.PreviewDockPosition, AddressOf service_PreviewDockPosition

        Me.Controls.Add(l_RadDock)
        ' BringToFront puts the dock first in the z-order, so it docks last and takes the space
        ' left over by the command bars.
        Me.Controls(l_RadDock.Name).BringToFront()

        If AppInterfaceType = AppInterfacesType.SingleScreen Then
            l_RadDock.SingleScreen = False
            l_RadDock.Dock = DockStyle.Fill
        ElseIf AppInterfaceType = AppInterfacesType.MDIForms Then
            l_RadDock.Dock = DockStyle.Right
            l_RadDock.DocumentTabsVisible = False
        End If

        ' Init Style Picker Panel
        toolStylePicker.Name = "ToolStylePicker"
        toolStylePicker.Text = "Fore/Back Styles"
        toolStylePicker.AllowedDockState = AllowedDockState.Docked Or AllowedDockState.Hidden Or AllowedDockState.AutoHide Or AllowedDockState.Floating
        PanelStylesPickers.MinimumSize = New Size(200, 100)
        PanelStylesPickers.MaximumSize = New Size(400, 200)
        toolStylePicker.Controls.Add(PanelStylesPickers)
        PanelStylesPickers.Dock = DockStyle.Fill
        PanelStylesPickers.Visible = True
        ' The layout here is the fallback used in MDI mode when MdiLayout.xml is missing. In
        ' SingleScreen mode a loaded XML layout replaces it.
        l_RadDock.DockWindow(toolStylePicker, DockPosition.Right)

        ' Init History Panel
        toolHistory.Name = "ToolHistory"
        toolHistory.Text = "History"
        toolHistory.AllowedDockState = AllowedDockState.Docked Or AllowedDockState.Hidden Or AllowedDockState.AutoHide Or AllowedDockState.Floating
        toolHistory.Controls.Add(CtlHistoryManage1)
        CtlHistoryManage1.Dock = DockStyle.Fill
        CtlHistoryManage1.Visible = True
        ' History and Layers both dock below the style picker. Commands Script is then filled into
        ' History, so the two share one tabbed area.
        l_RadDock.DockWindow(toolHistory, toolStylePicker, DockPosition.Bottom)

        ' Init Layers Panel
        toolLayers.Name = "ToolLayers"
        toolLayers.Text = "Layers && Objects"
        toolLayers.AllowedDockState = AllowedDockState.Docked Or AllowedDockState.Hidden Or AllowedDockState.AutoHide Or AllowedDockState.Floating
        toolLayers.Controls.Add(CtlLayersManage1)
        CtlLayersManage1.Dock = DockStyle.Fill
        CtlLayersManage1.Visible = True
        l_RadDock.DockWindow(toolLayers, toolStylePicker, DockPosition.Bottom)

        toolActionCommands.Name = "ToolCommandsScript"
        toolActionCommands.Text = "Commands Script"
        toolActionCommands.AllowedDockState = AllowedDockState.Docked Or AllowedDockState.Hidden Or AllowedDockState.AutoHide Or AllowedDockState.Floating
        toolActionCommands.Controls.Add(CtlPosActionsManager1)
        CtlPosActionsManager1.Dock = DockStyle.Fill
        CtlPosActionsManager1.Visible = True
        l_RadDock.DockWindow(toolActionCommands, toolHistory, DockPosition.Fill)

        If AppInterfaceType = AppInterfacesType.SingleScreen Then
            ' A registry flag of "1" asks for the saved layout to be discarded on this start. The
            ' flag is reset to "0" even when deleting the file fails, so a failed reset is not
            ' retried on the next start.
            If GetSetting(AppGlobalRegEntryKey, "FrmMain", "ResetViewNextRestart", "") = "1" Then
                If FileIO.FileSystem.FileExists(PosIpCtl_2010.MdlMain.AppDataRoot & "\DockLayout.xml") = True Then
                    Try
                        FileIO.FileSystem.DeleteFile(PosIpCtl_2010.MdlMain.AppDataRoot & "\DockLayout.xml")
                    Catch ex As Exception
                        MsgBox("Reset view failed - Please run the software as Administrator (by right click on it's icon and select ""Run as Administrator"" from the pop up menu) and try again")
                    End Try
                End If
                SaveSetting(AppGlobalRegEntryKey, "FrmMain", "ResetViewNextRestart", "0")
            End If
            ' With no saved layout, control jumps to copying DockLayout.xml.SRC in as the default
            ' and loading that.
            If FileIO.FileSystem.FileExists(PosIpCtl_2010.MdlMain.AppDataRoot & "\DockLayout.xml") = False Then GoTo Copy_Default_Dock_Layout

            Try
                ' Existing document windows are removed before loading. On any load failure the
                ' broken file is deleted and the default is copied in its place.
                l_RadDock.RemoveAllDocumentWindows()
                l_RadDock.LoadFromXml(PosIpCtl_2010.MdlMain.AppDataRoot & "\DockLayout.xml")
            Catch ex As Exception
                FileIO.FileSystem.DeleteFile(PosIpCtl_2010.MdlMain.AppDataRoot & "\DockLayout.xml")
                GoTo Copy_Default_Dock_Layout
            End Try
            GoTo Dont_Copy_Default_Dock_Layout


Copy_Default_Dock_Layout:
            FileIO.FileSystem.CopyFile(PosIpCtl_2010.MdlMain.AppDataRoot & "\DockLayout.xml.SRC", PosIpCtl_2010.MdlMain.AppDataRoot & "\DockLayout.xml")

            If FileIO.FileSystem.FileExists(PosIpCtl_2010.MdlMain.AppDataRoot & "\DockLayout.xml") = True Then
                Try
                    l_RadDock.RemoveAllDocumentWindows()
                    l_RadDock.LoadFromXml(PosIpCtl_2010.MdlMain.AppDataRoot & "\DockLayout.xml")
                Catch ex As Exception
                    MsgBox("Init Dock Error: " & ex.Message)
                End Try
            End If


Dont_Copy_Default_Dock_Layout:
            ' These handlers are attached only after the layout has loaded, so events raised by
            ' LoadFromXml do not reach them.
            AddHandler l_RadDock.DragEnter, AddressOf FrmMain_DragEnter
            AddHandler l_RadDock.DragDrop, AddressOf FrmMain_DragDrop

            AddHandler l_RadDock.ActiveWindowChanged, AddressOf RadDock1_ActiveWindowChanged
            AddHandler l_RadDock.DockWindowAdded, AddressOf RadDock1_DockWindowAdded
            AddHandler l_RadDock.DockWindowClosing, AddressOf RadDock1_DockWindowClosing
            AddHandler l_RadDock.FloatingWindowCreated, AddressOf RadDock1_FloatingWindowCreated
            AddHandler l_RadDock.DockStateChanged, AddressOf RadDock1_DockStateChanged

            Try
                ' Double-clicking an empty split panel runs the same handler as the Open command.
                ' Errors while hooking are swallowed.
                For l_Cntr As Integer = 0 To l_RadDock.SplitPanels.Count - 1 Step 1
                    AddHandler l_RadDock.SplitPanels(l_Cntr).DoubleClick, AddressOf CommandOpen_Click
                Next l_Cntr
            Catch ex As Exception

            End Try


        Else
            ' MdiLayout.xml is loaded without a Try, so a bad file raises here. None of the dock
            ' event handlers above are attached in this mode.
            If AppInterfaceType = AppInterfacesType.MDIForms Then
                If FileIO.FileSystem.FileExists(PosIpCtl_2010.MdlMain.AppDataRoot & "\MdiLayout.xml") = True Then
                    l_RadDock.RemoveAllDocumentWindows()
                    l_RadDock.LoadFromXml(PosIpCtl_2010.MdlMain.AppDataRoot & "\MdiLayout.xml")
                End If
            End If
            l_RadDock.MainDocumentContainerVisible = False
        End If

        ' Only the local reference is dropped; the dock stays alive as a child control of the
        ' form.
        l_RadDock = Nothing

        ' The form starts with no image, so the panels and commands begin disabled.
        CtlHistoryManage1.Enabled = False
        CtlLayersManage1.Enabled = False

        SetControlsEnableMode(False)

    End Sub
    Private Sub toolLayers_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolLayers.Resize
        ' This runs on every resize of the Layers window, not just the first. Any once-only guard
        ' has to live inside AfterFirstResizeInits.
        AfterFirstResizeInits()
    End Sub
    Private Sub RadDock1_FloatingWindowCreated(sender As Object, e As Telerik.WinControls.UI.Docking.FloatingWindowEventArgs)
        ' New floating windows do not pick up the application theme by themselves, so it is copied
        ' onto each one.
        e.Window.ThemeName = ThemeResolutionService.ApplicationThemeName
        l_AutoFitAvtiveWindowOnNextTick = True
        ' The flag makes the next timer tick auto-fit the image. The handler is called with
        ' Nothing for both arguments, so it must not read them.
        RadDock1_ActiveWindowChanged(Nothing, Nothing)
    End Sub
    Private Sub service_PreviewDockPosition(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.Docking.DragDropDockPositionEventArgs)

        Dim l_DragDropService As Telerik.WinControls.UI.Docking.DragDropService = CType(sender, Telerik.WinControls.UI.Docking.DragDropService)
        Dim x = l_DragDropService.Context

        ' While an image form is active, a window can only be filled into a document container.
        ' Every other target and every outer edge of the dock is refused.
        If GetActiveImageForm() Is Nothing = False Then

            If TypeOf (e.DropTarget) Is DocumentContainer Then
                e.AllowedDockPosition = AllowedDockPosition.Fill
                l_DragDropService.AllowedDockManagerEdges = AllowedDockPosition.None

            Else
                e.AllowedDockPosition = AllowedDockPosition.None
                l_DragDropService.AllowedDockManagerEdges = AllowedDockPosition.None

            End If
            ' Without this exit, the settings below would overwrite the restrictions just made.
            Exit Sub
        End If

        ' With no active image, any position is allowed except filling a document container.
        If TypeOf (e.DropTarget) Is DocumentContainer Then
            e.AllowedDockPosition = AllowedDockPosition.None
        Else
            e.AllowedDockPosition = AllowedDockPosition.All
        End If

        l_DragDropService.AllowedDockManagerEdges = AllowedDockPosition.All

    End Sub

    Private Sub Timer_ActiveWindowChanged_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_ActiveWindowChanged.Tick
        ' Disabling first makes the timer fire once for each time it is enabled.
        Timer_ActiveWindowChanged.Enabled = False

        ' The image of the document shown last, also when a tool window has taken the focus since.
        Dim l_FrmImage As FrmImage = TryCast(Application.OpenForms(Split(PrevTabbedDoc_RadDock_dwName, "~!~")(0)), FrmImage)
        If l_FrmImage Is Nothing = False Then
            SetControlsEnableMode(True)

            If l_FrmImage.IsMdiChild Then Me.ActivateMdiChild(l_FrmImage)
            pActiveImgFrm = l_FrmImage
            ActiveCtlPPPImage = pActiveImgFrm.CtlPPPImager1

            ' The auto-fit request is used once and then cleared, so only the first tick after a
            ' new floating window fits the image.
            If l_AutoFitAvtiveWindowOnNextTick = True Then
                l_AutoFitAvtiveWindowOnNextTick = False
                pActiveImgFrm.CtlPPPImager1.AutoFit(True)
            End If
        Else
            pActiveImgFrm = Nothing
            ActiveCtlPPPImage = Nothing
            SetControlsEnableMode(False)
        End If
    End Sub

    ''' <summary>
    ''' The home screen hides both command bars and sets all four tool windows to auto-hide, so they
    ''' slide in from the edge instead of taking space.
    ''' </summary>
    Private Sub SetFrmHomeScreenView()
        RadCommandBarUp.Visible = False
        RadCommandLeft.Visible = False

        toolLayers.DockState = DockState.AutoHide
        toolStylePicker.DockState = DockState.AutoHide
        toolHistory.DockState = DockState.AutoHide
        toolActionCommands.DockState = DockState.AutoHide
    End Sub
    Private Sub SetFrmImageScreenView()
        ' Switching the timer off and on restarts its interval from now. Repeated calls within one
        ' interval therefore end in a single tick.
        TimerSetFrmImageScreenView.Enabled = False
        TimerSetFrmImageScreenView.Enabled = True
    End Sub
End Class
