' Stand-in for the engine control CtlPPPPStarterInterface (the novice editor): a command bar on top, a tools bar on the
' left and one CtlPPPImager. Buttons the host form handles are reported through ButtonClicked(name); a save honours
' LimitSavedFileSize / SavedFileSizeWiHeLimitation.
Imports Telerik.WinControls
Imports Telerik.WinControls.UI

Public Class CtlPPPPStarterInterface
    Inherits UserControl

    Public Event ButtonClicked(ByVal l_BtnName As String)
    Public Event ImageTitleTextChanged(ByVal NewTitleText As String)
    Public Event OpenFileInProInterface(ByVal l_FilePath As String)

#Region "Properties"
    Public Property LimitSavedFileSize As Boolean
    Public Property SavedFileSizeWiHeLimitation As Integer
    Public Property DynamicTabsIconPath As String = ""

    Public ReadOnly Property RadCommandBarLeftReference As RadCommandBar
        Get
            Return RadCommandBarLeft
        End Get
    End Property

    Public Property CurrentMainWorkingTool As CtlPPPImager.EditingToolType
        Get
            Return CtlPPPImager1.ActiveEditingTool
        End Get
        Set(ByVal value As CtlPPPImager.EditingToolType)
            CtlPPPImager1.ActiveEditingTool = value
        End Set
    End Property

    Public Property TSBtnDonate_Visibility As ElementVisibility
        Get
            Return TopButton("TSBtnDonate").Visibility
        End Get
        Set(ByVal value As ElementVisibility)
            TopButton("TSBtnDonate").Visibility = value
        End Set
    End Property

    Public Property TSBtnPremiumSubscription_Visibility As ElementVisibility
        Get
            Return TopButton("TSBtnPremiumSubscription").Visibility
        End Get
        Set(ByVal value As ElementVisibility)
            TopButton("TSBtnPremiumSubscription").Visibility = value
        End Set
    End Property
#End Region

    Private WithEvents CtlPPPImager1 As New CtlPPPImager
    Private RadCommandBarTop As New RadCommandBar
    Private RadCommandBarLeft As New RadCommandBar
    Private StripTop As New CommandBarStripElement
    Private StripLeft As New CommandBarStripElement

    ' Buttons handled here (name, caption); every other button is reported to the host form.
    Private Shared ReadOnly l_TopButtons(,) As String = {{"TSBtnOpen", "Open"}, {"TSBtnSave", "Save"}, {"TSBtnSaveAs", "Save As"},
        {"TSBtnUndo", "Undo"}, {"TSBtnRedo", "Redo"}, {"TSBtnProInterface", "Pro Interface"},
        {"TSMenuThemeClassic", "Classic"}, {"TSBtnThemeHighContrast", "High Contrast"}, {"TSBtnThemeSilver", "Silver"},
        {"TSBtnResetView", "Reset View"}, {"TSBtnDonate", "Donate"}, {"TSBtnPremiumSubscription", "Premium"},
        {"TSBtnHelp", "Help"}, {"TSBtnAbout", "About"}}
    Private Shared ReadOnly l_LeftButtons(,) As String = {{"TSBtnPointer", "Move"}, {"TSBtnFreeHand", "Paint"},
        {"TSBtnSelect", "Select"}, {"TSBtnCrop", "Crop"}, {"TSBtnRotateLeft", "Rotate Left"}, {"TSBtnRotateRight", "Rotate Right"},
        {"TSBtnFlip", "Flip"}, {"TSBtnAutoFix", "Auto Fix"}, {"TSBtnPhotoEffects", "Sepia"}, {"TSBtnFit", "Fit"}}

    Public Sub New()
        CtlPPPImager1.Dock = DockStyle.Fill
        RadCommandBarTop.Dock = DockStyle.Top
        RadCommandBarLeft.Dock = DockStyle.Left
        RadCommandBarLeft.Orientation = Orientation.Vertical
        FillStrip(StripTop, l_TopButtons)
        FillStrip(StripLeft, l_LeftButtons)
        Dim l_RowTop As New CommandBarRowElement
        l_RowTop.Strips.AddRange(New CommandBarStripElement() {StripTop})
        RadCommandBarTop.Rows.AddRange(New CommandBarRowElement() {l_RowTop})
        Dim l_RowLeft As New CommandBarRowElement
        l_RowLeft.Strips.AddRange(New CommandBarStripElement() {StripLeft})
        RadCommandBarLeft.Rows.AddRange(New CommandBarRowElement() {l_RowLeft})
        Me.Controls.Add(CtlPPPImager1)
        Me.Controls.Add(RadCommandBarLeft)
        Me.Controls.Add(RadCommandBarTop)
    End Sub

    Private Sub FillStrip(ByVal l_Strip As CommandBarStripElement, ByVal l_Buttons(,) As String)
        For i As Integer = 0 To l_Buttons.GetUpperBound(0)
            Dim l_Btn As New CommandBarButton
            l_Btn.Name = l_Buttons(i, 0)
            l_Btn.Text = l_Buttons(i, 1)
            l_Btn.DisplayStyle = ToolStripItemDisplayStyle.Text
            AddHandler l_Btn.Click, AddressOf CommandBarButton_Click
            l_Strip.Items.Add(l_Btn)
        Next
    End Sub

    Private Function TopButton(ByVal l_Name As String) As CommandBarButton
        Return CType(StripTop.Items(l_Name), CommandBarButton)
    End Function

#Region "Open, save, shut down"
    Public Sub OpenSingleImage(ByVal l_FilePath As String)
        If CancelShutDown() Then Exit Sub
        If Not CtlPPPImager1.OpenImageFile(l_FilePath) Then MsgBox("The file could not be opened:" & vbCrLf & l_FilePath, MsgBoxStyle.Exclamation)
    End Sub

    ' Asks to save unsaved changes; True means the user cancelled (closing must stop).
    Public Function CancelShutDown() As Boolean
        If Not CtlPPPImager1.ImageChangedSinceLastSave Then Return False
        Select Case MsgBox("Save the changes to " & CtlPPPImager1.ImageTitleText & "?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
            Case MsgBoxResult.Yes
                Return Not SaveImage(False)
            Case MsgBoxResult.No
                Return False
            Case Else
                Return True
        End Select
    End Function

    ' Saves the image; a size-limited copy larger than the limit is only saved resized to fit, as a new file.
    Private Function SaveImage(ByVal l_AskPath As Boolean) As Boolean
        Dim l_Path As String = CtlPPPImager1.InEditFilePath
        Dim l_Wi As Integer = CtlPPPImager1.ActiveFrameWidthPx, l_He As Integer = CtlPPPImager1.ActiveFrameHeightPx
        If LimitSavedFileSize AndAlso SavedFileSizeWiHeLimitation > 0 AndAlso Math.Max(l_Wi, l_He) > SavedFileSizeWiHeLimitation Then
            If MsgBox("This version saves images of at most " & SavedFileSizeWiHeLimitation & " pixels wide or high." & vbCrLf &
                      "Resize the image to fit and save it as a new file?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation) <> MsgBoxResult.Yes Then Return False
            Dim l_Ratio As Double = SavedFileSizeWiHeLimitation / Math.Max(l_Wi, l_He)
            CtlPPPImager1.AddActionToHistory(HistoryAddActionType.ActionStarted_RedoHistoryNotAllowed, "Resize Image", Nothing, False)
            CtlPPPImager1.ResizeActiveFrame(Math.Max(1, CInt(l_Wi * l_Ratio)), Math.Max(1, CInt(l_He * l_Ratio)), True, True, True, Drawing2D.InterpolationMode.Default)
            CtlPPPImager1.AddActionToHistory(HistoryAddActionType.ActionComplete_RedoHistoryNotAllowed, "Resize Image", Nothing, False)
            l_AskPath = True
        End If
        If l_AskPath Or l_Path = "" Then
            Using l_Dlg As New SaveFileDialog
                l_Dlg.Filter = "JPEG|*.jpg|PNG|*.png|Bitmap|*.bmp|TIFF|*.tif|GIF|*.gif"
                If l_Path <> "" Then l_Dlg.InitialDirectory = IO.Path.GetDirectoryName(l_Path) : l_Dlg.FileName = IO.Path.GetFileName(l_Path)
                If l_Dlg.ShowDialog(Me) <> DialogResult.OK Then Return False
                l_Path = l_Dlg.FileName
            End Using
        End If
        Return CtlPPPImager1.SaveImageFile(l_Path)
    End Function
#End Region

    Private Sub CommandBarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim l_Name As String = CType(sender, ToolStripItem).Name
        Select Case l_Name
            Case "TSBtnOpen"
                Using l_Dlg As New OpenFileDialog
                    l_Dlg.Filter = "Image files|*.bmp;*.png;*.jpg;*.jpeg;*.gif;*.tif;*.tiff|All files|*.*"
                    If l_Dlg.ShowDialog(Me) = DialogResult.OK Then OpenSingleImage(l_Dlg.FileName)
                End Using
            Case "TSBtnSave" : SaveImage(False)
            Case "TSBtnSaveAs" : SaveImage(True)
            Case "TSBtnUndo" : CtlPPPImager1.HistoryUndo(True)
            Case "TSBtnRedo" : CtlPPPImager1.HistoryRedo(True)
            Case "TSBtnProInterface"
                If CancelShutDown() Then Exit Sub
                RaiseEvent OpenFileInProInterface(CtlPPPImager1.InEditFilePath)
            Case "TSBtnPointer" : CurrentMainWorkingTool = CtlPPPImager.EditingToolType.Transform
            Case "TSBtnFreeHand" : CurrentMainWorkingTool = CtlPPPImager.EditingToolType.FreeHand
            Case "TSBtnSelect" : CurrentMainWorkingTool = CtlPPPImager.EditingToolType.MainSelection
            Case "TSBtnCrop" : CtlPPPImager1.CropSelectedArea(True, True, True)
            Case "TSBtnRotateLeft" : CtlPPPImager1.RotateByAngle(90, ExecuteActionMode.EXM_Immediate, True)
            Case "TSBtnRotateRight" : CtlPPPImager1.RotateByAngle(-90, ExecuteActionMode.EXM_Immediate, True)
            Case "TSBtnFlip" : CtlPPPImager1.FlipObject(FlipMode.FLM_Horizontal, ExecuteActionMode.EXM_Immediate, True)
            Case "TSBtnAutoFix" : ApplyAction(CtlPPPImager.RasterActionType.AutoColors)
            Case "TSBtnPhotoEffects" : ApplyAction(CtlPPPImager.RasterActionType.L_NET_Sepia)
            Case "TSBtnFit" : CtlPPPImager1.AutoFit(False)
            Case Else
                RaiseEvent ButtonClicked(l_Name)
        End Select
    End Sub

    Private Sub ApplyAction(ByVal l_Action As CtlPPPImager.RasterActionType)
        Dim l_HourGlass As New ClsHourGlass
        CtlPPPImager1.ApplyRasterAction(l_Action, True, l_Action.ToString, True, Nothing, Nothing, False, 255, 0, 0, 0, 0, 0, 0, RasterActionMode.ApplyactionToSelectedLayer, Nothing, True, True, 0, 0, 0, 0)
    End Sub

    Private Sub CtlPPPImager1_TitleTextChanged(ByVal NewTitle As String) Handles CtlPPPImager1.TitleTextChanged
        RaiseEvent ImageTitleTextChanged(NewTitle)
    End Sub

    Private Sub CtlPPPImager1_DragFileToOpen(ByVal l_FilePath() As String) Handles CtlPPPImager1.DragFileToOpen
        If l_FilePath IsNot Nothing AndAlso l_FilePath.Length > 0 Then OpenSingleImage(l_FilePath(0))
    End Sub

End Class
