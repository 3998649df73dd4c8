' Stand-in for the imaging engine PosIpCtl_2010: module MdlPaths (shape libraries and their paths).
Imports System.Drawing.Drawing2D

Public Module MdlPaths

    ' Library names that mean the same library share one value: the coded shapes
    ' (0 rectangle, 1 square, 2 ellipse, 3 circle, 4 triangle, 5 lozenge, 6 pentagon),
    ' the misc shapes (1 heart) and a user library.
    Public Enum pathType
        posSysPaths_SystemBuiltIn = 0
        StandardCodedShape = 0
        TypeShape = 0
        Std2DShapesv2 = 0
        TIPO_FORMA = 0
        rectangle = 0
        RectanglesLib = 0
        XMLStream = 1
        PosIpFPL = 1
        MiscShapes = 1
        HeartsLib = 1
        LibraryPath = 2
    End Enum

    ''' <summary>
    ''' The outline of a library shape fitted into a rectangle. Unknown shapes give an ellipse.
    ''' </summary>
    Friend Function GetShapePath(ByVal l_Library As pathType, ByVal l_ShapeID As Integer, ByVal l_Rect As RectangleF) As GraphicsPath
        Dim l_Path As New GraphicsPath
        Dim l_Side As Single = Math.Min(l_Rect.Width, l_Rect.Height)
        Dim l_Square As New RectangleF(l_Rect.X + (l_Rect.Width - l_Side) / 2, l_Rect.Y + (l_Rect.Height - l_Side) / 2, l_Side, l_Side)
        If l_Library = pathType.XMLStream AndAlso l_ShapeID = 1 Then
            ' Heart: two arcs on top and two curves meeting at the bottom point.
            Dim x As Single = l_Rect.X, y As Single = l_Rect.Y, w As Single = l_Rect.Width, h As Single = l_Rect.Height
            l_Path.AddBezier(x + w / 2, y + h, x, y + h * 0.6F, x, y + h * 0.05F, x + w / 2, y + h * 0.28F)
            l_Path.AddBezier(x + w / 2, y + h * 0.28F, x + w, y + h * 0.05F, x + w, y + h * 0.6F, x + w / 2, y + h)
            l_Path.CloseFigure()
            Return l_Path
        End If
        Select Case IIf(l_Library = pathType.StandardCodedShape, l_ShapeID, 2)
            Case 0 : l_Path.AddRectangle(l_Rect)
            Case 1 : l_Path.AddRectangle(l_Square)
            Case 3 : l_Path.AddEllipse(l_Square)
            Case 4 : l_Path.AddPolygon(RegularPolygon(l_Rect, 3))
            Case 5 : l_Path.AddPolygon(RegularPolygon(l_Rect, 4))
            Case 6 : l_Path.AddPolygon(RegularPolygon(l_Rect, 5))
            Case Else : l_Path.AddEllipse(l_Rect)
        End Select
        Return l_Path
    End Function

    Private Function RegularPolygon(ByVal l_Rect As RectangleF, ByVal l_Corners As Integer) As PointF()
        Dim l_Points(l_Corners - 1) As PointF
        For i As Integer = 0 To l_Corners - 1
            Dim l_Angle As Double = -Math.PI / 2 + i * 2 * Math.PI / l_Corners
            l_Points(i) = New PointF(l_Rect.X + l_Rect.Width / 2 * (1 + Math.Cos(l_Angle)), l_Rect.Y + l_Rect.Height / 2 * (1 + Math.Sin(l_Angle)))
        Next
        Return l_Points
    End Function

End Module
