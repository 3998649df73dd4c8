' Stand-in for the imaging engine PosIpCtl_2010: class ClsEXIFs_Fns (reads and writes EXIF tags
' through System.Drawing property items).
Imports System.Drawing.Imaging
Imports System.Runtime.Serialization

Public Class ClsEXIFs_Fns

    ' Tag id and display name of the EXIF fields shown in a summary.
    Private Shared ReadOnly l_Tags As New Dictionary(Of Integer, String) From {
        {&H10F, "Camera Maker"}, {&H110, "Camera Model"}, {&H9003, "Date Taken"}, {&H132, "Date Modified"},
        {&H829A, "Exposure Time"}, {&H829D, "F-Number"}, {&H8827, "ISO Speed"}, {&H920A, "Focal Length (mm)"},
        {&H112, "Orientation"}, {&H13B, "Artist"}, {&H8298, "Copyright"}, {&H131, "Software"}}

    ''' <summary>
    ''' One "Name: value" line per EXIF field the image holds; "" if none.
    ''' </summary>
    Public Shared Function GetEXIFSummary(ByVal l_Img As Image) As String
        Dim l_Lines As New List(Of String)
        For Each l_Tag In l_Tags
            Dim l_Value As String = GetEXIFValue(l_Img, l_Tag.Key)
            If l_Value <> "" Then l_Lines.Add(l_Tag.Value & ": " & l_Value)
        Next
        Return String.Join(vbCrLf, l_Lines)
    End Function

    ''' <summary>
    ''' The value of an EXIF tag as text (ASCII, short, long or rational types); "" if absent.
    ''' </summary>
    Public Shared Function GetEXIFValue(ByVal l_Img As Image, ByVal l_TagID As Integer) As String
        If l_Img Is Nothing OrElse Not l_Img.PropertyIdList.Contains(l_TagID) Then Return ""
        Dim l_Item As PropertyItem = l_Img.GetPropertyItem(l_TagID)
        If l_Item.Value Is Nothing OrElse l_Item.Len = 0 Then Return ""
        Select Case l_Item.Type
            Case 2 : Return Text.Encoding.ASCII.GetString(l_Item.Value).TrimEnd(ChrW(0)).Trim
            Case 3 : Return BitConverter.ToUInt16(l_Item.Value, 0).ToString
            Case 4, 9 : Return BitConverter.ToInt32(l_Item.Value, 0).ToString
            Case 5, 10
                Dim l_Num As Long = BitConverter.ToInt32(l_Item.Value, 0), l_Den As Long = BitConverter.ToInt32(l_Item.Value, 4)
                If l_Den = 0 Then Return l_Num.ToString
                If l_Num < l_Den AndAlso l_Num > 0 AndAlso l_Den Mod l_Num = 0 Then Return "1/" & l_Den \ l_Num
                Return Math.Round(l_Num / l_Den, 2).ToString
            Case Else : Return ""
        End Select
    End Function

    ''' <summary>
    ''' Writes an ASCII EXIF tag (e.g. &amp;H131 Software) into the image; it is kept when the image
    ''' is saved as JPEG or TIFF.
    ''' </summary>
    Public Shared Sub SetEXIFText(ByVal l_Img As Image, ByVal l_TagID As Integer, ByVal l_Text As String)
        If l_Img Is Nothing Then Exit Sub
        Dim l_Item As PropertyItem = FormatterServices.GetUninitializedObject(GetType(PropertyItem))
        l_Item.Id = l_TagID
        l_Item.Type = 2
        l_Item.Value = Text.Encoding.ASCII.GetBytes(l_Text & ChrW(0))
        l_Item.Len = l_Item.Value.Length
        Try
            l_Img.SetPropertyItem(l_Item)
        Catch ex As Exception
            Debug.WriteLine("EXIF not written: " & ex.Message)
        End Try
    End Sub

End Class
