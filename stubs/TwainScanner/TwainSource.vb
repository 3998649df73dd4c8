' Stand-in for a TWAIN scanner device and its source manager: one source, "Test Page Scanner", which
' "scans" a letter-size test page (colour and grey scales, the source name, the time) at the asked
' resolution, so the program's acquire code runs on a machine without a scanner.
Imports System.Drawing.Drawing2D

Public Class TwainSource

    Public Shared ReadOnly Property SourceNames As String()
        Get
            Return {"Test Page Scanner"}
        End Get
    End Property

    ''' <summary>The source manager's choice dialog; returns the chosen source, or "" on Cancel.</summary>
    Public Shared Function SelectSource(ByVal l_Owner As IWin32Window, ByVal l_Current As String) As String
        Using l_Dlg As New Form With {.Text = "Select Source", .FormBorderStyle = FormBorderStyle.FixedDialog, .ClientSize = New Size(260, 150), .StartPosition = FormStartPosition.CenterParent, .MinimizeBox = False, .MaximizeBox = False}
            Dim l_List As New ListBox With {.Bounds = New Rectangle(8, 8, 244, 100)}
            l_List.Items.AddRange(SourceNames)
            l_List.SelectedIndex = Math.Max(0, Array.IndexOf(SourceNames, l_Current))
            Dim l_Ok As New Button With {.Text = "Select", .DialogResult = DialogResult.OK, .Bounds = New Rectangle(96, 116, 75, 26)}
            Dim l_Cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Bounds = New Rectangle(177, 116, 75, 26)}
            l_Dlg.Controls.AddRange({l_List, l_Ok, l_Cancel})
            l_Dlg.AcceptButton = l_Ok : l_Dlg.CancelButton = l_Cancel
            If l_Dlg.ShowDialog(l_Owner) <> DialogResult.OK OrElse l_List.SelectedItem Is Nothing Then Return ""
            Return l_List.SelectedItem.ToString
        End Using
    End Function

    ''' <summary>Scans one page of 8.5 x 11 inches at l_Dpi; Nothing for an unknown source or resolution.</summary>
    Public Shared Function Acquire(ByVal l_SourceName As String, ByVal l_Dpi As Integer) As Bitmap
        If Array.IndexOf(SourceNames, l_SourceName) < 0 Or l_Dpi < 10 Or l_Dpi > 600 Then Return Nothing
        Dim l_Page As New Bitmap(CInt(8.5 * l_Dpi), 11 * l_Dpi)
        l_Page.SetResolution(l_Dpi, l_Dpi)
        Dim l_Band As Integer = l_Page.Height \ 8
        Using g As Graphics = Graphics.FromImage(l_Page)
            g.Clear(Color.White)
            Using l_Hues As New LinearGradientBrush(New Point(0, 0), New Point(l_Page.Width, 0), Color.Red, Color.Blue)
                l_Hues.InterpolationColors = New ColorBlend With {.Colors = {Color.Red, Color.Yellow, Color.Lime, Color.Cyan, Color.Blue, Color.Magenta}, .Positions = {0, 0.2F, 0.4F, 0.6F, 0.8F, 1}}
                g.FillRectangle(l_Hues, 0, l_Band, l_Page.Width, l_Band)
            End Using
            For l_Step As Integer = 0 To 9
                Using l_Grey As New SolidBrush(Color.FromArgb(l_Step * 255 \ 9, l_Step * 255 \ 9, l_Step * 255 \ 9))
                    g.FillRectangle(l_Grey, l_Step * l_Page.Width \ 10, 3 * l_Band, l_Page.Width \ 10 + 1, l_Band)
                End Using
            Next
            Using l_Font As New Font(FontFamily.GenericSansSerif, 14.0F * l_Dpi / 72, GraphicsUnit.Pixel)
                g.DrawString(l_SourceName & " - " & l_Dpi & " dpi - " & Now.ToString("yyyy-MM-dd HH:mm:ss"), l_Font, Brushes.Black, l_Dpi \ 2, 5 * l_Band)
            End Using
            g.DrawRectangle(Pens.Black, l_Dpi \ 4, l_Dpi \ 4, l_Page.Width - l_Dpi \ 2, l_Page.Height - l_Dpi \ 2)
        End Using
        Return l_Page
    End Function

End Class
