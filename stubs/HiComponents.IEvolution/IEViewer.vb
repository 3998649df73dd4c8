' Stand-in for the HiComponents IEvolution image viewer: the home page reads only the EXIF orientation
' (tag &H112) of a recent file, which System.Drawing reads here.
Public Class IEViewer
    Implements IDisposable

    Public ReadOnly Property Image As New IEImage

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class

Public Class IEImage
    Public ReadOnly Property IOParams As New IOParams

    Public Sub LoadImageInfo(ByVal FilePath As String)
        IOParams.EXIF_Orientation = IOParams.EXIFOrientation.OR_None
        Try
            Using l_Img As System.Drawing.Image = System.Drawing.Image.FromFile(FilePath)
                If l_Img.PropertyIdList.Contains(&H112) Then IOParams.EXIF_Orientation = CType(l_Img.GetPropertyItem(&H112).Value(0), IOParams.EXIFOrientation)
            End Using
        Catch ex As Exception
        End Try
    End Sub
End Class

Public Class IOParams
    ' The values are the EXIF orientation numbers the home page's comments give for each name.
    Public Enum EXIFOrientation
        OR_None = 0
        OR_MirrorHorizontal2 = 3
        OR_MirrorVertical = 6
        OR_MirrorHorizontalAndRotate270CW = 8
        OR_MirrorVerticalAndRotate90CW = 8
    End Enum

    Public Property EXIF_Orientation As EXIFOrientation
End Class
