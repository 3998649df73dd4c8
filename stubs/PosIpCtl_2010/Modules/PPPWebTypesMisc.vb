' Stand-in for the imaging engine PosIpCtl_2010: module PPPWebTypesMisc (web content lists of the
' product site). Each call is one plain HTTP GET; no answer gives Nothing.
Imports System.IO
Imports System.Net

Public Module PPPWebTypesMisc

    Public Enum PPPWebType
        PPWTT_Podklady = 1
    End Enum

    ''' <summary>
    ''' The text of a web item (e.g. a paint brush definition); "" when it cannot be read.
    ''' </summary>
    Public Function GetPPPWebItemResorceInfoString(ByVal l_ItemURL As String, ByVal l_RootURL As String) As String
        Dim l_Url As String = IIf(LCase(l_ItemURL).StartsWith("http"), l_ItemURL, l_RootURL & "/" & l_ItemURL)
        Dim l_Text As String = HttpGetText(l_Url)
        Return IIf(l_Text Is Nothing, "", l_Text)
    End Function

    ''' <summary>
    ''' The sub-categories of a web content type. The site answers one "name|value" line per entry.
    ''' </summary>
    Public Function GetPPPWebTypeSubCategories(ByVal l_Type As PPPWebType, ByVal l_RootURL As String) As List(Of ClsVObjDataField)
        If l_RootURL = "" Then Return Nothing
        Dim l_Text As String = HttpGetText(l_RootURL & "/PPP3_BS/GetPPPWebTypeSubCategories.aspx?WebType=" & CInt(l_Type))
        If l_Text Is Nothing Then Return Nothing
        Dim l_List As New List(Of ClsVObjDataField)
        For Each l_Line As String In l_Text.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Dim l_Parts() As String = l_Line.Split("|"c)
            If l_Parts.Length >= 2 AndAlso l_Parts(0).Trim <> "" Then l_List.Add(New ClsVObjDataField(l_Parts(0).Trim, l_Parts(1).Trim))
        Next
        Return l_List
    End Function

    Private Function HttpGetText(ByVal l_Url As String) As String
        Try
            Dim l_Request As HttpWebRequest = WebRequest.Create(l_Url)
            l_Request.Timeout = 3000
            Using l_Response As WebResponse = l_Request.GetResponse(), l_Reader As New StreamReader(l_Response.GetResponseStream())
                Return l_Reader.ReadToEnd()
            End Using
        Catch ex As Exception
            Debug.WriteLine("Web request failed: " & l_Url & ": " & ex.Message)
            Return Nothing
        End Try
    End Function

End Module
