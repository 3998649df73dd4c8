' Stand-in for the engine control CtlPopupTextureSelector: a "use texture" check box and a button with the texture's
' thumbnail that drops down the image files of the texture folder (and an "Open..." file dialog).
Public Class CtlPopupTextureSelector
    Inherits UserControl

    Public Enum PopupTextureSelector_DialogMode
        AcceptNothing = 0
    End Enum

    Public Event CheckedChanged()
    Public Event PatternTexturePreview(ByRef l_NewTexture As Cls2010PatternTexture)
    Public Event PatternTexurteOpen(ByRef l_NewTexture As Cls2010PatternTexture)

#Region "Properties"
    Public Property CurrentBrowsePath As String
    Public Property ImageFileCustom As String = ""
    Public Property ImageFileCustomThumb As Image
    Public Property ImageFileStock As String = ""
    Public Property ImageFileStockThumb As Image
    Public Property ShowUploadOption As Boolean = True
    Public Property CurrentControlTexture As Cls2010PatternTexture

    Public Property Caption As String
        Get
            Return ChkUseTexture.Text
        End Get
        Set(ByVal value As String)
            ChkUseTexture.Text = value
        End Set
    End Property

    Public Property ShowUseTextureCheckbox As Boolean
        Get
            Return ChkUseTexture.Visible
        End Get
        Set(ByVal value As Boolean)
            ChkUseTexture.Visible = value
        End Set
    End Property

    Public Property SplitterDistance As Integer
        Get
            Return ChkUseTexture.Width
        End Get
        Set(ByVal value As Integer)
            ChkUseTexture.Width = value
        End Set
    End Property

    Public Property UseTexture_Checked As Boolean
        Get
            Return ChkUseTexture.Checked
        End Get
        Set(ByVal value As Boolean)
            ChkUseTexture.Checked = value
        End Set
    End Property

    Public Property ToolTip As String
        Get
            Return l_ToolTip.GetToolTip(BtnTexture)
        End Get
        Set(ByVal value As String)
            l_ToolTip.SetToolTip(BtnTexture, value)
            l_ToolTip.SetToolTip(ChkUseTexture, value)
        End Set
    End Property
#End Region

    Private WithEvents ChkUseTexture As New CheckBox
    Private WithEvents BtnTexture As New Button
    Private WithEvents BtnOpen As New Button
    Private PnlTextures As New FlowLayoutPanel
    Private l_Popup As CtlPosPopup
    Private l_ToolTip As New System.Windows.Forms.ToolTip
    Private l_TexturesPath As String = ""

    Public Sub New()
        ChkUseTexture.Dock = DockStyle.Left
        ChkUseTexture.Width = 19
        BtnTexture.Dock = DockStyle.Fill
        BtnTexture.BackgroundImageLayout = ImageLayout.Tile
        Me.Controls.Add(BtnTexture)
        Me.Controls.Add(ChkUseTexture)
        Me.Size = New Size(60, 22)
        PnlTextures.AutoScroll = True
        PnlTextures.BorderStyle = BorderStyle.FixedSingle
        PnlTextures.Size = New Size(5 * 50 + 24, 3 * 50 + 10)
        BtnOpen.Text = "Open..."
        BtnOpen.Size = New Size(5 * 50 - 4, 24)
        l_Popup = New CtlPosPopup(PnlTextures)
    End Sub

    ' Shows l_Texture (the brush's current texture) and browses l_AppTexturePath; the other arguments only keep the shape
    ' of the engine call.
    Public Sub InitControl(ByVal l_Texture As Cls2010PatternTexture, ByVal l_AppTexturePath As String, ByVal l_CurrDir As String, ByVal l_ShowOpen As Boolean, ByVal l_Mode As PopupTextureSelector_DialogMode, ByVal l_Filter As String)
        CurrentControlTexture = l_Texture
        l_TexturesPath = l_AppTexturePath
        If CurrentBrowsePath = "" Then CurrentBrowsePath = l_CurrDir
        ShowUploadOption = l_ShowOpen
        BtnTexture.BackgroundImage = ImageFileStockThumb
    End Sub

    Private Sub ChkUseTexture_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkUseTexture.CheckedChanged
        RaiseEvent CheckedChanged()
    End Sub

    Private Sub BtnTexture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTexture.Click
        PnlTextures.Controls.Clear()
        If l_TexturesPath <> "" AndAlso IO.Directory.Exists(l_TexturesPath) Then
            For Each l_File As String In IO.Directory.GetFiles(l_TexturesPath).Take(60)
                Dim l_Thumb As Image = LoadThumb(l_File)
                If l_Thumb Is Nothing Then Continue For
                Dim l_Btn As New Button
                l_Btn.Size = New Size(48, 48)
                l_Btn.Margin = New Padding(1)
                l_Btn.BackgroundImage = l_Thumb
                l_Btn.Tag = l_File
                AddHandler l_Btn.Click, AddressOf TextureButton_Click
                PnlTextures.Controls.Add(l_Btn)
            Next
        End If
        If ShowUploadOption Then PnlTextures.Controls.Add(BtnOpen)
        l_Popup.ShowAt(Me, CtlPosPopup.ePlacement.BottomLeftOfAnchor)
    End Sub

    ' Mono captures the mouse for a press once the press has moved the focus. When the release was handled meanwhile (the
    ' program's LostFocus handlers run DoEvents), the button lets go of the mouse and takes the press as its click.
    Private Sub BtnTexture_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles BtnTexture.MouseDown
        If Control.MouseButtons = MouseButtons.None Then BtnTexture.Capture = False : BtnTexture.PerformClick()
    End Sub

    Private Shared Function LoadThumb(ByVal l_File As String) As Image
        Try
            ' Through a stream: Mono's native image library cannot resolve the data folder's backslash paths.
            Using l_Img As Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(l_File)))
                Return New Bitmap(l_Img, 46, 46)
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Sub TextureButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        l_Popup.Close()
        ImageFileStock = sender.Tag
        ImageFileStockThumb = sender.BackgroundImage
        SelectTexture(ImageFileStock, ImageFileStockThumb, False)
    End Sub

    Private Sub BtnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOpen.Click
        l_Popup.Close()
        Using l_Dlg As New OpenFileDialog
            l_Dlg.Filter = "Image files|*.bmp;*.png;*.jpg;*.jpeg;*.gif;*.tif;*.tiff|All files|*.*"
            If CurrentBrowsePath <> "" AndAlso IO.Directory.Exists(CurrentBrowsePath) Then l_Dlg.InitialDirectory = CurrentBrowsePath
            If l_Dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            CurrentBrowsePath = IO.Path.GetDirectoryName(l_Dlg.FileName)
            ImageFileCustom = l_Dlg.FileName
        End Using
        ImageFileCustomThumb = LoadThumb(ImageFileCustom)
        If ImageFileCustomThumb Is Nothing Then MsgBox("The file is not an image") : Exit Sub
        SelectTexture(ImageFileCustom, ImageFileCustomThumb, True)
    End Sub

    ' The picked image becomes the control's texture; picking one also switches "use texture" on.
    Private Sub SelectTexture(ByVal l_File As String, ByVal l_Thumb As Image, ByVal l_Opened As Boolean)
        CurrentControlTexture = New Cls2010PatternTexture
        CurrentControlTexture.TextureFilePath = l_File
        BtnTexture.BackgroundImage = l_Thumb
        ChkUseTexture.Checked = True
        If l_Opened Then
            RaiseEvent PatternTexurteOpen(CurrentControlTexture)
        Else
            RaiseEvent PatternTexturePreview(CurrentControlTexture)
        End If
    End Sub

End Class
