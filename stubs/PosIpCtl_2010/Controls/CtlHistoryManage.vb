' Stand-in for the engine control CtlHistoryManage: lists the hooked image's history steps (oldest first, the current
' one selected) with Undo / Redo; picking a step undoes or redoes up to it.
Public Class CtlHistoryManage
    Inherits UserControl

    Private l_Imager As CtlPPPImager
    Private l_ToolTip As New System.Windows.Forms.ToolTip
    Private WithEvents LstSteps As New ListBox
    Private WithEvents BtnUndo As New Button
    Private WithEvents BtnRedo As New Button
    Private l_Filling As Boolean
    Private l_UndoText As String = "", l_RedoText As String = ""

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
        l_UndoText = "" : l_RedoText = ""
        BtnUndo.Enabled = (l_Imager IsNot Nothing)
        BtnRedo.Enabled = (l_Imager IsNot Nothing)
        RefreshSteps()
    End Sub

    ' The main form forwards the image's RefreshUndoRedoButtons event here.
    Public Sub ActiveHistoryPPPImgCtl_RefreshUndoRedoButtons(ByVal HistoryCanUndo As Boolean, ByVal HistoryCanRedo As Boolean, ByVal HistoryUndoActionDescription As String, ByVal HistoryRedoActionDescription As String)
        l_UndoText = If(HistoryCanUndo, HistoryUndoActionDescription, "")
        l_RedoText = If(HistoryCanRedo, HistoryRedoActionDescription, "")
        RefreshSteps()
        BtnUndo.Enabled = HistoryCanUndo
        BtnRedo.Enabled = HistoryCanRedo
        l_ToolTip.SetToolTip(BtnUndo, "Undo " & HistoryUndoActionDescription)
        l_ToolTip.SetToolTip(BtnRedo, "Redo " & HistoryRedoActionDescription)
    End Sub

    ' The step list comes from the imager's HistoryStepsNames / HistoryActiveStep (late-bound); without them only the
    ' next undo and redo steps are listed.
    Private Sub RefreshSteps()
        l_Filling = True
        LstSteps.Items.Clear()
        If l_Imager IsNot Nothing Then
            Try
                Dim l_Obj As Object = l_Imager
                LstSteps.Items.AddRange(CType(l_Obj.HistoryStepsNames, String()))
                If ActiveStep() < LstSteps.Items.Count Then LstSteps.SelectedIndex = ActiveStep()
            Catch ex As MissingMemberException
                LstSteps.Items.Clear()
                If l_UndoText <> "" Then LstSteps.Items.Add("Undo: " & l_UndoText)
                If l_RedoText <> "" Then LstSteps.Items.Add("Redo: " & l_RedoText)
            End Try
        End If
        l_Filling = False
    End Sub

    Private Function ActiveStep() As Integer
        Dim l_Obj As Object = l_Imager
        Return CInt(l_Obj.HistoryActiveStep)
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
        Try
            Do While ActiveStep() <> l_Target
                Dim l_Was As Integer = ActiveStep()
                If l_Was > l_Target Then l_Imager.HistoryUndo(True) Else l_Imager.HistoryRedo(True)
                If ActiveStep() = l_Was Then Exit Do
            Loop
        Catch ex As MissingMemberException
            If LstSteps.SelectedItem.ToString.StartsWith("Undo") Then l_Imager.HistoryUndo(True) Else l_Imager.HistoryRedo(True)
        End Try
        RefreshSteps()
    End Sub

End Class
