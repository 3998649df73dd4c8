''' <summary>
''' Shows the open images one at a time, flattened, on a borderless full-screen window. Right,
''' Down, Page Down and Space go to the next image, Left, Up and Page Up to the previous one (both
''' wrap around); Esc or a click closes the preview.
''' </summary>
Public Class FrmFullScreenPreview
    Dim l_ImageForms As New List(Of FrmImage)
    Dim l_CurIndex As Integer = 0

    ''' <summary>
    ''' Any entry that is not an image window (the home screen, for example) is skipped. The preview
    ''' starts at the active image, or at the first one when the active window is not an image.
    ''' </summary>
    Public Sub FullScreenPreview(ByVal l_Forms() As Object, ByVal l_ActiveForm As Form)
        For Each l_Frm As Object In l_Forms
            If TypeOf l_Frm Is FrmImage Then l_ImageForms.Add(CType(l_Frm, FrmImage))
        Next
        If l_ImageForms.Count = 0 Then Exit Sub
        l_CurIndex = Math.Max(0, l_ImageForms.IndexOf(TryCast(l_ActiveForm, FrmImage)))
        ShowCurrentImage()
        ' The window covers the whole screen the image is on, with or without a window manager.
        Me.Bounds = Screen.FromControl(l_ImageForms(l_CurIndex)).Bounds
        Me.ShowDialog()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The flattened view is a new bitmap each time, so the one shown before is released.
    ''' </summary>
    Private Sub ShowCurrentImage()
        Dim l_PrevImage As Image = PicImage.Image
        PicImage.Image = l_ImageForms(l_CurIndex).CtlPPPImager1.GetEntireImageFlatView()
        If l_PrevImage IsNot Nothing Then l_PrevImage.Dispose()
        Me.Text = l_ImageForms(l_CurIndex).Text
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case keyData
            Case Keys.Escape
                Me.Close()
            Case Keys.Right, Keys.Down, Keys.PageDown, Keys.Space
                l_CurIndex = (l_CurIndex + 1) Mod l_ImageForms.Count
                ShowCurrentImage()
            Case Keys.Left, Keys.Up, Keys.PageUp
                l_CurIndex = (l_CurIndex + l_ImageForms.Count - 1) Mod l_ImageForms.Count
                ShowCurrentImage()
            Case Else
                Return MyBase.ProcessCmdKey(msg, keyData)
        End Select
        Return True
    End Function

    Private Sub PicImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicImage.Click
        Me.Close()
    End Sub

End Class
