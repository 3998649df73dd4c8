' Continues the main editor window with toolbar-driven brush setup, Magic Eraser toolbar syncing,
' small toggle-state converters and timer-driven side tasks. Brush toolbar states are copied onto
' a vectorial brush object, and refiner presets build the form's refiner brush and then refill the
' refiner parameter slider from it. Several timers follow the same pattern: the Tick handler
' disables its timer, does its work inside Try with errors ignored, and then re-enables it or
' leaves it off as a one-shot. Shared state is held in form fields such as
' ToolPropetries_MagicEraser, idlBfr_VobjRefinerBrush and the MdlMain settings.
Option Strict Off
Option Explicit On

Imports PosIpCtl_2010
Imports TorbenixMessageLib.NET
Imports PosIpCtl_2010.CtlPPPImager

Partial Public Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

#Region "Custom cursors functions"

#Region "Paint brush"
    ''' <summary>
    ''' Copies the brush-shape toolbar state onto the passed brush object. The checks run in a fixed
    ''' order and each later match overwrites Tag1, so if several buttons are on, the last one wins.
    ''' If none is on, the object is left as it came in.
    ''' </summary>
    Private Sub SetBrushShapeViaBrushToolbarButtonsState(ByRef l_BrushVobj As Cls2010VectorialObject)
        If Me.TSBtnPaintBrushShapeRect.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On Then
            ' The rectangle, circle and triangle buttons all use RectanglesLib and differ only by
            ' ShapeID (0, 2, 4). The heart button switches to HeartsLib with ID 1.
            l_BrushVobj.Tag1 = "VectorialShapeBrush" : l_BrushVobj.ShapeLibrary = PosIpCtl_2010.MdlPaths.pathType.RectanglesLib : l_BrushVobj.ShapeID = 0
        End If
        If Me.TSBtnPaintBrushShapeCirc.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On Then
            l_BrushVobj.Tag1 = "VectorialShapeBrush" : l_BrushVobj.ShapeLibrary = PosIpCtl_2010.MdlPaths.pathType.RectanglesLib : l_BrushVobj.ShapeID = 2
        End If
        If Me.TSBtnPaintBrushShapeTri.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On Then
            l_BrushVobj.Tag1 = "VectorialShapeBrush" : l_BrushVobj.ShapeLibrary = PosIpCtl_2010.MdlPaths.pathType.RectanglesLib : l_BrushVobj.ShapeID = 4
        End If
        If Me.TSBtnPaintBrushShapeHeart.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On Then
            l_BrushVobj.Tag1 = "VectorialShapeBrush" : l_BrushVobj.ShapeLibrary = PosIpCtl_2010.MdlPaths.pathType.HeartsLib : l_BrushVobj.ShapeID = 1
        End If
        If Me.TSBtnPaintBrushShapeMisc1.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On Then
            ' The Misc buttons set only Tag1, so ShapeLibrary and ShapeID keep whatever an earlier
            ' branch or the caller left there.
            l_BrushVobj.Tag1 = "MiscBrush1"
        End If
        If Me.TSBtnPaintBrushShapeMisc2.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On Then
            l_BrushVobj.Tag1 = "MiscBrush2"
        End If
        If Me.TSBtnPaintBrushShapeMisc3.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On Then
            l_BrushVobj.Tag1 = "MiscBrush3"
        End If
        If Me.TSBtnPaintBrushShapeMisc4.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On Then
            l_BrushVobj.Tag1 = "MiscBrush4"
        End If

        ' The custom shape popup is checked last, so when it is selected it overrides any built-in
        ' shape button above.
        If Me.TSBtnCustomBrushShape.BtnSelect_Checked = True Then
            If Me.TSBtnCustomBrushShape.CurBrushType = CtlPosPopupBrushShapeSelect.CurSelectedItemType.VectorialPath Then
                l_BrushVobj.Tag1 = "VectorialShapeBrush" : l_BrushVobj.ShapeLibrary = Me.TSBtnCustomBrushShape.CurSelectedPath_Library : l_BrushVobj.ShapeID = Me.TSBtnCustomBrushShape.CurSelectedPath_ID
            End If
            ' A bitmap brush carries its file path in Tag2 rather than a library and ID.
            If Me.TSBtnCustomBrushShape.CurBrushType = CtlPosPopupBrushShapeSelect.CurSelectedItemType.Bitmap Then
                l_BrushVobj.Tag1 = "BitmapBrush" : l_BrushVobj.Tag2 = Me.TSBtnCustomBrushShape.CurBtimapFilePath
            End If
        End If

    End Sub
#End Region

#Region "Refiner brush"
    ''' <summary>
    ''' Rebuilds idlBfr_VobjRefinerBrush for the given refiner or effect preset. It then tags it as
    ''' a vectorial brush and loads the first refiner parameter into the toolbar label and popup
    ''' slider.
    ''' </summary>
    Private Sub PresetRefinerOrEffectBrush(ByVal EffectType As PosIpCtl_2010.PaintBrushRefineEffect)
        Select Case EffectType
            Case PaintBrushRefineEffect.NaturalSmudge_Fine : _
                idlBfr_VobjRefinerBrush.CreateVShape(5, 5, 1, 100, 15, 60, 100, 1, 2, 0, 3, Nothing, Nothing, 0, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat)
            Case PaintBrushRefineEffect.NaturalSmudge_Normal : _
                idlBfr_VobjRefinerBrush.CreateVShape(50, 50, 1, 100, 10, 30, 100, 1, 2, 0, 3, Nothing, Nothing, 0, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat)
            Case PaintBrushRefineEffect.NaturalSmudge_Coarse : _
                idlBfr_VobjRefinerBrush.CreateVShape(50, 50, 1, 100, 10, 30, 100, 1, 2, 0, 3, Nothing, Nothing, 0, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat)
            Case PaintBrushRefineEffect.SmartSmudge_Fine : _
                idlBfr_VobjRefinerBrush.CreateVShape(50, 50, 1, 100, 10, 30, 100, 1, 2, 0, 3, Nothing, Nothing, 0, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat)
            Case PaintBrushRefineEffect.SmartSmudge_Normal : _
                idlBfr_VobjRefinerBrush.CreateVShape(50, 50, 1, 100, 10, 30, 100, 1, 2, 0, 3, Nothing, Nothing, 0, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat)
            Case PaintBrushRefineEffect.SmartSmudge_Coarse : _
                idlBfr_VobjRefinerBrush.CreateVShape(50, 50, 1, 100, 10, 30, 100, 1, 2, 0, 3, Nothing, Nothing, 0, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat)
            Case PaintBrushRefineEffect.Blur_Fine : _
                idlBfr_VobjRefinerBrush.CreateVShape(50, 50, 1, 100, 10, 30, 100, 1, 2, 0, 3, Nothing, Nothing, 0, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat)
            Case PaintBrushRefineEffect.Blur_Coarse : _
                idlBfr_VobjRefinerBrush.CreateVShape(50, 50, 1, 100, 10, 30, 100, 1, 2, 0, 3, Nothing, Nothing, 0, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat)
            Case PaintBrushRefineEffect.Enhance_Fine : _
                idlBfr_VobjRefinerBrush.CreateVShape(15, 15, 1, 100, 50, 30, 100, 1, 2, 0, 3, Nothing, Nothing, 0, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat)
            ' Besides its own shape values, this preset and Enhance_Coarse also set a blend mode
            ' (overlay here, adding for Coarse). The other presets leave BlendMode as it was.
            Case PaintBrushRefineEffect.Enhance_InTile : _
                idlBfr_VobjRefinerBrush.CreateVShape(50, 50, 1, 50, 30, 30, 100, 1, 2, 2, 5, Nothing, Nothing, 0, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat)
                idlBfr_VobjRefinerBrush.BlendMode = VObj_BlendMode.Vobj_blend_overlay
            Case PaintBrushRefineEffect.Enhance_Coarse : _
                idlBfr_VobjRefinerBrush.CreateVShape(200, 200, 1, 100, 0, 5, 100, 1, 2, 12, 3, Nothing, Nothing, 0, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat)
                idlBfr_VobjRefinerBrush.BlendMode = VObj_BlendMode.Vobj_blend_adding
            ' The SmartSharpFeather presets and SmoothCurve_Fine set SharpFeather to 1 after
            ' creating the shape. SmoothCurve_Coarse does not.
            Case PaintBrushRefineEffect.SmartSharpFeather_Fine : _
                idlBfr_VobjRefinerBrush.CreateVShape(40, 40, 1, 15, 10, 60, 100, 1, 2, 0, 3, Nothing, Nothing, 0, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat)
                idlBfr_VobjRefinerBrush.SharpFeather = 1
            Case PaintBrushRefineEffect.SmartSharpFeather_Normal : _
                idlBfr_VobjRefinerBrush.CreateVShape(10, 10, 1, 100, 30, 50, 100, 1, 2, 0, 3, Nothing, Nothing, 0, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat)
                idlBfr_VobjRefinerBrush.SharpFeather = 1
            Case PaintBrushRefineEffect.SmartSharpFeather_Coarse : _
                idlBfr_VobjRefinerBrush.CreateVShape(10, 10, 1, 100, 30, 75, 100, 1, 2, 0, 3, Nothing, Nothing, 0, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat)
                idlBfr_VobjRefinerBrush.SharpFeather = 1
            Case PaintBrushRefineEffect.SmoothCurve_Fine : _
                idlBfr_VobjRefinerBrush.CreateVShape(40, 40, 1, 30, 10, 80, 100, 1, 2, 0, 3, Nothing, Nothing, 0, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat)
                idlBfr_VobjRefinerBrush.SharpFeather = 1
            Case PaintBrushRefineEffect.SmoothCurve_Coarse : _
                idlBfr_VobjRefinerBrush.CreateVShape(30, 30, 1, 100, 10, 80, 100, 1, 2, 0, 3, Nothing, Nothing, 0, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat)
            ' NotDef and SmartSmudge_FreeHand fall into empty cases, so CreateVShape is not called
            ' and the brush keeps its previous shape. The effect type and tag below are still
            ' assigned.
            Case PaintBrushRefineEffect.NotDef
            Case PaintBrushRefineEffect.SmartSmudge_FreeHand
                '---- this case do not select a valid brush
            ' The refiner and effect presets of the tool buttons (TAM_*) take the standard refiner shape.
            Case Else : _
                idlBfr_VobjRefinerBrush.CreateVShape(50, 50, 1, 100, 10, 30, 100, 1, 2, 0, 3, Nothing, Nothing, 0, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Drawing2D.DashCap.Flat)
        End Select
        ' These steps run for every case, including the empty ones, so the brush always records
        ' the requested effect.
        Me.idlBfr_VobjRefinerBrush.BrushRefinerEffect = EffectType
        Me.idlBfr_VobjRefinerBrush.Tag1 = "VectorialShapeBrush"

        ' The label, slider bounds, default and current value are all read from BrushRefinerParam1
        ' after the effect has been assigned. The slider therefore shows whatever that parameter
        ' exposes once the new preset is in place.
        Me.CommandBarLabelRefinerParam1.Text = Me.idlBfr_VobjRefinerBrush.BrushRefinerParam1.ParamName & ":"
        Me.CtlRefinerParam1.PopupSliderCaption = Me.idlBfr_VobjRefinerBrush.BrushRefinerParam1.ParamName
        Me.CtlRefinerParam1.MinValue = Me.idlBfr_VobjRefinerBrush.BrushRefinerParam1.ParamMinValue
        Me.CtlRefinerParam1.MaxValue = Me.idlBfr_VobjRefinerBrush.BrushRefinerParam1.ParamMaxValue
        Me.CtlRefinerParam1.DefaultValue = Me.idlBfr_VobjRefinerBrush.BrushRefinerParam1.ParamDefualtValue
        Me.CtlRefinerParam1.Value = Me.idlBfr_VobjRefinerBrush.BrushRefinerParam1_Value
    End Sub
#End Region

#End Region

    ''' <summary>
    ''' Both anti-alias handlers copy the chosen button's icon onto the drop-down button, set
    ''' SelectionAntiAlias (0 off, 1 on), and then pass the edited settings through
    ''' Properties_MagicEarser.
    ''' </summary>
    Private Sub TSBtnMagicEraserAntiAliasOFF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnMagicEraserAntiAliasOFF.Click
        Me.TSBtnMagicEraserAntiAlias.ImageKey = Me.TSBtnMagicEraserAntiAliasOFF.ImageKey
        Me.ToolPropetries_MagicEraser.SelectionAntiAlias = 0
        Me.Properties_MagicEarser = Me.ToolPropetries_MagicEraser
    End Sub

    Private Sub TSBtnMagicEraserAntiAliasON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnMagicEraserAntiAliasON.Click
        Me.TSBtnMagicEraserAntiAlias.ImageKey = Me.TSBtnMagicEraserAntiAliasON.ImageKey
        Me.ToolPropetries_MagicEraser.SelectionAntiAlias = 1
        Me.Properties_MagicEarser = Me.ToolPropetries_MagicEraser
    End Sub

    ''' <summary>
    ''' Refreshes the selection-brush toolbar from the Magic Eraser settings. It does nothing unless
    ''' the Magic Eraser is the current working tool.
    ''' </summary>
    Private Sub SyncMagicEraserToolbarInterface()
        Dim l_UnitsCTL As PosIpCtl_2010.ClsGeometricUnits

        If Me.CurrentMainWorkingTool <> PosIpCtl_2010.CtlPPPImager.EditingToolType.MagicEraser Then Exit Sub

        ' Both shape toggles are cleared first so that exactly one ends up on. Only RectanglesLib
        ' ID 0 selects the rectangle; any other ID, such as 4, or any other library falls back to
        ' the circular toggle.
        Me.TSBtnSelectionBrushRectangular.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Me.TSBtnSelectionBrushCircular.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Select Case ToolPropetries_MagicEraser.BrushShapeLib
            Case PosIpCtl_2010.MdlPaths.pathType.RectanglesLib
                Select Case ToolPropetries_MagicEraser.BrushShapeID
                    Case 0 : Me.TSBtnSelectionBrushRectangular.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
                    Case 2 : Me.TSBtnSelectionBrushCircular.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
                    Case Else : Me.TSBtnSelectionBrushCircular.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
                End Select
            Case Else : Me.TSBtnSelectionBrushCircular.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
        End Select

        ' These raw pixel values are overwritten below by the unit-converted text.
        Me.TSBtnSelectionBrushWi.Text = Me.ToolPropetries_MagicEraser.BrushWi
        Me.TSBtnSelectionBrushHe.Text = Me.ToolPropetries_MagicEraser.BrushHe
        Me.CtlSelectionBrushTolerance.Value = Me.ToolPropetries_MagicEraser.BrushMagicTolerance
        Me.CtlSelectionBrushTension.Value = Me.ToolPropetries_MagicEraser.MaxFilterWiHe

        l_UnitsCTL = New PosIpCtl_2010.ClsGeometricUnits
        l_UnitsCTL.Units = Me.ViewUnits

        ' With no active image there is no DPI to use, so the conversion falls back to 100 DPI.
        If Me.ActiveCtlPPPImage IsNot Nothing Then
            l_UnitsCTL.DPI = Me.ActiveCtlPPPImage.DPI
        Else
            l_UnitsCTL.DPI = 100
        End If
        l_UnitsCTL.X_InPixels = Me.ToolPropetries_MagicEraser.BrushWi : l_UnitsCTL.Y_InPixels = Me.ToolPropetries_MagicEraser.BrushHe

        ' The width and height boxes show the brush size in the current view units, and the units
        ' label names those units in parentheses.
        Me.TSBtnSelectionBrushWi.Text = l_UnitsCTL.x_InCurrentUnits
        Me.TSBtnSelectionBrushHe.Text = l_UnitsCTL.y_InCurrentUnits

        Me.CommandBarLabelSelectionBrushUnits.Text = "(" & l_UnitsCTL.UnitsName & ")"
    End Sub

    ''' <summary>
    ''' Maps a Boolean onto a Telerik toggle state: True gives On and False gives Off.
    ''' RadToggleMode_ToBoolean below is its inverse.
    ''' </summary>
    Private Function getRadMenuToggleMode(ByVal Checked As Boolean) As Telerik.WinControls.Enumerations.ToggleState
        If Checked Then
            getRadMenuToggleMode = Telerik.WinControls.Enumerations.ToggleState.On
        Else
            getRadMenuToggleMode = Telerik.WinControls.Enumerations.ToggleState.Off
        End If
    End Function

    ''' <summary>
    ''' Only On gives True; Off and any other state, such as Indeterminate, give False.
    ''' </summary>
    Private Function RadToggleMode_ToBoolean(ByVal BtnToogleState As Telerik.WinControls.Enumerations.ToggleState) As Boolean
        If BtnToogleState = Telerik.WinControls.Enumerations.ToggleState.On Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Rebuilds the combo with one item per open image window. This happens only in the docking
    ''' interface; otherwise the combo is neither cleared nor filled.
    ''' </summary>
    Public Function FillOpenFilesCombo(ByVal l_Cmb As ComboBox)
        Dim l_DockMain As Telerik.WinControls.UI.Docking.RadDock
        Dim I As Integer
        Dim child As FrmImage
        Dim l_PPPComboItem As PosIpCtl_2010.ClsPPPComboItem

        If (MdlMain.AppInterfaceType = MdlMain.AppInterfaceTypes.DockingInterface) Then
            l_Cmb.Items.Clear()
            l_DockMain = Me.Controls.Item("RadDock1")

            If (l_DockMain.DockWindows.Count > 0) Then
                For I = 0 To l_DockMain.DockWindows.Count - 1
                    ' Dock windows with no owning FrmImage, such as tool panels, return Nothing
                    ' and are skipped.
                    child = Me.GetOwnerChiledForm(l_DockMain.DockWindows(I))

                    If child IsNot Nothing Then
                        ' Each item shows just the file name part of the image's edit path and
                        ' carries the child form's Name, so the selection can be matched back to
                        ' its window.
                        l_PPPComboItem = New PosIpCtl_2010.ClsPPPComboItem(My.Computer.FileSystem.GetName(child.CtlPPPImager1.InEditFilePath), child.Name)
                        l_Cmb.Items.Add(l_PPPComboItem)
                        l_PPPComboItem = Nothing
                    End If
                Next
            End If
        End If
    End Function

    ''' <summary>
    ''' Answers the actions manager's request by writing the application scripts folder into the
    ''' ByRef argument.
    ''' </summary>
    Private Sub CtlPosActionsManager1_NeedScriptsInitPath(ByRef SctiprsInitPath As String) Handles CtlPosActionsManager1.NeedScriptsInitPath
        SctiprsInitPath = PosIpCtl_2010.MdlMain.AppScriptsPath
    End Sub

    ''' <summary>
    ''' On the Help key, opens the default help address through the shell, which hands it to the
    ''' associated handler.
    ''' </summary>
    Private Sub FrmMain_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        System.Diagnostics.Process.Start(PosIpCtl_2010.MdlHelpRelateds.HelpDefURL)

    End Sub

    ''' <summary>
    ''' One-shot timer: it disables itself before showing the tips, so the dialog appears only once
    ''' per enable.
    ''' </summary>
    Private Sub TimerTipOfTheDay_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerTipOfTheDay.Tick
        TimerTipOfTheDay.Enabled = False
        ShowTipOfTheDay()
    End Sub
    Private Sub ShowTipOfTheDay()
        Dim l_Tip As FrmTipOfTheDay

        l_Tip = New FrmTipOfTheDay
        l_Tip.ShowTips(Me)
    End Sub


    ''' <summary>
    ''' Any version type other than Freeware reports Premium_Busines; only Freeware reports
    ''' NotPremium.
    ''' </summary>
    Public Function CallerAppPremiumType() As Long
        If MdlMain.SoftwareVersionType = PosIpCtl_2010.MdlMain.PhotoPosProVersionType.Freeware Then
            Return PosIpCtl_2010.MdlMain.PremiumType.NotPremium
        Else
            Return PosIpCtl_2010.MdlMain.PremiumType.Premium_Busines
        End If
    End Function

    ''' <summary>
    ''' Opens the product router address in the shell. The query string carries the requested
    ''' feature name and the value returned by getMacAddress.
    ''' </summary>
    Public Function FreewareUser_PremiumFeatureRequested(ByVal l_Feature As String)
        Process.Start(MdlMain.ProductMainRouterURL.LinkURL & "?NavigatationID=PhotoPosProPremiumFeatureRequested&Param1=" & l_Feature & "&Mac_Adrr=" & MdlMain.getMacAddress())
    End Function

    ''' <summary>
    ''' The timer is stopped while the message is shown so ticks cannot overlap. It is always
    ''' restarted at the end, even if the call throws.
    ''' </summary>
    Private Sub TimerMessager_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerMessager.Tick
        Me.TimerMessager.Enabled = False
        Try
            Me.MessageRotator.ShowAutoAdOrMessage(Me.MsgRotatorProductID, Me.MessageRotator.NextAdId, True, False, Me.MsgRotatorCompanyID, 0, True, Nothing, MdlMain.CallerAppVersion(), Me.CallerAppPremiumType(), "http://www.picturesuite.example/WhyAmISeenThis.asp", False)
            ' AdsTimeGap is clamped to 1–30 minutes and turned into milliseconds. For example, 5
            ' becomes 300000 and 45 is cut to 30, giving 1800000. If ShowAutoAdOrMessage throws,
            ' these lines are skipped and the previous interval stays.
            If MdlMain.AdsTimeGap < 1 Then MdlMain.AdsTimeGap = 1
            If MdlMain.AdsTimeGap > 30 Then MdlMain.AdsTimeGap = 30

            Me.TimerMessager.Interval = MdlMain.AdsTimeGap * 60000
        Catch ex As Exception
        End Try

        Me.TimerMessager.Enabled = True
    End Sub

    ''' <summary>
    ''' Reloads the banner on the active image window each tick, if there is one. Errors are ignored
    ''' and the timer keeps its current interval.
    ''' </summary>
    Private Sub TimerBaners1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerBaners1.Tick
        Dim l_Form As FrmImage
        Me.TimerBaners1.Enabled = False
        Try
            l_Form = Me.GetActiveImageForm()
            If l_Form IsNot Nothing Then
                l_Form.CtlTorbenixBanner1.InitBanner(MdlMain.ProductRootURL.LinkURL & "/PhotoPosPro_FreePhotoEditor_v3/cgi-bin/PPP3Banners/GetBanners1.aspx")
            End If
        Catch ex As Exception
        End Try
        Me.TimerBaners1.Enabled = True
    End Sub

    ''' <summary>
    ''' Auto-hide is not kept for the layers panel: any switch to AutoHide is turned into Hidden.
    ''' </summary>
    Private Sub toolLayers_DockChanged(ByVal sender As Object, ByVal e As EventArgs) Handles toolLayers.DockChanged
        If Me.toolLayers.DockState = Telerik.WinControls.UI.Docking.DockState.AutoHide Then Me.toolLayers.DockState = Telerik.WinControls.UI.Docking.DockState.Hidden
    End Sub

    ''' <summary>
    ''' Clears all tools and starts a timer, so the object browser opens on the timer's tick instead
    ''' of inside the click handler.
    ''' </summary>
    Private Sub TSBtnStickers1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnStickers1.Click
        UncheckAllTools()
        Me.TimerStickers1.Enabled = True
    End Sub

    ''' <summary>
    ''' One-shot: the timer disables itself first. With no active image nothing opens and
    ''' AutoSelectTool is not called.
    ''' </summary>
    Private Sub TimerStickers1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerStickers1.Tick
        Me.TimerStickers1.Enabled = False
        If Me.ActiveCtlPPPImage IsNot Nothing Then
            Me.ActiveCtlPPPImage.BrowsePPPCloudObjectsDir(500, MdlMain.ProductRootURL.LinkURL, "Objects Browser")
            AutoSelectTool()
        End If
    End Sub

End Class
