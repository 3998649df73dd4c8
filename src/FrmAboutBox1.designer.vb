<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAboutBox1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAboutBox1))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtMacAddr = New System.Windows.Forms.TextBox()
        Me.LblOSVersion = New System.Windows.Forms.Label()
        Me.LblCopyright = New System.Windows.Forms.Label()
        Me.LblVersion = New System.Windows.Forms.Label()
        Me.BtnHelp = New PosIpCtl_2010.CtlPosHelpBtn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblHomePage = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.Photo_Pos_Pro_3.My.Resources.Resources.facebook_TopLogo11
        Me.PictureBox1.Location = New System.Drawing.Point(-1, -8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(393, 161)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'BtnOK
        '
        Me.BtnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.BtnOK.Location = New System.Drawing.Point(158, 375)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 1
        Me.BtnOK.Text = "OK"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TxtMacAddr)
        Me.GroupBox1.Controls.Add(Me.LblOSVersion)
        Me.GroupBox1.Controls.Add(Me.LblHomePage)
        Me.GroupBox1.Controls.Add(Me.LblCopyright)
        Me.GroupBox1.Controls.Add(Me.LblVersion)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 148)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(378, 220)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'TxtMacAddr
        '
        Me.TxtMacAddr.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TxtMacAddr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.TxtMacAddr.Location = New System.Drawing.Point(129, 126)
        Me.TxtMacAddr.Name = "TxtMacAddr"
        Me.TxtMacAddr.ReadOnly = True
        Me.TxtMacAddr.Size = New System.Drawing.Size(178, 20)
        Me.TxtMacAddr.TabIndex = 5
        Me.TxtMacAddr.Tag = "XC"
        '
        'LblOSVersion
        '
        Me.LblOSVersion.AutoSize = True
        Me.LblOSVersion.Location = New System.Drawing.Point(24, 93)
        Me.LblOSVersion.Name = "LblOSVersion"
        Me.LblOSVersion.Size = New System.Drawing.Size(71, 13)
        Me.LblOSVersion.TabIndex = 3
        Me.LblOSVersion.Text = "LblOSVersion"
        '
        'LblCopyright
        '
        Me.LblCopyright.AutoSize = True
        Me.LblCopyright.Location = New System.Drawing.Point(24, 59)
        Me.LblCopyright.Name = "LblCopyright"
        Me.LblCopyright.Size = New System.Drawing.Size(65, 13)
        Me.LblCopyright.TabIndex = 1
        Me.LblCopyright.Text = "LblCopyright"
        '
        'LblVersion
        '
        Me.LblVersion.AutoSize = True
        Me.LblVersion.Location = New System.Drawing.Point(24, 25)
        Me.LblVersion.Name = "LblVersion"
        Me.LblVersion.Size = New System.Drawing.Size(56, 13)
        Me.LblVersion.TabIndex = 0
        Me.LblVersion.Text = "LblVersion"
        '
        'BtnHelp
        '
        Me.BtnHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnHelp.Image = CType(resources.GetObject("BtnHelp.Image"), System.Drawing.Image)
        Me.BtnHelp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnHelp.Location = New System.Drawing.Point(356, 375)
        Me.BtnHelp.Name = "BtnHelp"
        Me.BtnHelp.Size = New System.Drawing.Size(28, 24)
        Me.BtnHelp.TabIndex = 12
        Me.BtnHelp.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 129)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Registration ID:"
        '
        'LblHomePage
        '
        Me.LblHomePage.AutoSize = True
        Me.LblHomePage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblHomePage.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.LblHomePage.ForeColor = System.Drawing.Color.Blue
        Me.LblHomePage.Location = New System.Drawing.Point(24, 168)
        Me.LblHomePage.Name = "LblHomePage"
        Me.LblHomePage.Size = New System.Drawing.Size(102, 18)
        Me.LblHomePage.TabIndex = 2
        Me.LblHomePage.Text = "LblHomePage"
        '
        'FrmAboutBox1
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(390, 404)
        Me.Controls.Add(Me.BtnHelp)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAboutBox1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "IC"
        Me.Text = "About"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LblVersion As System.Windows.Forms.Label
    Friend WithEvents LblCopyright As System.Windows.Forms.Label
    Friend WithEvents LblOSVersion As System.Windows.Forms.Label
    Friend WithEvents BtnHelp As PosIpCtl_2010.CtlPosHelpBtn
    Friend WithEvents TxtMacAddr As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LblHomePage As System.Windows.Forms.Label
End Class
