' Stand-in for the imaging engine PosIpCtl_2010: helper that writes/reads the simple public fields of
' an engine object as "Name=Value" text (used by the styles and paint brush classes).
Imports System.Reflection

Friend Module MdlClassData

    Friend Function FieldsToString(ByVal l_Obj As Object, ByVal l_Separator As String) As String
        Dim l_Parts As New List(Of String)
        For Each l_Field As FieldInfo In l_Obj.GetType().GetFields(BindingFlags.Instance Or BindingFlags.Public)
            Dim l_Value As Object = l_Field.GetValue(l_Obj)
            If TypeOf l_Value Is Color Then
                l_Parts.Add(l_Field.Name & "=" & CType(l_Value, Color).ToArgb())
            ElseIf l_Value IsNot Nothing AndAlso (l_Field.FieldType.IsPrimitive OrElse l_Field.FieldType.IsEnum OrElse l_Field.FieldType Is GetType(String)) Then
                l_Parts.Add(l_Field.Name & "=" & Convert.ToString(IIf(l_Field.FieldType.IsEnum, CLng(l_Value), l_Value), Globalization.CultureInfo.InvariantCulture))
            End If
        Next
        Return String.Join(l_Separator, l_Parts)
    End Function

    ''' <summary>
    ''' Sets the fields named in the text; unknown names and bad values are skipped. Returns the
    ''' entries it did not use (e.g. nested objects), by name.
    ''' </summary>
    Friend Function FieldsFromString(ByVal l_Obj As Object, ByVal l_Text As String, ByVal l_Separator As String) As Dictionary(Of String, String)
        Dim l_Rest As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        If l_Text Is Nothing Then Return l_Rest
        For Each l_Entry As String In l_Text.Split({l_Separator}, StringSplitOptions.RemoveEmptyEntries)
            Dim l_Pos As Integer = l_Entry.IndexOf("="c)
            If l_Pos <= 0 Then Continue For
            Dim l_Name As String = l_Entry.Substring(0, l_Pos).Trim, l_Value As String = l_Entry.Substring(l_Pos + 1)
            Dim l_Field As FieldInfo = l_Obj.GetType().GetField(l_Name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.IgnoreCase)
            Try
                If l_Field Is Nothing Then
                    l_Rest(l_Name) = l_Value
                ElseIf l_Field.FieldType Is GetType(Color) Then
                    l_Field.SetValue(l_Obj, Color.FromArgb(CInt(l_Value)))
                ElseIf l_Field.FieldType.IsEnum Then
                    l_Field.SetValue(l_Obj, [Enum].ToObject(l_Field.FieldType, CLng(l_Value)))
                ElseIf l_Field.FieldType.IsPrimitive OrElse l_Field.FieldType Is GetType(String) Then
                    l_Field.SetValue(l_Obj, Convert.ChangeType(l_Value, l_Field.FieldType, Globalization.CultureInfo.InvariantCulture))
                Else
                    l_Rest(l_Name) = l_Value
                End If
            Catch ex As Exception
                Debug.WriteLine("Skipped " & l_Name & ": " & ex.Message)
            End Try
        Next
        Return l_Rest
    End Function

End Module
