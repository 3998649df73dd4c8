Imports System.Threading
Imports Photo_Pos_Pro_3
Imports PosIpCtl_2010
Imports Telerik.WinControls.UI.Docking

''' <summary>
''' Runs the program for the tests: one UI thread with a message loop for all of them, the program
''' started there as Sub Main starts it, test images opened through FrmMain, and modal dialogs
''' (message boxes, input boxes, the program's own dialogs) answered so that a test never blocks.
''' </summary>
Public Module TestProgram
    Private l_Marshal As Control
    Private ReadOnly l_RunEnded As New AutoResetEvent(False)
    ' Exceptions the program's event handlers threw on the UI thread (WinForms reports them there).
    Private ReadOnly l_UIErrors As New List(Of Exception)

    ''' <summary>Runs the action on the UI thread and passes its exception on.</summary>
    Public Sub OnUI(ByVal l_Action As Action)
        ' Application.Exit (the program's EndProgram) ends a run of the loop; the next run is on the
        ' same thread, where Mono sends its quit message.
        If l_Marshal Is Nothing Then
            Dim l_Ready As New ManualResetEvent(False)
            Dim l_Thread As New Thread(Sub()
                                           AddHandler Application.ThreadException, Sub(s, e) l_UIErrors.Add(e.Exception)
                                           l_Marshal = New Control
                                           l_Marshal.CreateControl()
                                           Dim l_Handle As IntPtr = l_Marshal.Handle
                                           l_Ready.Set()
                                           Do
                                               Application.Run()
                                               l_RunEnded.Set()
                                           Loop
                                       End Sub)
            l_Thread.IsBackground = True
            l_Thread.SetApartmentState(ApartmentState.STA)
            l_Thread.Start()
            l_Ready.WaitOne()
        End If
        Dim l_Error As Exception = Nothing
        l_UIErrors.Clear()
        l_Marshal.Invoke(Sub()
                             Try
                                 l_Action()
                             Catch ex As Exception
                                 l_Error = ex
                             End Try
                         End Sub)
        If l_Error Is Nothing And l_UIErrors.Count > 0 Then l_Error = l_UIErrors(0)
        If l_Error IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(l_Error).Throw()
    End Sub

    ''' <summary>Waits until the program has ended its message loop (Application.Exit).</summary>
    Public Function WaitForProgramEnd() As Boolean
        Return l_RunEnded.WaitOne(30000)
    End Function

    ''' <summary>Lets the program handle its events and timers until the condition holds (up to 30 s); returns whether it held.</summary>
    Public Function PumpUntil(ByVal l_Condition As Func(Of Boolean), Optional ByVal l_Seconds As Integer = 30) As Boolean
        Dim l_End As Date = Now.AddSeconds(l_Seconds)
        Do
            Application.DoEvents()
            If l_Condition() Then Return True
            Thread.Sleep(5)
        Loop While Now < l_End
        Return l_Condition()
    End Function

    ''' <summary>The program's main window, started once as Sub Main starts it, and shown.</summary>
    Public Function MainForm() As FrmMain
        If PPPMainEditorFrm Is Nothing OrElse PPPMainEditorFrm.IsDisposed Then
            Answering(DialogResult.Cancel, Sub()
                                               InitProgram()
                                               PPPMainEditorFrm.Show()
                                               ' The start's timers: the command line's files and the tip of the day.
                                               PumpUntil(Function() Not PPPMainEditorFrm.TimerCommandLine.Enabled AndAlso Not PPPMainEditorFrm.TimerTipOfTheDay.Enabled)
                                           End Sub)
        End If
        Return PPPMainEditorFrm
    End Function

    ''' <summary>Writes a test image of one colour and returns its path.</summary>
    Public Function MakeImageFile(ByVal l_Color As Color, Optional ByVal l_Ext As String = ".png", Optional ByVal l_Width As Integer = 40, Optional ByVal l_Height As Integer = 30) As String
        Dim l_Path As String = IO.Path.Combine(IO.Path.GetTempPath(), "ppptest_" & Guid.NewGuid.ToString("N") & l_Ext)
        Using l_Bmp As New Bitmap(l_Width, l_Height)
            Using g As Graphics = Graphics.FromImage(l_Bmp)
                g.Clear(l_Color)
            End Using
            Dim l_Format As Imaging.ImageFormat = Imaging.ImageFormat.Png
            If l_Ext = ".jpg" Then l_Format = Imaging.ImageFormat.Jpeg
            If l_Ext = ".bmp" Then l_Format = Imaging.ImageFormat.Bmp
            l_Bmp.Save(l_Path, l_Format)
        End Using
        Return l_Path
    End Function

    ''' <summary>
    ''' Opens an image file through FrmMain.OpenImageFromFile and waits until its document is the
    ''' active one and shown; returns that document's imager.
    ''' </summary>
    Public Function OpenImage(ByVal l_Path As String) As CtlPPPImager
        Dim l_Main As FrmMain = MainForm()
        l_Main.OpenImageFromFile(l_Path, True)
        Return WaitForActiveImage(Function(i) i.InEditFilePath = l_Path)
    End Function

    ''' <summary>
    ''' Whether the documents are shown: the dock has taken every new window into a tab, and the
    ''' one-shot timers that show a document (select its tab, take its image as the active one, set
    ''' its view) have run.
    ''' </summary>
    Private Function DocumentsShown() As Boolean
        Dim l_Main As FrmMain = PPPMainEditorFrm
        Return Not (Application.OpenForms.Cast(Of Form).Any(Function(f) f.IsMdiChild) Or l_Main.TimerSelectLastAddedImageTab.Enabled Or l_Main.Timer_ActiveWindowChanged.Enabled Or l_Main.TimerSetFrmImageScreenView.Enabled)
    End Function

    ''' <summary>Waits (up to 30 s) until the documents are shown.</summary>
    Public Sub WaitForDocumentsShown()
        PumpUntil(AddressOf DocumentsShown)
    End Sub

    ''' <summary>Waits (up to 30 s) until the documents are shown and the active imager meets the condition; returns it, or Nothing.</summary>
    Public Function WaitForActiveImage(ByVal l_Condition As Func(Of CtlPPPImager, Boolean)) As CtlPPPImager
        Dim l_Imager As CtlPPPImager = Nothing
        PumpUntil(Function()
                      l_Imager = PPPMainEditorFrm.ActiveCtlPPPImage
                      Return DocumentsShown() AndAlso l_Imager IsNot Nothing AndAlso l_Condition(l_Imager)
                  End Function)
        Return If(l_Imager IsNot Nothing AndAlso l_Condition(l_Imager), l_Imager, Nothing)
    End Function

    ''' <summary>
    ''' Closes every image document as its tab's Close command does, answering No to the save prompt,
    ''' so the next test starts with none.
    ''' </summary>
    Public Sub CloseAllImages()
        Dim l_Dock As RadDock = CType(MainForm.Controls("RadDock1"), RadDock)
        Dim l_Close As Reflection.MethodInfo = GetType(RadDock).GetMethod("CloseWindow", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each l_Window As DockWindow In l_Dock.DockWindows.Cast(Of DockWindow).ToList
            If l_Window.Name.ToLower.Contains("frmimage") Then Answering(DialogResult.No, Sub() l_Close.Invoke(l_Dock, {l_Window}))
        Next
        PumpUntil(Function() Not Application.OpenForms.OfType(Of FrmImage).Any())
        WaitForDocumentsShown()
    End Sub

    ''' <summary>
    ''' Runs the action while every modal dialog that opens is answered with l_Answer (an input box
    ''' gets l_InputText first, then l_Before runs on the dialog). Returns the texts the dialogs showed.
    ''' </summary>
    Public Function Answering(ByVal l_Answer As DialogResult, ByVal l_Action As Action, Optional ByVal l_InputText As String = Nothing, Optional ByVal l_Before As Action(Of Form) = Nothing) As List(Of String)
        Dim l_Texts As New List(Of String)
        Dim l_Timer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler l_Timer.Tick, Sub()
                                     For Each l_Form As Form In Application.OpenForms.Cast(Of Form).ToList
                                         If l_Form.Modal AndAlso l_Form.Visible Then
                                             l_Texts.Add(DialogText(l_Form))
                                             If l_InputText IsNot Nothing Then
                                                 For Each l_Box As TextBox In AllControls(l_Form).OfType(Of TextBox)
                                                     l_Box.Text = l_InputText
                                                 Next
                                             End If
                                             If l_Before IsNot Nothing Then l_Before(l_Form)
                                             l_Form.DialogResult = l_Answer
                                         End If
                                     Next
                                 End Sub
        l_Timer.Start()
        Try
            l_Action()
        Finally
            l_Timer.Dispose()
        End Try
        Return l_Texts
    End Function

    Private Function DialogText(ByVal l_Form As Form) As String
        Dim l_Text As String = l_Form.Text
        ' Mono's message box draws its text itself and keeps it in a private field.
        Dim l_Field As Reflection.FieldInfo = l_Form.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If l_Field IsNot Nothing Then l_Text &= ": " & CStr(l_Field.GetValue(l_Form))
        For Each l_Control As Control In AllControls(l_Form)
            If TypeOf l_Control Is Label Then l_Text &= " " & l_Control.Text
        Next
        Return l_Text
    End Function

    ''' <summary>Every control on the parent, nested ones included.</summary>
    Public Function AllControls(ByVal l_Parent As Control) As List(Of Control)
        Dim l_List As New List(Of Control)
        For Each l_Control As Control In l_Parent.Controls
            l_List.Add(l_Control)
            l_List.AddRange(AllControls(l_Control))
        Next
        Return l_List
    End Function
End Module
