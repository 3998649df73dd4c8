' Keeps the main form's dock layout in step with which document tab or tool window is active, and
' tears down the active image when its document window closes. When a document tab becomes active,
' the matching screen view is applied, and the Layers, Style Picker, History and Action Commands
' tool windows are later put back in their saved dock states by a one-shot timer. The closing and
' dock-state events write those saved states, so the timer restores what the user last chose. The
' Prev and Cur name fields are shared across handlers to skip repeated activations of the same
' window.
Imports Telerik.WinControls.UI.Docking
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.UI
Imports PosIpCtl_2010
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports System.Math
Imports PaintPlusCtl
Imports PaintPlusCtl.FrmSet
Imports PaintPlusCtl.CtlMagnify
Imports System.Drawing.Drawing2D
Imports Telerik.WinControls
Imports System.Drawing.Text
Imports Telerik.WinControls.UI.Localization

Partial Public Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    'WindowState Events
    'Our Prev DockItem


    'Window management
    ' ------------------------------------------------------------
    'A TimerSetFrmImageScreenView mechanizem that allows for  the FrmImageScreenView To Set it self before it actually Is shown 
    ' ------------------------------------------------------------


    Friend WithEvents CtlStyleBackPicker As PosIpCtl_2010.CtlStylePicker
    ''' <summary>
    ''' Layers panel that gets focus back when the ToolLayers window is activated, and is unhooked
    ''' from the image when that image is torn down.
    ''' </summary>
    Friend WithEvents CtlLayersManage1 As PosIpCtl_2010.CtlLayersManage
    ''' <summary>
    ''' One-shot timer that applies the tool window dock states after a view change, rather than
    ''' during it.
    ''' </summary>
    Friend WithEvents TimerSetFrmImageScreenView As System.Windows.Forms.Timer


#Region " FrmImageScreenView Timer "

    Private Sub TimerSetFrmImageScreenView_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSetFrmImageScreenView.Tick
        ' Disabling first makes each tick run once for every time the timer is enabled.
        TimerSetFrmImageScreenView.Enabled = False

        'Determine if toolbars are visible
        Me.RadCommandBarUp.Visible = True
        Me.RadCommandLeft.Visible = True

        ' On the first image the four tool windows are docked by default and the flag is cleared,
        ' so later ticks restore the saved states instead.
        If Me.FirstImage_DockStateSettings = True Then
            Me.FirstImage_DockStateSettings = False
            Me.toolLayers.DockState = DockState.Docked
            Me.toolStylePicker.DockState = DockState.Docked
            Me.toolHistory.DockState = DockState.Docked
            Me.toolActionCommands.DockState = DockState.Docked

        Else

            ' These saved states are written by DockStateChanged and DockWindowClosing; History
            ' and Action Commands always hold the same value.
            Me.toolLayers.DockState = Prev_toolLayers_DockState
            Me.toolStylePicker.DockState = Prev_toolStylePicker_DockState
            Me.toolHistory.DockState = Prev_toolHistory_DockState
            Me.toolActionCommands.DockState = Prev_toolActionCommands_DockState

        End If

    End Sub

#End Region

    Private Sub RadDock1_ActiveWindowChanged(ByVal sender As System.Object, ByVal e As Telerik.WinControls.UI.Docking.DockWindowEventArgs)

        ' The dock is fetched by control name each time, so this handler needs a child named
        ' RadDock1 on the form.
        Dim RadDock1 As RadDock = CType(Me.Controls("RadDock1"), RadDock)
        Dim ActiveDockWindow As Telerik.WinControls.UI.Docking.DockWindow = RadDock1.ActiveWindow


        'Don't display too many times after focus was changed.
        If Prev_RadDock_dwName = ActiveDockWindow.Name Then Exit Sub

        ' The home-screen check in DockStateChanged reads this name.
        Cur_RadDock_dwName = ActiveDockWindow.Name

        Select Case ActiveDockWindow.Name
            Case "ToolLayers"
                CtlLayersManage1.RestoreFocus()

        End Select

        ' Names holding the "~!~" separator are treated as document tabs; the part before it is
        ' the hosting form's name, as the home screen case shows.
        If ActiveDockWindow.Name.Contains("~!~") Then

            ' Only a change to a different document tab reapplies a view; moving focus between
            ' tool windows and back to the same tab does not.
            If Me.PrevTabbedDoc_RadDock_dwName <> ActiveDockWindow.Name Then


                Select Case ActiveDockWindow.Name
                    Case "FrmHomeScreen~!~DockContainer"
                        Dim S As String() = Split(ActiveDockWindow.Name, "~!~")
                        ' The form is looked up by name among the open forms, so it may be Nothing
                        ' if no open form has that name.
                        Dim CurFrmHomeScreen As Form = Application.OpenForms(S(0))

                        ' A page the dock hosts in its tab is no MDI child (Mono refuses to activate it).
                        If CurFrmHomeScreen IsNot Nothing AndAlso CurFrmHomeScreen.IsMdiChild Then Me.ActivateMdiChild(CurFrmHomeScreen)
                        SetFrmHomeScreenView()
                        If CurFrmHomeScreen IsNot Nothing Then
                            CType(CurFrmHomeScreen, FrmHomeScreen).AfterLoadViewSettings()
                        End If


                        ' Turning the timer off and back on restarts its interval, so quick tab
                        ' switches lead to a single tick.
                        Timer_ActiveWindowChanged.Enabled = False
                        Timer_ActiveWindowChanged.Enabled = True


                    Case Else
                        Dim S As String() = Split(ActiveDockWindow.Name, "~!~")


                        SetFrmImageScreenView()

                        Timer_ActiveWindowChanged.Enabled = False
                        Timer_ActiveWindowChanged.Enabled = True

                End Select

            End If

            ' Recorded after the view is applied, so the next activation of this same tab is
            ' skipped.
            Me.PrevTabbedDoc_RadDock_dwName = ActiveDockWindow.Name

        End If

        Me.Prev_RadDock_dwName = ActiveDockWindow.Name

    End Sub

    Private Sub RadDock1_DockWindowAdded(ByVal sender As System.Object, ByVal e As Telerik.WinControls.UI.Docking.DockWindowEventArgs)

        'Bring the Added to top
        If TypeOf e.DockWindow Is DocumentWindow Then

            ' The new document is moved to the last child index of its tab strip so it is shown on
            ' top.
            Dim ParentTabStrip As DockTabStrip = e.DockWindow.DockTabStrip
            If ParentTabStrip IsNot Nothing Then
                ParentTabStrip.Controls.SetChildIndex(e.DockWindow, ParentTabStrip.Controls.Count - 1)
            End If

        End If


        If TypeOf e.DockWindow Is DocumentWindow Then

            Dim RadDock1 As RadDock = CType(Me.Controls("RadDock1"), RadDock)
            RadDock1.ActiveWindow = e.DockWindow

            ' The name test ignores case, so any document window whose name contains "frmimage"
            ' gets the image view.
            If InStr(LCase(e.DockWindow.Name), "frmimage") > 0 Then
                SetFrmImageScreenView()
            End If

        End If

    End Sub

    Private Sub RadDock1_DockWindowClosing(ByVal sender As System.Object, ByVal e As Telerik.WinControls.UI.Docking.DockWindowCancelEventArgs)

        ' Any of the four tool windows is never closed: the close is always cancelled and the
        ' window can only be auto-hidden.
        If e.DockWindow Is toolLayers Or e.DockWindow Is toolHistory Or e.DockWindow Is toolStylePicker Or e.DockWindow Is toolActionCommands Then

            ' Doubled ampersands in the window caption are reduced to one so the prompt shows the
            ' title as it appears.
            If MsgBox("Do you wish to hide " & Replace(e.DockWindow.Text, "&&", "&") & " window?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                If e.DockWindow Is toolLayers Then
                    Prev_toolLayers_DockState = DockState.AutoHide
                End If

                If e.DockWindow Is toolStylePicker Then
                    Prev_toolStylePicker_DockState = DockState.AutoHide
                End If

                ' History and Action Commands share one saved state, so hiding either one marks
                ' both as auto-hidden.
                If e.DockWindow Is toolHistory Or e.DockWindow Is toolActionCommands Then
                    Prev_toolHistory_DockState = DockState.AutoHide
                    Prev_toolActionCommands_DockState = DockState.AutoHide
                End If

                e.DockWindow.DockState = DockState.AutoHide

            End If

            e.Cancel = True

        Else

            ' Closing a document window runs the save prompt, which may cancel the close through
            ' e, unless the app is already shutting down.
            If Me.ContinueShutDown = False Then
                Dim pRetFilePath As String = ""
                Dim FileSaved As Boolean = AutoSaveFileOnShutDown(e, False, pRetFilePath)
            End If
        End If

    End Sub

    Private Sub RadDock1_DockStateChanged(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.Docking.DockWindowEventArgs)


        ' While the home screen is active, dock changes are not saved, so its layout does not
        ' overwrite the image view's saved states.
        If Cur_RadDock_dwName <> "FrmHomeScreen~!~DockContainer" Then
            If e.DockWindow Is toolLayers Or e.DockWindow Is toolHistory Or e.DockWindow Is toolStylePicker Or e.DockWindow Is toolActionCommands Then
                'This is a local you have no need to set Prev_toolLayers_Visible state 
                'Instead this is a hack to fix the default activation status on the FrmImageScreenViews

                If e.DockWindow Is toolLayers Then
                    Prev_toolLayers_DockState = e.DockWindow.DockState
                End If

                If e.DockWindow Is toolStylePicker Then
                    Prev_toolStylePicker_DockState = e.DockWindow.DockState
                End If

                If e.DockWindow Is toolHistory Or e.DockWindow Is toolActionCommands Then
                    Prev_toolHistory_DockState = e.DockWindow.DockState
                    Prev_toolActionCommands_DockState = e.DockWindow.DockState
                End If

            End If

        End If


    End Sub

    ''' <summary>
    ''' Returns True only when the image was saved during this call. With no changes it returns
    ''' False but still gives back the file path; choosing No with CloseWindowOnlyIfFileSaved False
    ''' gives back an empty path and tears down the image.
    ''' </summary>
    Private Function AutoSaveFileOnShutDown(Optional ByRef e As Telerik.WinControls.UI.Docking.DockWindowCancelEventArgs = Nothing, Optional ByVal CloseWindowOnlyIfFileSaved As Boolean = False, Optional ByRef pRetFileSavePath As String = "") As Boolean

        'Called by e=nothing form the MDI form on close
        'With e and CloseWindowOnlyIfFileSaved then it is called on the FrmImageScreenView form closing 
        AutoSaveFileOnShutDown = False
        pRetFileSavePath = ""
        ' With no active image there is nothing to save or release, and the close goes ahead.
        If ActiveCtlPPPImage Is Nothing Then Exit Function
        Dim DoShutDown As Boolean = True

        If ActiveCtlPPPImage.ImageChangedSinceLastSave Then

            ' The "~" in the message is replaced with the file's name, taken from its edit path.
            Select Case MsgBox(Replace("~ has been modified" & vbCrLf & "Save changes?", "~", FileIO.FileSystem.GetName(ActiveCtlPPPImage.InEditFilePath)), MsgBoxStyle.YesNoCancel)
                Case MsgBoxResult.Yes
                    ' If the size limit check fails, the close is cancelled and the image is kept,
                    ' the same as choosing Cancel.
                    If FreewareFileSizeLimitExceed(True) Then
                        If e IsNot Nothing Then e.Cancel = True
                        DoShutDown = False
                        Exit Function
                    End If

                    SaveImage()
                    ' A save that did not happen (its Save As cancelled) keeps the image as Cancel does.
                    If ActiveCtlPPPImage.ImageChangedSinceLastSave Then
                        If e IsNot Nothing Then e.Cancel = True
                        Exit Function
                    End If
                    AutoSaveFileOnShutDown = True
                    pRetFileSavePath = ActiveCtlPPPImage.InEditFilePath

                Case MsgBoxResult.Cancel
                    If e IsNot Nothing Then e.Cancel = True
                    DoShutDown = False
                    Exit Function
                Case MsgBoxResult.No
                    ' Choosing No discards changes unless the caller requires a saved file, in
                    ' which case the close is cancelled.
                    If CloseWindowOnlyIfFileSaved Then
                        If e IsNot Nothing Then e.Cancel = True
                        DoShutDown = False
                        Exit Function
                    End If
            End Select

        Else
            pRetFileSavePath = ActiveCtlPPPImage.InEditFilePath
        End If

        ' Teardown is reached only on a save, on No without the saved-file requirement, or for an
        ' unchanged image. Panels are unhooked and the pickers released before the image is
        ' disposed, so nothing is left referring to it.
        If DoShutDown Then
            SetControlsEnableMode(False)
            CtlHistoryManage1.Enabled = False
            CtlLayersManage1.Enabled = False
            CtlHistoryManage1.HookToPPPImgCtl(Nothing)
            CtlPosActionsManager1.HookToPPPImgCtl(Nothing)
            CtlLayersManage1.HookToPPPImgCtl(Nothing)
            CtlStyleForePicker.RelasePPPImager(True)
            CtlStyleBackPicker.RelasePPPImager(True)
            ActiveCtlPPPImage.DisableTextOverPathEdit()
            ActiveCtlPPPImage.ExplictClearMemory()
            ActiveCtlPPPImage.Dispose()
            ' Clearing the field makes later calls exit early at the Nothing check.
            ActiveCtlPPPImage = Nothing
            System.GC.Collect()

        End If

    End Function

    Private Sub TimerSelectLastAddedImageTab_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSelectLastAddedImageTab.Tick

        Me.TimerSelectLastAddedImageTab.Enabled = False
        Dim RadDock1 As RadDock = CType(Me.Controls("RadDock1"), RadDock)

        'Bring the Added to top
        Dim DockWindowsArr() As Telerik.WinControls.UI.Docking.DockWindow
        ' Expects at least one tabbed document; the last element of the array is made active, so
        ' the newest document tab ends up selected.
        DockWindowsArr = RadDock1.DockWindows.GetWindows(DockState.TabbedDocument)
        RadDock1.ActiveWindow = DockWindowsArr(UBound(DockWindowsArr))

    End Sub

End Class
