' Stand-in for the engine control CtlStylePicker: shows the fore or back style's colour; a click opens a ColorDialog and
' the picked colour becomes the active style (solid colour, alpha kept).
Public Class CtlStylePicker
    Inherits UserControl

    Public Enum HookStyleMode
        ForeStyle = 0
        BackStyle = 1
    End Enum

#Region "Properties"
    Public Property ActiveStyle As New Cls2010Styles(True)
    Public Property DefaultIdleStyle As New Cls2010Styles(True)
    Public Property DropDownDefGradientsDir As String
    Public Property DropDownDefPatternsDir As String
    Public Property DropDownDefStyleDir As String
    Public Property GradientColorSetBrowsePath As String
    Public Property GradientColorSetBrowseRootPath As String
    Public Property AdvancedAutoPopuoLocation As Boolean
#End Region

    Private l_Imager As CtlPPPImager
    Private l_HookMode As HookStyleMode = HookStyleMode.ForeStyle

    Public Sub New()
        Me.DoubleBuffered = True
        Me.Size = New Size(72, 40)
        Me.Cursor = Cursors.Hand
    End Sub

    Public Sub HookToPPPImager(ByVal l_CtlPPPImager As CtlPPPImager, Optional ByVal l_Mode As HookStyleMode = HookStyleMode.ForeStyle)
        l_Imager = l_CtlPPPImager
        l_HookMode = l_Mode
        RefreshStylePreview()
    End Sub

    Public Sub RelasePPPImager(ByVal l_Refresh As Boolean)
        l_Imager = Nothing
        If l_Refresh Then RefreshStylePreview()
    End Sub

    Public Sub RefreshStylePreview()
        Me.Invalidate()
    End Sub

    ' The active style changed: the preview and the hooked image (which asks for its styles when it draws) are refreshed.
    Public Sub UpdateDesObjStyle(ByVal l_RefreshView As Boolean)
        RefreshStylePreview()
        If l_RefreshView AndAlso l_Imager IsNot Nothing Then l_Imager.Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Dim l_Rect As Rectangle = Me.ClientRectangle
        l_Rect.Inflate(-3, -3)
        For l_Y As Integer = l_Rect.Top To l_Rect.Bottom Step 6
            For l_X As Integer = l_Rect.Left To l_Rect.Right Step 6
                If ((l_X - l_Rect.Left) \ 6 + (l_Y - l_Rect.Top) \ 6) Mod 2 = 1 Then e.Graphics.FillRectangle(Brushes.LightGray, l_X, l_Y, 6, 6)
            Next
        Next
        Using l_Brush As New SolidBrush(ActiveStyle.PaintColor)
            e.Graphics.FillRectangle(l_Brush, l_Rect)
        End Using
        e.Graphics.DrawRectangle(Pens.Black, l_Rect)
    End Sub

    Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
        MyBase.OnClick(e)
        Using l_Dlg As New ColorDialog
            l_Dlg.FullOpen = True
            l_Dlg.Color = ActiveStyle.PosStyleType_m_SolidColor
            If l_Dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            ActiveStyle.PosStyleType_SelectedStyle = MdlPosStyler.PosStyleType.posStyleType_SolidColor
            ActiveStyle.PosStyleType_m_SolidColor = Color.FromArgb(255, l_Dlg.Color)
        End Using
        UpdateDesObjStyle(True)
    End Sub

End Class
