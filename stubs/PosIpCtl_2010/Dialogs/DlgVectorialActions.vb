' Stand-in for the engine dialog DlgVectorialActions (shadow, glow, bevel... on the selected objects): the caller sets
' EffectType, calls ShowDialog and on OK reads EffectSize (pixels), EffectOpacity (0-100), EffectAngle (degrees) and
' EffectColor.
Public Class DlgVectorialActions
    Inherits DlgPosSmallForm

    Private NumSize As NumericUpDown = NewNumber(0, 200, 0)
    Private NumOpacity As NumericUpDown = NewNumber(0, 100, 0)
    Private NumAngle As NumericUpDown = NewNumber(0, 359, 0)
    Private WithEvents BtnColor As New Button
    Private l_EffectType As VectorialEffectTypes

    Public Sub New()
        MyBase.New()
        NumSize.Value = 8
        NumOpacity.Value = 60
        NumAngle.Value = 45
        BtnColor.BackColor = Color.Black
        BtnColor.Width = 90
        AddRow("Size (pixels):", NumSize)
        AddRow("Opacity (%):", NumOpacity)
        AddRow("Angle (degrees):", NumAngle)
        AddRow("Colour:", BtnColor)
    End Sub

    Public Property EffectType As VectorialEffectTypes
        Get
            Return l_EffectType
        End Get
        Set(ByVal value As VectorialEffectTypes)
            l_EffectType = value
            Me.Text = value.ToString.Replace("_", " ")
        End Set
    End Property

    Public ReadOnly Property EffectSize As Integer
        Get
            Return CInt(NumSize.Value)
        End Get
    End Property

    Public ReadOnly Property EffectOpacity As Integer
        Get
            Return CInt(NumOpacity.Value)
        End Get
    End Property

    Public ReadOnly Property EffectAngle As Integer
        Get
            Return CInt(NumAngle.Value)
        End Get
    End Property

    Public Property EffectColor As Color
        Get
            Return BtnColor.BackColor
        End Get
        Set(ByVal value As Color)
            BtnColor.BackColor = value
        End Set
    End Property

    Private Sub BtnColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnColor.Click
        Using l_Dlg As New ColorDialog
            l_Dlg.Color = BtnColor.BackColor
            If l_Dlg.ShowDialog(Me) = DialogResult.OK Then BtnColor.BackColor = l_Dlg.Color
        End Using
    End Sub

End Class
