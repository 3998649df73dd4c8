' Stand-in for the engine dialog FrmBoardSize (canvas size and resolution): the caller sets BoardWidth, BoardHeight and
' BoardDPI, calls ShowDialog and on OK reads them back with BoardAnchor (where the old image sits on the new canvas).
Public Class FrmBoardSize
    Inherits DlgPosSmallForm

    Private NumWidth As NumericUpDown = NewNumber(1, 30000, 0)
    Private NumHeight As NumericUpDown = NewNumber(1, 30000, 0)
    Private NumDPI As NumericUpDown = NewNumber(1, 10000, 0)
    Private CmbAnchor As ComboBox = NewChoice({"Top Left", "Top Center", "Top Right", "Middle Left", "Center", "Middle Right", "Bottom Left", "Bottom Center", "Bottom Right"})

    Public Sub New()
        MyBase.New()
        Me.Text = "Canvas Size and Resolution"
        AddRow("Width (pixels):", NumWidth)
        AddRow("Height (pixels):", NumHeight)
        AddRow("Resolution (DPI):", NumDPI)
        AddRow("Image position:", CmbAnchor)
        CmbAnchor.SelectedIndex = 4
    End Sub

    Public Property BoardWidth As Integer
        Get
            Return CInt(NumWidth.Value)
        End Get
        Set(ByVal value As Integer)
            NumWidth.Value = Math.Max(NumWidth.Minimum, Math.Min(NumWidth.Maximum, value))
        End Set
    End Property

    Public Property BoardHeight As Integer
        Get
            Return CInt(NumHeight.Value)
        End Get
        Set(ByVal value As Integer)
            NumHeight.Value = Math.Max(NumHeight.Minimum, Math.Min(NumHeight.Maximum, value))
        End Set
    End Property

    Public Property BoardDPI As Single
        Get
            Return CSng(NumDPI.Value)
        End Get
        Set(ByVal value As Single)
            NumDPI.Value = CDec(Math.Max(1, Math.Min(10000, value)))
        End Set
    End Property

    Public ReadOnly Property BoardAnchor As ContentAlignment
        Get
            Return CType(1 << (CmbAnchor.SelectedIndex Mod 3) << (4 * (CmbAnchor.SelectedIndex \ 3)), ContentAlignment)
        End Get
    End Property

End Class
