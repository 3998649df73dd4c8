Imports Photo_Pos_Pro_3
Imports Telerik.WinControls.UI.Docking
Imports Xunit

''' <summary>The start sequence and the shutdown's settings round trip (issue: the program starts).</summary>
Public Class StartTests

    <Fact>
    Public Sub StartShowsTheMenusThePanelsAndTheHomePage()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 Dim l_Dock As RadDock = CType(l_Main.Controls("RadDock1"), RadDock)
                 Assert.NotNull(l_Dock)
                 Dim l_Names As List(Of String) = l_Dock.DockWindows.Cast(Of DockWindow).Select(Function(w) w.Name).ToList
                 Assert.Contains("FrmHomeScreen~!~DockContainer", l_Names)
                 For Each l_Panel As String In {"ToolStylePicker", "ToolHistory", "ToolLayers", "ToolCommandsScript"}
                     Assert.Contains(l_Panel, l_Names)
                 Next
                 Assert.Same(l_Main.MainMenu1, l_Main.MainMenuStrip)
                 Assert.True(l_Main.MenuFile.Items.Count > 10)
                 Assert.NotNull(l_Main.CtlLayersManage1)
             End Sub)
    End Sub

    <Fact>
    Public Sub ExitSavesTheWindowStateAndTheNextStartReadsItBack()
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 l_Main.WindowState = FormWindowState.Normal
                 l_Main.Bounds = New Rectangle(40, 50, 900, 640)
                 Pump(200)
                 Answering(DialogResult.Yes, Sub() l_Main.MenuEndProgram.PerformClick())
                 Assert.True(l_Main.IsDisposed)
             End Sub)
        Assert.True(WaitForProgramEnd())
        OnUI(Sub()
                 Dim l_Main As FrmMain = MainForm()
                 Assert.Equal(New Size(900, 640), l_Main.Size)
             End Sub)
    End Sub

End Class
