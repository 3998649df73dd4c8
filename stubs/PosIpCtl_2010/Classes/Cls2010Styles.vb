' Stand-in for the imaging engine PosIpCtl_2010: class Cls2010Styles (a fill/outline style: a solid
' colour with its alpha).

Public Class Cls2010Styles

    Public PosStyleType_SelectedStyle As MdlPosStyler.PosStyleType = MdlPosStyler.PosStyleType.PosSolidColorFill
    Public PosStyleType_m_SolidColor As Color = Color.Black
    Public PosStyleType_m_Alpha As Integer = 255

    ''' <summary>
    ''' l_InitDefaults True starts as opaque black.
    ''' </summary>
    Public Sub New(Optional ByVal l_InitDefaults As Boolean = True)
        If Not l_InitDefaults Then PosStyleType_m_Alpha = 0
    End Sub

    ''' <summary>
    ''' The colour the style paints with: the solid colour at the style's alpha.
    ''' </summary>
    Friend ReadOnly Property PaintColor() As Color
        Get
            Return Color.FromArgb(Math.Max(0, Math.Min(255, PosStyleType_m_Alpha)), PosStyleType_m_SolidColor)
        End Get
    End Property

    Public Sub CloneStyleTo(ByRef l_Target As Cls2010Styles)
        If l_Target Is Nothing Then l_Target = New Cls2010Styles(True)
        l_Target.PosStyleType_SelectedStyle = PosStyleType_SelectedStyle
        l_Target.PosStyleType_m_SolidColor = PosStyleType_m_SolidColor
        l_Target.PosStyleType_m_Alpha = PosStyleType_m_Alpha
    End Sub

    ''' <summary>
    ''' The style as "Name=Value;..." text. The flags are kept for the callers' argument list; the
    ''' text always holds the whole style.
    ''' </summary>
    Public Function GetClassDataToString(Optional ByVal l_Flag1 As Boolean = False, Optional ByVal l_Flag2 As Boolean = True, Optional ByVal l_Flag3 As Boolean = False,
                                         Optional ByVal l_Flag4 As Boolean = False, Optional ByVal l_Flag5 As Boolean = False) As String
        Return FieldsToString(Me, ";")
    End Function

    ''' <summary>
    ''' Reads text written by GetClassDataToString; missing entries keep their values.
    ''' </summary>
    Public Sub SetClassDataFromString(ByVal l_Data As String, Optional ByVal l_Flag As Boolean = True)
        FieldsFromString(Me, l_Data, ";")
    End Sub

End Class
