' Stand-in for the imaging engine PosIpCtl_2010: its small data classes (blend mode item, crop frame
' info, web data field, combo item, copy helper buffer, object property command, text-over-path kinds)
' and the classes the program imports without using a member (clsImageFilters, clsDynamicExtensions).

''' <summary>
''' A blend mode as a list item: ToString gives its display name.
''' </summary>
Public Class ClsBlendModeItem
    Public Value As VObj_BlendMode

    Public Sub New(ByVal l_Mode As VObj_BlendMode)
        Value = l_Mode
    End Sub

    Public Overrides Function ToString() As String
        Select Case Value
            Case VObj_BlendMode.BlendMode_Normal : Return "Normal"
            Case VObj_BlendMode.Vobj_blend_overlay : Return "Overlay"
            Case VObj_BlendMode.Vobj_blend_adding : Return "Add"
            Case Else : Return Value.ToString
        End Select
    End Function
End Class

''' <summary>
''' The crop frame of an image: whether one is drawn, its rectangle (pixels) and angle (degrees).
''' </summary>
Public Class CropFrameInfo
    Public CropFrameValid As Boolean
    Public CromFrameRect As Rectangle
    Public CropFrameAngle As Single
End Class

''' <summary>
''' A name/value pair of web content data.
''' </summary>
Public Class ClsVObjDataField
    Public FieldName As String
    Public FieldValue As String

    Public Sub New(ByVal l_Name As String, ByVal l_Value As String)
        FieldName = l_Name
        FieldValue = l_Value
    End Sub
End Class

''' <summary>
''' A combo box item: shows a text and carries a key (e.g. a form name).
''' </summary>
Public Class ClsPPPComboItem
    Public ItemText As String
    Public ItemKey As String

    Public Sub New(ByVal l_Text As String, ByVal l_Key As String)
        ItemText = l_Text
        ItemKey = l_Key
    End Sub

    Public Overrides Function ToString() As String
        Return ItemText
    End Function
End Class

''' <summary>
''' The engine's copy/paste helper buffer: what kind of data was copied, and the data.
''' </summary>
Public Class ClsCopyHelpBuffer
    Public HelperStoredDataType As CopyHelperDataType = CopyHelperDataType.NoData
    Public HelperStoredData As Object
End Class

Public Class ClsChangeObjectPropertiesActionCommand
    ' The spellings of one property share one value.
    Public Enum ObjectPropertyType
        ObjectOpacity = 0
        BlendMode = 1
        ObjectBlendMode = 1
        Density = 2
        ObjectStyleDensity = 2
        Feather = 3
        ObjectStyleFeather = 3
        SharpFeather = 4
        ObjectStyleFeatherSharp = 4
        FlatFeather = 5
        ObjectStyleFeatherSmooth = 5
    End Enum
End Class

Public Class Cls2010TextOverPathVectorialObj
    ''' <summary>
    ''' Path kinds for text: 0..13 popular, 1000..1023 misc, 2000..2023 3D.
    ''' </summary>
    Public Enum TextOverPath_PathType
        StraightLine = 0
        MiscFirst = 1000
        Shape3DFirst = 2000
    End Enum

    Private Shared ReadOnly l_PopularNames() As String = {"Straight Line", "Arch Up", "Arch Down", "Circle", "Wave", "Slant Up", "Slant Down",
        "Triangle Up", "Triangle Down", "Button", "Perspective", "Inflate", "Deflate", "Chevron Up"}

    Friend Shared Function FriendlyName(ByVal l_Type As TextOverPath_PathType) As String
        Dim i As Integer = l_Type
        If i >= 0 AndAlso i <= l_PopularNames.GetUpperBound(0) Then Return l_PopularNames(i)
        If i >= 2000 Then Return "3D Shape " & (i - 1999)
        If i >= 1000 Then Return "Misc Shape " & (i - 999)
        Return "Shape " & i
    End Function
End Class

Public Class clsImageFilters
End Class

Public Class clsDynamicExtensions
End Class
