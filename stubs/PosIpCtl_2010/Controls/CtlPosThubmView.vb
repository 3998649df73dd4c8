' Stand-in for the engine control CtlPosThubmView: PreviewFile makes a thumbnail (at most 256 pixels, aspect kept) of an
' image file (opened as the imager opens it) in PrviewImageBmp, and shows it.
Public Class CtlPosThubmView
    Inherits PictureBox

    Public Property PrviewImageBmp As Bitmap

    Public Sub PreviewFile(ByVal l_FilePath As String, ByVal l_Owner As Object, ByVal l_KeepAspect As Boolean)
        PrviewImageBmp = Nothing
        Me.SizeMode = PictureBoxSizeMode.Zoom
        Try
            Using l_Imager As New CtlPPPImager, l_Full As Bitmap = If(l_Imager.OpenImageFile(l_FilePath), l_Imager.GetEntireImageFlatView, Nothing)
                If l_Full Is Nothing Then Exit Try
                Dim l_Scale As Double = Math.Min(1, 256 / Math.Max(l_Full.Width, l_Full.Height))
                Dim l_Wi As Integer = Math.Max(1, CInt(l_Full.Width * l_Scale))
                Dim l_He As Integer = Math.Max(1, CInt(l_Full.Height * l_Scale))
                If Not l_KeepAspect Then l_Wi = Math.Max(l_Wi, l_He) : l_He = l_Wi
                PrviewImageBmp = New Bitmap(l_Full, l_Wi, l_He)
            End Using
        Catch ex As Exception
            PrviewImageBmp = Nothing
        End Try
        Me.Image = PrviewImageBmp
    End Sub

End Class
