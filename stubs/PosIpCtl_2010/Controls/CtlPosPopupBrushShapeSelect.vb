' Stand-in for the engine control CtlPosPopupBrushShapeSelect: the shape drop-down of CtlPosPopupVectorPathSelect plus a
' "Bitmap..." entry; a picked shape raises NewVectorialBrushSelected, a picked image file NewBitmapBrushSelected.
Public Class CtlPosPopupBrushShapeSelect
    Inherits CtlPosPopupVectorPathSelect

    Public Enum CurSelectedItemType
        UserDefined = 0
        VectorialPath = 1
        Bitmap = 2
    End Enum

    Public Event NewBitmapBrushSelected(ByRef l_BrushPath As String)
    Public Event NewVectorialBrushSelected(ByRef SelectedPath_Library As MdlPaths.pathType, ByVal SelectedPath_ID As Integer)

    Public Property CurBrushType As CurSelectedItemType = CurSelectedItemType.UserDefined
    Public Property CurBtimapFilePath As String
    Public Property ImageKeyUsed As Integer
    Public Property SldScale As Single
    Public Property TextMink1000 As Boolean
    Public Property TextScientificFormat As Boolean

    Public Property ToolTip As String
        Get
            Return l_ToolTip.GetToolTip(Me)
        End Get
        Set(ByVal value As String)
            l_ToolTip.SetToolTip(Me, value)
        End Set
    End Property

    Private l_ToolTip As New System.Windows.Forms.ToolTip
    Private WithEvents BtnBitmap As New Button

    Public Sub New()
        MyBase.New()
        BtnBitmap.Text = "Bitmap..."
        BtnBitmap.Size = New Size(4 * 34 - 2, 24)
        PnlShapes.Height += 26
        PnlShapes.Controls.Add(BtnBitmap)
    End Sub

    Protected Overrides Sub OnShapePicked()
        CurBrushType = CurSelectedItemType.VectorialPath
        Dim l_Library As MdlPaths.pathType = CurSelectedPath_Library
        RaiseEvent NewVectorialBrushSelected(l_Library, CurSelectedPath_ID)
    End Sub

    Private Sub BtnBitmap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBitmap.Click
        l_Popup.Close()
        Using l_Dlg As New OpenFileDialog
            l_Dlg.Filter = "Image files|*.bmp;*.png;*.jpg;*.jpeg;*.gif;*.tif;*.tiff|All files|*.*"
            If CurBtimapFilePath <> "" Then l_Dlg.FileName = CurBtimapFilePath
            If l_Dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            CurBtimapFilePath = l_Dlg.FileName
        End Using
        CurBrushType = CurSelectedItemType.Bitmap
        Dim l_Path As String = CurBtimapFilePath
        RaiseEvent NewBitmapBrushSelected(l_Path)
    End Sub

End Class
