' Stand-in for the imaging engine's main control CtlPPPImager: the document (layers of 32-bit bitmaps, selection, history),
' file load/save through System.Drawing, the zoomed view, the events the program handles and the tool option properties.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Partial Public Class CtlPPPImager
    Inherits UserControl

#Region "Events"
    Public Event BackPaintBrushNeeded(ByRef pBrush As ClsPaintBrush)
    Public Event ForePaintBrushNeeded(ByRef pBrush As ClsPaintBrush)
    Public Event CloneBrushNeeded(ByRef pCloneBrush As ClsPaintBrush)
    Public Event EraserBrushNeeded(ByRef pEraserBrush As ClsPaintBrush)
    Public Event RecoveryBrushNeeded(ByRef pRecoveryBrush As ClsPaintBrush)
    Public Event MagicRecoveryBrushNeeded(ByRef pMagicRecoveryBrush As ClsPaintBrush)
    Public Event FacialRecoveryBrushNeeded(ByRef pFacialRecoveryBrush As ClsPaintBrush)
    Public Event RefineRecoveryBrushNeeded(ByRef pRefinerRecoveryBrush As ClsPaintBrush)
    Public Event ColorSamplerPicked(ByVal PickedColor As System.Drawing.Color, ByVal MouseRightClicked As Boolean)
    Public Event ColorSamplerPreview(ByVal PickedColor As System.Drawing.Color)
    Public Event LinePropertiesObjectdNeeded(ByRef pLinePorpObj As Cls2010VectorialObject)
    Public Event CurvePropertiesObjectdNeeded(ByRef pCurvePorpObj As Cls2010VectorialObject)
    Public Event CurveClosePropertiesObjectdNeeded(ByRef pCurvePorpObj As Cls2010VectorialObject)
    Public Event ShapePropertiesObjectdNeeded(ByRef pShapePorpObj As Cls2010VectorialObject)
    Public Event RTFTextPropertiesObjectdNeeded(ByRef pRTFTextPorpObj As Cls2010VectorialObject)
    Public Event TextOverPathPropertiesObjectdNeeded(ByRef pTextOverPathPorpObj As Cls2010VectorialObject)
    Public Event FloodOrMagicFillObjectdNeeded(ByRef pFloodFillPorpObj As Cls2010VectorialObject)
    Public Event FillStyleNeeded(ByRef pFillStyle As Cls2010Styles)
    Public Event OutlineStyleNeeded(ByRef pFillStyle As Cls2010Styles)
    Public Event DragFileToOpen(ByVal l_FilePath() As String)
    Public Event InEditFilePath_Changed(ByVal NewInEditFilePath As String)
    Public Event TitleTextChanged(ByVal NewTitle As String)
    Public Event LoadFileStarted()
    Public Event LoadFileFinished(ByVal FileLoaded As Boolean)
    Public Event Progress(ByVal TotalStages As Long, ByVal CurrentSatge As Long)
    Public Event NewDraggedBitmapFileAddedIntoCurrentImage()
    Public Event PopupContextMenuGeneral(ByVal PopupScreenPoint As System.Drawing.Point, ByVal MenuType As CtlPPPImager.PopupMenuType)
    Public Event PremiumFeatureRequested(ByVal FeatureName As String, ByRef AllowFeature As Boolean)
    Public Event RefeshParentToolbars()
    Public Event RequestParentToolbarsAutoSelectTool()
    Public Event RefreshUndoRedoButtons(ByVal HistoryCanUndo As Boolean, ByVal HistoryCanRedo As Boolean, ByVal HistoryUndoActionDescription As String, ByVal HistoryRedoActionDescription As String)
    Public Event SelectedObjectsCountChanged(ByVal CurSelectedObjectCount As Integer)
    Public Event VectorialEffectsChangedViaUserInterface()
    Public Event ZoomChanged(ByVal CurZoom As Integer)
#End Region

#Region "Document state"
    Private Class HistoryStep
        Public Description As String
        Public Layers As List(Of ImagerLayer)
        Public ActiveLayer As Integer
        Public SelMask As Byte()
        Public W, H As Integer
        Public Dpi As Single
    End Class

    Private Const MaxHistorySteps As Integer = 30
    Private Shared ReadOnly ZoomSteps() As Single = {5, 10, 25, 33, 50, 66, 100, 150, 200, 300, 400, 600, 800, 1200, 1600}

    Private l_Layers As New List(Of ImagerLayer)
    Private l_ActiveLayer As Integer
    Private l_W As Integer = 1, l_H As Integer = 1
    Private l_Dpi As Single = 96
    Private l_InEditFilePath As String = ""
    Private l_SaveFilePath As String = ""
    Private l_Changed As Boolean
    Private l_Zoom As Single = 100
    Private l_SelMask As Byte()
    Private l_SelOutline As GraphicsPath
    Private l_FlatCache As Bitmap
    Private l_Undo As New List(Of HistoryStep)
    Private l_Redo As New List(Of HistoryStep)
    Private l_InExternalStep As Boolean
    Private l_HideSelectionMarks As Boolean
    Private l_ShowGrid As Boolean, l_ShowRulers As Boolean, l_AxisLines As Boolean, l_Units As EnumUnitsName
    Private l_ActiveTool As EditingToolType = EditingToolType.None
    Private l_CropRect As Rectangle
    Private l_CropAngle As Single
    Private l_DragStart As Point
    Private l_DragRect As Rectangle
    Private l_Dragging As Boolean

    Public Sub New()
        DoubleBuffered = True
        ResizeRedraw = True
        AutoScroll = True
        AllowDrop = True
        BackColor = Color.FromArgb(96, 96, 96)
        NewImage(640, 480, 96, Color.White)
    End Sub

    ''' <summary>The layers of the document, bottom first (for the layers panel).</summary>
    Public ReadOnly Property Layers As List(Of ImagerLayer)
        Get
            Return l_Layers
        End Get
    End Property

    ''' <summary>Index of the active layer in Layers.</summary>
    Public Property ActiveLayerIndex As Integer
        Get
            Return l_ActiveLayer
        End Get
        Set(value As Integer)
            l_ActiveLayer = Math.Max(0, Math.Min(value, l_Layers.Count - 1))
            l_ObjectsDeselected = False
            RaiseEvent RefeshParentToolbars()
        End Set
    End Property

    Private ReadOnly Property ActiveLayer As ImagerLayer
        Get
            Return l_Layers(l_ActiveLayer)
        End Get
    End Property
#End Region

#Region "Open, new, save"
    ''' <summary>Starts a new document of one layer filled with the given colour.</summary>
    Public Sub NewImage(ByVal l_Width As Integer, ByVal l_Height As Integer, ByVal l_NewDpi As Single, ByVal l_BackColor As Color)
        Dim l_Bmp As New Bitmap(Math.Max(1, l_Width), Math.Max(1, l_Height), PixelFormat.Format32bppArgb)
        Using g As Graphics = Graphics.FromImage(l_Bmp)
            g.Clear(l_BackColor)
        End Using
        SetDocument(l_Bmp, l_NewDpi, "Untitled")
    End Sub

    ''' <summary>Starts a new document holding a copy of the bitmap as its only layer.</summary>
    Public Sub NewImageFromBitmap(ByVal l_Source As Bitmap, ByVal l_NewDpi As Single)
        SetDocument(To32(l_Source), l_NewDpi, "Untitled")
    End Sub

    ''' <summary>Loads an image file as a new document. Raises LoadFileStarted, Progress and LoadFileFinished.</summary>
    Public Function OpenImageFile(ByVal l_FilePath As String) As Boolean
        RaiseEvent LoadFileStarted()
        RaiseEvent Progress(2, 1)
        Dim l_Password As String = ""
        Dim l_Bmp As Bitmap = LoadBitmapFile(l_FilePath, l_Password)
        If l_Bmp IsNot Nothing Then
            Dim l_FileDpi As Single = l_Bmp.HorizontalResolution
            SetDocument(To32(l_Bmp), If(l_FileDpi > 0, l_FileDpi, 96), l_FilePath)
            l_Bmp.Dispose()
            l_FilePassword = l_Password
            AutoFit(False)
        End If
        RaiseEvent Progress(2, 2)
        RaiseEvent LoadFileFinished(l_Bmp IsNot Nothing)
        Return l_Bmp IsNot Nothing
    End Function

    ''' <summary>Saves the flattened image. The format follows the extension; an empty path saves to PPPImgActiveFilePath.</summary>
    Public Function SaveImageFile(Optional ByVal l_FilePath As String = "") As Boolean
        If l_FilePath = "" Then l_FilePath = PPPImgActiveFilePath
        If l_FilePath = "" Then Return False
        Dim l_Format As ImageFormat = ImageFormat.Png
        Select Case IO.Path.GetExtension(l_FilePath).ToLowerInvariant()
            Case ".jpg", ".jpeg", ".jpe" : l_Format = ImageFormat.Jpeg
            Case ".bmp" : l_Format = ImageFormat.Bmp
            Case ".gif" : l_Format = ImageFormat.Gif
            Case ".tif", ".tiff" : l_Format = ImageFormat.Tiff
        End Select
        Try
            Using l_Flat As Bitmap = GetEntireImageFlatView()
                Dim l_Out As Bitmap = l_Flat
                If l_Format Is ImageFormat.Jpeg OrElse l_Format Is ImageFormat.Bmp Then
                    l_Out = New Bitmap(l_W, l_H, PixelFormat.Format24bppRgb)
                    Using g As Graphics = Graphics.FromImage(l_Out)
                        g.Clear(Color.White)
                        g.DrawImageUnscaled(l_Flat, 0, 0)
                    End Using
                End If
                l_Out.SetResolution(l_Dpi, l_Dpi)
                Using l_Mem As New IO.MemoryStream
                    l_Out.Save(l_Mem, l_Format)
                    IO.File.WriteAllBytes(l_FilePath, If(l_FilePassword = "", l_Mem.ToArray, CryptFileBytes(l_Mem.ToArray, l_FilePassword, True)))
                End Using
                If l_Out IsNot l_Flat Then l_Out.Dispose()
            End Using
        Catch ex As Exception
            MsgBox("The image could not be saved:" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try
        l_SaveFilePath = ""
        l_Changed = False
        SetInEditFilePath(l_FilePath)
        Return True
    End Function

    ''' <summary>
    ''' With a password the next saves write the file encrypted (AES): a mark, the salt, then the
    ''' image file's bytes. Opening such a file asks for the password.
    ''' </summary>
    Public Property FilePassword As String
        Get
            Return l_FilePassword
        End Get
        Set(value As String)
            l_FilePassword = value
            l_Changed = True
            RaiseEvent TitleTextChanged(ImageTitleText)
        End Set
    End Property
    Private l_FilePassword As String = ""
    Private Const ProtectedFileMark As String = "PPPLOCK1"

    Private Shared Function CryptFileBytes(ByVal l_Bytes() As Byte, ByVal l_Password As String, ByVal l_Encrypt As Boolean) As Byte()
        Dim l_Salt(15) As Byte
        If l_Encrypt Then Security.Cryptography.RandomNumberGenerator.Create().GetBytes(l_Salt) Else Array.Copy(l_Bytes, 8, l_Salt, 0, 16)
        Using l_Key As New Security.Cryptography.Rfc2898DeriveBytes(l_Password, l_Salt, 10000), l_Aes As Security.Cryptography.Aes = Security.Cryptography.Aes.Create()
            l_Aes.Key = l_Key.GetBytes(32)
            l_Aes.IV = l_Key.GetBytes(16)
            If Not l_Encrypt Then Return l_Aes.CreateDecryptor().TransformFinalBlock(l_Bytes, 24, l_Bytes.Length - 24)
            Return System.Text.Encoding.ASCII.GetBytes(ProtectedFileMark).Concat(l_Salt).Concat(l_Aes.CreateEncryptor().TransformFinalBlock(l_Bytes, 0, l_Bytes.Length)).ToArray
        End Using
    End Function

    ''' <summary>A password-protected file asks for its password (returned in l_Password); a wrong one gives Nothing.</summary>
    Private Shared Function LoadBitmapFile(ByVal l_FilePath As String, Optional ByRef l_Password As String = Nothing) As Bitmap
        Try
            Dim l_Bytes() As Byte = IO.File.ReadAllBytes(l_FilePath)
            If l_Password IsNot Nothing AndAlso l_Bytes.Length > 24 AndAlso System.Text.Encoding.ASCII.GetString(l_Bytes, 0, 8) = ProtectedFileMark Then
                l_Password = InputBox(IO.Path.GetFileName(l_FilePath) & " is protected by a password." & vbCrLf & "Password:", "Open Protected File")
                l_Bytes = CryptFileBytes(l_Bytes, l_Password, False)
            End If
            Using l_Stream As New IO.MemoryStream(l_Bytes)
                Using l_Img As Image = Image.FromStream(l_Stream)
                    Dim l_Bmp As New Bitmap(l_Img)
                    If l_Img.HorizontalResolution > 0 And l_Img.VerticalResolution > 0 Then l_Bmp.SetResolution(l_Img.HorizontalResolution, l_Img.VerticalResolution)
                    Return l_Bmp
                End Using
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Shared Function To32(ByVal l_Source As Image) As Bitmap
        Dim l_Bmp As New Bitmap(l_Source.Width, l_Source.Height, PixelFormat.Format32bppArgb)
        Using g As Graphics = Graphics.FromImage(l_Bmp)
            g.DrawImage(l_Source, New Rectangle(0, 0, l_Source.Width, l_Source.Height))
        End Using
        Return l_Bmp
    End Function

    Private Sub SetDocument(ByVal l_Bmp As Bitmap, ByVal l_NewDpi As Single, ByVal l_FilePath As String)
        ExplictClearMemory()
        l_W = l_Bmp.Width : l_H = l_Bmp.Height
        l_Dpi = l_NewDpi
        l_Layers.Add(New ImagerLayer With {.Name = "Background", .Bmp = l_Bmp})
        l_ActiveLayer = 0
        l_Changed = False
        l_SaveFilePath = ""
        l_FilePassword = ""
        l_CropRect = Rectangle.Empty
        SetInEditFilePath(l_FilePath)
        DocumentChanged()
        RaiseHistoryButtons()
    End Sub

    Private Sub SetInEditFilePath(ByVal l_FilePath As String)
        Dim l_Moved As Boolean = (l_FilePath <> l_InEditFilePath)
        l_InEditFilePath = l_FilePath
        If l_Moved Then RaiseEvent InEditFilePath_Changed(l_InEditFilePath)
        RaiseEvent TitleTextChanged(ImageTitleText)
    End Sub

    ''' <summary>Releases the layers, the view cache and the history.</summary>
    Public Sub ExplictClearMemory()
        For Each l_Layer As ImagerLayer In l_Layers
            l_Layer.Bmp.Dispose()
        Next
        l_Layers.Clear()
        ClearHistory(l_Undo)
        ClearHistory(l_Redo)
        SetSelectionMask(Nothing)
        If l_FlatCache IsNot Nothing Then l_FlatCache.Dispose() : l_FlatCache = Nothing
    End Sub

    Public ReadOnly Property InEditFilePath As String
        Get
            Return l_InEditFilePath
        End Get
    End Property

    ''' <summary>The path the next save goes to (the file in edit unless set otherwise).</summary>
    Public Property PPPImgActiveFilePath As String
        Get
            Return If(l_SaveFilePath = "", l_InEditFilePath, l_SaveFilePath)
        End Get
        Set(value As String)
            l_SaveFilePath = value
        End Set
    End Property

    Public ReadOnly Property ImageChangedSinceLastSave As Boolean
        Get
            Return l_Changed
        End Get
    End Property

    Public ReadOnly Property ImageTitleText As String
        Get
            Dim l_Name As String = If(l_InEditFilePath = "", "Untitled", IO.Path.GetFileName(l_InEditFilePath))
            Return l_Name & " (" & l_W & " x " & l_H & ")" & If(l_Changed, " *", "")
        End Get
    End Property

    Public ReadOnly Property ImageObjectsCount As Integer
        Get
            Return l_Layers.Count
        End Get
    End Property

    Public ReadOnly Property DPI As Single
        Get
            Return l_Dpi
        End Get
    End Property

    Public ReadOnly Property ActiveFrameWidthPx As Integer
        Get
            Return l_W
        End Get
    End Property

    Public ReadOnly Property ActiveFrameHeightPx As Integer
        Get
            Return l_H
        End Get
    End Property

    ''' <summary>All visible layers merged, at full size (a new bitmap the caller owns).</summary>
    Public Function GetEntireImageFlatView() As Bitmap
        Dim l_Bmp As New Bitmap(l_W, l_H, PixelFormat.Format32bppArgb)
        Using g As Graphics = Graphics.FromImage(l_Bmp)
            For Each l_Layer As ImagerLayer In l_Layers
                If l_Layer.Visible Then DrawLayer(g, l_Layer, l_Bmp)
            Next
        End Using
        l_Bmp.SetResolution(l_Dpi, l_Dpi)
        Return l_Bmp
    End Function

    Private Sub DrawLayer(ByVal g As Graphics, ByVal l_Layer As ImagerLayer, ByVal l_Below As Bitmap)
        Dim l_Src As Bitmap = l_Layer.Bmp
        If l_Layer.Mask IsNot Nothing Then
            l_Src = New Bitmap(l_Layer.Bmp)
            Dim l_Mask As Byte() = l_Layer.Mask
            MapPixels(l_Src, Nothing, Function(x, y, c) Color.FromArgb(CInt(c.A) * l_Mask(y * l_W + x) \ 255, c))
        End If
        If l_Layer.BlendMode <> VObj_BlendMode.BlendMode_Normal Then
            If l_Src Is l_Layer.Bmp Then l_Src = New Bitmap(l_Layer.Bmp)
            BlendWith(l_Src, PixelsOf(l_Below), l_Layer.BlendMode)
        End If
        Using l_Attr As New ImageAttributes
            l_Attr.SetColorMatrix(New ColorMatrix With {.Matrix33 = l_Layer.Opacity / 255.0F})
            g.DrawImage(l_Src, New Rectangle(0, 0, l_W, l_H), 0, 0, l_W, l_H, GraphicsUnit.Pixel, l_Attr)
        End Using
        If l_Src IsNot l_Layer.Bmp Then l_Src.Dispose()
    End Sub

    Public ReadOnly Property GetImageColorsCount As Integer
        Get
            Dim l_Colors As New HashSet(Of Integer)
            Using l_Flat As Bitmap = GetEntireImageFlatView()
                MapPixels(l_Flat, Nothing, Function(x, y, c)
                                               l_Colors.Add(c.ToArgb())
                                               Return c
                                           End Function)
            End Using
            Return l_Colors.Count
        End Get
    End Property
#End Region

#Region "History"
    Private Function Snapshot(ByVal l_Description As String) As HistoryStep
        Dim l_Step As New HistoryStep With {.Description = l_Description, .ActiveLayer = l_ActiveLayer, .W = l_W, .H = l_H, .Dpi = l_Dpi, .Layers = New List(Of ImagerLayer)}
        For Each l_Layer As ImagerLayer In l_Layers
            l_Step.Layers.Add(l_Layer.Clone())
        Next
        If l_SelMask IsNot Nothing Then l_Step.SelMask = DirectCast(l_SelMask.Clone(), Byte())
        Return l_Step
    End Function

    Private Sub Restore(ByVal l_Step As HistoryStep)
        For Each l_Layer As ImagerLayer In l_Layers
            l_Layer.Bmp.Dispose()
        Next
        l_Layers = l_Step.Layers
        l_ActiveLayer = l_Step.ActiveLayer
        l_W = l_Step.W : l_H = l_Step.H : l_Dpi = l_Step.Dpi
        SetSelectionMask(l_Step.SelMask)
    End Sub

    Private Shared Sub ClearHistory(ByVal l_List As List(Of HistoryStep))
        For Each l_Step As HistoryStep In l_List
            For Each l_Layer As ImagerLayer In l_Step.Layers
                l_Layer.Bmp.Dispose()
            Next
        Next
        l_List.Clear()
    End Sub

    ''' <summary>Records the state before a change as one undo step.</summary>
    Private Sub BeginStep(ByVal l_Description As String)
        If l_InExternalStep Then Return
        l_Undo.Add(Snapshot(l_Description))
        If l_Undo.Count > MaxHistorySteps Then
            ClearHistory(l_Undo.GetRange(0, 1))
            l_Undo.RemoveAt(0)
        End If
        ClearHistory(l_Redo)
    End Sub

    ''' <summary>Finishes a change: marks the document changed, repaints and raises the events.</summary>
    Private Sub EndStep()
        If l_InExternalStep Then Return
        l_Changed = True
        DocumentChanged()
        RaiseHistoryButtons()
        RaiseEvent TitleTextChanged(ImageTitleText)
    End Sub

    Private Sub RaiseHistoryButtons()
        ' Pending polygon points can be undone one by one.
        RaiseEvent RefreshUndoRedoButtons(l_Undo.Count > 0 OrElse l_PolyPts.Count > 0, l_Redo.Count > 0, If(l_Undo.Count > 0, l_Undo(l_Undo.Count - 1).Description, ""), If(l_Redo.Count > 0, l_Redo(l_Redo.Count - 1).Description, ""))
    End Sub

    Private Sub MoveHistory(ByVal l_From As List(Of HistoryStep), ByVal l_To As List(Of HistoryStep))
        If l_From.Count = 0 Then Return
        Dim l_Step As HistoryStep = l_From(l_From.Count - 1)
        l_From.RemoveAt(l_From.Count - 1)
        l_To.Add(Snapshot(l_Step.Description))
        Restore(l_Step)
        l_Changed = True
        DocumentChanged()
        RaiseHistoryButtons()
        RaiseEvent TitleTextChanged(ImageTitleText)
    End Sub

    ''' <summary>The history as a list of states: the first state, each undoable step, then each redoable step.</summary>
    Public ReadOnly Property HistoryStepsNames As String()
        Get
            Dim l_Names As New List(Of String) From {"Original"}
            l_Names.AddRange(l_Undo.Select(Function(s) s.Description))
            l_Names.AddRange(l_Redo.Select(Function(s) s.Description).Reverse())
            Return l_Names.ToArray()
        End Get
    End Property

    ''' <summary>Index of the current state in HistoryStepsNames.</summary>
    Public ReadOnly Property HistoryActiveStep As Integer
        Get
            Return l_Undo.Count
        End Get
    End Property

    Public Sub HistoryUndo(ByVal l_RefreshView As Boolean)
        ' While the polygon tool has points, Undo takes the last one off.
        If l_PolyPts.Count > 0 Then l_PolyPts.RemoveAt(l_PolyPts.Count - 1) : Invalidate() : RaiseHistoryButtons() : Return
        MoveHistory(l_Undo, l_Redo)
    End Sub

    Public Sub HistoryRedo(ByVal l_RefreshView As Boolean)
        MoveHistory(l_Redo, l_Undo)
    End Sub

    ''' <summary>Brackets an outside sequence of changes as one history step (started, then complete).</summary>
    Public Sub AddActionToHistory(ByVal l_ActionType As HistoryAddActionType, ByVal l_Description As String, ByVal l_ExtraObject As Object, ByVal l_RedoAllowed As Boolean)
        If l_ActionType = HistoryAddActionType.ActionStarted_RedoHistoryNotAllowed Then
            BeginStep(l_Description)
            l_InExternalStep = True
        Else
            l_InExternalStep = False
            EndStep()
        End If
    End Sub
#End Region

#Region "View and zoom"
    Public ReadOnly Property Zoom As Single
        Get
            Return l_Zoom
        End Get
    End Property

    Public ReadOnly Property IdialParentClientWidth As Integer
        Get
            Return CInt(l_W * l_Zoom / 100) + 4
        End Get
    End Property

    Public ReadOnly Property IdialParentClientHeight As Integer
        Get
            Return CInt(l_H * l_Zoom / 100) + 4
        End Get
    End Property

    Public Sub SetCustomZoom(ByVal l_ZoomPercent As Double, ByVal l_FocusX As Integer, ByVal l_FocusY As Integer)
        l_Zoom = CSng(Math.Max(1, Math.Min(3200, l_ZoomPercent)))
        AutoScrollMinSize = New Size(CInt(l_W * l_Zoom / 100), CInt(l_H * l_Zoom / 100))
        Invalidate()
        RaiseEvent ZoomChanged(CInt(l_Zoom))
    End Sub

    Public Sub ZoomIn(ByVal l_FocusX As Integer, ByVal l_FocusY As Integer)
        For Each l_Step As Single In ZoomSteps
            If l_Step > l_Zoom + 0.01 Then SetCustomZoom(l_Step, l_FocusX, l_FocusY) : Return
        Next
    End Sub

    Public Sub ZoomOut(ByVal l_FocusX As Integer, ByVal l_FocusY As Integer)
        For i As Integer = ZoomSteps.Length - 1 To 0 Step -1
            If ZoomSteps(i) < l_Zoom - 0.01 Then SetCustomZoom(ZoomSteps(i), l_FocusX, l_FocusY) : Return
        Next
    End Sub

    ''' <summary>Zooms so the whole image fits the control; never above 100% (True allows enlarging small images).</summary>
    Public Sub AutoFit(ByVal l_AllowEnlarge As Boolean)
        Dim l_Fit As Double = Math.Min((ClientSize.Width - 4) / l_W, (ClientSize.Height - 4) / l_H) * 100
        If l_Fit <= 0 Then l_Fit = 100
        If Not l_AllowEnlarge Then l_Fit = Math.Min(100, l_Fit)
        SetCustomZoom(Math.Floor(l_Fit), -1, -1)
    End Sub

    ''' <summary>Repaints after outside changes to the layers (visibility, opacity).</summary>
    Public Sub RefreshView(ByVal l_Full As Boolean)
        DocumentChanged()
    End Sub

    Public Sub RefreshAllTexts()
        RaiseEvent TitleTextChanged(ImageTitleText)
    End Sub

    Public Sub RefreshObjectInterface_WitoutRefreshImage(ByVal l_Refresh As Boolean)
        Invalidate()
    End Sub

    Private Sub DocumentChanged()
        If l_FlatCache IsNot Nothing Then l_FlatCache.Dispose() : l_FlatCache = Nothing
        AutoScrollMinSize = New Size(CInt(l_W * l_Zoom / 100), CInt(l_H * l_Zoom / 100))
        Invalidate()
    End Sub

    Private Function ImageOrigin() As Point
        Dim l_Sw As Integer = CInt(l_W * l_Zoom / 100), l_Sh As Integer = CInt(l_H * l_Zoom / 100)
        Return New Point(If(l_Sw < ClientSize.Width, (ClientSize.Width - l_Sw) \ 2, AutoScrollPosition.X), If(l_Sh < ClientSize.Height, (ClientSize.Height - l_Sh) \ 2, AutoScrollPosition.Y))
    End Function

    Private Function ToImage(ByVal l_Pt As Point) As Point
        Dim l_O As Point = ImageOrigin()
        Return New Point(CInt(Math.Floor((l_Pt.X - l_O.X) * 100 / l_Zoom)), CInt(Math.Floor((l_Pt.Y - l_O.Y) * 100 / l_Zoom)))
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If l_Layers.Count = 0 Then Return
        If l_FlatCache Is Nothing Then l_FlatCache = GetEntireImageFlatView()
        Dim g As Graphics = e.Graphics
        Dim l_O As Point = ImageOrigin()
        Dim l_Scale As Single = l_Zoom / 100
        Dim l_Dest As New Rectangle(l_O.X, l_O.Y, CInt(l_W * l_Scale), CInt(l_H * l_Scale))
        Using l_Checker As New HatchBrush(HatchStyle.LargeCheckerBoard, Color.LightGray, Color.White)
            g.FillRectangle(l_Checker, l_Dest)
        End Using
        g.InterpolationMode = If(l_Zoom >= 100, InterpolationMode.NearestNeighbor, InterpolationMode.HighQualityBilinear)
        g.PixelOffsetMode = PixelOffsetMode.Half
        g.DrawImage(l_FlatCache, l_Dest, 0, 0, l_W, l_H, GraphicsUnit.Pixel)
        g.PixelOffsetMode = PixelOffsetMode.Default
        Dim l_State As GraphicsState = g.Save()
        g.TranslateTransform(l_O.X, l_O.Y)
        g.ScaleTransform(l_Scale, l_Scale)
        If l_ShowGrid Then
            Using l_Pen As New Pen(Color.FromArgb(96, Color.Black), 0)
                For x As Integer = 50 To l_W - 1 Step 50 : g.DrawLine(l_Pen, x, 0, x, l_H) : Next
                For y As Integer = 50 To l_H - 1 Step 50 : g.DrawLine(l_Pen, 0, y, l_W, y) : Next
            End Using
        End If
        If l_AxisLines Then
            Using l_Pen As New Pen(Color.Cyan, 0) With {.DashStyle = DashStyle.Dash}
                g.DrawLine(l_Pen, l_W / 2.0F, 0, l_W / 2.0F, l_H) : g.DrawLine(l_Pen, 0, l_H / 2.0F, l_W, l_H / 2.0F)
            End Using
        End If
        If l_SelMask IsNot Nothing AndAlso Not l_HideSelectionMarks Then
            If l_SelOutline Is Nothing Then l_SelOutline = MaskOutline(l_SelMask)
            Using l_Pen As New Pen(Color.White, 0), l_Dash As New Pen(Color.Black, 0) With {.DashStyle = DashStyle.Dash}
                g.DrawPath(l_Pen, l_SelOutline)
                g.DrawPath(l_Dash, l_SelOutline)
            End Using
        End If
        If Not l_CropRect.IsEmpty AndAlso IsCropTool(l_ActiveTool) Then
            g.TranslateTransform(l_CropRect.X + l_CropRect.Width / 2.0F, l_CropRect.Y + l_CropRect.Height / 2.0F)
            g.RotateTransform(-l_CropAngle)
            Using l_Pen As New Pen(Color.Yellow, 0) With {.DashStyle = DashStyle.Dash}
                g.DrawRectangle(l_Pen, -l_CropRect.Width / 2.0F, -l_CropRect.Height / 2.0F, l_CropRect.Width, l_CropRect.Height)
            End Using
        End If
        g.Restore(l_State)
        If l_ShowRulers Then DrawRulers(g, l_O, l_Scale)
        If l_Dragging Then
            Using l_Pen As New Pen(Color.Red) With {.DashStyle = DashStyle.Dot}
                g.DrawRectangle(l_Pen, l_O.X + l_DragRect.X * l_Scale, l_O.Y + l_DragRect.Y * l_Scale, l_DragRect.Width * l_Scale, l_DragRect.Height * l_Scale)
            End Using
        End If
        If l_PolyPts.Count > 0 Then
            ' The polygon tool's points so far, joined.
            Dim l_Pts() As PointF = l_PolyPts.Select(Function(p) New PointF(l_O.X + (p.X + 0.5F) * l_Scale, l_O.Y + (p.Y + 0.5F) * l_Scale)).ToArray()
            Using l_Pen As New Pen(Color.Red) With {.DashStyle = DashStyle.Dot}
                If l_Pts.Length = 1 Then g.DrawRectangle(l_Pen, l_Pts(0).X - 2, l_Pts(0).Y - 2, 4, 4) Else g.DrawLines(l_Pen, l_Pts)
            End Using
        End If
    End Sub

    ''' <summary>Top and left rulers over the view, marked in Units (pixels, inches or centimetres at the image's DPI).</summary>
    Private Sub DrawRulers(ByVal g As Graphics, ByVal l_O As Point, ByVal l_Scale As Single)
        Dim l_Unit As Single = Math.Max(1, If(l_Units = EnumUnitsName.Inches, l_Dpi, If(l_Units = EnumUnitsName.Centimeter, l_Dpi / 2.54F, 1)))
        Dim l_Step As Single = l_Unit
        Do While l_Step * l_Scale < 40 : l_Step *= 2 : Loop
        g.FillRectangle(Brushes.WhiteSmoke, 0, 0, ClientSize.Width, 16)
        g.FillRectangle(Brushes.WhiteSmoke, 0, 0, 16, ClientSize.Height)
        Using l_Font As New Font(FontFamily.GenericSansSerif, 7)
            For i As Integer = 0 To CInt(Math.Max(l_W, l_H) / l_Step)
                Dim l_P As Single = i * l_Step * l_Scale, l_Text As String = CStr(Math.Round(i * l_Step / l_Unit, 1))
                If i * l_Step <= l_W Then g.DrawLine(Pens.Black, l_O.X + l_P, 8, l_O.X + l_P, 16) : g.DrawString(l_Text, l_Font, Brushes.Black, l_O.X + l_P + 1, 0)
                If i * l_Step <= l_H Then g.DrawLine(Pens.Black, 8, l_O.Y + l_P, 16, l_O.Y + l_P) : g.DrawString(l_Text, l_Font, Brushes.Black, 0, l_O.Y + l_P + 1)
            Next
        End Using
    End Sub

    Public Property Units As EnumUnitsName
        Get
            Return l_Units
        End Get
        Set(value As EnumUnitsName)
            l_Units = value
            Invalidate()
        End Set
    End Property

    Public Property Switch_ShowRulers As Boolean
        Get
            Return l_ShowRulers
        End Get
        Set(value As Boolean)
            l_ShowRulers = value
            Invalidate()
        End Set
    End Property

    Public Property Switch_AxisLines As Boolean
        Get
            Return l_AxisLines
        End Get
        Set(value As Boolean)
            l_AxisLines = value
            Invalidate()
        End Set
    End Property
    Public Property Switch_DrawSelectedVObjSouroundRect As Boolean
    Public Property Switch_DrawSelectedVGroupSouroundRect As Boolean

    Public Property Switch_ShowGrid As Boolean
        Get
            Return l_ShowGrid
        End Get
        Set(value As Boolean)
            l_ShowGrid = value
            Invalidate()
        End Set
    End Property

    Public Property HideSelectionAreaMarks As Boolean
        Get
            Return l_HideSelectionMarks
        End Get
        Set(value As Boolean)
            l_HideSelectionMarks = value
            Invalidate()
        End Set
    End Property
#End Region

#Region "Tools and tool options"
    Public Property ActiveEditingTool As EditingToolType
        Get
            Return l_ActiveTool
        End Get
        Set(value As EditingToolType)
            If value <> l_ActiveTool AndAlso l_PolyPts.Count > 0 Then l_PolyPts.Clear() : RaiseHistoryButtons()
            l_ActiveTool = value
            If IsCropTool(value) AndAlso l_CropRect.IsEmpty Then InitCropRect(False)
            Cursor = If(value = EditingToolType.None OrElse value = EditingToolType.Transform, Cursors.Default, Cursors.Cross)
            Invalidate()
        End Set
    End Property

    Private Shared Function IsCropTool(ByVal l_Tool As EditingToolType) As Boolean
        Return l_Tool = EditingToolType.CropRotate OrElse l_Tool = EditingToolType.CropLeveler
    End Function

    Public Sub Raise_ActiveEditingToolChanged()
        RaiseEvent RefeshParentToolbars()
    End Sub

    ''' <summary>True while a tool that paints on the layer's pixels is active.</summary>
    Public ReadOnly Property RasterDrawingToolIsActive As Boolean
        Get
            Return FamilyOf(l_ActiveTool) >= ToolFamily.Paint
        End Get
    End Property

    Public Property ToolMoveRotateResizeTool_ExtraInterface As ExtraVObjectInterfaceType
    Public Property Switch_DrawLinesCuvesMode As DrawToolMode = DrawToolMode.DrawModePoints
    Public Property Switch_DrawShapesMode As DrawToolMode = DrawToolMode.DrawModePoints
    Public Property Switch_StyleTransformViaInterfaceMode As TransformStyleViaInterfaceMode
    Public Property Switch_RenderEffectsDuringStyleTransform As Boolean
    Public Property Switch_DragOnNoneEmptyControlMode As DragIntoNoneEmptyControlMode
    Public Property Switch_ShowBrushEraserShade As Boolean
    Public Property CommonSelectionToolsTransformMode As SelectedAreasTransformMode
    Public Property BrushToolProperties As BrushToolExtraProperties
    Public Property EraserToolProperties As BrushToolExtraProperties
    Public Property Tool_StandardSelection_Propetries As StandardSelectionToolProperties
    Public Property Tool_CustomAreaSelection_Propetries As CustomSelectionProperties
    Public Property Tool_SelectionBrush_Propetries As BitmapBasedSelectionToolProperties
    Public Property Tool_MagicEraser_Propetries As BitmapBasedSelectionToolProperties
    Public Property Tool_MagicWandSelection_Propetries As MagicWandSelectionToolProperties
    Public Property Tool_SuperWandSelection_Propetries As MagicWandSelectionToolProperties
    Public Property Tool_FloodFill_Propetries As MagicWandSelectionToolProperties
    Public Property Tool_MagicFill_Propetries As MagicWandSelectionToolProperties
    Public Property Tool_Sampler_Properties As SamplerToolProperties
#End Region

#Region "Drag-and-drop"
    Protected Overrides Sub OnDragEnter(ByVal e As DragEventArgs)
        MyBase.OnDragEnter(e)
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy
    End Sub

    Protected Overrides Sub OnDragDrop(ByVal e As DragEventArgs)
        MyBase.OnDragDrop(e)
        Dim l_Files() As String = TryCast(e.Data.GetData(DataFormats.FileDrop), String())
        If l_Files Is Nothing OrElse l_Files.Length = 0 Then Return
        If Switch_DragOnNoneEmptyControlMode = DragIntoNoneEmptyControlMode.AppendObjectIntoImage Then
            For Each l_File As String In l_Files
                CreateNewLayer(l_File)
            Next
            RaiseEvent NewDraggedBitmapFileAddedIntoCurrentImage()
        Else
            RaiseEvent DragFileToOpen(l_Files)
        End If
    End Sub
#End Region

End Class
