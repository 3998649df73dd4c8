' Stand-in for the engine control CtlHistoryManage: lists the hooked image's history steps (oldest first, the current
' one selected) with Undo / Redo; picking a step undoes or redoes up to it.
Public Class CtlHistoryManage
    Inherits UserControl

    Private l_Imager As CtlPPPImager
    Private l_ToolTip As New System.Windows.Forms.ToolTip
    ' A minimum size: Mono's list box fails to select an item while it is zero-sized (a hidden panel).
    Private WithEvents LstSteps As New ListBox With {.MinimumSize = New Size(20, 40)}
    Private WithEvents BtnUndo As New Button
    Private WithEvents BtnRedo As New Button
    Private l_Filling As Boolean

    Public Sub New()
        LstSteps.Dock = DockStyle.Fill
        LstSteps.IntegralHeight = False
        Dim l_Buttons As New FlowLayoutPanel
        l_Buttons.Dock = DockStyle.Bottom
        l_Buttons.Height = 30
        BtnUndo.Text = "Undo" : BtnUndo.Width = 60
        BtnRedo.Text = "Redo" : BtnRedo.Width = 60
        l_Buttons.Controls.Add(BtnUndo)
        l_Buttons.Controls.Add(BtnRedo)
        Me.Controls.Add(LstSteps)
        Me.Controls.Add(l_Buttons)
        RefreshSteps()
    End Sub

    Public Sub HookToPPPImgCtl(ByVal l_CtlPPPImager As CtlPPPImager)
        l_Imager = l_CtlPPPImager
        BtnUndo.Enabled = (l_Imager IsNot Nothing)
        BtnRedo.Enabled = (l_Imager IsNot Nothing)
        RefreshSteps()
    End Sub

    ' The main form forwards the image's RefreshUndoRedoButtons event here.
    Public Sub ActiveHistoryPPPImgCtl_RefreshUndoRedoButtons(ByVal HistoryCanUndo As Boolean, ByVal HistoryCanRedo As Boolean, ByVal HistoryUndoActionDescription As String, ByVal HistoryRedoActionDescription As String)
        RefreshSteps()
        BtnUndo.Enabled = HistoryCanUndo
        BtnRedo.Enabled = HistoryCanRedo
        l_ToolTip.SetToolTip(BtnUndo, "Undo " & HistoryUndoActionDescription)
        l_ToolTip.SetToolTip(BtnRedo, "Redo " & HistoryRedoActionDescription)
    End Sub

    Private Sub RefreshSteps()
        l_Filling = True
        LstSteps.Items.Clear()
        If l_Imager IsNot Nothing Then
            LstSteps.Items.AddRange(l_Imager.HistoryStepsNames)
            If ActiveStep() < LstSteps.Items.Count Then LstSteps.SelectedIndex = ActiveStep()
        End If
        l_Filling = False
    End Sub

    Private Function ActiveStep() As Integer
        Return l_Imager.HistoryActiveStep
    End Function

    Private Sub BtnUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUndo.Click
        If l_Imager IsNot Nothing Then l_Imager.HistoryUndo(True)
    End Sub

    Private Sub BtnRedo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRedo.Click
        If l_Imager IsNot Nothing Then l_Imager.HistoryRedo(True)
    End Sub

    Private Sub LstSteps_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LstSteps.SelectedIndexChanged
        If l_Filling Or l_Imager Is Nothing Or LstSteps.SelectedIndex < 0 Then Exit Sub
        Dim l_Target As Integer = LstSteps.SelectedIndex
        Do While ActiveStep() <> l_Target
            Dim l_Was As Integer = ActiveStep()
            If l_Was > l_Target Then l_Imager.HistoryUndo(True) Else l_Imager.HistoryRedo(True)
            If ActiveStep() = l_Was Then Exit Do
        Loop
        RefreshSteps()
    End Sub

End Class
