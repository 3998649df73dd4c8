<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMsgFreewareFilesizeLimit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMsgFreewareFilesizeLimit))
        Me.LblDescription = New System.Windows.Forms.Label()
        Me.BtnUpgradeNow = New System.Windows.Forms.Button()
        Me.CtlPosCancelBtn1 = New PosIpCtl_2010.CtlPosCancelBtn()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.BtnGetFreeSaveKey = New System.Windows.Forms.Button()
        Me.BtnResizeAndSave = New System.Windows.Forms.Button()
        Me.CtlPosHelpBtn1 = New PosIpCtl_2010.CtlPosHelpBtn()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.LblDescription.Size = New System.Drawing.Size(689, 141)
        Me.LblDescription.TabIndex = 0
        Me.LblDescription.Text = resources.GetString("LblDescription.Text")
        '
        'BtnUpgradeNow
        '
        Me.BtnUpgradeNow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnUpgradeNow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.BtnUpgradeNow.Image = My.Resources.Resources.Accept_Veldaria_16
        Me.BtnUpgradeNow.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnUpgradeNow.Location = New System.Drawing.Point(672, 162)
        Me.BtnUpgradeNow.Name = "BtnUpgradeNow"
        Me.BtnUpgradeNow.Size = New System.Drawing.Size(178, 31)
        Me.BtnUpgradeNow.TabIndex = 0
        Me.BtnUpgradeNow.Text = "Upgrade For FREE"
        Me.BtnUpgradeNow.UseVisualStyleBackColor = True
        '
        'CtlPosCancelBtn1
        '
        Me.CtlPosCancelBtn1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CtlPosCancelBtn1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CtlPosCancelBtn1.Image = CType(resources.GetObject("CtlPosCancelBtn1.Image"), System.Drawing.Image)
        Me.CtlPosCancelBtn1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CtlPosCancelBtn1.Location = New System.Drawing.Point(7, 162)
        Me.CtlPosCancelBtn1.Name = "CtlPosCancelBtn1"
        Me.CtlPosCancelBtn1.SetAsAcceptAutomatically = "True"
        Me.CtlPosCancelBtn1.Size = New System.Drawing.Size(85, 31)
        Me.CtlPosCancelBtn1.TabIndex = 3
        Me.CtlPosCancelBtn1.Text = "  Cancel"
        Me.CtlPosCancelBtn1.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.dn__1_
        Me.PictureBox1.Location = New System.Drawing.Point(7, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(137, 133)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'BtnGetFreeSaveKey
        '
        Me.BtnGetFreeSaveKey.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnGetFreeSaveKey.Image = My.Resources.Resources.Unlock
        Me.BtnGetFreeSaveKey.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnGetFreeSaveKey.Location = New System.Drawing.Point(321, 162)
        Me.BtnGetFreeSaveKey.Name = "BtnGetFreeSaveKey"
        Me.BtnGetFreeSaveKey.Size = New System.Drawing.Size(128, 31)
        Me.BtnGetFreeSaveKey.TabIndex = 5
        Me.BtnGetFreeSaveKey.Text = "Get Free Save Key"
        Me.BtnGetFreeSaveKey.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnGetFreeSaveKey.UseVisualStyleBackColor = True
        '
        'BtnResizeAndSave
        '
        Me.BtnResizeAndSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnResizeAndSave.Image = My.Resources.Resources.Save
        Me.BtnResizeAndSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnResizeAndSave.Location = New System.Drawing.Point(455, 162)
        Me.BtnResizeAndSave.Name = "BtnResizeAndSave"
        Me.BtnResizeAndSave.Size = New System.Drawing.Size(211, 31)
        Me.BtnResizeAndSave.TabIndex = 6
        Me.BtnResizeAndSave.Text = "Resize to ~ x ~ and Save"
        Me.BtnResizeAndSave.UseVisualStyleBackColor = True
        '
        'CtlPosHelpBtn1
        '
        Me.CtlPosHelpBtn1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CtlPosHelpBtn1.Image = CType(resources.GetObject("CtlPosHelpBtn1.Image"), System.Drawing.Image)
        Me.CtlPosHelpBtn1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CtlPosHelpBtn1.Location = New System.Drawing.Point(98, 162)
        Me.CtlPosHelpBtn1.Name = "CtlPosHelpBtn1"
        Me.CtlPosHelpBtn1.Size = New System.Drawing.Size(31, 31)
        Me.CtlPosHelpBtn1.TabIndex = 7
        Me.CtlPosHelpBtn1.UseVisualStyleBackColor = True
        '
        'FrmMsgFreewareFilesizeLimit
        '
        Me.AcceptButton = Me.BtnUpgradeNow
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(857, 200)
        Me.Controls.Add(Me.CtlPosHelpBtn1)
        Me.Controls.Add(Me.BtnResizeAndSave)
        Me.Controls.Add(Me.BtnGetFreeSaveKey)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.CtlPosCancelBtn1)
        Me.Controls.Add(Me.BtnUpgradeNow)
        Me.Controls.Add(Me.LblDescription)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmMsgFreewareFilesizeLimit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "IC"
        Me.Text = "File Size Limit Exceeded"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LblDescription As System.Windows.Forms.Label
    Friend WithEvents BtnUpgradeNow As System.Windows.Forms.Button
    Friend WithEvents CtlPosCancelBtn1 As PosIpCtl_2010.CtlPosCancelBtn
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents BtnGetFreeSaveKey As System.Windows.Forms.Button
    Friend WithEvents BtnResizeAndSave As System.Windows.Forms.Button
    Friend WithEvents CtlPosHelpBtn1 As PosIpCtl_2010.CtlPosHelpBtn
End Class
