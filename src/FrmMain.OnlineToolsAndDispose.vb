' Opens three web pages from menu clicks by passing each link's LinkURL to Process.Start, and on
' disposal releases the designer component container before the base form disposes itself.
Partial Public Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private Sub MenuGetPerfectPhotoAI_Click(sender As Object, e As EventArgs) Handles MenuGetPerfectPhotoAI.Click
        Process.Start(GetPerfectPhotoAIURL.LinkURL)
    End Sub

    Private Sub MenuPhotoPosSnap_Click(sender As Object, e As EventArgs) Handles MenuPhotoPosSnap.Click
        Process.Start(PhotoPosSnapURL.LinkURL)
    End Sub

    Private Sub MenuOnlinePhotoCrop_Click(sender As Object, e As EventArgs) Handles MenuOnlinePhotoCrop.Click
        Process.Start(OnlinePhotoCrop.LinkURL)
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose, not when disposing is False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form still disposes if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
