' Stand-in for the engine control CtlPosPopupCombSlider: a caption, the value and a drop-down button that opens a slider
' between MinValue and MaxValue; a picked value is reported through PopupNewValueSelected once it stays still.
Public Class CtlPosPopupCombSlider
    Inherits UserControl

    Public Enum ScaleType
        Linear = 0
        Log2 = 1
    End Enum

    Public Enum ControlStyle
        PopUp = 0
        ImgEmbeded = 1
    End Enum

    Public Event PopupNewValueSelected(ByVal l_NewValue As Single)

#Region "Properties"
    Public Property ActualMaxValue As Double
    Public Property ActualMinValue As Double
    Public Property BackColorTransparent As Boolean
    Public Property BorderDraw As Boolean
    Public Property ButtonOffset As Integer
    Public Property ControlViewStyle As ControlStyle = ControlStyle.PopUp
    Public Property DefaultValue As Single
    Public Property PopUpSliderWidth As Integer = 200
    Public Property PopupPlacement As CtlPosPopup.ePlacement = CtlPosPopup.ePlacement.BottomLeftOfAnchor
    Public Property PopupSliderCaption As String = ""
    Public Property PopupSliderCaptionWidth As Integer = 60
    Public Property ShowResetButton As Boolean = True
    Public Property SldScale As Single
    Public Property SmallChange As Single = 1
    Public Property SpcCount As Integer
    Public Property StableValueTimeInterval As Integer = 100
    Public Property Symmetrical As Boolean
    Public Property TextBoxScale As Single
    Public Property TextBoxVisible As Boolean = True
    Public Property TextDivSize As Integer
    Public Property TextMink1000 As Boolean
    Public Property TextReplaceZeroByClassic As Boolean
    Public Property TextScientificFormat As Boolean
    Public Property MinValue As Single = 0
    Public Property MaxValue As Single = 100

    Public Property Caption As String
        Get
            Return LblCaption.Text
        End Get
        Set(ByVal value As String)
            LblCaption.Text = value
            LblCaption.Visible = (value <> "")
        End Set
    End Property

    Public Property TextBoxReadOnly As Boolean
        Get
            Return TxtValue.ReadOnly
        End Get
        Set(ByVal value As Boolean)
            TxtValue.ReadOnly = value
        End Set
    End Property

    Public Property Value As Single
        Get
            Return l_Value
        End Get
        Set(ByVal value As Single)
            l_Value = value
            TxtValue.Text = Format(value, "0.##")
        End Set
    End Property

    Public Property DropDownButtonImage As Image
        Get
            Return BtnDrop.Image
        End Get
        Set(ByVal value As Image)
            BtnDrop.Image = value
            BtnDrop.Text = If(value Is Nothing, "▾", "")
        End Set
    End Property

    Public Property DropDownButtonVisible As Boolean
        Get
            Return BtnDrop.Visible
        End Get
        Set(ByVal value As Boolean)
            BtnDrop.Visible = value
        End Set
    End Property

    Public Property TextBoxWidth As Integer
        Get
            Return TxtValue.Width
        End Get
        Set(ByVal value As Integer)
            TxtValue.Width = value
        End Set
    End Property

    Public Property ToolTip As String
        Get
            Return l_ToolTip.GetToolTip(TxtValue)
        End Get
        Set(ByVal value As String)
            l_ToolTip.SetToolTip(TxtValue, value)
            l_ToolTip.SetToolTip(BtnDrop, value)
            l_ToolTip.SetToolTip(LblCaption, value)
        End Set
    End Property
#End Region

    Private l_Value As Single
    Private WithEvents LblCaption As New Label
    Private WithEvents TxtValue As New TextBox
    Private WithEvents BtnDrop As New Button
    Private WithEvents SldValue As New TrackBar
    Private WithEvents BtnReset As New Button
    Private WithEvents TimerStable As New Timer
    Private LblSliderCaption As New Label
    Private PnlPopup As New Panel
    Private l_Popup As CtlPosPopup
    Private l_ToolTip As New System.Windows.Forms.ToolTip

    Public Sub New()
        LblCaption.AutoSize = True
        LblCaption.Dock = DockStyle.Left
        LblCaption.TextAlign = ContentAlignment.MiddleLeft
        LblCaption.Visible = False
        TxtValue.Dock = DockStyle.Fill
        TxtValue.Width = 30
        BtnDrop.Dock = DockStyle.Right
        BtnDrop.Width = 16
        BtnDrop.Text = "▾"
        BtnDrop.FlatStyle = FlatStyle.Flat
        BtnDrop.FlatAppearance.BorderSize = 0
        Me.Controls.Add(TxtValue)
        Me.Controls.Add(BtnDrop)
        Me.Controls.Add(LblCaption)
        Me.Size = New Size(100, 22)

        LblSliderCaption.Dock = DockStyle.Left
        LblSliderCaption.TextAlign = ContentAlignment.MiddleLeft
        SldValue.Dock = DockStyle.Fill
        SldValue.TickStyle = TickStyle.None
        BtnReset.Dock = DockStyle.Right
        BtnReset.Width = 44
        BtnReset.Text = "Reset"
        PnlPopup.Controls.Add(SldValue)
        PnlPopup.Controls.Add(BtnReset)
        PnlPopup.Controls.Add(LblSliderCaption)
        PnlPopup.BorderStyle = BorderStyle.FixedSingle
        l_Popup = New CtlPosPopup(PnlPopup)
        Value = 0
    End Sub

    ' Called late-bound by the main form when the 24x24 icon size is in use.
    Public Sub FitToIconSize(ByVal l_IconSize As Object)
        If l_IconSize.ToString.EndsWith("24") Then Me.Height = 26 Else Me.Height = 22
    End Sub

#Region "Popup"
    Private Sub BtnDrop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDrop.Click
        Dim l_Min As Integer = CInt(Math.Floor(MinValue))
        Dim l_Max As Integer = Math.Max(l_Min + 1, CInt(Math.Ceiling(MaxValue)))
        SldValue.Minimum = l_Min
        SldValue.Maximum = l_Max
        SldValue.SmallChange = Math.Max(1, CInt(SmallChange))
        SldValue.LargeChange = Math.Max(1, (l_Max - l_Min) \ 10)
        SldValue.Value = CInt(Math.Max(l_Min, Math.Min(l_Max, Math.Round(l_Value))))
        LblSliderCaption.Text = PopupSliderCaption
        LblSliderCaption.Width = If(PopupSliderCaption = "", 0, PopupSliderCaptionWidth)
        BtnReset.Visible = ShowResetButton
        PnlPopup.Size = New Size(Math.Max(120, PopUpSliderWidth), 34)
        l_Popup.ShowAt(Me, PopupPlacement)
    End Sub

    ' Without its drop-down button the control opens the slider when its value is clicked.
    Private Sub TxtValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtValue.Click
        If Not BtnDrop.Visible Then BtnDrop_Click(sender, e)
    End Sub

    Private Sub SldValue_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SldValue.Scroll
        SetValueByUser(SldValue.Value)
    End Sub

    Private Sub BtnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReset.Click
        SldValue.Value = CInt(Math.Max(SldValue.Minimum, Math.Min(SldValue.Maximum, Math.Round(DefaultValue))))
        SetValueByUser(DefaultValue)
    End Sub

    Private Sub TxtValue_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtValue.KeyDown
        If e.KeyCode <> Keys.Enter Or TextBoxReadOnly Then Exit Sub
        Dim l_NewValue As Single
        If Single.TryParse(TxtValue.Text, l_NewValue) Then
            SetValueByUser(Math.Max(MinValue, Math.Min(MaxValue, l_NewValue)))
        Else
            Value = l_Value
        End If
        e.SuppressKeyPress = True
    End Sub

    ' The value shows at once; the event waits until the value has stayed still for StableValueTimeInterval.
    Private Sub SetValueByUser(ByVal l_NewValue As Single)
        Value = l_NewValue
        TimerStable.Stop()
        TimerStable.Interval = Math.Max(1, StableValueTimeInterval)
        TimerStable.Start()
    End Sub

    Private Sub TimerStable_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerStable.Tick
        TimerStable.Stop()
        RaiseEvent PopupNewValueSelected(l_Value)
    End Sub
#End Region

End Class
