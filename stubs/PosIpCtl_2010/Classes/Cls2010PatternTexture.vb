' Stand-in for the imaging engine PosIpCtl_2010: class Cls2010PatternTexture (a tile texture image).

Public Class Cls2010PatternTexture

    Public TextureFilePath As String = ""
    Public TextureBitmap As Bitmap

    ''' <summary>
    ''' The texture image: the bitmap held, else the one loaded from TextureFilePath; Nothing if none.
    ''' </summary>
    Friend Function GetTextureBitmap() As Bitmap
        If TextureBitmap Is Nothing AndAlso TextureFilePath <> "" AndAlso IO.File.Exists(TextureFilePath) Then
            Try
                TextureBitmap = New Bitmap(New IO.MemoryStream(IO.File.ReadAllBytes(TextureFilePath)))
            Catch ex As Exception
                Debug.WriteLine("Texture not loaded: " & ex.Message)
            End Try
        End If
        Return TextureBitmap
    End Function

    Public Sub ClonePattenTextureTo(ByRef l_Target As Cls2010PatternTexture)
        If l_Target Is Nothing Then l_Target = New Cls2010PatternTexture
        l_Target.TextureFilePath = TextureFilePath
        l_Target.TextureBitmap = If(TextureBitmap Is Nothing, Nothing, CType(TextureBitmap.Clone(), Bitmap))
    End Sub

End Class
