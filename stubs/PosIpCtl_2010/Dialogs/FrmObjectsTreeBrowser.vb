' Stand-in for the engine dialog FrmObjectsTreeBrowser: a tree of the folders and image files under the application's
' data folder; BrowsePPPCloudObjectsDir returns the picked file ("" when cancelled) and SelectedImageInfo describes it.
Public Class FrmObjectsTreeBrowser
    Inherits DlgPosSmallForm

    Public Class ClsPPPWebItem
        Public PPPWebItemForPremiumOnly As Boolean
    End Class

    Public Class ClsSelectedImageInfo
        Public OptionalRelatedPPPWebItem As New ClsPPPWebItem
    End Class

    Public SelectedImageInfo As New ClsSelectedImageInfo

    Private WithEvents TreeObjects As New TreeView
    Private PicPreview As New PictureBox
    Private Shared ReadOnly l_ImageExt() As String = {".bmp", ".png", ".jpg", ".jpeg", ".gif", ".tif", ".tiff"}
    ' The picked file: Mono's TreeView drops its SelectedNode once the dialog has closed.
    Private l_PickedFile As String = ""

    Public Sub New()
        MyBase.New()
        TreeObjects.Size = New Size(260, 320)
        PicPreview.Size = New Size(200, 200)
        PicPreview.SizeMode = PictureBoxSizeMode.Zoom
        PicPreview.BorderStyle = BorderStyle.FixedSingle
        TblFields.Controls.Add(TreeObjects)
        TblFields.Controls.Add(PicPreview)
    End Sub

    ' l_CategoryID and l_RootURL name the online library of the engine; only the local library is browsed here.
    Public Function BrowsePPPCloudObjectsDir(ByVal l_CategoryID As Integer, ByVal l_RootURL As String, ByVal l_Caption As String) As String
        Me.Text = l_Caption
        SelectedImageInfo = New ClsSelectedImageInfo
        l_PickedFile = ""
        TreeObjects.Nodes.Clear()
        ' The system's own separators, so that the picked path opens as an image under Mono too.
        Dim l_Root As String = MdlMain.AppDataRoot.Replace("\", IO.Path.DirectorySeparatorChar)
        If l_Root <> "" AndAlso IO.Directory.Exists(l_Root) Then
            Dim l_Node As TreeNode = TreeObjects.Nodes.Add(l_Root, IO.Path.GetFileName(l_Root.TrimEnd("\"c, "/"c)))
            FillNode(l_Node, l_Root, 0)
            l_Node.Expand()
        End If
        If Me.ShowDialog() <> DialogResult.OK OrElse Not IO.File.Exists(l_PickedFile) Then Return ""
        Return l_PickedFile
    End Function

    Private Sub FillNode(ByVal l_Node As TreeNode, ByVal l_Dir As String, ByVal l_Depth As Integer)
        Try
            If l_Depth < 4 Then
                For Each l_Sub As String In IO.Directory.GetDirectories(l_Dir)
                    FillNode(l_Node.Nodes.Add(l_Sub, IO.Path.GetFileName(l_Sub)), l_Sub, l_Depth + 1)
                Next
            End If
            For Each l_File As String In IO.Directory.GetFiles(l_Dir)
                If l_ImageExt.Contains(IO.Path.GetExtension(l_File).ToLower) Then l_Node.Nodes.Add(l_File, IO.Path.GetFileName(l_File))
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TreeObjects_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeObjects.AfterSelect
        If PicPreview.Image IsNot Nothing Then PicPreview.Image.Dispose()
        PicPreview.Image = Nothing
        l_PickedFile = e.Node.Name
        If Not IO.File.Exists(e.Node.Name) Then Exit Sub
        Try
            Using l_Img As Image = Image.FromFile(e.Node.Name)
                PicPreview.Image = New Bitmap(l_Img)
            End Using
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TreeObjects_NodeMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeObjects.NodeMouseDoubleClick
        If IO.File.Exists(e.Node.Name) Then l_PickedFile = e.Node.Name : Me.DialogResult = DialogResult.OK
    End Sub

End Class
