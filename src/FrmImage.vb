''' <summary>
''' One image document: the imager fills the window, an optional freeware banner and the status
''' strip sit below it. FrmMain creates it (OpenImageFromFile) as an MDI child, which the dock shows
''' as a document tab.
''' </summary>
Public Class FrmImage

    ''' <summary>
    ''' The main editor takes this window's imager as the active one and hooks its panels and
    ''' pickers to it. A window hosted in a dock tab is no MDI child and gets no Activated; it
    ''' becomes visible when its tab is selected, so that counts as activation too. Nothing is
    ''' hooked while the program shuts down.
    ''' </summary>
    Private Sub FrmImage_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated, Me.VisibleChanged
        If PPPMainEditorFrm Is Nothing OrElse Not Me.Visible OrElse PPPMainEditorFrm.ContinueShutDown Then Exit Sub
        PPPMainEditorFrm.pActiveImgFrm = Me
        PPPMainEditorFrm.ActiveCtlPPPImage = CtlPPPImager1
        PPPMainEditorFrm.ChiledFormActivated()
    End Sub

    ''' <summary>
    ''' The freeware banner strip. It stays hidden until InitBanner is given the address of a banner
    ''' image, and hides itself again when that image cannot be loaded.
    ''' </summary>
    Public Class CtlBanner
        Inherits PictureBox

        Public Sub New()
            SizeMode = PictureBoxSizeMode.Zoom
        End Sub

        Public Sub InitBanner(ByVal l_BannerURL As String)
            Visible = True
            LoadAsync(l_BannerURL)
        End Sub

        Protected Overrides Sub OnLoadCompleted(ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
            If e.Error IsNot Nothing Then Visible = False
            MyBase.OnLoadCompleted(e)
        End Sub
    End Class

End Class
