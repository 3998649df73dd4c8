Imports ArgusLib_ImportExport_CADImages
Imports Photo_Pos_Pro
Imports System.Windows.Forms
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Partial Public Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

#Region "TEXT TOOLBAR ITEMS"

#End Region

#Region "TEXT TOOLBAR OPERATIONS"

#Region "General text toolbar utilites"
    ''' <summary>
    ''' Idle-buffer object for rich text: it holds the anti-alias setting applied while no RTF text
    ''' object is selected, and SyncTextsToolbarInterface reads it when nothing suitable is
    ''' selected.
    ''' </summary>
    Private IdlBfr_VOBJRtfText As PosIpCtl_2010.Cls2010VectorialObject
    ''' <summary>
    ''' Idle-buffer object for text over a path: SetTextOverPathPropertiesChanges writes font, path,
    ''' inset, tension and anti-alias to it while no text-over-path object is selected, and
    ''' SyncTextsToolbarInterface reads those values back.
    ''' </summary>
    Private IdlBfr_VOBJTextOverPath As PosIpCtl_2010.Cls2010VectorialObject
    ''' <summary>
    ''' Refreshes the text toolbar from the current text source. It only acts while the RTF or
    ''' text-over-path tool is active, and leaves the toolbar untouched for any other tool.
    ''' </summary>
    Private Sub SyncTextsToolbarInterface()
        If CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.RTF_Text Or CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.Text_over_a_path Then
            ' Handlers are detached first so that the ToggleState, Text, SelectedIndex and Value
            ' writes below do not fire back into the image. Any handler added to this list must
            ' also be re-attached in the matching list at the end.
            RemoveHandler TSBtnTextAlignLeft.Click, AddressOf TSBtnTextAlignLeft_Click
            RemoveHandler TSBtnTextAlignCenter.Click, AddressOf TSBtnTextAlignCenter_Click
            RemoveHandler TSBtnTextAlignRight.Click, AddressOf TSBtnTextAlignRight_Click
            RemoveHandler TSBtnTextBold.ToggleStateChanged, AddressOf TSBtnTextBold_ToggleStateChanged
            RemoveHandler TSBtnTextItalic.ToggleStateChanged, AddressOf TSBtnTextItalic_ToggleStateChanged
            RemoveHandler TSBtnTextUnderline.ToggleStateChanged, AddressOf TSBtnTextUnderline_ToggleStateChanged
            RemoveHandler TSBtnTextStrikeout.ToggleStateChanged, AddressOf TSBtnTextStrikeout_ToggleStateChanged
            RemoveHandler TSCmbFontFamilty.TextChanged, AddressOf TSCmbFontFamilty_TextChanged
            RemoveHandler TSCmbFontSize.TextChanged, AddressOf TSCmbFontSize_TextChanged
            RemoveHandler TSCmbFontCharset.SelectedIndexChanged, AddressOf TSCmbFontCharset_SelectedIndexChanged
            RemoveHandler TSBtnTextAntiAliasON.Click, AddressOf TSBtnTextAntiAliasON_Click
            RemoveHandler TSBtnTextAntiAliasOFF.Click, AddressOf TSBtnTextAntiAliasOFF_Click
            RemoveHandler CtlPathInsetPre.PopupNewValueSelected, AddressOf CtlPathInsetPre_PopupNewValueSelected
            RemoveHandler CtlPathTensPre.PopupNewValueSelected, AddressOf CtlPathTensPre_PopupNewValueSelected
            ' The source starts as the idle buffer for the current tool. A selected RTF or
            ' text-over-path object in the active image then takes precedence over it.
            Dim Refobj As PosIpCtl_2010.Cls2010VectorialObject
            If CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.RTF_Text Then
                Refobj = IdlBfr_VOBJRtfText
            End If
            If CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.Text_over_a_path Then
                Refobj = IdlBfr_VOBJTextOverPath
            End If
            If Not ActiveCtlPPPImage Is Nothing Then
                If ActiveCtlPPPImage.GetActiveSelectedObjectType = PosIpCtl_2010.SelectionObjectType.RFTTextObject Or ActiveCtlPPPImage.GetActiveSelectedObjectType = PosIpCtl_2010.SelectionObjectType.TextOverPathObject Then
                    Refobj = ActiveCtlPPPImage.ActiveVObjRef
                End If
            End If


            ' Clears the toggles first so that only the styles read below end up pressed.
            ToolbarTexts_UncheckAll()
            Dim ArchiveCharSet As Byte
            ' Charset 1 is the value looked up when no RTF charset is read, and it is the value
            ' the text-over-path branch sets.
            ArchiveCharSet = 1 : Dim CharSetindex As Integer

            ' RTF alignment, style, family, size and charset come from the imager's current text
            ' selection, not from Refobj.
            If Not ActiveCtlPPPImage Is Nothing Then
                If CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.RTF_Text Then
                    Select Case ActiveCtlPPPImage.RTFGetSelectedTextAlignment
                        Case HorizontalAlignment.Left : TSBtnTextAlignLeft.ToggleState = 1
                        Case HorizontalAlignment.Center : TSBtnTextAlignCenter.ToggleState = 1
                        Case HorizontalAlignment.Right : TSBtnTextAlignRight.ToggleState = 1
                    End Select

                    ' FontStyle is a flag set, so each style is tested with its own mask. A
                    ' selection that is both bold and underlined presses both buttons.
                    Dim TestFS As FontStyle = ActiveCtlPPPImage.RTFGetSelectedTextStyle
                    If (TestFS And FontStyle.Bold) = FontStyle.Bold Then TSBtnTextBold.ToggleState = 1
                    If (TestFS And FontStyle.Italic) = FontStyle.Italic Then TSBtnTextItalic.ToggleState = 1
                    If (TestFS And FontStyle.Underline) = FontStyle.Underline Then TSBtnTextUnderline.ToggleState = 1
                    If (TestFS And FontStyle.Strikeout) = FontStyle.Strikeout Then TSBtnTextStrikeout.ToggleState = 1
                    TSCmbFontFamilty.Text = ActiveCtlPPPImage.RTFGetSelectedFontName
                    TSCmbFontSize.Text = ActiveCtlPPPImage.RTFGetSelectedFontSize
                    ArchiveCharSet = ActiveCtlPPPImage.RTFGetSelectedFontCharSet
                End If

            End If

            If CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.Text_over_a_path Then
                ' The shape menu's caption shows a display name for the object's current path.
                TSMenuTextShape.Text = Refobj.TextOverPath_GetPathFriendlyNameForView(Refobj.TextOverPath_Path)

                ' The stored style uses the same bit values as FontStyle: 1 bold, 2 italic, 4
                ' underline, 8 strikeout. A style of 5 therefore presses bold and underline only.
                Dim TextOverPathStyle As Integer = Refobj.FontTextOverPath.Style
                ' bold
                If (TextOverPathStyle And 1) = 1 Then TSBtnTextBold.ToggleState = 1
                ' italic
                If (TextOverPathStyle And 2) = 2 Then TSBtnTextItalic.ToggleState = 1
                ' underline
                If (TextOverPathStyle And 4) = 4 Then TSBtnTextUnderline.ToggleState = 1
                ' strikeout
                If (TextOverPathStyle And 8) = 8 Then TSBtnTextStrikeout.ToggleState = 1
                ' Any exception while reading the family name is absorbed, so the combo keeps its
                ' previous text and the sync goes on.
                Try
                    TSCmbFontFamilty.Text = IIf(Refobj.FontTextOverPath.Name Is Nothing, "Arial", Refobj.FontTextOverPath.Name.Name)
                Catch ex As Exception

                End Try
                TSCmbFontSize.Text = Refobj.FontTextOverPath.Size
                ' Inset and tension controls are only refreshed for text over a path; the RTF path
                ' leaves them as they were.
                CtlPathInsetPre.Value = Refobj.PathInsetPre
                CtlPathTensPre.Value = Refobj.PathTensPre
                ArchiveCharSet = 1
            End If

            Dim CharsetIndexFound As Integer
            ' Finds the first CharsetList entry whose value equals ArchiveCharSet. If none
            ' matches, CharsetIndexFound keeps its default of 0, so the first combo item is
            ' selected.
            For CharSetindex = 0 To UBound(CharsetList)
                If CharsetList(CharSetindex).CharSetValue = ArchiveCharSet Then CharsetIndexFound = CharSetindex : Exit For
            Next
            ' The bounds check stops an index past the combo's item count from being assigned when
            ' CharsetList is longer than the combo's items.
            If CharsetIndexFound >= 0 And CharsetIndexFound < TSCmbFontCharset.Items.Count Then TSCmbFontCharset.SelectedIndex = CharsetIndexFound

            ' An AntiAlias of 0 shows the OFF image; any other value shows the ON image.
            If Refobj.AntiAlias = 0 Then
                TSBtnTextAntiAlias.ImageKey = TsMenuPathSelectionAntiAliasOFF.ImageKey
            Else
                TSBtnTextAntiAlias.ImageKey = TsMenuPathSelectionAntiAliasON.ImageKey
            End If

            ' Re-attaches exactly the handlers removed at the start, so user edits reach the image
            ' again once the toolbar shows the new state.
            AddHandler TSBtnTextAlignLeft.Click, AddressOf TSBtnTextAlignLeft_Click
            AddHandler TSBtnTextAlignCenter.Click, AddressOf TSBtnTextAlignCenter_Click
            AddHandler TSBtnTextAlignRight.Click, AddressOf TSBtnTextAlignRight_Click
            AddHandler TSBtnTextBold.ToggleStateChanged, AddressOf TSBtnTextBold_ToggleStateChanged
            AddHandler TSBtnTextItalic.ToggleStateChanged, AddressOf TSBtnTextItalic_ToggleStateChanged
            AddHandler TSBtnTextUnderline.ToggleStateChanged, AddressOf TSBtnTextUnderline_ToggleStateChanged
            AddHandler TSBtnTextStrikeout.ToggleStateChanged, AddressOf TSBtnTextStrikeout_ToggleStateChanged
            AddHandler TSCmbFontFamilty.TextChanged, AddressOf TSCmbFontFamilty_TextChanged
            AddHandler TSCmbFontSize.TextChanged, AddressOf TSCmbFontSize_TextChanged
            AddHandler TSCmbFontCharset.SelectedIndexChanged, AddressOf TSCmbFontCharset_SelectedIndexChanged
            AddHandler TSBtnTextAntiAliasON.Click, AddressOf TSBtnTextAntiAliasON_Click
            AddHandler TSBtnTextAntiAliasOFF.Click, AddressOf TSBtnTextAntiAliasOFF_Click
            AddHandler CtlPathInsetPre.PopupNewValueSelected, AddressOf CtlPathInsetPre_PopupNewValueSelected
            AddHandler CtlPathTensPre.PopupNewValueSelected, AddressOf CtlPathTensPre_PopupNewValueSelected
        End If
    End Sub

    ''' <summary>
    ''' Applies an RTF property change from the toolbar. Only the two anti-alias property names have
    ''' any effect here; any other value falls through both Select blocks and does nothing.
    ''' </summary>
    Private Sub SetRTFTextPropertiesChanges(ByVal PropertyToChange As PosIpCtl_2010.RTFObjectPropertyName)

        If CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.RTF_Text Then
            Dim SetToVectorialObject As Boolean = True

            If Not ActiveCtlPPPImage Is Nothing Then
                ' If the selection contains an RTF text object, the change goes to the selected
                ' objects through the imager; otherwise it goes to the RTF idle buffer.
                If ActiveCtlPPPImage.DoesSelectedObjectsContainsSpecificObjectType(PosIpCtl_2010.SelectionObjectType.RFTTextObject) = True Then SetToVectorialObject = False
            End If

            If SetToVectorialObject = True Then
                Dim Vobj As PosIpCtl_2010.Cls2010VectorialObject = IdlBfr_VOBJRtfText
                Select Case PropertyToChange
                    Case PosIpCtl_2010.RTFObjectPropertyName.RFTTextObjectAntiAliasOFF : Vobj.AntiAlias = 0
                    Case PosIpCtl_2010.RTFObjectPropertyName.RFTTextObjectAntiAliasON : Vobj.AntiAlias = 1
                End Select
            Else
                Select Case PropertyToChange
                    Case PosIpCtl_2010.RTFObjectPropertyName.RFTTextObjectAntiAliasOFF, PosIpCtl_2010.RTFObjectPropertyName.RFTTextObjectAntiAliasON
                        ' The property name itself carries on or off, so both numeric values are
                        ' passed as 0.
                        ActiveCtlPPPImage.SetObjectRTFTextProperties(PropertyToChange, 0, 0, True, True)
                End Select
            End If


        End If

    End Sub
    ''' <summary>
    ''' The alignment buttons act as momentary buttons: the button is pressed while the alignment is
    ''' applied and released afterwards. SyncTextsToolbarInterface later presses the one matching
    ''' the selection's alignment.
    ''' </summary>
    Private Sub TSBtnTextAlignLeft_Click(sender As Object, e As EventArgs)
        ToolbarTexts_UncheckAll()
        DirectCast(sender, CommandBarToggleButton).ToggleState = 1
        If Not ActiveCtlPPPImage Is Nothing Then ActiveCtlPPPImage.RTFSetSelectedTextStyle(PosIpCtl_2010.RTFObjectPropertyName.RTFTextObjectAlignLeft, True)
        DirectCast(sender, CommandBarToggleButton).ToggleState = 0

    End Sub

    Private Sub TSBtnTextAlignCenter_Click(sender As Object, e As EventArgs)
        ToolbarTexts_UncheckAll()
        DirectCast(sender, CommandBarToggleButton).ToggleState = 1
        If Not ActiveCtlPPPImage Is Nothing Then ActiveCtlPPPImage.RTFSetSelectedTextStyle(PosIpCtl_2010.RTFObjectPropertyName.RTFTextObjectAlignCenter, True)
        DirectCast(sender, CommandBarToggleButton).ToggleState = 0
    End Sub

    Private Sub TSBtnTextAlignRight_Click(sender As Object, e As EventArgs)
        ToolbarTexts_UncheckAll()
        DirectCast(sender, CommandBarToggleButton).ToggleState = 1

        If Not ActiveCtlPPPImage Is Nothing Then ActiveCtlPPPImage.RTFSetSelectedTextStyle(PosIpCtl_2010.RTFObjectPropertyName.RTFTextObjectAlignRight, True)
        DirectCast(sender, CommandBarToggleButton).ToggleState = 0
    End Sub


    Private Sub TSBtnTextBold_ToggleStateChanged(sender As Object, e As EventArgs)
        ' For RTF, the toggle state is turned into a Boolean for the imager. For text over a path,
        ' it is passed as its numeric value, and SetTextOverPathPropertiesChanges sets the style
        ' bit only when that value is 1.
        If CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.RTF_Text Then If Not ActiveCtlPPPImage Is Nothing Then ActiveCtlPPPImage.RTFSetSelectedTextStyle(PosIpCtl_2010.RTFObjectPropertyName.RFTTextObjectBoldON, RadToggleMode_ToBoolean(DirectCast(sender, CommandBarToggleButton).ToggleState))
        If CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.Text_over_a_path Then SetTextOverPathPropertiesChanges(PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPathObjectFontBoldONOFF, , DirectCast(sender, CommandBarToggleButton).ToggleState)
    End Sub

    Private Sub TSBtnTextItalic_ToggleStateChanged(sender As Object, e As EventArgs)
        If CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.RTF_Text Then If Not ActiveCtlPPPImage Is Nothing Then ActiveCtlPPPImage.RTFSetSelectedTextStyle(PosIpCtl_2010.RTFObjectPropertyName.RFTTextObjectItalicON, RadToggleMode_ToBoolean(DirectCast(sender, CommandBarToggleButton).ToggleState))
        If CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.Text_over_a_path Then SetTextOverPathPropertiesChanges(PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPathObjectFontItalicONOFF, , DirectCast(sender, CommandBarToggleButton).ToggleState)
    End Sub

    Private Sub TSBtnTextUnderline_ToggleStateChanged(sender As Object, e As EventArgs)
        If CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.RTF_Text Then If Not ActiveCtlPPPImage Is Nothing Then ActiveCtlPPPImage.RTFSetSelectedTextStyle(PosIpCtl_2010.RTFObjectPropertyName.RFTTextObjectUnderLineON, RadToggleMode_ToBoolean(DirectCast(sender, CommandBarToggleButton).ToggleState))
        If CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.Text_over_a_path Then SetTextOverPathPropertiesChanges(PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPathObjectFontUnderlineONOFF, , DirectCast(sender, CommandBarToggleButton).ToggleState)
    End Sub

    Private Sub TSBtnTextStrikeout_ToggleStateChanged(sender As Object, e As EventArgs)
        If CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.RTF_Text Then If Not ActiveCtlPPPImage Is Nothing Then ActiveCtlPPPImage.RTFSetSelectedTextStyle(PosIpCtl_2010.RTFObjectPropertyName.RFTTextObjectStrikeoutON, RadToggleMode_ToBoolean(DirectCast(sender, CommandBarToggleButton).ToggleState))
        If CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.Text_over_a_path Then SetTextOverPathPropertiesChanges(PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPathObjectFontStrikeoutONOFF, , DirectCast(sender, CommandBarToggleButton).ToggleState)
    End Sub

    ''' <summary>
    ''' The Try also covers the text-over-path call. There, New FontFamily throws ArgumentException
    ''' for a name that is not an installed family, so partly typed names in the combo are absorbed.
    ''' </summary>
    Private Sub TSCmbFontFamilty_TextChanged(sender As Object, e As EventArgs)
        Try
            If CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.RTF_Text Then
                ' Renders the combo in the chosen family at the preview size, so the list entry
                ' shows what the font looks like.
                TSCmbFontFamilty.Font = New Font(TSCmbFontFamilty.Text, TSCmbFontFamilty_PreviewFontSize)
                If Not ActiveCtlPPPImage Is Nothing Then ActiveCtlPPPImage.RTFSetSelectedFontName(TSCmbFontFamilty.Text)
            End If
            If CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.Text_over_a_path Then SetTextOverPathPropertiesChanges(PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPathObjectFontName, TSCmbFontFamilty.Text)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub TSCmbFontSize_TextChanged(sender As Object, e As EventArgs)
        ' IsNumeric keeps partial or empty size text away from the RTF call.
        If CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.RTF_Text AndAlso Not ActiveCtlPPPImage Is Nothing AndAlso IsNumeric(TSCmbFontSize.Text) Then ActiveCtlPPPImage.RTFSetSelectedFontSize(TSCmbFontSize.Text)
        If CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.Text_over_a_path Then
            ' The size text is converted to the Long parameter, so a fractional size such as 12.5
            ' arrives as 12.
            SetTextOverPathPropertiesChanges(PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPathObjectFontSize, , TSCmbFontSize.Text)
        End If
    End Sub

    ''' <summary>
    ''' Entry n of this array describes the combo's item n. The charset handler indexes it with
    ''' SelectedIndex and SyncTextsToolbarInterface maps values back to indices, so both lists must
    ''' stay in the same order.
    ''' </summary>
    Dim CharsetList() As ExtendedCharset
    Private Sub TSCmbFontCharset_SelectedIndexChanged(sender As Object, e As Telerik.WinControls.UI.Data.PositionChangedEventArgs)


        ' SelectedIndex is -1 when nothing is selected; the check stops that value from being used
        ' as an array index.
        If CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.RTF_Text AndAlso Not ActiveCtlPPPImage Is Nothing AndAlso TSCmbFontCharset.SelectedIndex >= 0 Then ActiveCtlPPPImage.RTFSetSelectedFontCharset(CharsetList(TSCmbFontCharset.SelectedIndex).CharSetValue)
        If CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.Text_over_a_path Then

        End If
    End Sub

    Private Sub TSBtnTextAntiAliasON_Click(sender As Object, e As EventArgs)
        ' The split button's image is updated whatever the current tool, before the change is
        ' routed by tool type.
        TSBtnTextAntiAlias.ImageKey = TsMenuPathSelectionAntiAliasON.ImageKey
        If CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.RTF_Text Then SetRTFTextPropertiesChanges(PosIpCtl_2010.RTFObjectPropertyName.RFTTextObjectAntiAliasON)
        If CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.Text_over_a_path Then SetTextOverPathPropertiesChanges(PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPathObjectAntiAliasON)
    End Sub
    Private Sub TSBtnTextAntiAliasOFF_Click(sender As Object, e As EventArgs)
        TSBtnTextAntiAlias.ImageKey = TsMenuPathSelectionAntiAliasOFF.ImageKey
        If CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.RTF_Text Then SetRTFTextPropertiesChanges(PosIpCtl_2010.RTFObjectPropertyName.RFTTextObjectAntiAliasOFF)
        If CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.Text_over_a_path Then SetTextOverPathPropertiesChanges(PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPathObjectAntiAliasOFF)
    End Sub


#End Region

#Region "Text over a path"

    ''' <summary>
    ''' Routes a text-over-path property change either to the selected text-over-path objects or to
    ''' the idle buffer. NewPropertyValue1 carries string values (text, family name) and
    ''' NewPropertyValue2 carries numeric ones (path id, style on/off, size, inset, tension).
    ''' </summary>
    Private Sub SetTextOverPathPropertiesChanges(ByVal PropertyToChange As PosIpCtl_2010.TextOverPathObjectPropertyName, Optional ByVal NewPropertyValue1 As String = "", Optional ByVal NewPropertyValue2 As Long = 0)

        If CurrentMainWorkingTool = PosIpCtl_2010.CtlPPPImager.EditingToolType.Text_over_a_path Then
            Dim SetToVectorialObject As Boolean = True

            If Not ActiveCtlPPPImage Is Nothing Then
                ' A selection containing a text-over-path object receives the change through the
                ' imager; otherwise the idle buffer is edited in place.
                If ActiveCtlPPPImage.DoesSelectedObjectsContainsSpecificObjectType(PosIpCtl_2010.SelectionObjectType.TextOverPathObject) = True Then SetToVectorialObject = False
            End If

            If SetToVectorialObject = True Then
                Dim Vobj As PosIpCtl_2010.Cls2010VectorialObject = IdlBfr_VOBJTextOverPath
                ' Font is written back to Vobj.FontTextOverPath after the Select, whichever
                ' property was changed.
                Dim Font As PosIpCtl_2010.MdlDeclare1.StdFont = Vobj.FontTextOverPath
                Select Case PropertyToChange
                    Case PosIpCtl_2010.TextOverPathObjectPropertyName.TextPath : Vobj.TextPath = NewPropertyValue1
                    Case PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPath_PATH : Vobj.TextOverPath_Path = NewPropertyValue2
                    ' Sets or clears one style bit. With style 1 (bold), turning italic on gives 1
                    ' Or 2 = 3, and turning it off again gives 3 And Not 2 = 1.
                    Case PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPathObjectFontBoldONOFF : If NewPropertyValue2 = 1 Then Font.Style = Font.Style Or FontStyle.Bold Else Font.Style = Font.Style And Not FontStyle.Bold
                    Case PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPathObjectFontItalicONOFF : If NewPropertyValue2 = 1 Then Font.Style = Font.Style Or FontStyle.Italic Else Font.Style = Font.Style And Not FontStyle.Italic
                    Case PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPathObjectFontUnderlineONOFF : If NewPropertyValue2 = 1 Then Font.Style = Font.Style Or FontStyle.Underline Else Font.Style = Font.Style And Not FontStyle.Underline
                    Case PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPathObjectFontStrikeoutONOFF : If NewPropertyValue2 = 1 Then Font.Style = Font.Style Or FontStyle.Strikeout Else Font.Style = Font.Style And Not FontStyle.Strikeout
                    Case PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPathObjectFontName : Font.Name = New FontFamily(NewPropertyValue1)
                    ' The Long size is stored as it stands; any fraction has already been lost in
                    ' the conversion at the call.
                    Case PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPathObjectFontSize : Font.Size = NewPropertyValue2
                    Case PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPath_PathInset : Vobj.PathInsetPre = NewPropertyValue2
                    Case PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPath_PathTens : Vobj.PathTensPre = NewPropertyValue2
                    Case PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPathObjectAntiAliasOFF : Vobj.AntiAlias = 0
                    Case PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPathObjectAntiAliasON : Vobj.AntiAlias = 1
                End Select
                Vobj.FontTextOverPath = Font
            Else
                ' All three Case groups make the same call; TextPath has no Case here, so a
                ' TextPath change with a text-over-path object selected does nothing.
                Select Case PropertyToChange
                    Case PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPath_PATH
                        ActiveCtlPPPImage.SetObjectTextOverPathProperties(PropertyToChange, NewPropertyValue1, NewPropertyValue2, True, True)

                    Case PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPathObjectFontBoldONOFF, _
                   PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPathObjectFontItalicONOFF, _
                   PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPathObjectFontUnderlineONOFF, _
                   PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPathObjectFontStrikeoutONOFF, _
                   PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPathObjectFontName, _
                   PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPathObjectFontSize, _
                   PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPath_PathInset, _
                    PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPath_PathTens
                        ActiveCtlPPPImage.SetObjectTextOverPathProperties(PropertyToChange, NewPropertyValue1, NewPropertyValue2, True, True)

                    Case PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPathObjectAntiAliasOFF, _
                         PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPathObjectAntiAliasON
                        ActiveCtlPPPImage.SetObjectTextOverPathProperties(PropertyToChange, NewPropertyValue1, NewPropertyValue2, True, True)
                End Select
            End If


        End If

    End Sub

    ''' <summary>
    ''' Tag is read late-bound and converted to the Long path value, so each shape menu item's Tag
    ''' must hold a numeric path id.
    ''' </summary>
    Private Sub TSMenuPathTextShape_Click(sender As Object, e As EventArgs)
        SetTextOverPathPropertiesChanges(PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPath_PATH, , sender.tag)
    End Sub


    ''' <summary>
    ''' The Single value is converted to Long, so 2.6 becomes 3 and 2.5 becomes 2 under Visual
    ''' Basic's round-half-to-even rule.
    ''' </summary>
    Private Sub CtlPathInsetPre_PopupNewValueSelected(l_NewValue As Single)
        SetTextOverPathPropertiesChanges(PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPath_PathInset, , l_NewValue)
    End Sub
    Private Sub CtlPathTensPre_PopupNewValueSelected(l_NewValue As Single)
        ' Same Single-to-Long conversion as the inset handler, applied to the path tension.
        SetTextOverPathPropertiesChanges(PosIpCtl_2010.TextOverPathObjectPropertyName.TextOverPath_PathTens, , l_NewValue)
    End Sub


#End Region

#End Region

End Class
