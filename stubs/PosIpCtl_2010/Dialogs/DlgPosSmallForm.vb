' Stand-in helper of the engine dialogs: a fixed dialog with labelled rows and OK / Cancel buttons.
Public Class DlgPosSmallForm
    Inherits Form

    Protected TblFields As New TableLayoutPanel
    Protected WithEvents BtnOK As New Button
    Protected WithEvents BtnCancel As New Button

    Public Sub New()
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.AutoSize = True
        Me.AutoSizeMode = AutoSizeMode.GrowAndShrink
        Me.Padding = New Padding(8)
        TblFields.AutoSize = True
        TblFields.ColumnCount = 2
        TblFields.Dock = DockStyle.Fill
        BtnOK.Text = "OK"
        BtnOK.DialogResult = DialogResult.OK
        BtnCancel.Text = "Cancel"
        BtnCancel.DialogResult = DialogResult.Cancel
        Dim l_Buttons As New FlowLayoutPanel
        l_Buttons.AutoSize = True
        l_Buttons.Dock = DockStyle.Bottom
        l_Buttons.FlowDirection = FlowDirection.RightToLeft
        l_Buttons.Controls.Add(BtnCancel)
        l_Buttons.Controls.Add(BtnOK)
        Me.Controls.Add(TblFields)
        Me.Controls.Add(l_Buttons)
        Me.AcceptButton = BtnOK
        Me.CancelButton = BtnCancel
    End Sub

    Protected Sub AddRow(ByVal l_Caption As String, ByVal l_Control As Control)
        Dim l_Label As New Label
        l_Label.Text = l_Caption
        l_Label.AutoSize = True
        l_Label.Anchor = AnchorStyles.Left
        TblFields.Controls.Add(l_Label)
        TblFields.Controls.Add(l_Control)
    End Sub

    Protected Shared Function NewNumber(ByVal l_Min As Decimal, ByVal l_Max As Decimal, ByVal l_Decimals As Integer) As NumericUpDown
        Dim l_Num As New NumericUpDown
        l_Num.Minimum = l_Min
        l_Num.Maximum = l_Max
        l_Num.DecimalPlaces = l_Decimals
        l_Num.Width = 90
        Return l_Num
    End Function

    Protected Shared Function NewChoice(ByVal l_Items() As String) As ComboBox
        Dim l_Cmb As New ComboBox
        l_Cmb.DropDownStyle = ComboBoxStyle.DropDownList
        l_Cmb.Items.AddRange(l_Items)
        l_Cmb.SelectedIndex = 0
        l_Cmb.Width = 150
        Return l_Cmb
    End Function

End Class
