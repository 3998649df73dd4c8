' Stand-in for the program's web server (the product site, which cannot be had): a small HTTP server
' on this machine answering the requests the program builds: the server API (start-up log, server
' variables, free save key: always refused), template categories, tips, the free image stock (a few
' generated images, searched by their words), banners, the message rotator's texts, and a plain page
' for every link the program opens in a browser. It sells and grants nothing.
Imports System.Drawing.Imaging
Imports System.Threading

Namespace PPPWebServer

    Public Module MdlServerMain
        ''' <summary>Starts the server on the address given (default http://127.0.0.1:8765/) until the process is ended.</summary>
        Public Sub Main(ByVal l_Args() As String)
            Dim l_Server As New ClsPPPWebServer
            l_Server.Start(IIf(l_Args.Length > 0, l_Args(0), "http://127.0.0.1:8765/"))
            Console.WriteLine("Serving " & l_Server.RootURL & " (Ctrl+C ends it)")
            Thread.Sleep(Timeout.Infinite)
        End Sub
    End Module

    Public Class ClsPPPWebServer
        Private l_Listener As HttpListener
        Public RootURL As String = ""
        ''' <summary>One line per start-up log call: time, machine id and program version.</summary>
        Public ReadOnly StartLog As New List(Of String)

        ''' <summary>The answer to GetPPP3_ServerVars: freeware, the local key check left in force (Alv = -1), all premium features off.</summary>
        Public ReadOnly ServerVars As New Dictionary(Of String, String) From {
            {"Alv", "-1"}, {"Trm", "0"}, {"PremiumContentSubscriptionIsValid", "0"}, {"PPP3_FreewareMinVer", "0"},
            {"Freeware_MaxSaveWiHe", "1024"}, {"Freeware_ShowResizeAndSaveBtn", "1"}, {"Freeware_ShowDonateButton", "1"},
            {"FreewareEnable_Leveler", "0"}, {"FreewareEnable_MagicEraser", "0"}, {"FreewareEnable_CamouflageBrush", "0"},
            {"FreewareEnable_Curves", "0"}, {"FreewareEnable_CustomShapes", "0"}, {"FreewareEnable_MagicSelectionBrush", "0"},
            {"FreewareEnable_ProEffects", "0"}, {"FreewareEnable_RetouchMask", "0"}, {"FreewareEnable_FunctionModeRunOnMask", "0"},
            {"FreewareEnable_GroupLayers", "0"}, {"FreewareEnable_CommandActionsEnabled", "0"},
            {"AdsTimeGap", "10"}, {"BannersTimeGap", "30"}, {"EnablePopUpsMacAdrr", "0"}}

        ''' <summary>Template categories (web type 1): name and template folder.</summary>
        Private ReadOnly l_TemplateCategories() As String = {"Collages", "Effects", "Frames", "Calendars", "Greeting Cards"}
        Private ReadOnly l_Tips() As String = {
            "Press F12 to preview all open images full screen; Esc returns to the editor.",
            "Ctrl+V pastes the clipboard as a new image and Ctrl+F pastes it into the current image.",
            "View > Units switches the rulers between pixels, inches and centimeters.",
            "Every change is kept in the History panel: Ctrl+Z undoes it and Ctrl+Y redoes it.",
            "The Home page lists your recent files; click one to open it again."}
        ''' <summary>The free image stock: the words of each image; the first word is its colour.</summary>
        Private ReadOnly l_Stock() As String = {"red apple fruit", "blue sky clouds", "green forest trees", "yellow sunflower field", "orange sunset beach", "purple flower garden", "gray city street"}
        Private ReadOnly l_Banners() As String = {"Upgrade to Premium: all tools, no limits", "Free templates: collages, frames and cards", "Tutorials: learn a new trick every day"}
        Private ReadOnly l_Messages() As String = {"Tip: Ctrl+T shows the image at its actual size.", "New templates are waiting in File > New.", "Premium removes the save size limit."}
        Private l_BannerCounter As Integer = 0

        Public Sub Start(ByVal l_Prefix As String)
            If Not l_Prefix.EndsWith("/") Then l_Prefix &= "/"
            RootURL = l_Prefix.TrimEnd("/"c)
            l_Listener = New HttpListener
            l_Listener.Prefixes.Add(l_Prefix)
            l_Listener.Start()
            Dim l_Thread As New Thread(AddressOf ListenLoop) With {.IsBackground = True}
            l_Thread.Start()
        End Sub

        Public Sub [Stop]()
            Try
                l_Listener.Close()
            Catch ex As Exception
            End Try
        End Sub

        Private Sub ListenLoop()
            While l_Listener.IsListening
                Try
                    Dim l_Ctx As HttpListenerContext = l_Listener.GetContext()
                    ThreadPool.QueueUserWorkItem(Sub() Answer(l_Ctx))
                Catch ex As Exception
                    Exit While
                End Try
            End While
        End Sub

        Private Sub Answer(ByVal l_Ctx As HttpListenerContext)
            Dim l_Query As Specialized.NameValueCollection = l_Ctx.Request.QueryString
            Dim l_Path As String = LCase(l_Ctx.Request.Url.AbsolutePath)
            Dim l_Type As String = "text/plain; charset=utf-8"
            Dim l_Body() As Byte
            Try
                If l_Path.EndsWith("/ppp3_bs/photoposproapi1.aspx") Then
                    l_Body = Text(ApiCall(l_Query("FuncName"), "" & l_Query("FuncParam1"), "" & l_Query("FuncParam2")))
                ElseIf l_Path.EndsWith("/getpppwebtypesubcategories.aspx") Then
                    ' Web type 1 is the templates; no other type has entries here.
                    l_Body = Text(IIf(l_Query("WebType") = "1", String.Join(vbCrLf, l_TemplateCategories.Select(Function(c) c & "|" & c)), ""))
                ElseIf l_Path.EndsWith("/tipoftheday/gettip.aspx") Then
                    Dim l_Id As Integer = CInt(Val(l_Query("TipID")))
                    Dim l_Index As Integer = (((l_Id - 1) Mod l_Tips.Length) + l_Tips.Length) Mod l_Tips.Length
                    l_Type = "text/html; charset=utf-8"
                    l_Body = Text("<html><body style='font-family: Tahoma;'><b>Tip " & (l_Index + 1) & " of " & l_Tips.Length & "</b><p>" & WebUtility.HtmlEncode(l_Tips(l_Index)) & "</p></body></html>")
                ElseIf l_Path.EndsWith("/pxbstock/searchimages.aspx") Then
                    l_Body = Text(String.Join(vbCrLf, SearchStock("" & l_Query("SearchWords")).Select(Function(s) StockURL(s))))
                ElseIf l_Path.EndsWith("/pxbstock/browser.aspx") Then
                    ' The home page's stock block: each image is a link the home page opens in the editor.
                    l_Type = "text/html; charset=utf-8"
                    l_Body = Text("<html><body>" & String.Join("", SearchStock("" & l_Query("SearchWords")).Select(Function(s) "<a href='" & StockURL(s) & "'><img src='" & StockURL(s) & "' width='160' title='" & s & "' /></a> ")) & "</body></html>")
                ElseIf l_Path.Contains("/pxbstock/images/") And l_Path.EndsWith(".png") Then
                    Dim l_Words As String = Replace(IO.Path.GetFileNameWithoutExtension(l_Path), "-", " ")
                    If Not l_Stock.Contains(l_Words) Then Throw New FileNotFoundException(l_Path)
                    l_Type = "image/png"
                    l_Body = Picture(320, 240, Color.FromName(Split(l_Words)(0)), l_Words)
                ElseIf l_Path.EndsWith("/ppp3banners/getbanners1.aspx") Then
                    l_Type = "image/png"
                    l_Body = Picture(468, 60, Color.SteelBlue, l_Banners(Interlocked.Increment(l_BannerCounter) Mod l_Banners.Length))
                ElseIf l_Path.EndsWith("/torbenixmessages/getmessage.aspx") Then
                    ' Premium users (PremiumType other than 0) get no messages.
                    l_Body = Text(IIf(Val(l_Query("PremiumType")) = 0, l_Messages(((CInt(Val(l_Query("AdId"))) Mod l_Messages.Length) + l_Messages.Length) Mod l_Messages.Length), ""))
                ElseIf l_Path = "/" Or l_Path.EndsWith(".asp") Or l_Path.EndsWith(".aspx") Or l_Path.EndsWith("/help") Then
                    l_Type = "text/html; charset=utf-8"
                    l_Body = Text(Page(l_Ctx.Request.Url.AbsolutePath, l_Query))
                Else
                    Throw New FileNotFoundException(l_Path)
                End If
            Catch ex As FileNotFoundException
                l_Ctx.Response.StatusCode = 404
                l_Body = Text("Not found")
            End Try
            Try
                l_Ctx.Response.ContentType = l_Type
                l_Ctx.Response.ContentLength64 = l_Body.Length
                l_Ctx.Response.OutputStream.Write(l_Body, 0, l_Body.Length)
                l_Ctx.Response.Close()
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>The server API of the program (PhotoPosProAPI1.aspx); FuncParam1 is the machine id.</summary>
        Private Function ApiCall(ByVal l_FuncName As String, ByVal l_Mac As String, ByVal l_Param2 As String) As String
            Select Case LCase(l_FuncName)
                Case "logppp3"
                    Dim l_Line As String = Now.ToString("yyyy-MM-dd HH:mm:ss") & " start " & l_Mac & " v" & l_Param2
                    SyncLock StartLog
                        StartLog.Add(l_Line)
                    End SyncLock
                    Console.WriteLine(l_Line)
                    Return "OK"
                Case "getppp3_servervars"
                    Return String.Join(vbCrLf, ServerVars.Select(Function(v) v.Key & "=" & v.Value))
                Case "freesaveusingsavekey"
                    ' No save key is ever issued here, so every key is refused.
                    Return "The save key """ & l_Param2 & """ is not valid for this computer."
                Case Else
                    Return "ERROR~Refused: " & l_FuncName
            End Select
        End Function

        ''' <summary>The stock images having every word of the search (all of them for no words).</summary>
        Private Function SearchStock(ByVal l_Search As String) As List(Of String)
            Dim l_Words() As String = LCase(l_Search).Split({" "c, ","c, "+"c}, StringSplitOptions.RemoveEmptyEntries)
            Return l_Stock.Where(Function(s) l_Words.All(Function(w) Split(s).Contains(w))).ToList
        End Function

        Private Function StockURL(ByVal l_Words As String) As String
            Return RootURL & "/PhotoPosPro_FreePhotoEditor_v3/cgi-bin/PXBStock/Images/" & Replace(l_Words, " ", "-") & ".png"
        End Function

        ''' <summary>A page for a link opened in the browser: its name and the parameters it was given.</summary>
        Private Function Page(ByVal l_Path As String, ByVal l_Query As Specialized.NameValueCollection) As String
            Dim l_Html As String = "<html><head><title>" & WebUtility.HtmlEncode(l_Path) & "</title></head><body style='font-family: Tahoma;'><h2>" & WebUtility.HtmlEncode(l_Path) & "</h2><ul>"
            For Each l_Key As String In l_Query.AllKeys
                l_Html &= "<li>" & WebUtility.HtmlEncode(l_Key & " = " & l_Query(l_Key)) & "</li>"
            Next
            Return l_Html & "</ul><p>This local server stands in for the product site: it sells, registers and downloads nothing.</p></body></html>"
        End Function

        ''' <summary>A PNG of the size: a gradient from the colour to white with the caption in the middle.</summary>
        Private Function Picture(ByVal l_W As Integer, ByVal l_H As Integer, ByVal l_Color As Color, ByVal l_Caption As String) As Byte()
            Using l_Bmp As New Bitmap(l_W, l_H), l_G As Graphics = Graphics.FromImage(l_Bmp), l_Stream As New MemoryStream
                Using l_Brush As New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, l_W, l_H), l_Color, Color.White, 45.0F)
                    l_G.FillRectangle(l_Brush, 0, 0, l_W, l_H)
                End Using
                Using l_Font As New Font("Arial", 12, FontStyle.Bold)
                    l_G.DrawString(l_Caption, l_Font, Brushes.Black, New RectangleF(0, 0, l_W, l_H), New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center})
                End Using
                l_Bmp.Save(l_Stream, ImageFormat.Png)
                Return l_Stream.ToArray
            End Using
        End Function

        Private Function Text(ByVal l_Text As String) As Byte()
            Return System.Text.Encoding.UTF8.GetBytes(l_Text)
        End Function
    End Class

End Namespace
