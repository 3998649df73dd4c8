Imports PosIpCtl_2010

Partial Public Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

#Region "New image documents"

    ''' <summary>
    ''' Asks for the size and resolution, then opens a blank white image.
    ''' </summary>
    Public Sub CreateNewImageFile()
        Dim l_Dlg As New FrmBoardSize
        l_Dlg.Text = "New Image"
        l_Dlg.BoardWidth = 800
        l_Dlg.BoardHeight = 600
        l_Dlg.BoardDPI = 96
        If l_Dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        Dim l_FrmImage As FrmImage = NewImageDocument("Untitled")
        l_FrmImage.CtlPPPImager1.NewImage(l_Dlg.BoardWidth, l_Dlg.BoardHeight, l_Dlg.BoardDPI, Color.White)
        ShowImageDocument(l_FrmImage)
    End Sub

    ''' <summary>
    ''' A template is an image in a sub-folder of l_TemplatesRootDir named by the category; the chosen
    ''' one opens as a new untitled image, so saving it never overwrites the template.
    ''' </summary>
    Public Sub CreateNewTemplateBasedImageFile(ByVal l_Template As String)
        Dim l_Dir As String = l_TemplatesRootDir & "\" & l_Template
        If FileIO.FileSystem.DirectoryExists(l_Dir) = False Then
            MsgBox("No templates were found in " & l_Dir)
            Exit Sub
        End If
        Dim l_Dlg As New OpenFileDialog With {.InitialDirectory = l_Dir, .Filter = "Images|*.png;*.jpg;*.jpeg;*.bmp;*.gif;*.tif;*.tiff|All files|*.*"}
        If l_Dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        Dim l_FrmImage As FrmImage = NewImageDocument("Untitled")
        Try
            ' Read through the file layer: the path has the backslashes that only MONO_IOMAP takes.
            Using l_Bmp As New Bitmap(New IO.MemoryStream(IO.File.ReadAllBytes(l_Dlg.FileName)))
                l_FrmImage.CtlPPPImager1.NewImageFromBitmap(l_Bmp, l_Bmp.HorizontalResolution)
            End Using
        Catch ex As Exception
            l_FrmImage.Dispose()
            MsgBox("Unable to open " & l_Dlg.FileName)
            Exit Sub
        End Try
        ShowImageDocument(l_FrmImage)
    End Sub

    Public Sub CreateNewPasteBasedImageFile()
        Dim l_Image As Image = Clipboard.GetImage
        If l_Image Is Nothing Then
            MsgBox("The clipboard holds no image.")
            Exit Sub
        End If
        Dim l_FrmImage As FrmImage = NewImageDocument("Untitled")
        l_FrmImage.CtlPPPImager1.NewImageFromBitmap(New Bitmap(l_Image), 96)
        ShowImageDocument(l_FrmImage)
    End Sub

    ''' <summary>
    ''' Opens one colour channel of the bitmap as a new greyscale image (Split to RGB).
    ''' </summary>
    Public Sub CreateBitmapBasedImageFile(ByVal l_Source As Bitmap, ByVal l_DPI As Single, ByVal l_Channel As CurveChannel)
        Dim l_Bmp As New Bitmap(l_Source.Width, l_Source.Height, Imaging.PixelFormat.Format32bppArgb)
        Dim l_Shift As Integer = 16
        If l_Channel = CurveChannel.G Then l_Shift = 8
        If l_Channel = CurveChannel.B Then l_Shift = 0
        For l_Y As Integer = 0 To l_Source.Height - 1
            For l_X As Integer = 0 To l_Source.Width - 1
                Dim l_Value As Integer = (l_Source.GetPixel(l_X, l_Y).ToArgb >> l_Shift) And 255
                l_Bmp.SetPixel(l_X, l_Y, Color.FromArgb(l_Value, l_Value, l_Value))
            Next
        Next
        Dim l_FrmImage As FrmImage = NewImageDocument(l_Channel.ToString & " channel")
        l_FrmImage.CtlPPPImager1.NewImageFromBitmap(l_Bmp, l_DPI)
        ShowImageDocument(l_FrmImage)
    End Sub

    Private Function NewImageDocument(ByVal l_Title As String) As FrmImage
        l_FrmImageCounter += 1
        Dim l_FrmImage As New FrmImage
        l_FrmImage.Name = "FrmImage" & l_FrmImageCounter
        l_FrmImage.Text = l_Title
        Return l_FrmImage
    End Function

    ''' <summary>
    ''' Gives the image window the current view settings and shows it as an MDI child, which the
    ''' dock turns into a document tab.
    ''' </summary>
    Private Sub ShowImageDocument(ByVal l_FrmImage As FrmImage)
        With l_FrmImage.CtlPPPImager1
            .Units = l_ViewUnits
            .HideSelectionAreaMarks = l_HideSelectionAreaMarks
            .Switch_ShowGrid = SwitchProperties_ShowGrid
            .Switch_ShowRulers = SwitchProperties_ShowRulers
            .Switch_AxisLines = SwitchProperties_AxisLines
            .Switch_DrawSelectedVObjSouroundRect = SwitchProperties_DrawObjectRectInterface
            .Switch_DrawSelectedVGroupSouroundRect = SwitchProperties_DrawObjectRectInterface
            .ActiveEditingTool = l_CurrentMainWorkingTool
        End With
        l_FrmImage.MdiParent = Me
        l_FrmImage.Show()
        ' The stored tool settings reach the new image as they reach every open one.
        Properties_StandardSelection = ToolPropetries_StandardSelection
        Properties_CustomAreaSelection = ToolPropetries_CustomAreaSelection
        Propetries_BrushAreaSelection = ToolPropetries_BrushAreaSelection
        Properties_MagicWand = ToolPropetries_MagicWandSelection
        Properties_SuperWand = ToolPropetries_SuperWandSelection
        Properties_FloodFill = ToolPropetries_FloodFill
        Properties_MagicFill = ToolPropetries_MagicFill
        Properties_Sampler = ToolPropetries_Sampler
        Properties_Brush = ToolPropetries_Brush
        Properties_Earser = ToolPropetries_Eraser
        Properties_MagicEarser = ToolPropetries_MagicEraser
        Properties_DrawLinesCuvesMode = SwitchProperties_DrawLinesCuvesMode
        Properties_DrawShapesCuvesMode = SwitchProperties_DrawShapesMode
        Properties_ShowBrushEraserShade = SwitchProperties_ShowBrushEraserShade
        Properties_DragOnNoneEmptyControlMode = SwitchProperties_DragOnNoneEmptyControlMode
        Propetries_SelectionCommonTransformMode = ToolPropetries_SelectionCommonTransformMode
        If AppInterfaceType <> AppInterfacesType.MDIForms Then TimerSelectLastAddedImageTab.Enabled = True
    End Sub

#End Region

#Region "Open from a URL, the dock and dropped files"

    Public Sub OpenFromURLViaInterface()
        Dim l_URL As String = Trim(InputBox("Image address (URL):", "Open From URL", "http://"))
        If l_URL = "" Or l_URL = "http://" Then Exit Sub
        LoadImageFromURL(l_URL, True)
    End Sub

    Private Sub CommandOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenImageFromFile_ViaFileOpenDialog()
    End Sub

    Private Sub FrmMain_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy Else e.Effect = DragDropEffects.None
    End Sub

    Private Sub FrmMain_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) = False Then Exit Sub
        For Each l_FilePath As String In CType(e.Data.GetData(DataFormats.FileDrop), String())
            OpenImageFromFile(l_FilePath, True)
        Next
    End Sub

#End Region

#Region "Save and print"

    ''' <summary>
    ''' Saves the active image to its file; an image that has none is saved through the Save As dialog.
    ''' </summary>
    Public Sub SaveImage()
        If ActiveCtlPPPImage Is Nothing Then Exit Sub
        If Not FileIO.FileSystem.FileExists(ActiveCtlPPPImage.InEditFilePath) Then
            SaveImageAs()
        ElseIf ActiveCtlPPPImage.SaveImageFile() = False Then
            MsgBox("Unable to save " & ActiveCtlPPPImage.InEditFilePath)
        End If
    End Sub

    Public Sub SaveImageAs()
        ' Kept: the dialog's activation changes may clear ActiveCtlPPPImage meanwhile.
        Dim l_Imager As CtlPPPImager = ActiveCtlPPPImage
        If l_Imager Is Nothing Then Exit Sub
        Dim l_Dlg As New SaveFileDialog With {.InitialDirectory = LastSaveImageDialogPath, .Filter = "PNG|*.png|JPEG|*.jpg|Bitmap|*.bmp|GIF|*.gif|TIFF|*.tif"}
        If l_Imager.InEditFilePath <> "" Then l_Dlg.FileName = FileIO.FileSystem.GetName(l_Imager.InEditFilePath)
        If l_Dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        If l_Imager.SaveImageFile(l_Dlg.FileName) Then
            LastSaveImageDialogPath = FileIO.FileSystem.GetParentPath(l_Dlg.FileName)
            PPPSettings.AddRecentFile(l_Dlg.FileName)
        Else
            MsgBox("Unable to save " & l_Dlg.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Prints the bitmap on one page, as large as the margins allow, keeping its proportions.
    ''' </summary>
    Public Sub PrintImage(ByVal l_Bmp As Bitmap)
        PrintPages(l_Bmp, 1)
    End Sub

    ''' <summary>
    ''' Prints the bitmap enlarged over a grid of pages (asked for: pages across), to be put together
    ''' as a poster.
    ''' </summary>
    Public Sub PrintPoster(ByVal l_Bmp As Bitmap)
        Dim l_Pages As Integer = Val(InputBox("Pages across:", "Print Poster", "2"))
        If l_Pages < 1 Then Exit Sub
        PrintPages(l_Bmp, l_Pages)
    End Sub

    Private Sub PrintPages(ByVal l_Bmp As Bitmap, ByVal l_PagesAcross As Integer)
        Dim l_Doc As New Printing.PrintDocument With {.DocumentName = Me.Text}
        Dim l_Dlg As New PrintDialog With {.Document = l_Doc, .UseEXDialog = True}
        If l_Dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        Dim l_Page As Integer = 0
        AddHandler l_Doc.PrintPage, Sub(s As Object, pe As Printing.PrintPageEventArgs)
                                        Dim l_Bounds As Rectangle = pe.MarginBounds
                                        Dim l_Scale As Double = Math.Min(l_Bounds.Width * l_PagesAcross / l_Bmp.Width, l_Bounds.Height * l_PagesAcross / l_Bmp.Height)
                                        Dim l_Col As Integer = l_Page Mod l_PagesAcross
                                        Dim l_Row As Integer = l_Page \ l_PagesAcross
                                        pe.Graphics.SetClip(l_Bounds)
                                        pe.Graphics.DrawImage(l_Bmp, CSng(l_Bounds.Left - l_Col * l_Bounds.Width), CSng(l_Bounds.Top - l_Row * l_Bounds.Height), CSng(l_Bmp.Width * l_Scale), CSng(l_Bmp.Height * l_Scale))
                                        l_Page += 1
                                        pe.HasMorePages = l_Page < l_PagesAcross * l_PagesAcross
                                    End Sub
        Try
            l_Doc.Print()
        Catch ex As Exception
            MsgBox("Unable to print: " & ex.Message)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Empties the clipboard and the engine's copy buffer, then updates the paste commands.
    ''' </summary>
    Public Sub ClearClipboardAndRelatedData()
        Clipboard.Clear()
        CtlPPPImager.ClearClipBuffer()
        Glbl_CopyHelpBuffer = Nothing
        ClipBoardChanged()
    End Sub

End Class
