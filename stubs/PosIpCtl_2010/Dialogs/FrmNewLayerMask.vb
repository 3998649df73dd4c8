' Stand-in for the engine dialog FrmNewLayerMask: the caller calls ShowDialog and on OK reads MaskFill (how the new mask
' of the active layer starts).
Public Class FrmNewLayerMask
    Inherits DlgPosSmallForm

    Public Enum NewMaskFill
        RevealAll = 0
        HideAll = 1
        FromSelection = 2
    End Enum

    Private CmbFill As ComboBox = NewChoice({"Reveal all (white)", "Hide all (black)", "From the selected area"})

    Public Sub New()
        MyBase.New()
        Me.Text = "New Layer Mask"
        AddRow("Mask:", CmbFill)
    End Sub

    Public ReadOnly Property MaskFill As NewMaskFill
        Get
            Return CType(CmbFill.SelectedIndex, NewMaskFill)
        End Get
    End Property

End Class
