' Stand-in for the engine control CtlCustFileDlg: OpenImageFileDialog wraps an OpenFileDialog for image files, starting
' in (and updating) the caller's last folder; the folder is also kept under the caller's settings key.
Public Class CtlCustFileDlg
    Inherits UserControl

    Public Function OpenImageFileDialog(ByRef l_LastPath As String, ByVal l_Preview As Boolean, ByVal l_FilterIndex As Integer, ByVal l_MaxRecent As Integer, ByVal l_SettingsKey As String) As String
        Using l_Dlg As New OpenFileDialog
            l_Dlg.Filter = "Image files|*.bmp;*.png;*.jpg;*.jpeg;*.gif;*.tif;*.tiff;*.ico|All files|*.*"
            l_Dlg.FilterIndex = l_FilterIndex + 1
            If l_LastPath = "" And l_SettingsKey <> "" Then l_LastPath = GetSetting(l_SettingsKey, "CtlCustFileDlg", "LastPath", "")
            If l_LastPath <> "" AndAlso IO.Directory.Exists(l_LastPath) Then l_Dlg.InitialDirectory = l_LastPath
            If l_Dlg.ShowDialog() <> DialogResult.OK Then Return ""
            l_LastPath = IO.Path.GetDirectoryName(l_Dlg.FileName)
            If l_SettingsKey <> "" Then SaveSetting(l_SettingsKey, "CtlCustFileDlg", "LastPath", l_LastPath)
            Return l_Dlg.FileName
        End Using
    End Function

End Class
