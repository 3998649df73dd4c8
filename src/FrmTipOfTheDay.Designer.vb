<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTipOfTheDay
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
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.TxtTip = New System.Windows.Forms.TextBox()
        Me.ChkShowOnStartup = New System.Windows.Forms.CheckBox()
        Me.BtnPrevTip = New System.Windows.Forms.Button()
        Me.BtnNextTip = New System.Windows.Forms.Button()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblTitle
        '
        Me.LblTitle.AutoSize = True
        Me.LblTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LblTitle.Location = New System.Drawing.Point(12, 9)
        Me.LblTitle.Name = "LblTitle"
        Me.LblTitle.TabIndex = 0
        Me.LblTitle.Text = "Did you know..."
        '
        'TxtTip
        '
        Me.TxtTip.BackColor = System.Drawing.SystemColors.Window
        Me.TxtTip.Location = New System.Drawing.Point(12, 40)
        Me.TxtTip.Multiline = True
        Me.TxtTip.Name = "TxtTip"
        Me.TxtTip.ReadOnly = True
        Me.TxtTip.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtTip.Size = New System.Drawing.Size(400, 130)
        Me.TxtTip.TabIndex = 1
        Me.TxtTip.TabStop = False
        '
        'ChkShowOnStartup
        '
        Me.ChkShowOnStartup.AutoSize = True
        Me.ChkShowOnStartup.Location = New System.Drawing.Point(12, 184)
        Me.ChkShowOnStartup.Name = "ChkShowOnStartup"
        Me.ChkShowOnStartup.TabIndex = 2
        Me.ChkShowOnStartup.Text = "Show tips at startup"
        '
        'BtnPrevTip
        '
        Me.BtnPrevTip.Location = New System.Drawing.Point(175, 180)
        Me.BtnPrevTip.Name = "BtnPrevTip"
        Me.BtnPrevTip.Size = New System.Drawing.Size(75, 25)
        Me.BtnPrevTip.TabIndex = 3
        Me.BtnPrevTip.Text = "< Previous"
        '
        'BtnNextTip
        '
        Me.BtnNextTip.Location = New System.Drawing.Point(256, 180)
        Me.BtnNextTip.Name = "BtnNextTip"
        Me.BtnNextTip.Size = New System.Drawing.Size(75, 25)
        Me.BtnNextTip.TabIndex = 4
        Me.BtnNextTip.Text = "Next >"
        '
        'BtnClose
        '
        Me.BtnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnClose.Location = New System.Drawing.Point(337, 180)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(75, 25)
        Me.BtnClose.TabIndex = 5
        Me.BtnClose.Text = "Close"
        '
        'FrmTipOfTheDay
        '
        Me.AcceptButton = Me.BtnNextTip
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnClose
        Me.ClientSize = New System.Drawing.Size(424, 217)
        Me.Controls.Add(Me.LblTitle)
        Me.Controls.Add(Me.TxtTip)
        Me.Controls.Add(Me.ChkShowOnStartup)
        Me.Controls.Add(Me.BtnPrevTip)
        Me.Controls.Add(Me.BtnNextTip)
        Me.Controls.Add(Me.BtnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTipOfTheDay"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Tip of the Day"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents TxtTip As System.Windows.Forms.TextBox
    Friend WithEvents ChkShowOnStartup As System.Windows.Forms.CheckBox
    Friend WithEvents BtnPrevTip As System.Windows.Forms.Button
    Friend WithEvents BtnNextTip As System.Windows.Forms.Button
    Friend WithEvents BtnClose As System.Windows.Forms.Button
End Class
