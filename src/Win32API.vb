Imports System.Reflection

''' <summary>
''' The clipboard viewer chain FrmMain joins (SetClipboardViewer, SendMessage, WM_DRAWCLIPBOARD,
''' WM_CHANGECBCHAIN), kept inside the program so it runs where user32 is not to be had: a timer
''' watches the clipboard and, when its content changes, sends WM_DRAWCLIPBOARD to the registered
''' viewer window's WndProc, which passes it down the chain as under Windows.
''' </summary>
Public Module Win32API

    Public Const WM_DRAWCLIPBOARD As Integer = &H308
    Public Const WM_CHANGECBCHAIN As Integer = &H30D

    ' The first window of the chain (kept as the control, so a recreated handle still gets the
    ' messages); each window keeps the next one itself.
    Private l_Viewer As Control
    Private WithEvents TimerClipboardWatch As Timer
    Private l_LastClipboardSignature As String = ""

    ''' <summary>
    ''' Puts hWndNewViewer at the head of the chain and returns the previous head (the window it
    ''' must pass the chain messages to).
    ''' </summary>
    Public Function SetClipboardViewer(ByVal hWndNewViewer As IntPtr) As IntPtr
        Dim l_NextViewer As IntPtr = IntPtr.Zero
        If l_Viewer IsNot Nothing AndAlso Not l_Viewer.IsDisposed Then l_NextViewer = l_Viewer.Handle
        l_Viewer = Control.FromHandle(hWndNewViewer)
        If TimerClipboardWatch Is Nothing Then
            TimerClipboardWatch = New Timer
            TimerClipboardWatch.Interval = 700
            TimerClipboardWatch.Enabled = True
        End If
        Return l_NextViewer
    End Function

    ''' <summary>
    ''' Delivers the message to the WndProc of the program window with handle hWnd at once and
    ''' returns its result; windows of other programs and IntPtr.Zero are skipped.
    ''' </summary>
    Public Function SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
        Dim l_Control As Control = Control.FromHandle(hWnd)
        If l_Control Is Nothing Then Return IntPtr.Zero
        Dim l_Args() As Object = {Message.Create(hWnd, wMsg, wParam, lParam)}
        GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(l_Control, l_Args)
        Return CType(l_Args(0), Message).Result
    End Function

    Private Sub TimerClipboardWatch_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerClipboardWatch.Tick
        Dim l_Signature As String = ClipboardSignature()
        If l_Signature <> l_LastClipboardSignature Then
            l_LastClipboardSignature = l_Signature
            If l_Viewer IsNot Nothing AndAlso Not l_Viewer.IsDisposed Then SendMessage(l_Viewer.Handle, WM_DRAWCLIPBOARD, IntPtr.Zero, IntPtr.Zero)
        End If
    End Sub

    ''' <summary>
    ''' The clipboard's formats, text and bitmap size in one string; the last one seen while the
    ''' clipboard cannot be read.
    ''' </summary>
    Private Function ClipboardSignature() As String
        Try
            Dim l_Data As IDataObject = Clipboard.GetDataObject()
            If l_Data Is Nothing Then Return ""
            Dim l_Signature As String = Join(l_Data.GetFormats(), ",")
            If l_Data.GetDataPresent(DataFormats.Text) Then l_Signature &= "|" & CStr(l_Data.GetData(DataFormats.Text))
            If l_Data.GetDataPresent(DataFormats.Bitmap) Then
                Dim l_Image As Image = TryCast(l_Data.GetData(DataFormats.Bitmap), Image)
                If l_Image IsNot Nothing Then l_Signature &= "|" & l_Image.Width & "x" & l_Image.Height : l_Image.Dispose()
            End If
            Return l_Signature
        Catch ex As Exception
            Return l_LastClipboardSignature
        End Try
    End Function

End Module
