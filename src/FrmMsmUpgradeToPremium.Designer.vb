<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMsmUpgradeToPremium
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMsmUpgradeToPremium))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.CtlPosCancelBtn1 = New PosIpCtl_2010.CtlPosCancelBtn()
        Me.BtnUpgradeNow = New System.Windows.Forms.Button()
        Me.LblDescription = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.dn__1_
        Me.PictureBox1.Location = New System.Drawing.Point(7, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(137, 133)
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'CtlPosCancelBtn1
        '
        Me.CtlPosCancelBtn1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CtlPosCancelBtn1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CtlPosCancelBtn1.Image = CType(resources.GetObject("CtlPosCancelBtn1.Image"), System.Drawing.Image)
        Me.CtlPosCancelBtn1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CtlPosCancelBtn1.Location = New System.Drawing.Point(7, 167)
        Me.CtlPosCancelBtn1.Name = "CtlPosCancelBtn1"
        Me.CtlPosCancelBtn1.SetAsAcceptAutomatically = "True"
        Me.CtlPosCancelBtn1.Size = New System.Drawing.Size(85, 31)
        Me.CtlPosCancelBtn1.TabIndex = 7
        Me.CtlPosCancelBtn1.Text = "  Cancel"
        Me.CtlPosCancelBtn1.UseVisualStyleBackColor = True
        '
        'BtnUpgradeNow
        '
        Me.BtnUpgradeNow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnUpgradeNow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.BtnUpgradeNow.Image = My.Resources.Resources.Accept_Yoni_16
        Me.BtnUpgradeNow.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnUpgradeNow.Location = New System.Drawing.Point(454, 167)
        Me.BtnUpgradeNow.Name = "BtnUpgradeNow"
        Me.BtnUpgradeNow.Size = New System.Drawing.Size(167, 31)
        Me.BtnUpgradeNow.TabIndex = 5
        Me.BtnUpgradeNow.Text = "Upgrade For FREE"
        Me.BtnUpgradeNow.UseVisualStyleBackColor = True
        '
        'LblDescription
        '
        Me.LblDescription.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LblDescription.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LblDescription.Location = New System.Drawing.Point(156, 8)
        Me.LblDescription.Name = "LblDescription"
        Me.LblDescription.Size = New System.Drawing.Size(460, 146)
        Me.LblDescription.TabIndex = 6
        Me.LblDescription.Text = "To use this premium content please upgrade (for free) to the premium version." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "By upgrading to the premi" & _
    "um version you'll enjoy the large content libraries for premium subscribers."
        '
        'FrmMsmUpgradeToPremium
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(628, 205)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.CtlPosCancelBtn1)
        Me.Controls.Add(Me.BtnUpgradeNow)
        Me.Controls.Add(Me.LblDescription)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmMsmUpgradeToPremium"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Upgrade to Premium"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents CtlPosCancelBtn1 As PosIpCtl_2010.CtlPosCancelBtn
    Friend WithEvents BtnUpgradeNow As Button
    Friend WithEvents LblDescription As Label
End Class
