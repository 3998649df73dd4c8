' Stand-in for the imaging engine PosIpCtl_2010: class Cls2010VectorialObject (the properties of a
' vector object: line, curve, closed curve, shape, RTF text or text over a path).
Imports System.Drawing.Drawing2D
Imports System.Reflection

Public Class Cls2010VectorialObject

#Region "Properties"
    Public Width As Single = 100
    Public Height As Single = 100
    Public Angle As Single = 0
    Public AntiAlias As Integer = 1
    Public Density As Single = 100
    Public Feather As Single = 0
    Public SharpFeather As Integer = 0
    Public FillOpacity As Single = 100
    Public BlendMode As VObj_BlendMode = VObj_BlendMode.BlendMode_Normal
    Public FillStyle As Cls2010Styles = New Cls2010Styles(True)
    Public OutlineStyle As Cls2010Styles

    ' Lines and curves
    Public LineStart As PointF
    Public LineEnd As PointF
    Public CurvePointsString As String = ""
    Public CurvePointsCount As Integer = 6
    Public CurveTensValue As Single = 0.5
    Public LineW As Single = 10
    Public LineSCap As LineCap = LineCap.Flat
    Public LineECap As LineCap = LineCap.Flat
    Public LineDashStyle As DashStyle = DashStyle.Solid
    Public LineDashCap As DashCap = DashCap.Flat
    Public LineBOTHDashStyleAndCap As Integer = 0
    Public LineJoinMode As LineJoin = LineJoin.Miter

    ' Shapes
    Public ShapeDrawStyle As Global.PosIpCtl_2010.ShapeDrawStyle = Global.PosIpCtl_2010.ShapeDrawStyle.Fill
    Public ShapeLibrary As MdlPaths.pathType = MdlPaths.pathType.StandardCodedShape
    Public ShapeID As Integer = 0
    Public ShapeOutlineW As Single = 1
    Public ShapeOutlineOpc As Single = 100

    ' Texts
    Public RtfText As String = ""
    Public TextPath As String = ""
    Public TextOverPath_Path As Long = 0
    Public PathInsetPre As Long = 50
    Public PathTensPre As Long = 10
    Public FontTextOverPath As MdlDeclare1.StdFont = New MdlDeclare1.StdFont With {.Name = FontFamily.GenericSansSerif, .Size = 24}

    ' Free tags the program uses to name the kind of brush ("VectorialShapeBrush", "BitmapBrush"...).
    Public Tag1 As String = ""
    Public Tag2 As String = ""

    Protected l_AutoRender As Boolean
#End Region

    ''' <summary>
    ''' l_AutoRender True makes the Create methods render at once (paint brushes only).
    ''' </summary>
    Public Sub New(Optional ByVal l_AutoRender As Boolean = False)
        Me.l_AutoRender = l_AutoRender
    End Sub

#Region "Create"
    Private Sub SetCommon(ByVal l_AntiAlias As Integer, ByVal l_Density As Single, ByVal l_Feather As Single, ByVal l_Opacity As Single, ByVal l_Style As Cls2010Styles)
        AntiAlias = l_AntiAlias
        Density = l_Density
        Feather = l_Feather
        FillOpacity = l_Opacity
        If l_Style IsNot Nothing Then l_Style.CloneStyleTo(FillStyle)
    End Sub

    Private Sub SetLine(ByVal l_LineW As Single, ByVal l_SCap As LineCap, ByVal l_ECap As LineCap, ByVal l_Dash As DashStyle, ByVal l_DashCap As DashCap)
        LineW = l_LineW
        LineSCap = l_SCap
        LineECap = l_ECap
        LineDashStyle = l_Dash
        LineDashCap = l_DashCap
    End Sub

    Public Sub CreateVLine(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal l_LineW As Single, ByVal l_AntiAlias As Integer,
                           ByVal l_Density As Single, ByVal l_Feather As Single, ByVal l_SharpFeather As Integer, ByVal l_Opacity As Single,
                           ByVal l_SCap As LineCap, ByVal l_ECap As LineCap, ByVal l_Dash As DashStyle, ByVal l_DashCap As DashCap, ByVal l_Style As Cls2010Styles)
        LineStart = New PointF(x1, y1)
        LineEnd = New PointF(x2, y2)
        Width = Math.Abs(x2 - x1)
        Height = Math.Abs(y2 - y1)
        SharpFeather = l_SharpFeather
        SetCommon(l_AntiAlias, l_Density, l_Feather, l_Opacity, l_Style)
        SetLine(l_LineW, l_SCap, l_ECap, l_Dash, l_DashCap)
    End Sub

    ''' <summary>
    ''' A curve through the points of l_Points ("x,y;x,y;..."); "" leaves the points to the editor.
    ''' </summary>
    Public Sub CreateVRegularCurve(ByVal l_Points As String, ByVal l_Wi As Single, ByVal l_He As Single, ByVal l_LineW As Single, ByVal l_AntiAlias As Integer,
                                   ByVal l_Density As Single, ByVal l_Feather As Single, ByVal l_SharpFeather As Integer, ByVal l_Opacity As Single,
                                   ByVal l_SCap As LineCap, ByVal l_ECap As LineCap, ByVal l_Dash As DashStyle, ByVal l_DashCap As DashCap, ByVal l_Style As Cls2010Styles)
        CurvePointsString = l_Points
        Width = l_Wi
        Height = l_He
        SharpFeather = l_SharpFeather
        SetCommon(l_AntiAlias, l_Density, l_Feather, l_Opacity, l_Style)
        SetLine(l_LineW, l_SCap, l_ECap, l_Dash, l_DashCap)
    End Sub

    ''' <summary>
    ''' A closed curve through the corners of a regular polygon of l_PointsCount corners.
    ''' </summary>
    Public Sub CreateVPolygonBasedClosedCurve(ByVal l_PointsCount As Integer, ByVal l_Wi As Single, ByVal l_He As Single, ByVal l_LineW As Single, ByVal l_AntiAlias As Integer,
                                              ByVal l_Density As Single, ByVal l_Feather As Single, ByVal l_SharpFeather As Integer, ByVal l_Opacity As Single,
                                              ByVal l_SCap As LineCap, ByVal l_ECap As LineCap, ByVal l_Dash As DashStyle, ByVal l_DashCap As DashCap, ByVal l_Style As Cls2010Styles)
        CurvePointsCount = Math.Max(3, l_PointsCount)
        Dim l_Points As New List(Of String)
        For i As Integer = 0 To CurvePointsCount - 1
            Dim l_A As Double = -Math.PI / 2 + i * 2 * Math.PI / CurvePointsCount
            l_Points.Add(CInt(l_Wi / 2 * (1 + Math.Cos(l_A))) & "," & CInt(l_He / 2 * (1 + Math.Sin(l_A))))
        Next
        CreateVRegularCurve(String.Join(";", l_Points), l_Wi, l_He, l_LineW, l_AntiAlias, l_Density, l_Feather, l_SharpFeather, l_Opacity, l_SCap, l_ECap, l_Dash, l_DashCap, l_Style)
    End Sub

    Public Sub CreateVShape(ByVal l_Wi As Single, ByVal l_He As Single, ByVal l_AntiAlias As Integer, ByVal l_Density As Single, ByVal l_Feather As Single,
                            ByVal l_FillOpacity As Single, ByVal l_OutlineOpacity As Single, ByVal l_OutlineW As Single, ByVal l_DrawStyle As Global.PosIpCtl_2010.ShapeDrawStyle,
                            ByVal l_Library As MdlPaths.pathType, ByVal l_ShapeID As Integer, Optional ByVal l_FillStyle As Cls2010Styles = Nothing,
                            Optional ByVal l_OutlineStyle As Cls2010Styles = Nothing, Optional ByVal l_Angle As Single = 0,
                            Optional ByVal l_Dash As DashStyle = DashStyle.Solid, Optional ByVal l_DashCap As DashCap = DashCap.Flat)
        Width = Math.Max(1, l_Wi)
        Height = Math.Max(1, l_He)
        SetCommon(l_AntiAlias, l_Density, l_Feather, l_FillOpacity, l_FillStyle)
        ShapeOutlineOpc = l_OutlineOpacity
        ShapeOutlineW = l_OutlineW
        ShapeDrawStyle = l_DrawStyle
        ShapeLibrary = l_Library
        ShapeID = l_ShapeID
        If l_OutlineStyle IsNot Nothing Then l_OutlineStyle.CloneStyleTo(OutlineStyle)
        Angle = l_Angle
        LineDashStyle = l_Dash
        LineDashCap = l_DashCap
        AfterCreate()
    End Sub

    Public Sub CreateVRftText(ByVal l_Wi As Single, ByVal l_He As Single, ByVal l_Rtf As String, ByVal l_AntiAlias As Integer, ByVal l_Density As Single,
                              ByVal l_Feather As Single, ByVal l_Opacity As Single, ByVal l_Style As Cls2010Styles, ByVal l_Angle As Single)
        Width = l_Wi
        Height = l_He
        RtfText = l_Rtf
        Angle = l_Angle
        SetCommon(l_AntiAlias, l_Density, l_Feather, l_Opacity, l_Style)
    End Sub

    Public Sub CreatevTextOverPath(ByVal l_Wi As Single, ByVal l_He As Single, ByVal l_Text As String, ByVal l_AntiAlias As Integer, ByVal l_Density As Single,
                                   ByVal l_Feather As Single, ByVal l_Opacity As Single, ByVal l_Style As Cls2010Styles, ByVal l_Angle As Single)
        Width = l_Wi
        Height = l_He
        TextPath = l_Text
        Angle = l_Angle
        SetCommon(l_AntiAlias, l_Density, l_Feather, l_Opacity, l_Style)
    End Sub

    Protected Overridable Sub AfterCreate()
    End Sub
#End Region

    Public Function TextOverPath_GetPathFriendlyNameForView(ByVal l_PathType As Cls2010TextOverPathVectorialObj.TextOverPath_PathType) As String
        Return Cls2010TextOverPathVectorialObj.FriendlyName(l_PathType)
    End Function

    ''' <summary>
    ''' Copies every property into l_Target (made when Nothing); the styles are copied, not shared.
    ''' </summary>
    Public Sub CloneTo(ByRef l_Target As Cls2010VectorialObject)
        If l_Target Is Nothing Then l_Target = New Cls2010VectorialObject(l_AutoRender)
        For Each l_Field As FieldInfo In GetType(Cls2010VectorialObject).GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
            l_Field.SetValue(l_Target, l_Field.GetValue(Me))
        Next
        l_Target.FillStyle = Nothing
        If FillStyle IsNot Nothing Then FillStyle.CloneStyleTo(l_Target.FillStyle)
        l_Target.OutlineStyle = Nothing
        If OutlineStyle IsNot Nothing Then OutlineStyle.CloneStyleTo(l_Target.OutlineStyle)
    End Sub

End Class
