' Handles the freeware save-size limit and the menu appearance of the main form. Before a save,
' FreewareFileSizeLimitExceed decides whether a freeware user may save an oversized active frame.
' It shows a dialog whose answer either checks a free save key with a remote service, shrinks the
' frame to fit the limit, or blocks the save. GetBuyNowURL fills the two purchase links from a
' stored value, or from the product root URL plus the machine's MAC address. InitMenuItems picks
' 24px or 16px image lists from AppIconSize, scales fonts and toolbars for the larger size, then
' assigns menu and pop-up images before setting shortcuts.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Runtime.InteropServices
Imports SkinSoft.VisualStyler
Imports PosIpCtl_2010.MdlMain
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.Themes
Imports System.Drawing.Imaging


Partial Public Class FrmMain
    Inherits RadForm

#Region "Licence"
    ''' <summary>
    ''' Returns False when the save may go ahead and True when it must be stopped. Only the freeware
    ''' version type is checked. The dialog appears only for a frame wider or taller than
    ''' Freeware_MaxSaveWiHe with PopupAlert set. With PopupAlert False, an oversized frame is still
    ''' allowed, though the save counter rises.
    ''' </summary>
    Public Function FreewareFileSizeLimitExceed(Optional PopupAlert As Boolean = True) As Boolean
        FreewareFileSizeLimitExceed = False 'By default always return false. If false then allow, else do not allow fiesave as limit exceeds
        Dim lngSaveOption As String

        If SoftwareVersionType = PhotoPosProVersionType.Freeware Then
            ' Counts every save attempt in the freeware version, whether or not the size limit is
            ' hit.
            Freeware_TotalSaveCount += 1
            ' Either side over the limit leads to handling; a side exactly equal to the limit
            ' passes.
            If ActiveCtlPPPImage.ActiveFrameWidthPx > Freeware_MaxSaveWiHe Or ActiveCtlPPPImage.ActiveFrameHeightPx > Freeware_MaxSaveWiHe Then
                If PopupAlert = True Then
                    Freeware_TotalSaveLimitExceedCount += 1
DoPromptUseKey:
                    ' The dialog's string result picks the branch. Any answer other than the two
                    ' handled values falls to the Else and blocks the save.
                    lngSaveOption = FrmMsgFreewareFilesizeLimit.ShowFreewareFilesizeLimitDialod(Me)
                    If lngSaveOption = "PromptForKey" Then
                        ' A rejected or empty key reopens the dialog. The user leaves this loop
                        ' only by giving an accepted key, resizing, or choosing another option. An
                        ' accepted key exits with the default False, so the save goes ahead at
                        ' full size.
                        If UseFreeSaveKey() = False Then GoTo DoPromptUseKey
                        Exit Function
                    ElseIf lngSaveOption = "ResizeAndSave" Then
                        Dim lngWidth As Integer = ActiveCtlPPPImage.ActiveFrameWidthPx
                        Dim lngHeight As Integer = ActiveCtlPPPImage.ActiveFrameHeightPx
                        Dim lngRadio As Double
                        ' Each oversized side is set to the limit, and the other side is divided
                        ' by the same ratio and rounded when stored in an Integer. With a limit of
                        ' 1000, a 3000x2000 frame gives a ratio of 3, so the width becomes 1000
                        ' and the height 2000/3, stored as 667. The height test then sees 667 and
                        ' does nothing. The height branch divides the frame's original width, not
                        ' the value left by the width branch.
                        If lngWidth > Freeware_MaxSaveWiHe Then
                            lngRadio = lngWidth / Freeware_MaxSaveWiHe
                            lngWidth = Freeware_MaxSaveWiHe
                            lngHeight = (ActiveCtlPPPImage.ActiveFrameHeightPx / lngRadio)
                        End If
                        If lngHeight > Freeware_MaxSaveWiHe Then
                            lngRadio = lngHeight / Freeware_MaxSaveWiHe
                            lngHeight = Freeware_MaxSaveWiHe
                            lngWidth = (ActiveCtlPPPImage.ActiveFrameWidthPx / lngRadio)
                        End If
                        ' Wrapping the resize in start and complete entries records it as one
                        ' "Resize Image" history step that cannot be redone.
                        ActiveCtlPPPImage.AddActionToHistory(HistoryAddActionType.ActionStarted_RedoHistoryNotAllowed, "Resize Image", Nothing, False)
                        ActiveCtlPPPImage.ResizeActiveFrame(lngWidth, lngHeight, True, True, True, Drawing2D.InterpolationMode.Default)
                        ActiveCtlPPPImage.AddActionToHistory(HistoryAddActionType.ActionComplete_RedoHistoryNotAllowed, "Resize Image", Nothing, False)
                        ' The new path is in the same folder with a "resized_" prefix, so the
                        ' original file keeps its content. Colons and both slash characters are
                        ' removed from the timestamp because they cannot appear in a file name. An
                        ' image with no file keeps its name, so its save goes on to Save As.
                        If FileIO.FileSystem.FileExists(ActiveCtlPPPImage.InEditFilePath) Then ActiveCtlPPPImage.PPPImgActiveFilePath = FileIO.FileSystem.GetParentPath(ActiveCtlPPPImage.InEditFilePath) + "\resized_" + Replace(Replace(Replace(Now.ToString, ":", ""), "/", ""), Chr(92), "") + "_" + FileIO.FileSystem.GetName(ActiveCtlPPPImage.InEditFilePath)
                        ' Refits the view to the smaller frame before the save continues.
                        ActiveCtlPPPImage.AutoFit(False)
                        FreewareFileSizeLimitExceed = False
                    Else
                        ' Reached for any dialog result other than the key or resize options,
                        ' which cancels the save.
                        FreewareFileSizeLimitExceed = True
                    End If
                    Exit Function
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Asks for a key and returns True only when the remote service answers with exactly two
    ''' "~"-separated fields: "OK", then the product of two numbers read from the key. Cancel or an
    ''' empty entry returns False with no message.
    ''' </summary>
    Private Function UseFreeSaveKey() As Boolean
        UseFreeSaveKey = False
        Dim strKey As String = InputBox("Enter free save key: ", "Photo Pos Pro", "")
        Dim strSplit() As String
        If strKey <> "" Then
            Try
                ' The first two characters, and the two characters that start three places before
                ' the end, are read as integers. For a key such as "12abc34x" (length 8) these are
                ' 12 and 34, so the reply must be "OK~408". A non-numeric part, or a key too short
                ' for these positions, throws and lands in the Catch.
                Dim lngW As Integer = CInt(Mid(strKey, 1, 2))
                Dim lngH As Integer = CInt(Mid(strKey, Len(strKey) - 2, 2))
                Dim lngT As Long = lngW * lngH
                ' The MAC address and the trimmed key go to the service as query parameters of a
                ' GET request. An exception thrown by this request is also caught below.
                Dim strExecuteServerResult As String = RUN_URL_GET(PhotoPosProAPI1_aspx.LinkURL + "?FuncName=FreeSaveUsingSaveKey&FuncParam1=" & getMacAddress() & "&FuncParam2=" & Trim(strKey))
                strSplit = Split(strExecuteServerResult, "~")
                If UBound(strSplit) = 1 Then
                    If strSplit(0) = "OK" And strSplit(1) = lngT.ToString Then
                        UseFreeSaveKey = True
                        Exit Function
                    End If
                End If
                ' Any other reply, including one with a different product, is shown to the user as
                ' it was returned.
                MsgBox(strExecuteServerResult)
            Catch ex As Exception
                MsgBox("Ivalid key value")
            End Try
        End If
    End Function

    ''' <summary>
    ''' Fills ProductBuyNowURL and ProductBuyNowDirectURL. When regGetBuyURL returns Nothing, both
    ''' are built from ProductRootURL with different navigation IDs and the MAC address. Otherwise
    ''' both links point to the returned value.
    ''' </summary>
    Private Sub GetBuyNowURL()
        Dim mURL As Object
        mURL = regGetBuyURL("BelvaNix Ltd.", "Photo Pos Pro", "0")

        ProductBuyNowURL.LinkText = "Buy Now"
        If mURL Is Nothing Then
            ProductBuyNowURL.LinkURL = ProductRootURL.LinkURL + "/PhotoPosPro_FreePhotoEditor_v3/cgi-bin/MainRouter1.aspx?NavigatationID=PhotoPosProBuyNow&Mac_Adrr=" & getMacAddress()
            ProductBuyNowDirectURL.LinkURL = ProductRootURL.LinkURL + "/PhotoPosPro_FreePhotoEditor_v3/cgi-bin/MainRouter1.aspx?NavigatationID=PhotoPosProBuyNowDirect&Mac_Adrr=" & getMacAddress()
        Else
            ProductBuyNowURL.LinkURL = mURL
            ProductBuyNowDirectURL.LinkURL = ProductBuyNowURL.LinkURL
        End If
    End Sub

#End Region
#Region "Menu Images/Shortcut"
    ''' <summary>
    ''' Template menus are created first, so they exist before the font scaling and image
    ''' assignments below. The image list chosen in the Select must be set before any item takes an
    ''' image, because items given an Image read it from MainMenu1.ImageList at that moment.
    ''' </summary>
    Private Sub InitMenuItems()
        Dim strNewCaption As String
        InitCreateTemplateBasedMenus()
        Select Case AppIconSize
            Case AppIconsSize.IconsSize_24x24
                Dim marginL As Integer = 10 'around 10 px margin
                Dim imgW As Integer = 9 '9 is margin between image and any other element
                Dim lngZoomF As Single = 1.25
                MainMenu1.ImageList = ImgLstMenus24px
                MainMenu1.SmallImageList = ImgLstMenus24px

                ' CInt rounds ties to the even whole number. For example, 9pt times 1.25 is 11.25
                ' and becomes 11, and 10pt gives 12.5, which becomes 12.
                MainMenu1.Font = New Font(MainMenu1.Font.FontFamily, CInt(MainMenu1.Font.Size * lngZoomF), MainMenu1.Font.Style)
                ContextMenuGeneral.ImageList = ImgLstMenus24px
                ' Scales fonts three levels deep: top menus, their submenu items, and those items'
                ' children. Deeper levels keep their size.
                For Each item As RadItem In MainMenu1.Items
                    item.Font = New Font(item.Font.FontFamily, CInt(item.Font.Size * lngZoomF), item.Font.Style)
                    If TypeOf item Is RadMenuItem Then
                        For Each itemL2 As RadItem In DirectCast(item, RadMenuItem).Items
                            itemL2.Font = New Font(itemL2.Font.FontFamily, CInt(itemL2.Font.Size * lngZoomF), itemL2.Font.Style)
                            If TypeOf itemL2 Is RadMenuItem Then
                                For Each itemL3 As RadItem In DirectCast(itemL2, RadMenuItem).Items
                                    itemL3.Font = New Font(itemL3.Font.FontFamily, CInt(itemL3.Font.Size * lngZoomF), itemL3.Font.Style)
                                Next
                            End If
                        Next
                    End If

                Next

                ' Every strip in both command bar rows, plus the tools strip, is fitted to the
                ' 24px icons with the same margins and zoom factor.
                For Each rtbStrip As CommandBarStripElement In CommandBarRowElement1.Strips
                    MdlMain.FitRadToolbarTo24PxIconSize(rtbStrip, marginL, imgW, lngZoomF)
                Next
                For Each rtbStrip As CommandBarStripElement In CommandBarRowToolsProperties.Strips
                    MdlMain.FitRadToolbarTo24PxIconSize(rtbStrip, marginL, imgW, lngZoomF)
                Next
                MdlMain.FitRadToolbarTo24PxIconSize(CommandBarStripTools1, marginL, imgW, lngZoomF)

            Case Else
                '16x16 and any other size use the 16px image lists
                MainMenu1.ImageList = ImgLstMenus16px
                MainMenu1.SmallImageList = ImgLstMenus16px
                ContextMenuGeneral.ImageList = ImgLstMenus16px

        End Select

        ' Padding is appended to each top-level caption, so running this method again would add it
        ' again.
        strNewCaption = "   "

        'Add 3 spaces ater caption
        MenuFile.Text += strNewCaption
        MenuEdit.Text += strNewCaption
        MenuView.Text += strNewCaption
        MenuImage.Text += strNewCaption
        MenuAdjustments.Text += strNewCaption
        MenuFilters.Text += strNewCaption
        MenuEffects.Text += strNewCaption
        MenuLayersAndObjects.Text += strNewCaption
        MenuSelections.Text += strNewCaption
        MenuOnlineTools.Text += strNewCaption
        MenuHelp.Text += strNewCaption


        'File Menu
        MenuHome.ImageKey = "Home"
        MenuNew.ImageKey = "NewBlankImage"
        MenuNewBlankImage.ImageKey = "NewBlankImage"
        MenuOpen.ImageKey = "FileOpen"
        MenuSave.ImageKey = "FileSave"
        MenuSaveAs.ImageKey = "FileSaveAs"
        MenuPrint.ImageKey = "Print"
        MenuEndProgram.ImageKey = "EndProgram"
        'Edit Menu
        MenuUndo.ImageKey = "Undo"
        MenuRedo.ImageKey = "Redo"
        MenuCut.ImageKey = "Cut"
        MenuCopy.ImageKey = "Copy"
        MenuCopyMerged.ImageKey = "CopyMerged"
        MenuPaste.ImageKey = "Paste"
        MenuPasteAsNewImage.ImageKey = "Paste"
        MenuPasteIntoCurrentImage.ImageKey = "PasteIntoCurrentImage"
        MenuPasteAsCurrentObjectsProperties.ImageKey = "PasteAsCurrentObjectsProperties"
        MenuPasteAsNewOutlineSelection.ImageKey = "PasteAsNewOutlineSelection"
        MenuPasteIntoCurrentSelectedArea.ImageKey = "PasteIntoCurrentSelectedArea"

        'View Menu
        MenuZoomIn.ImageKey = "ZoomIn"
        MenuZoomOut.ImageKey = "ZoomOut"
        MenuActualSize.ImageKey = "ActualSize"
        MenuAutoFit.ImageKey = "AutoFit"
        MenuFullScreen.ImageKey = "FullScreen"
        MenuToggleGrid.ImageKey = "Grid"
        MenuToggleRulers.ImageKey = "Rulers"
        MenuToggleAxisLines.ImageKey = "AxisLines"
        MenuUnits.ImageKey = "Units"
        ' These items take the bitmap found under the key in the list chosen above at this moment,
        ' rather than storing a key.
        MenuViewDragFileMode.Image = MainMenu1.ImageList.Images("AddIntoCurrentImage")
        RadMenuViewDragFileModeCreateAsNewImage.Image = MainMenu1.ImageList.Images("CreateAsNewImage")
        RadMenuViewDragFileModeSetAsObjectStyle.Image = MainMenu1.ImageList.Images("SetAsObjectStyle")
        RadMenuViewDragFileModeAddIntoCurrentImage.Image = MainMenu1.ImageList.Images("AddIntoCurrentImage")
        MenuViewObjectInterfaceSoroundRectMode.Image = MainMenu1.ImageList.Images("ObjectInterfaceSoroundRectMode")


        'Image Menu
        MenuFlipH.ImageKey = "FlipH"
        MenuFlipV.ImageKey = "FlipV"
        MenuFlipHV.ImageKey = "FlipHV"
        MenuImageRotate.ImageKey = "Rotate"
        MenuAdjustCanvas.ImageKey = "CanvasSize"
        MenuResize.ImageKey = "Resize"

        'Adjustments
        MenuColorReplace.ImageKey = "ColorReplace"
        MenuColorCurves.ImageKey = "Curves"
        MenuColorChannels.ImageKey = "ColorChannels"
        MenuColorDepth.ImageKey = "ColorDepth"
        MenuHistogram.ImageKey = "Histogram"
        'Adjustments->AutoCorrections
        MenuAutoCorrections.ImageKey = "AutoCorrections"
        MenuAutoBrightness.ImageKey = "AutoBrightness"
        MenuAutoContrast.ImageKey = "AutoContrast"
        MenuAutoCorrectDarkPicture.ImageKey = "AutoCorrectDarkPicture"
        MenuAutoBalance.ImageKey = "AutoWhiteBalance"
        MenuBrightnessContrast.ImageKey = "BrightnessContrast"
        'Adjustments->Level
        MenuRGB.ImageKey = "RGB"
        MenuHSL.ImageKey = "HSL"
        MenuColdWarm.ImageKey = "ColdWarm"
        MenuGammaCorrection.ImageKey = "Gamma"
        MenuGrayScale.ImageKey = "GrayScale"
        MenuNegative.ImageKey = "Negative"
        MenuAdjustTemperature.ImageKey = "AdjustTemperature"

        'Filters
        MenuSharpen.ImageKey = "Sharpen"
        MenuBlur.ImageKey = "Blur"
        MenuRedEyeReduction.ImageKey = "RedEye"
        MenuReduceNoise.ImageKey = "NoiseRemove"
        MenuEdgesFilters.ImageKey = "EdgeDetect" 'More category icons
        'FilterEffects
        MenuEffectsDeformations.Image = MainMenu1.ImageList.Images("Deformations")
        MenuEffectsColors.Image = MainMenu1.ImageList.Images("Colors")
        MenuEffectsLight.Image = MainMenu1.ImageList.Images("Light")

        'Selections
        MenuSelectAll.Image = MainMenu1.ImageList.Images("SelectAll")
        MenuSelectNone.Image = MainMenu1.ImageList.Images("SelectNone")
        MenuSelectionInvert.Image = MainMenu1.ImageList.Images("SelectionInvert")
        MenuSelectedAreaDelOptions.Image = MainMenu1.ImageList.Images("Delete")
        MenuSelectionsDeleteSelectedArea.Image = MainMenu1.ImageList.Images("DeleteSelectedArea")
        MenuSelectionsClearSelectedAreaFillForeStyle.Image = MainMenu1.ImageList.Images("ClearSelectedArea")
        MenuSelectionsClearSelectedAreaFillBGStyle.Image = MainMenu1.ImageList.Images("ClearSelectedArea")

        'LAYERS and OBJECTS
        MenuCreateNewLayer.ImageKey = "NewBlankImage"
        MenuCloneLayer.ImageKey = "CloneLayer"
        MenuSaveLayers.ImageKey = "object-save.png"
        MenuLoadLayers.ImageKey = "object-import.png"
        MenuDeselectAllLayersAndObjects.ImageKey = "DeselectAllLayersAndObjects"
        MenuDeleteSelectedLayersObjects.ImageKey = "Delete"
        MenuGroupObjects.ImageKey = "Group"
        MenuUngroupObjects.ImageKey = "Ungroup"

        MenuCloneLayer.ImageKey = "CloneLayer"
        MenuLayerItemInfo.ImageKey = "ItemInfo"
        MenuMergeLayers.ImageKey = "FlatLayers"
        MenuCreateNewAlphaMask.ImageKey = "AddAlphaMask"
        MenuDeleteAlphaMask.ImageKey = "DeleteAlphaMask"
        MenuMoveTop.ImageKey = "MoveTop"
        MenuMoveUp.ImageKey = "MoveUp"
        MenuMoveDown.ImageKey = "MoveDown"
        MenuMoveBottom.ImageKey = "MoveBottom"

        'Help Menu
        MenuHelpDonate.ImageKey = "Favorites1"
        MenuHelpPremiumSubscription.ImageKey = "Execute1"
        MenuWhatsNew.Image = MainMenu1.ImageList.Images("WhatsNew")
        MenuTipOfTheDay.Image = MainMenu1.ImageList.Images("TipOfTheDay")
        MenuHelpUsersGuide.Image = MainMenu1.ImageList.Images("UsersGuide")
        MenuTutorials.Image = MainMenu1.ImageList.Images("Tutorials")
        MenuSupportForum.Image = MainMenu1.ImageList.Images("Support")
        MenuHomePage.Image = MainMenu1.ImageList.Images("HomePage")
        MenuAbout.Image = MainMenu1.ImageList.Images("About")

        'Pop up menu's images
        RadMenuPUActualSize.ImageKey = MenuActualSize.ImageKey
        ' Pop-up items copy the keys and images already set on the matching main menu items, so
        ' these lines must come after the main assignments. Changing a main item's key above also
        ' changes its pop-up twin.
        RadMenuPUZoomIn.ImageKey = MenuZoomIn.ImageKey
        RadMenuPUZoomOut.ImageKey = MenuZoomOut.ImageKey
        RadMenuPUBoardSize.ImageKey = MenuAdjustCanvas.ImageKey
        RadMenuPUResize.ImageKey = MenuResize.ImageKey
        RadMenuPUCut.ImageKey = MenuCut.ImageKey
        RadMenuPUCopy.ImageKey = MenuCopy.ImageKey
        RadMenuPUCopyMerged.ImageKey = MenuCopyMerged.ImageKey
        RadMenuPUPaste.ImageKey = MenuPaste.ImageKey
        RadMenuPUPasteAsNewImage.ImageKey = MenuPasteAsNewImage.ImageKey
        RadMenuPUPasteIntoCurrentImage.ImageKey = MenuPasteIntoCurrentImage.ImageKey
        RadMenuPUPasteAsCurrentObjectsStyleEffects.ImageKey = MenuPasteAsCurrentObjectsProperties.ImageKey
        RadMenuPUPastePasteasNewAreaSelection.ImageKey = MenuPasteAsNewOutlineSelection.ImageKey
        RadMenuPUPastePasteIntoCurrentSelectedArea.ImageKey = MenuPasteIntoCurrentSelectedArea.ImageKey

        MenuPUSaveLayers.ImageKey = MenuSaveLayers.ImageKey
        MenuPULoadLayers.ImageKey = MenuLoadLayers.ImageKey
        MenuPUGroupObjects.ImageKey = MenuGroupObjects.ImageKey
        MenuPUUngroupObjects.ImageKey = MenuUngroupObjects.ImageKey
        MenuPUDeleteSelectedLayersObjects.ImageKey = MenuDeleteSelectedLayersObjects.ImageKey
        MenuPULayerItemInfo.ImageKey = MenuLayerItemInfo.ImageKey
        MenuPUMergeLayers.ImageKey = MenuMergeLayers.ImageKey

        MenuPUSelectedAreaDelOptions.Image = MenuSelectedAreaDelOptions.Image
        MenuPUSelectionsDeleteSelectedArea.Image = MenuSelectionsDeleteSelectedArea.Image
        MenuPUSelectionsClearSelectedAreaFillForeStyle.Image = MenuSelectionsClearSelectedAreaFillForeStyle.Image
        MenuPUSelectionsClearSelectedAreaFillBGStyle.Image = MenuSelectionsClearSelectedAreaFillBGStyle.Image

        MenuPUSelectAll.Image = MenuSelectAll.Image
        MenuPUSelectNone.Image = MenuSelectNone.Image
        MenuPUSelectionInvert.Image = MenuSelectionInvert.Image
        ' Shortcut setup runs once the captions have their padding and all images are set.
        InitMenuShortcuts()
    End Sub

#End Region

End Class
