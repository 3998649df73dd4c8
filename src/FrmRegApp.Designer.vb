<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRegApp
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblDescription = New System.Windows.Forms.Label()
        Me.LblLicenceID = New System.Windows.Forms.Label()
        Me.TxtLicenceID = New System.Windows.Forms.TextBox()
        Me.LblKey = New System.Windows.Forms.Label()
        Me.TxtKey = New System.Windows.Forms.TextBox()
        Me.BtnRegister = New System.Windows.Forms.Button()
        Me.BtnBuyNow = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblDescription
        '
        Me.LblDescription.Location = New System.Drawing.Point(12, 9)
        Me.LblDescription.Name = "LblDescription"
        Me.LblDescription.Size = New System.Drawing.Size(400, 45)
        Me.LblDescription.TabIndex = 0
        Me.LblDescription.Text = "Enter the licence key you received for this computer's licence ID, then click Register. Without a key, Buy Now shows how to get one."
        '
        'LblLicenceID
        '
        Me.LblLicenceID.AutoSize = True
        Me.LblLicenceID.Location = New System.Drawing.Point(12, 62)
        Me.LblLicenceID.Name = "LblLicenceID"
        Me.LblLicenceID.TabIndex = 1
        Me.LblLicenceID.Text = "Licence ID:"
        '
        'TxtLicenceID
        '
        Me.TxtLicenceID.Location = New System.Drawing.Point(100, 59)
        Me.TxtLicenceID.Name = "TxtLicenceID"
        Me.TxtLicenceID.ReadOnly = True
        Me.TxtLicenceID.Size = New System.Drawing.Size(312, 20)
        Me.TxtLicenceID.TabIndex = 2
        '
        'LblKey
        '
        Me.LblKey.AutoSize = True
        Me.LblKey.Location = New System.Drawing.Point(12, 92)
        Me.LblKey.Name = "LblKey"
        Me.LblKey.TabIndex = 3
        Me.LblKey.Text = "Licence key:"
        '
        'TxtKey
        '
        Me.TxtKey.Location = New System.Drawing.Point(100, 89)
        Me.TxtKey.Name = "TxtKey"
        Me.TxtKey.Size = New System.Drawing.Size(312, 20)
        Me.TxtKey.TabIndex = 4
        '
        'BtnRegister
        '
        Me.BtnRegister.Location = New System.Drawing.Point(174, 124)
        Me.BtnRegister.Name = "BtnRegister"
        Me.BtnRegister.Size = New System.Drawing.Size(75, 25)
        Me.BtnRegister.TabIndex = 5
        Me.BtnRegister.Text = "Register"
        '
        'BtnBuyNow
        '
        Me.BtnBuyNow.Location = New System.Drawing.Point(255, 124)
        Me.BtnBuyNow.Name = "BtnBuyNow"
        Me.BtnBuyNow.Size = New System.Drawing.Size(75, 25)
        Me.BtnBuyNow.TabIndex = 6
        Me.BtnBuyNow.Text = "Buy Now"
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(337, 124)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 25)
        Me.BtnCancel.TabIndex = 7
        Me.BtnCancel.Text = "Cancel"
        '
        'FrmRegApp
        '
        Me.AcceptButton = Me.BtnRegister
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(424, 161)
        Me.Controls.Add(Me.LblDescription)
        Me.Controls.Add(Me.LblLicenceID)
        Me.Controls.Add(Me.TxtLicenceID)
        Me.Controls.Add(Me.LblKey)
        Me.Controls.Add(Me.TxtKey)
        Me.Controls.Add(Me.BtnRegister)
        Me.Controls.Add(Me.BtnBuyNow)
        Me.Controls.Add(Me.BtnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmRegApp"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Premium Registration"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblDescription As System.Windows.Forms.Label
    Friend WithEvents LblLicenceID As System.Windows.Forms.Label
    Friend WithEvents TxtLicenceID As System.Windows.Forms.TextBox
    Friend WithEvents LblKey As System.Windows.Forms.Label
    Friend WithEvents TxtKey As System.Windows.Forms.TextBox
    Friend WithEvents BtnRegister As System.Windows.Forms.Button
    Friend WithEvents BtnBuyNow As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class
