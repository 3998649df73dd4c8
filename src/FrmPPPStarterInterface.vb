''' <summary>
''' Hosts the novice-interface user control and connects it to application-wide settings and the
''' main editor form. On load it restores the form's size and position, picks a theme from
''' EditorTheme, sets the save-size limits and hides the photo-effects button. On close it lets the
''' control veto shutdown before it saves the layout and ends the program. Button names raised by
''' the control map to saved theme choices, a settings reset, links and main-editor menu actions. A
''' request to open a file in the pro interface hides this form and passes the file to
''' PPPMainEditorFrm.
''' </summary>
Public Class FrmPPPStarterInterface
    Private Sub StandAloneSettings()


    End Sub
    Private Sub FrmPPPStarterInterface_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested
        Process.Start(PosIpCtl_2010.MdlHelpRelateds.HelpDefURL + "?CallerInterface=PhotoPosPro_NoviceInterface")

    End Sub


    Private Sub FrmPPPStarterInterface_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadFormSizeAndLocation(Me, True, True)

        ' ThemeResolutionService sets the theme for the whole application, so every Telerik
        ' control opened later uses it. An EditorTheme value not listed here leaves the current
        ' theme unchanged.
        Select Case EditorTheme
            Case ThemeStyle.Classic
                Telerik.WinControls.ThemeResolutionService.ApplicationThemeName = "Office2010Silver"
            Case ThemeStyle.HighContrast
                Telerik.WinControls.ThemeResolutionService.ApplicationThemeName = "VisualStudio2012Dark"
            Case ThemeStyle.Silver
                Telerik.WinControls.ThemeResolutionService.ApplicationThemeName = "Office2010Black"
        End Select


        ' The width/height limit is always passed to the control; LimitSavedFileSize below is the
        ' switch, and it is True only for the Freeware version type.
        CtlPPPPStarterInterface1.SavedFileSizeWiHeLimitation = Freeware_MaxSaveWiHe
        If SoftwareVersionType = PosIpCtl_2010.MdlMain.PhotoPosProVersionType.Freeware Then
            CtlPPPPStarterInterface1.LimitSavedFileSize = True
        Else
            CtlPPPPStarterInterface1.LimitSavedFileSize = False
        End If

        CtlPPPPStarterInterface1.DynamicTabsIconPath = PosIpCtl_2010.MdlMain.AppDataRoot + "\PhotoPosPhotographer\InterfaceDynamicIcons\"


        ' Collapsing the item, rather than disabling it, removes the button and its space from the
        ' first strip of the left command bar.
        CtlPPPPStarterInterface1.RadCommandBarLeftReference.Rows(0).Strips(0).Items.Item("TSBtnPhotoEffects").Visibility = Telerik.WinControls.ElementVisibility.Collapsed


    End Sub

    Private Sub FrmPPPStarterInterface_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' The control decides whether closing is cancelled; saving and EndProgram follow only when
        ' it is not.
        e.Cancel = CtlPPPPStarterInterface1.CancelShutDown()
        If e.Cancel Then Exit Sub

        SaveFormSizeAndLocation(Me)

        PPPMainEditorFrm.EndProgram()

    End Sub

    Private Sub FrmPPPStarterInterface_DragEnter(sender As Object, e As DragEventArgs) Handles Me.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Data that is not a file drop keeps the default effect, so the cursor shows no drop
            ' for it.
            e.Effect = DragDropEffects.All
        End If

    End Sub

    Private Sub FrmPPPStarterInterface_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim lstrFilesArray() As String  'To hold the Array list for the available files
            lstrFilesArray = e.Data.GetData(DataFormats.FileDrop)

            ' When several files are dropped, only the first path is opened.
            CtlPPPPStarterInterface1.OpenSingleImage(lstrFilesArray(0))
        End If

    End Sub

    Public Sub OpenImageFile(l_FilePath As String)
        CtlPPPPStarterInterface1.OpenSingleImage(l_FilePath)

    End Sub

    Private Sub CtlPPPPStarterInterface1_ButtonClicked(l_BtnName As String) Handles CtlPPPPStarterInterface1.ButtonClicked

        Select Case l_BtnName
            Case "TSMenuThemeClassic"
                ' The saved numbers follow the button: 0 for classic, 1 for high contrast, 2 for
                ' silver. The theme is applied only in Load, which is why a restart is asked for.
                SaveSetting(AppGlobalRegEntryKey, "MdlMain", "EditorTheme", 0)
                MsgBox("Done, Please restart the software for the changes take effect")

            Case "TSBtnThemeHighContrast"
                SaveSetting(AppGlobalRegEntryKey, "MdlMain", "EditorTheme", 1)
                MsgBox("Done, Please restart the software for the changes take effect")

            Case "TSBtnThemeSilver"
                SaveSetting(AppGlobalRegEntryKey, "MdlMain", "EditorTheme", 2)
                MsgBox("Done, Please restart the software for the changes take effect")

            Case "TSBtnResetView"
                If MsgBox("Are you sure you want to RESET?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' Each DeleteSetting has its own Try because it raises an error when the
                    ' section does not exist; this way one missing section does not stop the other
                    ' deletion.
                    Try
                        DeleteSetting(AppGlobalRegEntryKey, "FrmSelectSoftwareInterface")
                    Catch ex As Exception

                    End Try
                    Try
                        DeleteSetting(AppGlobalRegEntryKey, "FrmSelectSoftwareTheme")
                    Catch ex As Exception

                    End Try
                    MsgBox("Done, Please restart the software for the changes take effect")
                End If


            Case "TSBtnDonate"
                Process.Start(ProductDonateURL.LinkURL)

            Case "TSBtnPremiumSubscription"
                ' Reuses the main editor's menu handler, passing Nothing for both sender and event
                ' args.
                PPPMainEditorFrm.MenuPremiumSubscription_Click(Nothing, Nothing)

            Case "TSBtnHelp"
                Process.Start(ProductUsersGuideURL.LinkURL + "?CallerInterface=PhotoPosPro_NoviceInterface")

            Case "TSBtnAbout"
                PPPMainEditorFrm.MenuAbout_Click(Nothing, Nothing)

        End Select
    End Sub

    Private Sub CtlPPPPStarterInterface1_ImageTitleTextChanged(NewTitleText As String) Handles CtlPPPPStarterInterface1.ImageTitleTextChanged
        ' For a title text of "photo.jpg" the caption becomes AppBrandName followed by " (Novice
        ' Interface) [photo.jpg]".
        Me.Text = AppBrandName + " (Novice Interface)" + " [" + NewTitleText + "]"

    End Sub

    Private Sub CtlPPPPStarterInterface1_OpenFileInProInterface(l_FilePath As String) Handles CtlPPPPStarterInterface1.OpenFileInProInterface

        Dim lClsHG As New PosIpCtl_2010.ClsHourGlass

        ' The form is hidden, not closed, so FormClosing does not run and EndProgram is not called
        ' while the main editor takes over.
        Me.Hide()

        '----------------Load The First Form---------------------------
        PPPMainEditorFrm.Show()
        ' An empty path shows the main editor without opening an image.
        If l_FilePath <> "" Then
            PPPMainEditorFrm.OpenImageFromFile(l_FilePath, True)


        End If

    End Sub

End Class
