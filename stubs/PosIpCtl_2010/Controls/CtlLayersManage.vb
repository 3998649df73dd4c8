' Stand-in for the engine control CtlLayersManage: lists the hooked image's layers (name and visibility check box, top
' layer first) with opacity, order, delete, new-layer, mask and effects commands.
Public Class CtlLayersManage
    Inherits UserControl

    Public Event CreateNewLayerFromImageFileClicked()
    Public Event CreateFromImageStockClicked()
    Public Event CreateLayerNewEmptyLayerClicked()
    Public Event CreateNewLayerCustomizedClicked()
    Public Event CreateLayerMaskButtonClicked()
    Public Event DeleteLayerMaskButtonClicked()
    Public Event EditEffect(ByVal l_Effect As VectorialEffectTypes)
    Public Event ObjectCommonPropertiesChanged(ByVal PropertyChange As ClsChangeObjectPropertiesActionCommand.ObjectPropertyType)

    Private WithEvents l_Imager As CtlPPPImager
    Private SplitMain As New SplitContainer
    ' A minimum size: Mono's list box fails to select an item while it is zero-sized (a hidden panel).
    Private WithEvents LstLayers As New CheckedListBox With {.MinimumSize = New Size(20, 40)}
    Private WithEvents LstEffects As New ListBox
    Private WithEvents SldOpacity As New TrackBar
    Private WithEvents ToolLayers As New ToolStrip
    Private l_Filling As Boolean

#Region "Properties"
    Public Property LayersListSplitterValue As Integer
        Get
            Return SplitMain.SplitterDistance
        End Get
        Set(ByVal value As Integer)
            value = Math.Min(value, SplitMain.Height - SplitMain.Panel2MinSize - SplitMain.SplitterWidth)
            If value > SplitMain.Panel1MinSize And value < SplitMain.Height - SplitMain.Panel2MinSize Then SplitMain.SplitterDistance = value
        End Set
    End Property

    ' Height of the opacity slider under the list.
    Public Property GraphSplitterValue As Integer
        Get
            Return SldOpacity.Height
        End Get
        Set(ByVal value As Integer)
            SldOpacity.AutoSize = False
            SldOpacity.Height = Math.Max(20, Math.Min(80, value))
        End Set
    End Property
#End Region

    Public Sub New()
        SplitMain.Dock = DockStyle.Fill
        SplitMain.Orientation = Orientation.Horizontal
        LstLayers.Dock = DockStyle.Fill
        LstLayers.IntegralHeight = False
        LstLayers.CheckOnClick = False
        SldOpacity.Dock = DockStyle.Bottom
        SldOpacity.Maximum = 255
        SldOpacity.TickStyle = TickStyle.None
        SplitMain.Panel1.Controls.Add(LstLayers)
        SplitMain.Panel1.Controls.Add(SldOpacity)
        LstEffects.Dock = DockStyle.Fill
        For Each l_Effect As VectorialEffectTypes In [Enum].GetValues(GetType(VectorialEffectTypes))
            If Not LstEffects.Items.Contains(l_Effect) Then LstEffects.Items.Add(l_Effect)
        Next
        SplitMain.Panel2.Controls.Add(LstEffects)
        ToolLayers.Dock = DockStyle.Bottom
        ToolLayers.GripStyle = ToolStripGripStyle.Hidden
        Dim l_New As New ToolStripDropDownButton("New")
        l_New.DropDownItems.Add("Empty layer", Nothing, Sub() RaiseEvent CreateLayerNewEmptyLayerClicked())
        l_New.DropDownItems.Add("Layer from image file...", Nothing, Sub() RaiseEvent CreateNewLayerFromImageFileClicked())
        l_New.DropDownItems.Add("Layer from image stock...", Nothing, Sub() RaiseEvent CreateFromImageStockClicked())
        l_New.DropDownItems.Add("Customized layer...", Nothing, Sub() RaiseEvent CreateNewLayerCustomizedClicked())
        Dim l_Mask As New ToolStripDropDownButton("Mask")
        l_Mask.DropDownItems.Add("Create mask...", Nothing, Sub() RaiseEvent CreateLayerMaskButtonClicked())
        l_Mask.DropDownItems.Add("Delete mask", Nothing, Sub() RaiseEvent DeleteLayerMaskButtonClicked())
        l_Mask.DropDownItems.Add("Sharp feather", Nothing, Sub() RaiseEvent ObjectCommonPropertiesChanged(ClsChangeObjectPropertiesActionCommand.ObjectPropertyType.SharpFeather))
        l_Mask.DropDownItems.Add("Smooth feather", Nothing, Sub() RaiseEvent ObjectCommonPropertiesChanged(ClsChangeObjectPropertiesActionCommand.ObjectPropertyType.FlatFeather))
        ToolLayers.Items.Add(l_New)
        ToolLayers.Items.Add(l_Mask)
        ToolLayers.Items.Add("Up", Nothing, Sub() MoveLayer(ChangeLayerPositionAction.MoveUp))
        ToolLayers.Items.Add("Down", Nothing, Sub() MoveLayer(ChangeLayerPositionAction.MoveDown))
        ToolLayers.Items.Add("Delete", Nothing, AddressOf DeleteLayer)
        Me.Controls.Add(SplitMain)
        Me.Controls.Add(ToolLayers)
        Me.Size = New Size(300, 200)
    End Sub

    Public Sub HookToPPPImgCtl(ByVal l_CtlPPPImager As CtlPPPImager)
        l_Imager = l_CtlPPPImager
        RefreshLayers()
        UpdateEffectsPanel()
    End Sub

    Public Sub UpdateEffectsPanel()
        LstEffects.Enabled = (l_Imager IsNot Nothing)
    End Sub

    Public Sub RestoreFocus()
        LstLayers.Focus()
    End Sub

    ' Every change of the image is a history step, so the list follows the image through that event.
    Private Sub l_Imager_RefreshUndoRedoButtons(ByVal HistoryCanUndo As Boolean, ByVal HistoryCanRedo As Boolean, ByVal HistoryUndoActionDescription As String, ByVal HistoryRedoActionDescription As String) Handles l_Imager.RefreshUndoRedoButtons
        RefreshLayers()
    End Sub

    Private Sub RefreshLayers()
        l_Filling = True
        LstLayers.Items.Clear()
        If l_Imager IsNot Nothing Then
            Dim l_Layers As List(Of CtlPPPImager.ImagerLayer) = l_Imager.Layers
            For i As Integer = l_Layers.Count - 1 To 0 Step -1
                LstLayers.Items.Add(If(l_Layers(i).Name, "Layer " & (i + 1)), l_Layers(i).Visible)
            Next
            Dim l_Active As Integer = l_Layers.Count - 1 - l_Imager.ActiveLayerIndex
            If l_Active >= 0 And l_Active < LstLayers.Items.Count Then
                LstLayers.SelectedIndex = l_Active
                SldOpacity.Value = Math.Max(0, Math.Min(255, l_Layers(l_Imager.ActiveLayerIndex).Opacity))
            End If
        End If
        ' Mono draws an item added with its check before the check is set: the list is drawn again.
        LstLayers.Invalidate()
        l_Filling = False
    End Sub

    Private Function ListToLayer(ByVal l_ListIndex As Integer) As Integer
        Return LstLayers.Items.Count - 1 - l_ListIndex
    End Function

    Private Sub LstLayers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LstLayers.SelectedIndexChanged
        If l_Filling Or l_Imager Is Nothing Or LstLayers.SelectedIndex < 0 Then Exit Sub
        l_Imager.ActiveLayerIndex = ListToLayer(LstLayers.SelectedIndex)
        SldOpacity.Value = Math.Max(0, Math.Min(255, l_Imager.Layers(l_Imager.ActiveLayerIndex).Opacity))
    End Sub

    Private Sub LstLayers_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles LstLayers.ItemCheck
        If l_Filling Or l_Imager Is Nothing Then Exit Sub
        l_Imager.Layers(ListToLayer(e.Index)).Visible = (e.NewValue = CheckState.Checked)
        l_Imager.RefreshView(False)
    End Sub

    Private Sub LstLayers_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LstLayers.MouseDoubleClick
        If l_Imager Is Nothing Or LstLayers.SelectedIndex < 0 Then Exit Sub
        Dim l_Layer As CtlPPPImager.ImagerLayer = l_Imager.Layers(ListToLayer(LstLayers.SelectedIndex))
        Dim l_Name As String = InputBox("Layer name:", "Layer", l_Layer.Name)
        If l_Name <> "" Then l_Layer.Name = l_Name : RefreshLayers()
    End Sub

    Private Sub SldOpacity_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SldOpacity.Scroll
        If l_Imager Is Nothing Or LstLayers.SelectedIndex < 0 Then Exit Sub
        l_Imager.Layers(ListToLayer(LstLayers.SelectedIndex)).Opacity = SldOpacity.Value
        l_Imager.RefreshView(False)
    End Sub

    Private Sub MoveLayer(ByVal l_Action As ChangeLayerPositionAction)
        If l_Imager IsNot Nothing Then l_Imager.ChangeObjectPotision(l_Action, True, True)
    End Sub

    Private Sub DeleteLayer(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If l_Imager IsNot Nothing Then l_Imager.DeleteActiveAndSelectedObjects(True, True)
    End Sub

    Private Sub LstEffects_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LstEffects.DoubleClick
        If LstEffects.SelectedItem IsNot Nothing Then RaiseEvent EditEffect(CType(LstEffects.SelectedItem, VectorialEffectTypes))
    End Sub

End Class
