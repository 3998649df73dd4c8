' Stand-in for the engine dialog FrmAddNewLayer: the caller calls ShowDialog and on OK reads LayerName, LayerFill and
' LayerOpacity (0-100) to create the layer.
Public Class FrmAddNewLayer
    Inherits DlgPosSmallForm

    Public Enum NewLayerFill
        Transparent = 0
        ForeStyle = 1
        BackStyle = 2
        White = 3
    End Enum

    Private TxtName As New TextBox
    Private CmbFill As ComboBox = NewChoice({"Transparent", "Fore style", "Back style", "White"})
    Private NumOpacity As NumericUpDown = NewNumber(0, 100, 0)

    Public Sub New()
        MyBase.New()
        Me.Text = "New Layer"
        TxtName.Width = 150
        TxtName.Text = "Layer"
        NumOpacity.Value = 100
        AddRow("Name:", TxtName)
        AddRow("Fill:", CmbFill)
        AddRow("Opacity (%):", NumOpacity)
    End Sub

    Public Property LayerName As String
        Get
            Return TxtName.Text
        End Get
        Set(ByVal value As String)
            TxtName.Text = value
        End Set
    End Property

    Public ReadOnly Property LayerFill As NewLayerFill
        Get
            Return CType(CmbFill.SelectedIndex, NewLayerFill)
        End Get
    End Property

    Public ReadOnly Property LayerOpacity As Integer
        Get
            Return CInt(NumOpacity.Value)
        End Get
    End Property

End Class
