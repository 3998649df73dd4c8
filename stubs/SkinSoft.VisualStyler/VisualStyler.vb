' Stand-in for the SkinSoft VisualStyler skinning library: the program only asks it to leave some
' controls out of the skin, and no skin is applied here, so there is nothing to exclude them from.
Namespace SkinSoft.VisualStyler
    Public NotInheritable Class VisualStyler
        Public Shared Sub ApplyExcludeTag(ByVal target As Object, ByVal exclude As Boolean)
        End Sub
    End Class
End Namespace
