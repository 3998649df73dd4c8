''' <summary>
''' Edits an element's CSS style string ("name: value; name: value"): parse it, set or remove
''' properties, and write it back. Property names are matched regardless of case; the order is kept.
''' </summary>
Public Class StyleGenerator

    Private l_Styles As New Specialized.OrderedDictionary(StringComparer.OrdinalIgnoreCase)

    Public Sub ParseStyleString(ByVal l_StyleString As String)
        l_Styles.Clear()
        If l_StyleString Is Nothing Then Exit Sub
        For Each l_Declaration As String In Split(l_StyleString, ";")
            Dim l_Pos As Integer = InStr(l_Declaration, ":")
            If l_Pos > 1 Then SetStyle(Left(l_Declaration, l_Pos - 1), Mid(l_Declaration, l_Pos + 1))
        Next
    End Sub

    Public Sub RemoveStyle(ByVal l_Name As String)
        l_Styles.Remove(Trim(l_Name))
    End Sub

    Public Sub SetStyle(ByVal l_Name As String, ByVal l_Value As String)
        l_Styles(Trim(l_Name)) = Trim(l_Value)
    End Sub

    Public Function GetStyleString() As String
        Dim l_Result As String = ""
        For Each l_Entry As DictionaryEntry In l_Styles
            l_Result &= l_Entry.Key & ": " & l_Entry.Value & "; "
        Next
        Return Trim(l_Result)
    End Function

End Class
