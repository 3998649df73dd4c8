' Builds the home screen as an HTML page inside a web browser control and turns clicks in that
' page into actions on the parent main form. BuildPage fills placeholders in a resource template
' with recent-file cards, a stock-image frame and a tip-of-the-day frame; with no server
' connection it strips those blocks instead. The Navigating handler intercepts links once the
' first document has completed: custom about: commands, file paths and image URLs go to the parent
' form, and other web links open outside the app. AfterLoadViewSettings runs after each load to
' unlock the page and hide its loading caption. LoadHomeScreen must supply the parent form before
' any link is clicked.
Imports Microsoft.VisualBasic.FileIO

Public Class FrmHomeScreen
    ''' <summary>
    ''' Stays False until the first document completes, so the initial DocumentText navigation is
    ''' never cancelled by the Navigating handler.
    ''' </summary>
    Dim docComplete As Boolean = False
    Dim ParentFrmMain As FrmMain
    ''' <summary>
    ''' Tip counter read from application settings in BuildPage and shared with NextTip and PrevTip.
    ''' </summary>
    Dim CurTipID As Long = 0

    ''' <summary>
    ''' The first call renders into the designer browser; later calls replace whatever control sits
    ''' at index 0 with a freshly built browser.
    ''' </summary>
    Public Sub LoadHomeScreen(ByRef l_ParentFrmMain As FrmMain)
        WebBrowser1.ScriptErrorsSuppressed = True
        ParentFrmMain = l_ParentFrmMain
        SkinSoft.VisualStyler.VisualStyler.ApplyExcludeTag(WebBrowser1, True)
        ' Before any load, Document is Nothing; the DocumentCompleted handler then calls
        ' AfterLoadViewSettings for this path.
        If WebBrowser1.Document Is Nothing Then
            WebBrowser1.DocumentText = BuildPage()
        Else
            Dim N_WebBrowser As New WebBrowser

            ' Index 0 is treated as the current browser, and AfterLoadViewSettings and the
            ' clear-recent handler read the same index.
            Dim L_OldCtl As Control = Me.Controls(0)
            Me.Controls.RemoveAt(0)
            ' The designer browser is detached but not disposed, since NextTip, PrevTip and the
            ' Handles clauses still reference it; later replacements are disposed.
            If L_OldCtl IsNot WebBrowser1 Then L_OldCtl.Dispose()
            Me.Controls.Add(N_WebBrowser)
            N_WebBrowser.Width = 800
            N_WebBrowser.Height = 800
            N_WebBrowser.Dock = DockStyle.Fill
            ' BringToFront moves the new browser to index 0 of Controls, where the other methods
            ' look for it.
            N_WebBrowser.BringToFront()
            N_WebBrowser.DocumentText = BuildPage()
            ' Pumps messages until the page is fully loaded, so the handlers attached below do not
            ' see this initial navigation.
            While N_WebBrowser.IsBusy Or N_WebBrowser.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While
            AddHandler N_WebBrowser.Navigating, AddressOf WebBrowser1_Navigating
            AddHandler N_WebBrowser.DocumentCompleted, AddressOf WebBrowser1_DocumentCompleted
            ' Called directly because DocumentCompleted for this load fired before the handler was
            ' attached.
            AfterLoadViewSettings()
        End If
    End Sub

    ''' <summary>
    ''' Returns the template with every placeholder filled or, when offline, with the stock and tip
    ''' blocks cut out.
    ''' </summary>
    Private Function BuildPage() As String
        Dim RetStr As String = My.Resources.PPPHomeScreen
        Dim I As Integer

        If PPPSettings.RecentFilesClc.Count > 0 Then
            Dim TStr As String = "<div id=" & Chr(34) & "DivRecentFiles" & Chr(34) & " style=" & Chr(34) & "display: inline;" & Chr(34) & ">" &
                                 "<div class=" & Chr(34) & "break1" & Chr(34) & ">" &
                                 "<table width=" & Chr(34) & "100%" & Chr(34) & " cellspacing-0 cellpadding=0>" &
                                 "<tr>" &
                                 "<td width=" & Chr(34) & "98%" & Chr(34) & ">Recent Files</td>" &
                                 "<td><a href=" & Chr(34) & "about:RecentFiles_Clear" & Chr(34) & ">" &
                                 "<span class=" & Chr(34) & "ThumbSpan1" & Chr(34) & " style=" & Chr(34) & "margin: 0px; padding: 3px; width: 14px;" & Chr(34) & ">&#x274C;</span></a></td>" &
                                 "</tr>" &
                                 "</table>" &
                                 "</div>" &
                                 "<hr />"
            ' The collection is read from Count down to 1, so the last entry's card comes first.
            For I = PPPSettings.RecentFilesClc.Count To 1 Step -1
                TStr &= CreateRecentFileBox(PPPSettings.RecentFilesClc(I))
            Next
            TStr &= "</div>"
            RetStr = Replace(RetStr, "~!~RecentFiles~!~", TStr)
        Else
            ' With no recent files, the placeholder is removed so no empty header shows.
            RetStr = Replace(RetStr, "~!~RecentFiles~!~", "")
        End If

        If Glbl_ServerConnectionEstablidhed Then
            ' The stock block's frame shows the server's image stock browser.
            RetStr = Replace(RetStr, "~ProductRootURL~", ProductRootURL.LinkURL)
            ' The stock frame shrinks as the recent list grows: 7 files give 420px, 3 give 620px,
            ' none give 870px.
            If PPPSettings.RecentFilesClc.Count > 6 Then
                RetStr = Replace(RetStr, "~FrameHeight~", "420px")
            ElseIf PPPSettings.RecentFilesClc.Count > 0 Then
                RetStr = Replace(RetStr, "~FrameHeight~", "620px")

            Else
                RetStr = Replace(RetStr, "~FrameHeight~", "870px")
            End If
            ' A missing setting yields "0"; the ID is bumped and saved on each build, so every
            ' page build shows the next tip.
            CurTipID = GetSetting(AppGlobalRegEntryKey, "Vars", "CurTipID", "0")
            CurTipID += 1
            SaveSetting(AppGlobalRegEntryKey, "Vars", "CurTipID", CurTipID)
            ' The iframe loads the tip page; Navigating lets URLs containing gettip.aspx through
            ' uncancelled.
            RetStr = Replace(RetStr, "~TipOfTheDay~", "<div id=" & Chr(34) & "DivTOD" & Chr(34) & " style=" & Chr(34) & "overflow: hidden;" & Chr(34) & "><iframe id=" & Chr(34) & "iframe1" & Chr(34) & " style=" & Chr(34) & "width: 750px; height: 610px; border: none; zoom: 0.67; -moz-transform: scale(0.72); -moz-transform-origin: 0 0;" & Chr(34) & " src=" & Chr(34) & ProductRootURL.LinkURL & "/PhotoPosPro_FreePhotoEditor_v3/cgi-bin/TipOfTheDay/GetTip.aspx?TipID=" & CurTipID & Chr(34) & "></iframe><!--<a href=" & Chr(34) & "PrevTip" & Chr(34) & " style=" & Chr(34) & "float: left;" & Chr(34) & "><< Previous</a><a href=" & Chr(34) & "NextTip" & Chr(34) & " style=" & Chr(34) & "float: right;" & Chr(34) & ">Next >></a>--></div>")
        Else
            ' Finds the id text, backs up to the nearest preceding "<div" and cuts to the first
            ' "</div>" after it. For example, a div starting at 100 whose close tag is at 180
            ' keeps characters 1 to 99 and resumes at 186, past the six characters of "</div>".
            Dim DivIndex As Integer = InStr(RetStr, "DivPixabaiBrowser")
            If DivIndex <> 0 Then
                Dim DivBeginIndex As Integer = InStrRev(RetStr, "<div", DivIndex)
                If DivBeginIndex > 0 Then
                    Dim DivEndIndex As Integer = InStr(DivBeginIndex, RetStr, "</div>")
                    If DivEndIndex > 0 Then
                        RetStr = Mid(RetStr, 1, DivBeginIndex - 1) & "<span style='font-size: 14px; font-family: Tahoma;'>In order to enjoy 1,000,000+ free image stock please make sure you have an internet connection and that Photo Pos Pro is enabled both on your antivirus/security pack and on windows firewall</span>" & Mid(RetStr, DivEndIndex + 6)
                    End If
                End If
            End If
            ' The same cut for the tip block, but nothing is put in its place.
            Dim DivIndex2 As Integer = InStr(RetStr, "DivTipOfTheDay")
            If DivIndex2 <> 0 Then
                Dim DivBeginIndex As Integer = InStrRev(RetStr, "<div", DivIndex2)
                If DivBeginIndex > 0 Then
                    Dim DivEndIndex As Integer = InStr(DivBeginIndex, RetStr, "</div>")
                    If DivEndIndex > 0 Then
                        RetStr = Mid(RetStr, 1, DivBeginIndex - 1) & Mid(RetStr, DivEndIndex + 6)
                    End If
                End If
            End If

        End If
        Return RetStr
    End Function

    ''' <summary>
    ''' Returns one linked card per recent entry: web URLs show the remote image, project files get
    ''' a rendered JPEG preview, and other local files are shown directly, rotated by their EXIF
    ''' orientation.
    ''' </summary>
    Private Function CreateRecentFileBox(ByVal l_FilePath As String) As String
        Dim RetStr As String = ""
        Dim IOrtn As Long = 0
        Dim l_AppendFileFormat As String
        ' Only local non-project files are opened to read their image info; web and project
        ' entries keep a rotation of 0.
        If Not (LCase(l_FilePath).StartsWith("http") Or LCase(l_FilePath).EndsWith("fpos")) Then
            Dim L_IEViewer As New HiComponents.IEvolution.IEViewer()
            L_IEViewer.Image.LoadImageInfo(l_FilePath)
            ' Orientation values not listed leave IOrtn at 0, and no rotate style is emitted.
            Select Case L_IEViewer.Image.IOParams.EXIF_Orientation
                Case HiComponents.IEvolution.IOParams.EXIFOrientation.OR_MirrorVertical '6
                    IOrtn = 90
                Case HiComponents.IEvolution.IOParams.EXIFOrientation.OR_MirrorHorizontalAndRotate270CW, HiComponents.IEvolution.IOParams.EXIFOrientation.OR_MirrorVerticalAndRotate90CW '8
                    IOrtn = -90
                Case HiComponents.IEvolution.IOParams.EXIFOrientation.OR_MirrorHorizontal2 '3
                    IOrtn = 180
                Case Else
            End Select
            L_IEViewer.Dispose()
            L_IEViewer = Nothing
        End If
        ' By default the thumbnail source is the file itself.
        l_AppendFileFormat = l_FilePath
        If LCase(l_FilePath).StartsWith("http") Then
            RetStr &= "<a href=" & Chr(34) & System.Net.WebUtility.HtmlEncode(l_FilePath) & Chr(34) & ">"
        Else
            If LCase(l_FilePath).EndsWith("fpos") Then
                Dim L_AppCtl As New PosIpCtl_2010.CtlPosThubmView
                L_AppCtl.PreviewFile(l_FilePath, Nothing, True)
                ' The preview goes to the app data folder under the file's name with the extension
                ' swapped, e.g. card.fpos becomes AppDataRoot\card.jpg.
                l_AppendFileFormat = PosIpCtl_2010.MdlMain.AppDataRoot & "\" & FileSystem.GetName(l_FilePath)
                l_AppendFileFormat = Replace(l_AppendFileFormat, ".fpos", ".jpg")
                If Not L_AppCtl.PrviewImageBmp Is Nothing Then L_AppCtl.PrviewImageBmp.Save(l_AppendFileFormat, Drawing.Imaging.ImageFormat.Jpeg)
                If Not L_AppCtl.PrviewImageBmp Is Nothing Then L_AppCtl.PrviewImageBmp.Dispose()
                L_AppCtl.Dispose()
                L_AppCtl = Nothing
                ' The link still opens the original project path, not the preview image.
                RetStr &= "<a href=" & Chr(34) & "about:Open_ImageFileFromPath" & System.Net.WebUtility.HtmlEncode(l_FilePath) & Chr(34) & ">"
            Else
                RetStr &= "<a href=" & Chr(34) & "about:Open_ImageFileFromPath" & System.Net.WebUtility.HtmlEncode(l_FilePath) & Chr(34) & ">"
            End If
        End If
        RetStr &= "<div class=" & Chr(34) & "card" & Chr(34) & ">"
        RetStr &= "<table style=" & Chr(34) & "height:100%; width:100%" & Chr(34) & ">"
        RetStr &= "<tr>"
        RetStr &= "<td align=" & Chr(34) & "center" & Chr(34) & "valign=" & Chr(34) & "middle" & Chr(34) & ">"
        If LCase(l_FilePath).StartsWith("http") Then
            RetStr &= "<img class=" & Chr(34) & "responsive" & Chr(34) & " src=" & Chr(34) & System.Net.WebUtility.HtmlEncode(l_FilePath) & Chr(34) & " />"
        Else
            ' The transform style is added only for a nonzero rotation, such as rotate(90deg).
            RetStr &= "<img class=" & Chr(34) & "responsive" & Chr(34) & IIf(IOrtn <> 0, " style=" & Chr(34) & "transform: rotate(" & IOrtn & "deg);" & Chr(34) & " ", "") & " src=" & Chr(34) & System.Net.WebUtility.HtmlEncode(l_AppendFileFormat) & Chr(34) & " />"
        End If
        RetStr &= "</td>"
        RetStr &= "</tr>"
        RetStr &= "</table>"

        ' Names up to 20 characters are shown whole; a 25-character name shows its first 20 plus
        ' "...". Encoding happens after truncation.
        RetStr &= "<span class=" & Chr(34) & "ThumbSpan" & Chr(34) & ">" & System.Net.WebUtility.HtmlEncode(CStr(IIf(Len(FileSystem.GetName(l_FilePath)) <= 20, FileSystem.GetName(l_FilePath), Mid(FileSystem.GetName(l_FilePath), 1, 20) & "..."))) & "</span>"
        RetStr &= "</div>"
        RetStr &= "</a>"
        Return RetStr
    End Function

    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        docComplete = True
        AfterLoadViewSettings()
    End Sub
    ''' <summary>
    ''' Removes pointer-events from the main div and hides the loading caption; any failure, such as
    ''' a missing element, is swallowed and leaves the page as loaded.
    ''' </summary>
    Public Sub AfterLoadViewSettings()
        Dim L_StyleGenerator As New StyleGenerator
        Try
            ' This local shadows the field, so the browser at index 0 is used even after
            ' LoadHomeScreen has replaced the designer one.
            Dim WebBrowser1 As WebBrowser = Me.Controls(0)
            L_StyleGenerator.ParseStyleString(WebBrowser1.Document.GetElementById("DivMainScreen").Style)
            L_StyleGenerator.RemoveStyle("pointer-events")
            WebBrowser1.Document.GetElementById("DivMainScreen").Style = L_StyleGenerator.GetStyleString
            L_StyleGenerator.ParseStyleString(WebBrowser1.Document.GetElementById("DivLoadingPixabaiCaption").Style)
            L_StyleGenerator.SetStyle("display", "none")
            WebBrowser1.Document.GetElementById("DivLoadingPixabaiCaption").Style = L_StyleGenerator.GetStyleString
        Catch ex As Exception

        End Try
    End Sub
    Private Sub WebBrowser1_Navigating(sender As Object, e As WebBrowserNavigatingEventArgs) Handles WebBrowser1.Navigating
        ' Until the first document completes, every navigation proceeds.
        If docComplete Then
            ' Web links ending in a listed image extension load into the editor; any other web
            ' link is started with the system's default handler.
            If LCase(e.Url.ToString).StartsWith("http") And Not LCase(e.Url.ToString).Contains("gettip.aspx") Then
                If LCase(e.Url.ToString).EndsWith(".jpg") Or LCase(e.Url.ToString).EndsWith(".jpeg") Or LCase(e.Url.ToString).EndsWith(".png") Or LCase(e.Url.ToString).EndsWith(".tiff") Or LCase(e.Url.ToString).EndsWith(".gif") Then
                    ParentFrmMain.LoadImageFromURL(e.Url.ToString, False)
                Else
                    Process.Start(e.Url.ToString)
                End If
            Else
                ' The tip iframe is the only navigation allowed to proceed after load; it exits
                ' before the cancel below.
                If LCase(e.Url.ToString).Contains("gettip.aspx") Then
                    e.Cancel = False
                    Exit Sub
                Else
                    If LCase(e.Url.ToString).StartsWith("file:///") Then
                        ParentFrmMain.OpenImageFromFile(Replace(Mid(e.Url.ToString, Len("file:///") + 1), "/", "\"), True)
                    ElseIf LCase(e.Url.ToString).StartsWith(LCase("about:Open_ImageFileFromPath")) Then
                        ' The path after this prefix is the one written into recent-file links by
                        ' CreateRecentFileBox.
                        ParentFrmMain.OpenImageFromFile(Replace(Mid(e.Url.ToString, Len("about:Open_ImageFileFromPath") + 1), "/", IO.Path.DirectorySeparatorChar), True)
                    Else
                        ' Commands match exactly and case-sensitively; unmatched about: URLs do
                        ' nothing and are simply cancelled.
                        Select Case e.Url.ToString
                            Case "about:Open_ImageFile"
                                ParentFrmMain.OpenImageFromFile_ViaFileOpenDialog()
                            Case "about:Open_DownloadFromWeb"
                                ParentFrmMain.OpenFromURLViaInterface()
                            Case "about:Open_PasteFromClipboard"
                                ParentFrmMain.CreateNewPasteBasedImageFile()
                            Case "about:RecentFiles_Clear"
                                ' After clearing, the block is hidden in place instead of
                                ' rebuilding the page.
                                If MsgBox("Are you sure you wish to clear the recent files list?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                    PPPSettings.RecentFilesClc.Clear()
                                    Dim L_StyleGenerator As New StyleGenerator
                                    Try
                                        Dim WebBrowser1 As WebBrowser = Me.Controls(0)
                                        L_StyleGenerator.ParseStyleString(WebBrowser1.Document.GetElementById("DivRecentFiles").Style)
                                        L_StyleGenerator.SetStyle("display", "none")
                                        WebBrowser1.Document.GetElementById("DivRecentFiles").Style = L_StyleGenerator.GetStyleString
                                    Catch ex As Exception

                                    End Try
                                End If
                            Case "about:NextTip"
                                NextTip()
                            Case "about:PrevTip"
                                PrevTip()
                            Case "about:CreateNew_BlankImage"
                                ParentFrmMain.CreateNewImageFile()
                            Case "about:CreateNew_Collages", "about:CreateNew_Effects", "about:CreateNew_Frames", "about:CreateNew_More"
                                ' The text after the first underscore is the template category,
                                ' e.g. "about:CreateNew_Collages" gives "Collages".
                                Dim TIndex As Long = InStr(e.Url.ToString, "_")
                                ParentFrmMain.CreateNewTemplateBasedImageFile(Mid(e.Url.ToString, TIndex + 1))
                        End Select
                    End If
                End If

            End If
            ' Every handled link is cancelled, so the home page stays displayed.
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Saves the new ID, so the next page build continues from here. A browser that shows no
    ''' page (Mono's) has no tip frame to move.
    ''' </summary>
    Private Sub NextTip()
        CurTipID += 1
        SaveSetting(AppGlobalRegEntryKey, "Vars", "CurTipID", CurTipID)
        If WebBrowser1.Document IsNot Nothing Then WebBrowser1.Document.GetElementById("iframe1").SetAttribute("src", ProductRootURL.LinkURL & "/PhotoPosPro_FreePhotoEditor_v3/cgi-bin/TipOfTheDay/GetTip.aspx?TipID=" & CurTipID)
    End Sub

    ''' <summary>
    ''' Mirrors NextTip with a decrement and has no lower bound, so the saved ID can reach 0 or go
    ''' below it.
    ''' </summary>
    Private Sub PrevTip()
        CurTipID -= 1
        SaveSetting(AppGlobalRegEntryKey, "Vars", "CurTipID", CurTipID)
        If WebBrowser1.Document IsNot Nothing Then WebBrowser1.Document.GetElementById("iframe1").SetAttribute("src", ProductRootURL.LinkURL & "/PhotoPosPro_FreePhotoEditor_v3/cgi-bin/TipOfTheDay/GetTip.aspx?TipID=" & CurTipID)
    End Sub
End Class
