' Stand-in for the engine control CtlPosPopupVectorPathSelect: a small button showing the selected path (shape) and a
' drop-down of the shapes of the current path library; picking one raises PathSelected.
Public Class CtlPosPopupVectorPathSelect
    Inherits UserControl

    Public Event PathSelected(ByRef SelectedPath_Library As MdlPaths.pathType, ByVal SelectedPath_ID As Integer)

    Protected Const ShapesCount As Integer = 8

#Region "Properties"
    Public Property CurSelectedPath_Library As MdlPaths.pathType
    Public Property DrawStylePP As ShapeDrawStyle = ShapeDrawStyle.Fill
    Public Property OutlineDrawDashStylePP As Drawing2D.DashStyle = Drawing2D.DashStyle.Solid
    Public Property OutlineDrawWidthPP As Single = 1
    Public Property PrevImageFillColor As Color = Color.White
    Public Property PrevImageOutLineColor As Color = Color.Black
    Public Property PrevImageDrawStyle As ShapeDrawStyle = ShapeDrawStyle.Fill

    Public Property CurSelectedPath_ID As Integer
        Get
            Return l_PathID
        End Get
        Set(ByVal value As Integer)
            l_PathID = value
            Me.Invalidate()
        End Set
    End Property

    Public Property BtnSelect_Checked As Boolean
        Get
            Return l_Checked
        End Get
        Set(ByVal value As Boolean)
            BtnSelect_CheckedBool = value
        End Set
    End Property

    Public Property BtnSelect_CheckedBool As Boolean
        Get
            Return l_Checked
        End Get
        Set(ByVal value As Boolean)
            l_Checked = value
            Me.Invalidate()
        End Set
    End Property
#End Region

    Private l_PathID As Integer
    Private l_Checked As Boolean
    Protected PnlShapes As New FlowLayoutPanel
    Protected l_Popup As CtlPosPopup

    Public Sub New()
        Me.DoubleBuffered = True
        Me.Size = New Size(18, 18)
        PnlShapes.BorderStyle = BorderStyle.FixedSingle
        PnlShapes.Size = New Size(4 * 34 + 4, 2 * 34 + 4)
        For l_ID As Integer = 0 To ShapesCount - 1
            Dim l_Btn As New Button
            l_Btn.Size = New Size(32, 32)
            l_Btn.Margin = New Padding(1)
            l_Btn.Tag = l_ID
            AddHandler l_Btn.Paint, AddressOf ShapeButton_Paint
            AddHandler l_Btn.Click, AddressOf ShapeButton_Click
            PnlShapes.Controls.Add(l_Btn)
        Next
        l_Popup = New CtlPosPopup(PnlShapes)
    End Sub

    ' Outline of built-in shape l_ID (0..7) inside l_Rect; the shape tools of the imager may use the same shapes.
    Public Shared Function GetShapePreviewPath(ByVal l_ID As Integer, ByVal l_Rect As RectangleF) As Drawing2D.GraphicsPath
        Dim l_Path As New Drawing2D.GraphicsPath
        Dim l_X As Single = l_Rect.X, l_Y As Single = l_Rect.Y, l_W As Single = l_Rect.Width, l_H As Single = l_Rect.Height
        Dim l_Pts As New List(Of PointF)
        Select Case ((l_ID Mod ShapesCount) + ShapesCount) Mod ShapesCount
            Case 0 : l_Path.AddRectangle(l_Rect)
            Case 1 : l_Path.AddEllipse(l_Rect)
            Case 2 ' rounded rectangle
                Dim l_R As Single = Math.Min(l_W, l_H) / 3
                l_Path.AddArc(l_X, l_Y, l_R, l_R, 180, 90) : l_Path.AddArc(l_X + l_W - l_R, l_Y, l_R, l_R, 270, 90)
                l_Path.AddArc(l_X + l_W - l_R, l_Y + l_H - l_R, l_R, l_R, 0, 90) : l_Path.AddArc(l_X, l_Y + l_H - l_R, l_R, l_R, 90, 90)
                l_Path.CloseFigure()
            Case 3 : l_Pts.AddRange({New PointF(l_X + l_W / 2, l_Y), New PointF(l_X + l_W, l_Y + l_H), New PointF(l_X, l_Y + l_H)})
            Case 4 : l_Pts.AddRange({New PointF(l_X + l_W / 2, l_Y), New PointF(l_X + l_W, l_Y + l_H / 2), New PointF(l_X + l_W / 2, l_Y + l_H), New PointF(l_X, l_Y + l_H / 2)})
            Case 5, 6 ' star (5 points) and hexagon
                Dim l_N As Integer = If(l_ID Mod ShapesCount = 5, 10, 6)
                For i As Integer = 0 To l_N - 1
                    Dim l_A As Double = -Math.PI / 2 + i * 2 * Math.PI / l_N
                    Dim l_K As Single = If(l_N = 10 And i Mod 2 = 1, 0.4F, 1.0F)
                    l_Pts.Add(New PointF(CSng(l_X + l_W / 2 + l_K * l_W / 2 * Math.Cos(l_A)), CSng(l_Y + l_H / 2 + l_K * l_H / 2 * Math.Sin(l_A))))
                Next
            Case 7 ' arrow to the right
                l_Pts.AddRange({New PointF(l_X, l_Y + l_H * 0.3F), New PointF(l_X + l_W * 0.6F, l_Y + l_H * 0.3F), New PointF(l_X + l_W * 0.6F, l_Y),
                                New PointF(l_X + l_W, l_Y + l_H / 2), New PointF(l_X + l_W * 0.6F, l_Y + l_H), New PointF(l_X + l_W * 0.6F, l_Y + l_H * 0.7F), New PointF(l_X, l_Y + l_H * 0.7F)})
        End Select
        If l_Pts.Count > 0 Then l_Path.AddPolygon(l_Pts.ToArray)
        Return l_Path
    End Function

    Protected Sub DrawShape(ByVal g As Graphics, ByVal l_ID As Integer, ByVal l_Rect As Rectangle)
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Using l_Path As Drawing2D.GraphicsPath = GetShapePreviewPath(l_ID, New RectangleF(l_Rect.X + 3, l_Rect.Y + 3, l_Rect.Width - 7, l_Rect.Height - 7))
            Using l_Brush As New SolidBrush(PrevImageFillColor)
                g.FillPath(l_Brush, l_Path)
            End Using
            Using l_Pen As New Pen(PrevImageOutLineColor, Math.Max(1, Math.Min(2, OutlineDrawWidthPP)))
                l_Pen.DashStyle = OutlineDrawDashStylePP
                g.DrawPath(l_Pen, l_Path)
            End Using
        End Using
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        If l_Checked Then e.Graphics.Clear(SystemColors.ControlLight)
        DrawShape(e.Graphics, l_PathID, Me.ClientRectangle)
        ControlPaint.DrawBorder3D(e.Graphics, Me.ClientRectangle, If(l_Checked, Border3DStyle.SunkenOuter, Border3DStyle.RaisedInner))
    End Sub

    ' Mono captures the mouse for a press once the press has moved the focus. When the release was handled meanwhile (the
    ' program's LostFocus handlers run DoEvents), the picker lets go of the mouse.
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDown(e)
        If Control.MouseButtons = MouseButtons.None Then Capture = False
    End Sub

    Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
        MyBase.OnClick(e)
        l_Popup.ShowAt(Me, CtlPosPopup.ePlacement.BottomLeftOfAnchor)
    End Sub

    Private Sub ShapeButton_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        DrawShape(e.Graphics, CInt(sender.Tag), CType(sender, Control).ClientRectangle)
    End Sub

    Private Sub ShapeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        l_Popup.Close()
        CurSelectedPath_ID = CInt(sender.Tag)
        l_Checked = True
        OnShapePicked()
    End Sub

    Protected Overridable Sub OnShapePicked()
        Dim l_Library As MdlPaths.pathType = CurSelectedPath_Library
        RaiseEvent PathSelected(l_Library, CurSelectedPath_ID)
    End Sub

End Class
