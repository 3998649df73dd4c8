' Stand-in for the imaging engine PosIpCtl_2010: classes ClsShellRelateds (file open dialog) and
' ClsWinShellRelateds (shows a file's properties and EXIF data).

Public Class ClsShellRelateds

    ''' <summary>
    ''' Lets the user pick image file(s) starting in l_InitDir. Returns the chosen paths, or Nothing
    ''' on Cancel.
    ''' </summary>
    Public Function FileOpenWithPreview(ByVal l_InitDir As String, ByVal l_MultiSelect As Boolean, ByVal l_FilterType As FileOpenDialogWP_GraphicFilterType,
                                        Optional ByVal l_PreviewSize As Integer = 10, Optional ByVal l_Title As String = "") As String()
        Using l_Dlg As New OpenFileDialog
            l_Dlg.Multiselect = l_MultiSelect
            If l_InitDir <> "" AndAlso IO.Directory.Exists(l_InitDir) Then l_Dlg.InitialDirectory = l_InitDir
            l_Dlg.Filter = "Images (*.bmp;*.png;*.jpg;*.jpeg;*.gif;*.tif)|*.bmp;*.png;*.jpg;*.jpeg;*.gif;*.tif|All files (*.*)|*.*"
            If l_Title <> "" Then l_Dlg.Title = l_Title
            If l_Dlg.ShowDialog() <> DialogResult.OK Then Return Nothing
            Return l_Dlg.FileNames
        End Using
    End Function

End Class

Public Class ClsWinShellRelateds

    ''' <summary>
    ''' Shows the file's properties (size, dates, image size and resolution) and its EXIF data.
    ''' </summary>
    Public Sub New(ByVal l_FilePath As String, ByVal l_OwnerHandle As IntPtr)
        If Not IO.File.Exists(l_FilePath) Then Exit Sub
        Dim l_Info As New IO.FileInfo(l_FilePath)
        Dim l_Text As String = "File: " & l_Info.Name & vbCrLf & "Folder: " & l_Info.DirectoryName & vbCrLf &
            "Size: " & Format(l_Info.Length / 1024, "#,##0.0") & " KB" & vbCrLf &
            "Created: " & l_Info.CreationTime & vbCrLf & "Modified: " & l_Info.LastWriteTime
        Try
            Using l_Img As Image = Image.FromFile(l_FilePath)
                l_Text &= vbCrLf & "Image: " & l_Img.Width & " x " & l_Img.Height & " pixels, " & l_Img.HorizontalResolution & " DPI, " & l_Img.PixelFormat.ToString
                Dim l_Exif As String = ClsEXIFs_Fns.GetEXIFSummary(l_Img)
                If l_Exif <> "" Then l_Text &= vbCrLf & vbCrLf & "EXIF:" & vbCrLf & l_Exif
            End Using
        Catch ex As Exception
            l_Text &= vbCrLf & "(Not a readable image: " & ex.Message & ")"
        End Try
        MsgBox(l_Text, MsgBoxStyle.Information, "File Information")
    End Sub

End Class
