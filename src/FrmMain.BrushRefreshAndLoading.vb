' Keeps the form's brush objects in step with the brush toolbar and rebuilds their rendered
' images. SetPaintBrushPropertyChanges reads size, angle, toggles, texture and source mode from
' the toolbar into the buffered brush for CurrentMainWorkingTool, then calls RefreshBrushes.
' RefreshBrushes points the form-level ForeBrush at that tool's buffered brush, copies shared
' settings to a back brush when the tool has one, builds each brush as a vector shape or from a
' bitmap, and renders it to its inner buffers. LoadBrush fills ForeBrush from a file or web
' resource, resyncs the toolbars and fore style picker, and then refreshes.
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.Logging
Imports Telerik.WinControls.UI.Docking
Imports Telerik.WinControls

Partial Public Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    ''' <summary>
    ''' Turns on the toolbar button that matches a brush's shape. For "VectorialShapeBrush",
    ''' Std2DShapesv2 IDs 0–1 select the rectangle, 2–3 the circle and 4 the triangle, and
    ''' MiscShapes ID 1 selects the heart. Any other library or ID, such as Std2DShapesv2 ID 7, goes
    ''' to the custom shape picker. For other tags, only MiscBrush1–4 light a button, so a
    ''' "BitmapBrush" changes nothing. Buttons are only switched On here, never Off.
    ''' </summary>
    Private Sub SetBrushShapeToolbarButtonsState(ByRef SyncedVObj As PosIpCtl_2010.Cls2010VectorialObject)
        If SyncedVObj.Tag1 = "VectorialShapeBrush" Then
            Select Case SyncedVObj.ShapeLibrary
                Case PosIpCtl_2010.MdlPaths.pathType.Std2DShapesv2
                    Select Case SyncedVObj.ShapeID
                        Case 0, 1 : TSBtnPaintBrushShapeRect.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
                        Case 2, 3 : TSBtnPaintBrushShapeCirc.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
                        Case 4 : TSBtnPaintBrushShapeTri.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
                        Case Else : GoTo UnknownSetShape
                    End Select
                Case PosIpCtl_2010.MdlPaths.pathType.MiscShapes
                    Select Case SyncedVObj.ShapeID
                        Case 1 : TSBtnPaintBrushShapeHeart.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
                        Case Else : GoTo UnknownSetShape
                    End Select
                Case Else
                    GoTo UnknownSetShape
            End Select
            ' Known shapes must leave here; otherwise execution would run on into the
            ' UnknownSetShape label and also select the custom picker.
            Exit Sub
UnknownSetShape:
            ' The custom picker receives the brush's library and ID, so it can show a shape that
            ' none of the fixed buttons covers.
            TSBtnCustomBrushShape.BtnSelect_Checked = True
            TSBtnCustomBrushShape.CurSelectedPath_Library = SyncedVObj.ShapeLibrary
            TSBtnCustomBrushShape.CurSelectedPath_ID = CInt(SyncedVObj.ShapeID)
        Else
            Select Case SyncedVObj.Tag1
                Case "MiscBrush1" : TSBtnPaintBrushShapeMisc1.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
                Case "MiscBrush2" : TSBtnPaintBrushShapeMisc2.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
                Case "MiscBrush3" : TSBtnPaintBrushShapeMisc3.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
                Case "MiscBrush4" : TSBtnPaintBrushShapeMisc4.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Writes the toolbar's current values into the buffered brush and the extra-properties copy of
    ''' the active tool. The eraser takes its extra properties from ToolPropetries_Eraser, and every
    ''' other listed tool takes them from ToolPropetries_Brush. For any tool not listed, the method
    ''' returns with nothing changed.
    ''' </summary>
    Private Sub SetPaintBrushPropertyChanges()
        Dim DestinationBrushDataObject As PosIpCtl_2010.ClsPaintBrush
        Dim ToolnewPropertie As PosIpCtl_2010.CtlPPPImager.BrushToolExtraProperties

        Select Case CurrentMainWorkingTool
            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.PaintBrush
                DestinationBrushDataObject = IdlBfr_VOBJPaintBrush
                ToolnewPropertie = ToolPropetries_Brush
            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.PaletteEraser
                DestinationBrushDataObject = IdlBfr_VOBJEraserBrush
                ToolnewPropertie = ToolPropetries_Eraser
            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.CloningBrush
                DestinationBrushDataObject = IdlBfr_VOBJCloneBrush
                ToolnewPropertie = ToolPropetries_Brush
            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.Painting_Brush
                DestinationBrushDataObject = IdlBfr_VOBJRecoveryBrush
                ToolnewPropertie = ToolPropetries_Brush
            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.Painting_Brush_Advanced
                DestinationBrushDataObject = IdlBfr_VOBJMagicRecoveryBrush
                ToolnewPropertie = ToolPropetries_Brush
            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.Painting_Brush_Eyes
                DestinationBrushDataObject = IdlBfr_VOBJFacialRecoveryBrush
                ToolnewPropertie = ToolPropetries_Brush
            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.Painting_Brush_Refiner
                DestinationBrushDataObject = IdlBfr_VOBJRefinerBrush
                ToolnewPropertie = ToolPropetries_Brush
            Case Else : Exit Sub
        End Select
        SetBrushShapeViaBrushToolbarButtonsState(DestinationBrushDataObject)


        ' Size is converted through ClsGeometricUnits using the view units and the active image's
        ' DPI, or 100 DPI when no image is open. The size is first preset to 100×100 pixels, so
        ' invalid text leaves the brush at 100 px.
        Dim NewTOOLDimesionsOBJ As New PosIpCtl_2010.ClsGeometricUnits
        NewTOOLDimesionsOBJ.Units = ViewUnits
        If ActiveCtlPPPImage Is Nothing = False Then
            NewTOOLDimesionsOBJ.DPI = ActiveCtlPPPImage.DPI
        Else
            NewTOOLDimesionsOBJ.DPI = 100
        End If

        NewTOOLDimesionsOBJ.X_InPixels = 100
        NewTOOLDimesionsOBJ.Y_InPixels = 100

        ' Typed values are accepted only when both boxes are numeric and each magnitude, still in
        ' current units, is below MaxBrushWiHe. If either fails, both dimensions keep the 100 px
        ' preset.
        If IsNumeric(TSBtnPaintBrushWi.Text) And IsNumeric(TSBtnPaintBrushHe.Text) Then
            If Math.Abs(Val(TSBtnPaintBrushWi.Text)) < PosIpCtl_2010.MdlMain.MaxBrushWiHe And Math.Abs(Val(TSBtnPaintBrushHe.Text)) < PosIpCtl_2010.MdlMain.MaxBrushWiHe Then
                NewTOOLDimesionsOBJ.x_InCurrentUnits = TSBtnPaintBrushWi.Text
                NewTOOLDimesionsOBJ.y_InCurrentUnits = TSBtnPaintBrushHe.Text
            End If
        End If


        ' The converted pixel size is clamped to the range 1 to MaxBrushWiHe. For example, a
        ' result of 0 becomes 1, and a result above the maximum becomes the maximum.
        DestinationBrushDataObject.Width = Math.Max(Math.Min(NewTOOLDimesionsOBJ.X_InPixels, PosIpCtl_2010.MdlMain.MaxBrushWiHe), 1)
        DestinationBrushDataObject.Height = Math.Max(Math.Min(NewTOOLDimesionsOBJ.Y_InPixels, PosIpCtl_2010.MdlMain.MaxBrushWiHe), 1)
        ' A numeric angle is clamped to ±360, so "450" becomes 360 and "-500" becomes -360. Text
        ' that is not numeric resets the angle to 0.
        If IsNumeric(CommandBarTextBoxPaintBrushAngle.Text) Then
            DestinationBrushDataObject.Angle = CommandBarTextBoxPaintBrushAngle.Text
            If DestinationBrushDataObject.Angle < -360 Then DestinationBrushDataObject.Angle = -360
            If DestinationBrushDataObject.Angle > 360 Then DestinationBrushDataObject.Angle = 360
        Else
            DestinationBrushDataObject.Angle = 0
        End If
        ' Anti-aliasing is read from the button's icon: it counts as on only when the icon matches
        ' the selection menu's anti-alias ON image. It is stored as 1 or 0.
        If CType(TSBtnPaintBrushAntiAlias, Telerik.WinControls.UI.LightVisualElement).ImageKey = TsMenuPathSelectionAntiAliasON.ImageKey Then
            DestinationBrushDataObject.AntiAlias = 1
        Else
            DestinationBrushDataObject.AntiAlias = 0
        End If
        DestinationBrushDataObject.BrushFlipH = RadToggleMode_ToBoolean(TSBtnPaintBrushFlipH.ToggleState)
        DestinationBrushDataObject.BrushFlipV = RadToggleMode_ToBoolean(TSBtnPaintBrushFlipV.ToggleState)
        DestinationBrushDataObject.InvertBrush = RadToggleMode_ToBoolean(TSBtnPaintBrushInvert.ToggleState)
        DestinationBrushDataObject.PatternPaint = RadToggleMode_ToBoolean(TSBtnPatternFillBrush.ToggleState)

        ' The effect is reset first, so it ends as None when neither toggle is on. Outline wins
        ' over wet edge when both are on.
        DestinationBrushDataObject.AdditionalEddect1 = PosIpCtl_2010.PaintBrushEffect.None
        If RadToggleMode_ToBoolean(TSBtnPaintBrushEffectOutline.ToggleState) Then
            DestinationBrushDataObject.AdditionalEddect1 = PosIpCtl_2010.PaintBrushEffect.Outline
        ElseIf RadToggleMode_ToBoolean(TSBtnPaintBrushEffectWetEdge.ToggleState) Then
            DestinationBrushDataObject.AdditionalEddect1 = PosIpCtl_2010.PaintBrushEffect.WetPaint
        End If


        ' The texture is copied only when the texture control holds one. Otherwise CanvasTexture
        ' and RenderCanvasTexture keep their previous values.
        If Not CtlPaintBrushTexture.CurrentControlTexture Is Nothing Then
            CtlPaintBrushTexture.CurrentControlTexture.ClonePattenTextureTo(DestinationBrushDataObject.CanvasTexture)
            DestinationBrushDataObject.RenderCanvasTexture = CtlPaintBrushTexture.UseTexture_Checked
        End If

        ' The first source-input toggle found on decides the mode. If none is on,
        ' DrawOnInputSource keeps whatever value it already had.
        If RadToggleMode_ToBoolean(TSBtnPaintBrushSorceInputModeFirstTouched.ToggleState) Then
            ToolnewPropertie.DrawOnInputSource = PosIpCtl_2010.CtlPPPImager.BurhSorceInputMode.SorceFirstTouched
        ElseIf RadToggleMode_ToBoolean(TSBtnPaintBrushSorceInputModeSelectedAlternate.ToggleState) Then
            ToolnewPropertie.DrawOnInputSource = PosIpCtl_2010.CtlPPPImager.BurhSorceInputMode.SorceAlternate
        ElseIf RadToggleMode_ToBoolean(TSBtnPaintBrushSorceInputModeSelectedWithCopy.ToggleState) Then
            ToolnewPropertie.DrawOnInputSource = PosIpCtl_2010.CtlPPPImager.BurhSorceInputMode.SorceWithCopy
        End If
        DestinationBrushDataObject.BrushRefinerParam1_Value = CtlRefinerParam1.Value


        ' The edited extra properties go back to the matching form property, Properties_Earser for
        ' the eraser and Properties_Brush for the rest. This happens before RefreshBrushes
        ' rebuilds the brush images.
        Select Case CurrentMainWorkingTool
            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.PaintBrush : Properties_Brush = ToolnewPropertie
            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.PaletteEraser : Properties_Earser = ToolnewPropertie
            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.CloningBrush : Properties_Brush = ToolnewPropertie
            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.Painting_Brush, PosIpCtl_2010.CtlPPPImager.EditingToolType.Painting_Brush_Advanced,
             PosIpCtl_2010.CtlPPPImager.EditingToolType.Painting_Brush_Eyes, PosIpCtl_2010.CtlPPPImager.EditingToolType.Painting_Brush_Refiner : Properties_Brush = ToolnewPropertie
        End Select
        RefreshBrushes()

    End Sub

    ''' <summary>
    ''' Rebuilds the brush images for the current tool. RefreshMode limits the work to the fore
    ''' brush, the back brush, or both. Pending UI messages are processed first, and then the fore
    ''' and back picker styles are read as the fill styles.
    ''' </summary>
    Public Sub RefreshBrushes(Optional RefreshMode As RefreshBrushMode = RefreshBrushMode.RefreshBothBrushes)

        System.Windows.Forms.Application.DoEvents()
        Dim ApplyToBackBrush As PosIpCtl_2010.ClsPaintBrush
        Dim DestinationStyle As PosIpCtl_2010.Cls2010Styles = CtlStyleForePicker.ActiveStyle
        Dim DestinationBackStyle As PosIpCtl_2010.Cls2010Styles = CtlStyleBackPicker.ActiveStyle

        ' Only PaintBrush has a back brush; every other tool sets ApplyToBackBrush to Nothing,
        ' which skips all back-brush steps. An unknown tool leaves ForeBrush as it was and
        ' returns.
        Select Case CurrentMainWorkingTool
            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.PaintBrush
                ForeBrush = IdlBfr_VOBJPaintBrush
                ApplyToBackBrush = IdlBfr_VOBJBackPaintBrush

            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.PaletteEraser
                ForeBrush = IdlBfr_VOBJEraserBrush
                ApplyToBackBrush = Nothing

            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.CloningBrush
                ForeBrush = IdlBfr_VOBJCloneBrush
                ApplyToBackBrush = Nothing
                ' Clone and recovery-type tools ignore the picker colours. They build a new
                ' single-colour white style for the fore brush and clone it into the back style
                ' object.
                DestinationStyle = New PosIpCtl_2010.Cls2010Styles(True)
                DestinationStyle.PosStyleType_SelectedStyle = PosIpCtl_2010.MdlPosStyler.PosStyleType.PosStyelType_SingleColor
                DestinationStyle.PosStyleType_m_SolidColor = Color.White
                DestinationStyle.CloneStyleTo(DestinationBackStyle)

            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.Painting_Brush
                ForeBrush = IdlBfr_VOBJRecoveryBrush
                ApplyToBackBrush = Nothing
                DestinationStyle = New PosIpCtl_2010.Cls2010Styles(True)
                DestinationStyle.PosStyleType_SelectedStyle = PosIpCtl_2010.MdlPosStyler.PosStyleType.PosStyelType_SingleColor
                DestinationStyle.PosStyleType_m_SolidColor = Color.White
                DestinationStyle.CloneStyleTo(DestinationBackStyle)

            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.Painting_Brush_Advanced
                ForeBrush = IdlBfr_VOBJMagicRecoveryBrush
                ApplyToBackBrush = Nothing
                DestinationStyle = New PosIpCtl_2010.Cls2010Styles(True)
                DestinationStyle.PosStyleType_SelectedStyle = PosIpCtl_2010.MdlPosStyler.PosStyleType.PosStyelType_SingleColor
                DestinationStyle.PosStyleType_m_SolidColor = Color.White
                DestinationStyle.CloneStyleTo(DestinationBackStyle)

            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.Painting_Brush_Eyes
                ForeBrush = IdlBfr_VOBJFacialRecoveryBrush
                ApplyToBackBrush = Nothing
                DestinationStyle = New PosIpCtl_2010.Cls2010Styles(True)
                DestinationStyle.PosStyleType_SelectedStyle = PosIpCtl_2010.MdlPosStyler.PosStyleType.PosStyelType_SingleColor
                DestinationStyle.PosStyleType_m_SolidColor = Color.White
                DestinationStyle.CloneStyleTo(DestinationBackStyle)


            Case PosIpCtl_2010.CtlPPPImager.EditingToolType.Painting_Brush_Refiner
                ForeBrush = IdlBfr_VOBJRefinerBrush
                ApplyToBackBrush = Nothing
                DestinationStyle = New PosIpCtl_2010.Cls2010Styles(True)
                DestinationStyle.PosStyleType_SelectedStyle = PosIpCtl_2010.MdlPosStyler.PosStyleType.PosStyelType_SingleColor
                DestinationStyle.PosStyleType_m_SolidColor = Color.White
                DestinationStyle.CloneStyleTo(DestinationBackStyle)
            Case Else : Exit Sub
        End Select

        ' Each Create call below receives the brush's other settings, and these three values are
        ' captured so they can be restored afterwards. The vector path passes Density, so it
        ' restores only SharpFeather and BlendMode. The bitmap path passes SharpFeather, so it
        ' restores only Density and BlendMode.
        Dim CurValF_Density As Long = ForeBrush.Density
        Dim CurValF_SharpFeather As Long = ForeBrush.SharpFeather
        Dim CurValF_BlendMode As PosIpCtl_2010.VObj_BlendMode = ForeBrush.BlendMode

        Dim CurValB_Density As Long
        Dim CurValB_SharpFeather As Long
        Dim CurValB_BlendMode As PosIpCtl_2010.VObj_BlendMode

        ' The back brush copies the fore brush's flip, invert, effect, texture, pattern and
        ' dynamic properties. It keeps its own density, sharp feather and blend mode, which are
        ' saved here for the same restore step.
        If ApplyToBackBrush Is Nothing = False Then

            CurValB_Density = ApplyToBackBrush.Density
            CurValB_SharpFeather = ApplyToBackBrush.SharpFeather
            CurValB_BlendMode = ApplyToBackBrush.BlendMode

            ApplyToBackBrush.BrushFlipH = ForeBrush.BrushFlipH
            ApplyToBackBrush.BrushFlipV = ForeBrush.BrushFlipV
            ApplyToBackBrush.InvertBrush = ForeBrush.InvertBrush
            ApplyToBackBrush.AdditionalEddect1 = ForeBrush.AdditionalEddect1
            ApplyToBackBrush.AdditionalEddectLevel1 = ForeBrush.AdditionalEddectLevel1
            ApplyToBackBrush.RenderCanvasTexture = ForeBrush.RenderCanvasTexture
            ForeBrush.CanvasTexture.ClonePattenTextureTo(ApplyToBackBrush.CanvasTexture)
            ApplyToBackBrush.PatternPaint = ForeBrush.PatternPaint
            ForeBrush.BrushDynamicProperties.CloneTo(ApplyToBackBrush.BrushDynamicProperties)

        End If

        ' A brush tagged "VectorialShapeBrush" is regenerated from its shape library, ID and
        ' geometry. Every other tag takes the bitmap path.
        If ForeBrush.Tag1 = "VectorialShapeBrush" Then
            If RefreshMode = RefreshBrushMode.RefreshBothBrushes Or RefreshMode = RefreshBrushMode.RefreshForeBrushONLY Then
                ForeBrush.CreateVShape(ForeBrush.Width, ForeBrush.Height, ForeBrush.AntiAlias,
                           ForeBrush.Density, ForeBrush.Feather, ForeBrush.FillOpacity,
                           ForeBrush.ShapeOutlineOpc, ForeBrush.ShapeOutlineW, ForeBrush.ShapeDrawStyle,
                           ForeBrush.ShapeLibrary, ForeBrush.ShapeID, DestinationStyle, Nothing,
                           ForeBrush.Angle, ForeBrush.LineDashStyle, ForeBrush.LineDashCap)


                ForeBrush.SharpFeather = CurValF_SharpFeather
                ForeBrush.BlendMode = CurValF_BlendMode
                SetBrushFlipBeforeRender(ForeBrush)
                ' Flips are applied just before rendering, so only the rendered buffers come out
                ' mirrored. The second call repeats the same flips, because the flags have not
                ' changed.
                ForeBrush.RenderObjectToInnerBuffers(PosIpCtl_2010.VObj_RenderState.RenderState_RenderNormal, True, Nothing, False, False)
                '###UNFLIP!
                SetBrushFlipBeforeRender(ForeBrush)
            End If


            ' The back brush is built from the fore brush's geometry and shape, filled with the
            ' back style, so both brushes match in shape and size but differ in colour.
            If (RefreshMode = RefreshBrushMode.RefreshBothBrushes Or RefreshMode = RefreshBrushMode.RefreshBackBrushONLY) AndAlso ApplyToBackBrush Is Nothing = False Then
                ApplyToBackBrush.CreateVShape(ForeBrush.Width, ForeBrush.Height, ForeBrush.AntiAlias,
                           ForeBrush.Density, ForeBrush.Feather, ForeBrush.FillOpacity,
                           ForeBrush.ShapeOutlineOpc, ForeBrush.ShapeOutlineW, ForeBrush.ShapeDrawStyle,
                           ForeBrush.ShapeLibrary, ForeBrush.ShapeID, DestinationBackStyle, Nothing,
                           ForeBrush.Angle, ForeBrush.LineDashStyle, ForeBrush.LineDashCap)


                ApplyToBackBrush.SharpFeather = CurValB_SharpFeather
                ApplyToBackBrush.BlendMode = CurValB_BlendMode
                SetBrushFlipBeforeRender(ApplyToBackBrush)
                ApplyToBackBrush.RenderObjectToInnerBuffers(PosIpCtl_2010.VObj_RenderState.RenderState_RenderNormal, True, Nothing, False, False)
                '###UNFLIP!
                SetBrushFlipBeforeRender(ApplyToBackBrush)
            End If

        Else
            '##########################################################
            'MISC BRUSH BITMAPS!!! NOT VECTORIAL OBJ ANY MORE!!!
            '##########################################################
            Dim MiscBrushBitmap As Bitmap = Nothing
            ' The bitmap source is an embedded resource for MiscBrush1–4, or the file path in Tag2
            ' for "BitmapBrush". A missing file, a load error or any other tag leaves
            ' MiscBrushBitmap as Nothing, and the brush is then not rebuilt.
            Select Case ForeBrush.Tag1

                Case "MiscBrush1" : MiscBrushBitmap = My.Resources.MiscBrush1
                Case "MiscBrush2" : MiscBrushBitmap = My.Resources.MiscBrush2
                Case "MiscBrush3" : MiscBrushBitmap = My.Resources.MiscBrush3
                Case "MiscBrush4" : MiscBrushBitmap = My.Resources.MiscBrush4

                Case "BitmapBrush"
                    If FileIO.FileSystem.FileExists(ForeBrush.Tag2) = True Then
                        Try
                            MiscBrushBitmap = New Bitmap(ForeBrush.Tag2)

                        Catch ex As Exception

                        End Try
                    End If
            End Select

            If MiscBrushBitmap Is Nothing = False Then

                ' Inversion renders a negative into a new bitmap. The original is disposed and
                ' replaced only when that negative was actually produced.
                If ForeBrush.InvertBrush = True Then
                    Dim TempInvBmp As Bitmap = Nothing
                    PosIpCtl_2010.MdlBitmapFunctions.ApplyNegative(MiscBrushBitmap, TempInvBmp, 0, 0, PosIpCtl_2010.VObj_BlendMode.BlendMode_Normal, 255, 1)
                    If TempInvBmp IsNot Nothing Then MiscBrushBitmap.Dispose() : MiscBrushBitmap = TempInvBmp
                End If

                If RefreshMode = RefreshBrushMode.RefreshBothBrushes Or RefreshMode = RefreshBrushMode.RefreshForeBrushONLY Then
                    ' The source bitmap is stretched to the brush's width and height and combined
                    ' with the fore style.
                    ForeBrush.CreateVecBitmap(DestinationStyle, MiscBrushBitmap, ForeBrush.Width, ForeBrush.Height, ForeBrush.FillOpacity, ForeBrush.Angle, 0, 0, 0, 0, ForeBrush.AntiAlias, ForeBrush.Feather, ForeBrush.SharpFeather, PosIpCtl_2010.StyleWarpMode.WarpMode_Stretch)

                    ForeBrush.Density = CurValF_Density
                    ForeBrush.BlendMode = CurValF_BlendMode
                    SetBrushFlipBeforeRender(ForeBrush)
                    ForeBrush.RenderObjectToInnerBuffers(PosIpCtl_2010.VObj_RenderState.RenderState_RenderNormal, True, Nothing, False, False)
                    '###UNFLIP!
                    SetBrushFlipBeforeRender(ForeBrush)
                End If

                If (RefreshMode = RefreshBrushMode.RefreshBothBrushes Or RefreshMode = RefreshBrushMode.RefreshBackBrushONLY) AndAlso ApplyToBackBrush Is Nothing = False Then
                    ' The back brush reuses the same source bitmap and fore geometry, but with the
                    ' back style.
                    ApplyToBackBrush.CreateVecBitmap(DestinationBackStyle, MiscBrushBitmap, ForeBrush.Width, ForeBrush.Height, ForeBrush.FillOpacity, ForeBrush.Angle, 0, 0, 0, 0, ForeBrush.AntiAlias, ForeBrush.Feather, ForeBrush.SharpFeather, PosIpCtl_2010.StyleWarpMode.WarpMode_Stretch)
                    ApplyToBackBrush.Density = CurValB_Density
                    ApplyToBackBrush.BlendMode = CurValB_BlendMode
                    SetBrushFlipBeforeRender(ApplyToBackBrush)
                    ApplyToBackBrush.RenderObjectToInnerBuffers(PosIpCtl_2010.VObj_RenderState.RenderState_RenderNormal, True, Nothing, False, False)
                    '###UNFLIP!
                    SetBrushFlipBeforeRender(ApplyToBackBrush)
                End If

                ' The source bitmap is disposed once both brushes that needed it have been built.
                MiscBrushBitmap.Dispose()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Loads a brush into whichever object ForeBrush currently refers to. Before loading, it runs
    ''' the geometric-brushes button handler with no sender or event arguments. Paths starting with
    ''' "http" in any letter case, which includes "https", are fetched as a resource info string
    ''' against ProductRootURL.LinkURL; anything else is read as a file.
    ''' </summary>
    Private Sub LoadBrush(BrushFilePath As String)
        TSBtnPaintBrushesGeo_Click(Nothing, Nothing)
        If LCase(BrushFilePath).StartsWith("http") Then
            ForeBrush.SetClassDataFromString(PosIpCtl_2010.PPPWebTypesMisc.GetPPPWebItemResorceInfoString(BrushFilePath, ProductRootURL.LinkURL))
        Else
            ForeBrush.LoadBrushFromFile(BrushFilePath)
        End If

        SyncPaintBrushToolbarInterface()
        SyncObjectsToolbarInterface()

        ' The loaded fill style must reach the picker's active style before RefreshBrushes,
        ' because RefreshBrushes reads that style as the fore brush fill. Skipping this would
        ' redraw the brush with the old colours.
        With CtlStyleForePicker
            ForeBrush.FillStyle.CloneStyleTo(.DefaultIdleStyle)
            ForeBrush.FillStyle.CloneStyleTo(.ActiveStyle)
            .UpdateDesObjStyle(True)
        End With
        RefreshBrushes()
    End Sub

    ''' <summary>
    ''' Applies a horizontal and/or vertical flip according to the brush's flag properties. Calling
    ''' it a second time with the same flags repeats the same flips.
    ''' </summary>
    Private Sub SetBrushFlipBeforeRender(ByRef l_Brush As PosIpCtl_2010.ClsPaintBrush)
        If l_Brush.BrushFlipH = True Then l_Brush.FlipH()
        If l_Brush.BrushFlipV = True Then l_Brush.FlipV()
    End Sub

    ''' <summary>
    ''' The timer is disabled first, so each enabling yields exactly one refresh, which makes the
    ''' timer a one-shot deferred redraw.
    ''' </summary>
    Private Sub TimerRefreshBrush_Tick(sender As Object, e As EventArgs) Handles TimerRefreshBrush.Tick
        TimerRefreshBrush.Enabled = False
        RefreshBrushes()
    End Sub
End Class
