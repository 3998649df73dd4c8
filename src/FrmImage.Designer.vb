<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImage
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
        Me.CtlPPPImager1 = New PosIpCtl_2010.CtlPPPImager()
        Me.CtlTorbenixBanner1 = New FrmImage.CtlBanner()
        Me.RadStatusStrip1 = New Telerik.WinControls.UI.RadStatusStrip()
        Me.SuspendLayout()
        '
        'CtlPPPImager1
        '
        Me.CtlPPPImager1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CtlPPPImager1.Location = New System.Drawing.Point(0, 0)
        Me.CtlPPPImager1.Name = "CtlPPPImager1"
        Me.CtlPPPImager1.Size = New System.Drawing.Size(624, 396)
        Me.CtlPPPImager1.TabIndex = 0
        '
        'CtlTorbenixBanner1
        '
        Me.CtlTorbenixBanner1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CtlTorbenixBanner1.Name = "CtlTorbenixBanner1"
        Me.CtlTorbenixBanner1.Size = New System.Drawing.Size(624, 60)
        Me.CtlTorbenixBanner1.TabIndex = 1
        Me.CtlTorbenixBanner1.Visible = False
        '
        'RadStatusStrip1
        '
        Me.RadStatusStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.RadStatusStrip1.Name = "RadStatusStrip1"
        Me.RadStatusStrip1.Size = New System.Drawing.Size(624, 24)
        Me.RadStatusStrip1.TabIndex = 2
        '
        'FrmImage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 420)
        Me.Controls.Add(Me.CtlPPPImager1)
        Me.Controls.Add(Me.CtlTorbenixBanner1)
        Me.Controls.Add(Me.RadStatusStrip1)
        Me.Name = "FrmImage"
        Me.Text = "Image"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CtlPPPImager1 As PosIpCtl_2010.CtlPPPImager
    Friend WithEvents CtlTorbenixBanner1 As FrmImage.CtlBanner
    Friend WithEvents RadStatusStrip1 As Telerik.WinControls.UI.RadStatusStrip
End Class
