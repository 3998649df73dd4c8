' Menu and toolbar click handlers on the main form that route filter, effect, distortion and help
' commands to the active image or to the shell. Most image handlers call one of three dispatchers:
' one applies a raster action at once with fixed arguments under a wait cursor, one opens the
' imager's own parameter dialog with a shared style picker, and one runs a vectorial effect with
' the current fore and back styles and a shared dialog. Each dispatcher does nothing when no image
' is active, so the handlers can call them without checking first. The dialog and picker objects
' are created on first use and kept in form fields, so every later call gets the same instance.
' Help items start links through the shell or show modal forms. A separate handler auto-saves a
' one-file, one-layer session and reopens it in the novice editor.
Imports System.Math
Imports PosIpCtl_2010.ClsColors
Imports PosIpCtl_2010
Imports PosIpCtl_2010.clsDynamicExtensions

Imports Telerik.WinControls

Partial Public Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    ''' <summary>
    ''' Created on the first MenuCreateNewLayer_Click that finds an active image, then kept for the
    ''' form's lifetime, so every CreateNewLayer call gets the same add-layer form.
    ''' </summary>
    Dim l_GlblFrmAddNewLayer As FrmAddNewLayer
    ''' <summary>
    ''' Created on the first call to ApplyVectorialAction_WithUserInterface_ToActiveImage with an
    ''' active image and reused afterwards, so all vectorial effects share one dialog instance.
    ''' </summary>
    Dim l_GlblDlgVectorialActions As DlgVectorialActions
    ''' <summary>
    ''' Style picker created on first use by ApplyRatasterAction_WITHUserInterface_ToActiveImage and
    ''' passed to every dialog-driven raster action after that, so the actions share one picker
    ''' instance.
    ''' </summary>
    Dim l_GlblDlgRasterActions1MaskStylePicker1 As CtlStylePicker
    ''' <summary>
    ''' Declared WithEvents so its Click handler is wired by Handles clauses;
    ''' MenuEffectsStickers_Click calls PerformClick on it, so the menu item and this button run the
    ''' same click code.
    ''' </summary>
    Friend WithEvents TSBtnStickers1 As Telerik.WinControls.UI.CommandBarToggleButton


#Region "Super Menu bar Action function"

#Region "Enhacments"

    ''' <summary>
    ''' Dialog path: the imager shows its own parameter UI for the action before applying it.
    ''' </summary>
    Private Sub MenuSuperSharp_Click(sender As Object, e As EventArgs) Handles MenuSuperSharp.Click
        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_SuperSharp)
    End Sub

    Private Sub MenuMacroEnhance_Click(sender As Object, e As EventArgs) Handles MenuMacroEnhance.Click
        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_MacroEnhance)
    End Sub

#Region "Blur Actions"
    ''' <summary>
    ''' The preset blurs below go through the direct path, so they apply at once with no dialog and
    ''' no chance to tune settings.
    ''' </summary>
    Private Sub MenuSoftenMore_Click(sender As Object, e As EventArgs) Handles MenuSoftenMore.Click

        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_BlurPreset_SoftenMore)

    End Sub
    Private Sub MenuSoften_Click(sender As Object, e As EventArgs) Handles MenuSoften.Click

        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_BlurPreset_Soften)

    End Sub
    Private Sub MenuLightBlur_Click(sender As Object, e As EventArgs) Handles MenuLightBlur.Click
        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_BlurPreset_LightBlur)
    End Sub
    Private Sub MenuMediumBlur_Click(sender As Object, e As EventArgs) Handles MenuMediumBlur.Click
        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_BlurPreset_MediumBlur)
    End Sub
    Private Sub MenuExtremeBlur_Click(sender As Object, e As EventArgs) Handles MenuExtremeBlur.Click
        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_BlurPreset_ExtremeBlur)
    End Sub
    ''' <summary>
    ''' Handles both the menu item and the TSBtnBlur toolbar button, so both open the same custom
    ''' blur dialog.
    ''' </summary>
    Private Sub MenuCustomBlur_Click(sender As Object, e As EventArgs) Handles MenuCustomBlur.Click, TSBtnBlur.Click
        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_CustomBlur)
    End Sub
    Private Sub MenuGaussianBlur_Click(sender As Object, e As EventArgs) Handles MenuGaussianBlur.Click
        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_GaussianBlur)
    End Sub

#End Region
    ''' <summary>
    ''' Moves the session to the novice editor. With an active image, the switch needs exactly one
    ''' layer and exactly one open file, and each failed check shows its own message. With no active
    ''' image, the form simply hides and shows the novice editor without loading anything.
    ''' </summary>
    Private Sub TSBtnSwitchToNOVICEInterface_Click(sender As Object, e As EventArgs) Handles TSBtnSwitchToNOVICEInterface.Click

        Dim l_FileName As String

        If ActiveCtlPPPImage IsNot Nothing Then
            If ActiveCtlPPPImage.ImageObjectsCount = 1 Then
                If OpenFilesCount() = 1 Then
                    l_FileName = ""
                    ' Saves the current image so the novice editor can reopen it by name. The
                    ' switch goes ahead only if l_FileName is no longer empty after this call;
                    ' otherwise the handler ends and the user stays in this interface.
                    AutoSaveFileOnShutDown(Nothing, True, l_FileName)
                    If l_FileName = "" Then
                    Else

                        ' The dock is looked up by its control name, so renaming the RadDock
                        ' control would leave this lookup returning Nothing.
                        Dim l_dock1 As Telerik.WinControls.UI.Docking.RadDock = Me.Controls("RadDock1")

                        ' Document windows are removed before the layout is written, so the saved
                        ' DockLayout.xml contains no document windows when the layout is later
                        ' restored.
                        l_dock1.RemoveAllDocumentWindows()
                        l_dock1.SaveToXml(AppDataRoot & "\DockLayout.xml")
                        '--------- Now Swicth to the Novice interface 

                        Me.Hide()

                        ' The novice form is shown before OpenImageFile is called, so the file
                        ' loads into a form that is already visible.
                        PPPNoviceEditorFrm.Show()
                        PPPNoviceEditorFrm.OpenImageFile(l_FileName)

                    End If
                Else
                    MsgBox("Only one image at a time can be edited in the Novice interface. You currently have more then one image opened - please close all the images expect the one you wish to edit on the Novice interface and try again.")
                End If
            Else
                MsgBox("Only single layer images can be edited with the Novice interface. The current image contains more the one layer and therefore cannot be edited with the Novice interface")
            End If
        Else
            ' There is no image to carry over, so no save and no layout write happen; only the
            ' form swap is done.
            Me.Hide()
            MdlMain.PPPNoviceEditorFrm.Show()

        End If

    End Sub
    ''' <summary>
    ''' Counts open image documents for the novice-switch check. In the docking interface it counts
    ''' only dock windows for which GetOwnerChiledForm returns a form. For example, three dock
    ''' windows where one has no owner form gives 2. In any other interface type it returns the
    ''' number of MDI child forms.
    ''' </summary>
    Private Function OpenFilesCount() As Integer

        Dim l_FilesCount As Integer = 0

        If AppInterfaceType = MdlMain.AppInterfaceTypes.DockingInterface Then

            Dim l_dock1 As Telerik.WinControls.UI.Docking.RadDock = Me.Controls("RadDock1")

            If l_dock1.DockWindows.Count > 0 Then
                For w = 0 To l_dock1.DockWindows.Count - 1

                    ' Dock windows with no owner child form are skipped, so only windows that host
                    ' a form add to the count.
                    If GetOwnerChiledForm(l_dock1.DockWindows.Item(w)) Is Nothing Then
                    Else
                        l_FilesCount = l_FilesCount + 1
                    End If
                Next

            End If
        Else
            l_FilesCount = Me.MdiChildren.Count
        End If

        OpenFilesCount = l_FilesCount

    End Function

#End Region

#Region "Sharpen"

    ''' <summary>
    ''' Automatic red-eye reduction needs a selection. With no selection it shows the select-area
    ''' message; with no active image it does nothing at all.
    ''' </summary>
    Private Sub MenuAutoRedEyeReduction_Click(sender As Object, e As EventArgs) Handles MenuAutoRedEyeReduction.Click
        If (ActiveCtlPPPImage IsNot Nothing) Then
            If ActiveCtlPPPImage.SelectedArea = True Then
                ' Direct path: it applies at once to the selected area, with no dialog.
                ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.l_net_AutoRedEyeReduction)
            Else
                MsgBox(MdlPPP_Msgs1.Msg_RedEyeSelectAreaNeeded)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same selection precondition as the automatic variant, but this one opens the parameter
    ''' dialog.
    ''' </summary>
    Private Sub MenuAdvancedRedEyeReduction_Click(sender As Object, e As EventArgs) Handles MenuAdvancedRedEyeReduction.Click

        If (ActiveCtlPPPImage IsNot Nothing) Then
            If ActiveCtlPPPImage.SelectedArea = True Then
                ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.l_Net_AdvancedRedEyeReduction)
            Else
                MsgBox(MdlPPP_Msgs1.Msg_RedEyeSelectAreaNeeded)
            End If
        End If


    End Sub

#End Region

#Region "Noise Removal"
    ''' <summary>
    ''' The automatic noise and median presets use the direct path and apply immediately; only the
    ''' advanced item further down opens a dialog.
    ''' </summary>
    Private Sub MenuReduceNoiseAuto_Click(sender As Object, e As EventArgs) Handles MenuReduceNoiseAuto.Click
        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_ReduceNoiseAuto)
    End Sub
    Private Sub MenuReduceNoiseAutoSuper_Click(sender As Object, e As EventArgs) Handles MenuReduceNoiseAutoSuper.Click
        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_ReduceNoiseAutoSuper)
    End Sub
    Private Sub MenuModerateMedianFilter_Click(sender As Object, e As EventArgs) Handles MenuModerateMedianFilter.Click
        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_ModerateMedianFilter)
    End Sub
    Private Sub MenuExtremeMedianFilter_Click(sender As Object, e As EventArgs) Handles MenuExtremeMedianFilter.Click
        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_ExtremeMedianFilter)
    End Sub

    ''' <summary>
    ''' Dialog path, so the user can set custom noise-removal parameters before anything is applied.
    ''' </summary>
    Private Sub MenuNoiseReductionAdvanced_Click(sender As Object, e As EventArgs) Handles MenuNoiseReductionAdvanced.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_RemoveNoiseAdvancedCustom)

    End Sub

#End Region

#Region "Edge Detect"

    ''' <summary>
    ''' Classic, Shen-Castan and the morphing filters open dialogs; Sobel is the one edge detector
    ''' here that applies at once.
    ''' </summary>
    Private Sub MenuClassicEdgeDetect_Click(sender As Object, e As EventArgs) Handles MenuClassicEdgeDetect.Click
        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_ClassicEdgeDetect)
    End Sub
    Private Sub MenuShenCastan_Click(sender As Object, e As EventArgs) Handles MenuShenCastan.Click
        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_ShenCastan)
    End Sub
    ''' <summary>
    ''' Direct path: no parameters are requested from the user.
    ''' </summary>
    Private Sub MenuSobelEdgeDetect_Click(sender As Object, e As EventArgs) Handles MenuSobelEdgeDetect.Click

        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_SobelEdgeDetect)
    End Sub
    Private Sub MenuMorphingFilters_Click(sender As Object, e As EventArgs) Handles MenuMorphingFilters.Click
        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_MorphingFilters)
    End Sub

#End Region

#Region "Custom Filters"

    ''' <summary>
    ''' Opens the imager's dialog, where the user defines the custom filter before it is applied.
    ''' </summary>
    Private Sub MenuCustomFilters_Click(sender As Object, e As EventArgs) Handles MenuCustomFilters.Click
        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_CustomFilters)
    End Sub

#End Region

#End Region

#Region "Help Functions"

#Region "Common for both Super & Default interfaces"

    ''' <summary>
    ''' Process.Start on a link string hands it to the shell, which opens it in the default handler.
    ''' The same pattern is used by the other help links below.
    ''' </summary>
    Private Sub MenuHelpDonate_Click(sender As Object, e As EventArgs) Handles MenuHelpDonate.Click, TSBtnHelpDonate.Click

        System.Diagnostics.Process.Start(ProductDonateURL.LinkURL)

    End Sub
    ''' <summary>
    ''' Shows the registration form modally and disposes it after it closes. Server variables are
    ''' then fetched again before InitPremiumSubscription runs, so premium state is rebuilt from
    ''' values read after the dialog closed.
    ''' </summary>
    Public Sub MenuPremiumSubscription_Click(sender As Object, e As EventArgs) Handles MenuHelpPremiumSubscription.Click, TSBtnPremiumSubscription.Click


        Dim l_Frm As New FrmRegApp
        l_Frm.ShowDialog()
        l_Frm.Dispose()
        MdlMain.GetPPP3_ServerVars()
        InitPremiumSubscription()

    End Sub
    Private Sub MenuWhatsNew_Click(sender As Object, e As EventArgs) Handles MenuWhatsNew.Click

        System.Diagnostics.Process.Start(ProductWhatsNewURL.LinkURL)

    End Sub

#End Region

#Region "Super/Added Functions to Default Interface - for now"
    ''' <summary>
    ''' Shows the tip-of-the-day window on demand rather than only at startup.
    ''' </summary>
    Private Sub MenuTipOfTheDay_Click(sender As Object, e As EventArgs) Handles MenuTipOfTheDay.Click

        ShowTipOfTheDay()

    End Sub

    Private Sub MenuHelpUsersGuide_Click(sender As Object, e As EventArgs) Handles MenuHelpUsersGuide.Click

        System.Diagnostics.Process.Start(ProductUsersGuideURL.LinkURL)

    End Sub
    Private Sub MenuTutorials_Click(sender As Object, e As EventArgs) Handles MenuTutorials.Click

        System.Diagnostics.Process.Start(ProductTutorialsURL.LinkURL)

    End Sub
    Private Sub MenuSupportForum_Click(sender As Object, e As EventArgs) Handles MenuSupportForum.Click

        System.Diagnostics.Process.Start((SupportForumURL.LinkURL))

    End Sub
    Private Sub MenuHomePage_Click(sender As Object, e As EventArgs) Handles MenuHomePage.Click

        System.Diagnostics.Process.Start(ProductRootURL.LinkURL)

    End Sub
    ''' <summary>
    ''' Shows the about box modally; the handler returns only after the box is closed.
    ''' </summary>
    Public Sub MenuAbout_Click(sender As Object, e As EventArgs) Handles MenuAbout.Click

        Dim l_Frm As New FrmAboutBox1
        l_Frm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Applies a raster action to the active image with no dialog. Only the action, its enum name
    ''' (passed as the string argument) and the run mode vary between callers; every other
    ''' positional argument is a constant. The mode defaults to ApplyactionToSelectedLayer, and
    ''' MenuCircularCoordinates_Click is the only caller here that passes a different mode.
    ''' </summary>
    Public Sub ApplyRatasterAction_WithoutUserInterface_ToActiveImage(ActionToApply As CtlPPPImager.RasterActionType, Optional l_RunCommandMode As RasterActionMode = RasterActionMode.ApplyactionToSelectedLayer)

        If ActiveCtlPPPImage IsNot Nothing Then
            ' Held in a local for the length of the call, as its own comment notes for the wait
            ' cursor; it is not used after it is created.
            Dim m_HourGlass As New ClsHourGlass 'wait cursor

            ActiveCtlPPPImage.ApplyRasterAction(ActionToApply, True, ActionToApply.ToString, True, Nothing, Nothing, False, 255, 0, 0, 0, 0, 0, 0, l_RunCommandMode, Nothing, True, True, 0, 0, 0, 0)

        End If
    End Sub

    ''' <summary>
    ''' Dialog counterpart of the direct dispatcher. It creates the shared style picker on first
    ''' use, then lets the active image run the action through its own parameter UI with that
    ''' picker.
    ''' </summary>
    Public Sub ApplyRatasterAction_WITHUserInterface_ToActiveImage(ActionToApply As CtlPPPImager.RasterActionType)

        If ActiveCtlPPPImage IsNot Nothing Then
            If l_GlblDlgRasterActions1MaskStylePicker1 Is Nothing Then l_GlblDlgRasterActions1MaskStylePicker1 = New CtlStylePicker
            ActiveCtlPPPImage.ApplyRasterActionViaUserInterface(ActionToApply, l_GlblDlgRasterActions1MaskStylePicker1)

        End If

    End Sub

    ''' <summary>
    ''' Runs a vectorial effect through its dialog. The styles passed on are always the current
    ''' ActiveStyle of the fore and back picker controls, and the shared DlgVectorialActions is
    ''' created on first use.
    ''' </summary>
    Public Sub ApplyVectorialAction_WithUserInterface_ToActiveImage(ByVal l_EffectType As VectorialEffectTypes, Optional ByRef ForeStyle As Cls2010Styles = Nothing, Optional ByRef BackStyle As Cls2010Styles = Nothing)

        If ActiveCtlPPPImage IsNot Nothing Then
            If l_GlblDlgVectorialActions Is Nothing Then l_GlblDlgVectorialActions = New DlgVectorialActions
            ActiveCtlPPPImage.ApplyVectorialActionViaUserInterface(l_EffectType, CtlStyleForePicker.ActiveStyle, CtlStyleBackPicker.ActiveStyle, l_GlblDlgVectorialActions)
        End If

    End Sub

#End Region
    ''' <summary>
    ''' Runs the sticker button's click code only when an image is active; with no image the menu
    ''' item does nothing.
    ''' </summary>
    Private Sub MenuEffectsStickers_Click(sender As Object, e As EventArgs) Handles MenuEffectsStickers.Click
        If ActiveCtlPPPImage IsNot Nothing Then
            TSBtnStickers1.PerformClick()
        End If
    End Sub

#End Region

#Region "Standard toolbar "

#Region "Active Picture functions"

#Region "Move selcted area"

    ''' <summary>
    ''' Perspective is a vectorial effect, so it gets the fore and back styles and the shared
    ''' vectorial dialog instead of the raster dialog.
    ''' </summary>
    Private Sub MenuPerspective_Click(sender As Object, e As EventArgs) Handles MenuPerspective.Click

        If ActiveCtlPPPImage IsNot Nothing Then
            ApplyVectorialAction_WithUserInterface_ToActiveImage(VectorialEffectTypes.Vectorial_Perspective)
        End If

    End Sub
    ''' <summary>
    ''' Shear, spin and the wave effects below are raster actions that each open the imager's
    ''' parameter dialog.
    ''' </summary>
    Private Sub MenuShear_Click(sender As Object, e As EventArgs) Handles MenuShear.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_Shear)

    End Sub
    Private Sub MenuSpin_Click(sender As Object, e As EventArgs) Handles MenuSpin.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_Spin)

    End Sub
    Private Sub MenuSpinWave_Click(sender As Object, e As EventArgs) Handles MenuSpinWave.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_SpinWave)

    End Sub
    Private Sub MenuWaveFlag_Click(sender As Object, e As EventArgs) Handles MenuWaveFlag.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_WaveFlag)

    End Sub
    Private Sub MenuTriangularWave_Click(sender As Object, e As EventArgs) Handles MenuTriangularWave.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_TriangularWave)

    End Sub
    Private Sub MenuSquareWave_Click(sender As Object, e As EventArgs) Handles MenuSquareWave.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_SquareWave)

    End Sub
    Private Sub MenuStepWave_Click(sender As Object, e As EventArgs) Handles MenuStepWave.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_StepWave)

    End Sub
    Private Sub MenuZigzagWave_Click(sender As Object, e As EventArgs) Handles MenuZigzagWave.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_ZigzagWave)

    End Sub
    Private Sub MenuPinch_Click(sender As Object, e As EventArgs) Handles MenuPinch.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_Pinch)

    End Sub
    Private Sub MenuUnderwaterEffect_Click(sender As Object, e As EventArgs) Handles MenuUnderwaterEffect.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_UnderWaterEffect)

    End Sub
    Private Sub MenuRandomEffect_Click(sender As Object, e As EventArgs) Handles MenuRandomEffect.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_RandomEffect)

    End Sub
    ''' <summary>
    ''' Sends L_NET_MarbelEffect through the dialog path.
    ''' </summary>
    Private Sub MenuOffsetTransform_Click(sender As Object, e As EventArgs) Handles MenuOffsetTransform.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_MarbelEffect)

    End Sub

#End Region

#Region "Contrast/Color/tone functions"

    ''' <summary>
    ''' All tone and color items here open a dialog, except RGB-to-BGR, which applies directly.
    ''' </summary>
    Private Sub MenuSolarize_Click(sender As Object, e As EventArgs) Handles MenuSolarize.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_Solarise)

    End Sub
    Private Sub MenuColorize_Click(sender As Object, e As EventArgs) Handles MenuColorize.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_Colorise)

    End Sub
    Private Sub MenuXolorize_Click(sender As Object, e As EventArgs) Handles MenuXolorize.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_XORizePixelOperation)

    End Sub
    Private Sub MenuPosterize_Click(sender As Object, e As EventArgs) Handles MenuPosterize.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_Poterize)

    End Sub
    Private Sub MenuFadetoGray_Click(sender As Object, e As EventArgs) Handles MenuFadetoGray.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_FadeToGray)

    End Sub
    Private Sub MenuMetalize_Click(sender As Object, e As EventArgs) Handles MenuMetalize.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_Metalise)

    End Sub
    ''' <summary>
    ''' Direct path, with no dialog and no parameters.
    ''' </summary>
    Private Sub MenuRGBtoBGR_Click(sender As Object, e As EventArgs) Handles MenuRGBtoBGR.Click

        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_SwapPixelsRGBtoBGR)

    End Sub
    Private Sub MenuDuotone_Click(sender As Object, e As EventArgs) Handles MenuDuotone.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_DuoTone)

    End Sub
    Private Sub MenuBlackandWhitePhotograph_Click(sender As Object, e As EventArgs) Handles MenuBlackandWhitePhotograph.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_BlackWhitephotograph)

    End Sub
    Private Sub MenuSepia_Click(sender As Object, e As EventArgs) Handles MenuSepia.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_Sepia)

    End Sub
    ''' <summary>
    ''' Shadow, inner shadow, glow and inner glow use the vectorial path, so they depend on the
    ''' current fore and back styles.
    ''' </summary>
    Private Sub MenuShadow_Click(sender As Object, e As EventArgs) Handles MenuShadow.Click

        If ActiveCtlPPPImage IsNot Nothing Then
            ApplyVectorialAction_WithUserInterface_ToActiveImage(VectorialEffectTypes.VectorialShadow)
        End If

    End Sub
    Private Sub MenuInnerShadow_Click(sender As Object, e As EventArgs) Handles MenuInnerShadow.Click

        If ActiveCtlPPPImage IsNot Nothing Then
            ApplyVectorialAction_WithUserInterface_ToActiveImage(VectorialEffectTypes.VectorialInnerShadow)
        End If

    End Sub
    Private Sub MenuGlow_Click(sender As Object, e As EventArgs) Handles MenuGlow.Click

        If ActiveCtlPPPImage IsNot Nothing Then
            ApplyVectorialAction_WithUserInterface_ToActiveImage(VectorialEffectTypes.VectorialGlow)
        End If

    End Sub
    Private Sub MenuInnerGlow_Click(sender As Object, e As EventArgs) Handles MenuInnerGlow.Click

        If ActiveCtlPPPImage IsNot Nothing Then
            ApplyVectorialAction_WithUserInterface_ToActiveImage(VectorialEffectTypes.VectorialInnerGlow)
        End If

    End Sub
    ''' <summary>
    ''' Shows a message only; no action reaches the image.
    ''' </summary>
    Private Sub MenuHighlight_Click(sender As Object, e As EventArgs) Handles MenuHighlight.Click

        MsgBox("Coming Soon - This feature is not yet available in this Alpha version bullied")

    End Sub
    Private Sub MenuNeonLight_Click(sender As Object, e As EventArgs) Handles MenuNeonLight.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_NeonLight)

    End Sub

#End Region

#Region "Blur Functions"

    ''' <summary>
    ''' Every blur in this group opens a parameter dialog, unlike the blur presets earlier in this
    ''' file.
    ''' </summary>
    Private Sub MenuMotionBlur_Click(sender As Object, e As EventArgs) Handles MenuMotionBlur.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_MotionBlur)

    End Sub
    Private Sub MenuWindBlur_Click(sender As Object, e As EventArgs) Handles MenuWindBlur.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_WindBlur)

    End Sub
    Private Sub MenuMenuZoomBlur_Click(sender As Object, e As EventArgs) Handles MenuZoomBlur.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_ZoomBlur)

    End Sub
    Private Sub MenuRadialBlur_Click(sender As Object, e As EventArgs) Handles MenuRadialBlur.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_RadialBlur)

    End Sub
    Private Sub MenuSpiralBlur_Click(sender As Object, e As EventArgs) Handles MenuSpiralBlur.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_SpiralBlur)

    End Sub
    Private Sub MenuCustomMotionBlurEffect_Click(sender As Object, e As EventArgs) Handles MenuCustomMotionBlurEffect.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_CustomMotionBlur)

    End Sub

#End Region

#Region "Lens Effects"

    Private Sub MenuLens1_Click(sender As Object, e As EventArgs) Handles MenuLens1.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_Lens1)

    End Sub
    Private Sub MenuLens2_Click(sender As Object, e As EventArgs) Handles MenuLens2.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_Lens2)

    End Sub
    Private Sub MenuShpere_Click(sender As Object, e As EventArgs) Handles MenuShpere.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_SphereEffect)

    End Sub
    ''' <summary>
    ''' Freeware gate: when the version type is Freeware and FreewareEnable_ProEffects is 0, the
    ''' premium-feature prompt runs and the handler exits before any action. For example, Freeware
    ''' with the flag set to 1 falls through and the effect opens normally. The And evaluates both
    ''' operands.
    ''' </summary>
    Private Sub MenuCelenderX_Click(sender As Object, e As EventArgs) Handles MenuCelenderX.Click

        If ((SoftwareVersionType = PosIpCtl_2010.MdlMain.PhotoPosProVersionType.Freeware) And (FreewareEnable_ProEffects = 0)) Then
            FreewareUser_PremiumFeatureRequested("ProEffects")
            Exit Sub
        End If

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_Cylinder_VerticalAxis)

    End Sub
    ''' <summary>
    ''' Same freeware gate as the vertical-axis cylinder, using the same "ProEffects" feature key.
    ''' </summary>
    Private Sub MenuCelenderY_Click(sender As Object, e As EventArgs) Handles MenuCelenderY.Click

        If ((SoftwareVersionType = PosIpCtl_2010.MdlMain.PhotoPosProVersionType.Freeware) And (FreewareEnable_ProEffects = 0)) Then
            FreewareUser_PremiumFeatureRequested("ProEffects")
            Exit Sub
        End If

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_Cylinder_HorizontalAxis)

    End Sub

#End Region

#Region "NoiseFunctions"
    ''' <summary>
    ''' Mosaic and fish-eye both use the dialog path.
    ''' </summary>
    Private Sub MenuMosiac_Click(sender As Object, e As EventArgs) Handles MenuMosiac.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_Mosaic)

    End Sub
    Private Sub MenuFishEye_Click(sender As Object, e As EventArgs) Handles MenuFishEye.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_Fisheye)

    End Sub

#Region "Special Lighting Effects"

    ''' <summary>
    ''' Each lighting effect here opens the imager's parameter dialog before it is applied.
    ''' </summary>
    Private Sub MenuSparkels_Click(sender As Object, e As EventArgs) Handles MenuSparkels.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_SparkelsEffect)

    End Sub
    Private Sub MenuOnFire_Click(sender As Object, e As EventArgs) Handles MenuOnFire.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_OnFire)

    End Sub
    Private Sub MenuStars_Click(sender As Object, e As EventArgs) Handles MenuStars.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_Stars)

    End Sub
    Private Sub MenuStarDust_Click(sender As Object, e As EventArgs) Handles MenuStarDust.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_StarDust)

    End Sub
    Private Sub MenuFireworks_Click(sender As Object, e As EventArgs) Handles MenuFireworks.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_Fireworks)

    End Sub
    Private Sub MenuBubbles_Click(sender As Object, e As EventArgs) Handles MenuBubbles.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_Bubbles)

    End Sub

#End Region

    ''' <summary>
    ''' The noise generators take their settings from the dialog.
    ''' </summary>
    Private Sub MenuBinaryNoise_Click(sender As Object, e As EventArgs) Handles MenuBinaryNoise.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_BinaryNoise)

    End Sub
    Private Sub MenuUniformNoise_Click(sender As Object, e As EventArgs) Handles MenuUniformNoise.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_Uniform)

    End Sub
    Private Sub MenuRGBNoisee_Click(sender As Object, e As EventArgs) Handles MenuRGBNoise.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_RGBNoise)

    End Sub
    ''' <summary>
    ''' The paint effect also goes through the dialog path.
    ''' </summary>
    Private Sub MenuPaint_Click(sender As Object, e As EventArgs) Handles MenuPaint.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_PaintEffect)

    End Sub

#End Region

#Region "Layer/Emboss Functions"
    ''' <summary>
    ''' Inline, outline, bevel, emboss and 3D are vectorial effects that use the active styles; bump
    ''' map is the raster action in this group.
    ''' </summary>
    Private Sub MenuInline_Click(sender As Object, e As EventArgs) Handles MenuInline.Click

        If ActiveCtlPPPImage IsNot Nothing Then
            ApplyVectorialAction_WithUserInterface_ToActiveImage(VectorialEffectTypes.Vectorial_Inline)
        End If

    End Sub
    Private Sub MenuOutline_Click(sender As Object, e As EventArgs) Handles MenuOutline.Click

        If ActiveCtlPPPImage IsNot Nothing Then
            ApplyVectorialAction_WithUserInterface_ToActiveImage(VectorialEffectTypes.Vectorial_Outline)
        End If

    End Sub
    Private Sub MenuBevel_Click(sender As Object, e As EventArgs) Handles MenuBevel.Click

        If ActiveCtlPPPImage IsNot Nothing Then
            ApplyVectorialAction_WithUserInterface_ToActiveImage(VectorialEffectTypes.Vectorial_Bevel)
        End If

    End Sub
    Private Sub MenuEmboss_Click(sender As Object, e As EventArgs) Handles MenuEmboss.Click

        If ActiveCtlPPPImage IsNot Nothing Then
            ApplyVectorialAction_WithUserInterface_ToActiveImage(VectorialEffectTypes.VectorialEmboss)
        End If

    End Sub
    ''' <summary>
    ''' Raster dialog path, unlike the vectorial items around it.
    ''' </summary>
    Private Sub MenuBumpMap_Click(sender As Object, e As EventArgs) Handles MenuBumpMap.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_BumpusMapus)

    End Sub
    Private Sub Menu3D_Click(sender As Object, e As EventArgs) Handles Menu3D.Click

        If ActiveCtlPPPImage IsNot Nothing Then
            ApplyVectorialAction_WithUserInterface_ToActiveImage(VectorialEffectTypes.Vectorial_3D)
        End If
    End Sub

#End Region

#Region "Circular Coordinates"

    ''' <summary>
    ''' The only handler here that overrides the run mode. It passes
    ''' ApplyactionToRGBAlredyTranslatedCanvas instead of the default selected-layer mode and
    ''' applies with no dialog.
    ''' </summary>
    Private Sub MenuCircularCoordinates_Click(sender As Object, e As EventArgs) Handles MenuCircularCoordinates.Click
        ApplyRatasterAction_WithoutUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_CircularCoordinatesAutoLayer, RasterActionMode.ApplyactionToRGBAlredyTranslatedCanvas)
    End Sub

#End Region

#Region "Stamp Functions"

    ''' <summary>
    ''' Both stamp effects open the imager's dialog.
    ''' </summary>
    Private Sub MenuEffectStamp1_Click(sender As Object, e As EventArgs) Handles MenuEffectStamp1.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_Stamp1)

    End Sub
    Private Sub MenuEffectStamp2_Click(sender As Object, e As EventArgs) Handles MenuEffectStamp2.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_Stamp2)

    End Sub

#End Region

#Region "Pixelate"

    ''' <summary>
    ''' Pixelate opens its parameter dialog before applying.
    ''' </summary>
    Private Sub MenuPixelate_Click(sender As Object, e As EventArgs) Handles MenuPixelate.Click

        ApplyRatasterAction_WITHUserInterface_ToActiveImage(CtlPPPImager.RasterActionType.L_NET_Pixelate)

    End Sub

#End Region
    ''' <summary>
    ''' Creates a new layer on the active image, passing the current fore and back styles. The
    ''' add-layer form is created on first use and reused on every later call.
    ''' </summary>
    Private Sub MenuCreateNewLayer_Click(sender As Object, e As EventArgs) Handles MenuCreateNewLayerCustomized.Click

        If ActiveCtlPPPImage IsNot Nothing Then

            If l_GlblFrmAddNewLayer Is Nothing Then l_GlblFrmAddNewLayer = New FrmAddNewLayer 'FrmAddNewLayer available only for the 2010 control version 
            ActiveCtlPPPImage.CreateNewLayer(CtlStyleForePicker.ActiveStyle, CtlStyleBackPicker.ActiveStyle, l_GlblFrmAddNewLayer)

        End If


    End Sub

#End Region

#End Region

End Class
