''' <summary>
''' Searches the program server's free image stock and opens the chosen image, either as a new
''' image window or, when asked for, as a new layer of the active image. The server answers a
''' search with one image address per line.
''' </summary>
Public Class FrmDownloadPXBimage
    Dim ParentFrmMain As FrmMain
    Dim l_AsNewLayer As Boolean = False

    ''' <summary>
    ''' Shows the search window over the editor. With AsNewLayer (and an open image) the chosen
    ''' image becomes a new layer of the active image instead of a new image window.
    ''' </summary>
    Public Sub SearchPXBstock(ByVal l_ParentFrmMain As FrmMain, ByVal AsNewLayer As Boolean)
        ParentFrmMain = l_ParentFrmMain
        l_AsNewLayer = AsNewLayer
        Me.ShowDialog(l_ParentFrmMain)
        Me.Dispose()
    End Sub

    Private Sub BtnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSearch.Click
        LstResults.Items.Clear()
        BtnOpen.Enabled = False
        ' RUN_URL_GET gives Nothing (asked for here) when the server cannot be reached; an empty
        ' answer means no match.
        Dim l_Reply As String = RUN_URL_GET(ProductRootURL.LinkURL & "/PhotoPosPro_FreePhotoEditor_v3/cgi-bin/PXBStock/SearchImages.aspx?SearchWords=" & Uri.EscapeDataString(Trim(TxtSearch.Text)), Nothing)
        If l_Reply Is Nothing Then
            MsgBox("The free image stock could not be reached. Please check your internet connection and that the software is allowed through your firewall.")
            Exit Sub
        End If
        For Each l_Line As String In Split(Replace(l_Reply, vbCr, ""), vbLf)
            If LCase(Trim(l_Line)).StartsWith("http") Then LstResults.Items.Add(Trim(l_Line))
        Next
        If LstResults.Items.Count = 0 Then MsgBox("No images were found for """ & Trim(TxtSearch.Text) & """.")
    End Sub

    Private Sub LstResults_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LstResults.SelectedIndexChanged
        BtnOpen.Enabled = LstResults.SelectedItem IsNot Nothing
        If BtnOpen.Enabled Then PicPreview.LoadAsync(LstResults.SelectedItem)
    End Sub

    Private Sub BtnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOpen.Click, LstResults.DoubleClick
        If LstResults.SelectedItem Is Nothing Then Exit Sub
        Dim l_URL As String = LstResults.SelectedItem
        If l_AsNewLayer And ParentFrmMain.ActiveCtlPPPImage IsNot Nothing Then
            Dim l_FilePath As String = ParentFrmMain.DownloadURLToTempFile(l_URL)
            If l_FilePath <> "" Then ParentFrmMain.ActiveCtlPPPImage.CreateNewLayer(l_FilePath)
        Else
            ParentFrmMain.LoadImageFromURL(l_URL, True)
        End If
        Me.Close()
    End Sub

End Class
