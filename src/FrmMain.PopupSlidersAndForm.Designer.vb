Partial Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart15()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.CtlLineThickness.BorderDraw = False
        Me.CtlLineThickness.ButtonOffset = 1
        Me.CtlLineThickness.Caption = "Thickness:"
        Me.CtlLineThickness.ControlViewStyle = PosIpCtl_2010.CtlPosPopupCombSlider.ControlStyle.ImgEmbeded
        Me.CtlLineThickness.DefaultValue = 10.0!
        Me.CtlLineThickness.DropDownButtonImage = CType(resources.GetObject("CtlLineThickness.DropDownButtonImage"), System.Drawing.Image)
        Me.CtlLineThickness.Location = New System.Drawing.Point(227, 440)
        Me.CtlLineThickness.MaxValue = 500.0!
        Me.CtlLineThickness.MinValue = 1.0!
        Me.CtlLineThickness.Name = "CtlLineThickness"
        Me.CtlLineThickness.PopupPlacement = PosIpCtl_2010.CtlPosPopup.ePlacement.None
        Me.CtlLineThickness.PopupSliderCaption = ""
        Me.CtlLineThickness.PopupSliderCaptionWidth = 43
        Me.CtlLineThickness.PopUpSliderWidth = 275
        Me.CtlLineThickness.ShowResetButton = True
        Me.CtlLineThickness.Size = New System.Drawing.Size(115, 22)
        Me.CtlLineThickness.StableValueTimeInterval = 100
        Me.CtlLineThickness.TabIndex = 32
        Me.CtlLineThickness.TextBoxWidth = 30
        Me.CtlLineThickness.Value = 10.0!
        Me.CtlLineThickness.Visible = False
        '
        'CtlHistoryManage1
        '
        Me.CtlHistoryManage1.BackColor = System.Drawing.SystemColors.Control
        Me.CtlHistoryManage1.Location = New System.Drawing.Point(451, 277)
        Me.CtlHistoryManage1.Name = "CtlHistoryManage1"
        Me.CtlHistoryManage1.Size = New System.Drawing.Size(303, 116)
        Me.CtlHistoryManage1.TabIndex = 28
        Me.CtlHistoryManage1.Visible = False
        '
        'CtlSuperWandTolerance
        '
        Me.CtlSuperWandTolerance.BorderDraw = False
        Me.CtlSuperWandTolerance.ButtonOffset = 1
        Me.CtlSuperWandTolerance.Caption = "Super Tolerance:"
        Me.CtlSuperWandTolerance.ControlViewStyle = PosIpCtl_2010.CtlPosPopupCombSlider.ControlStyle.ImgEmbeded
        Me.CtlSuperWandTolerance.DefaultValue = 80.0!
        Me.CtlSuperWandTolerance.DropDownButtonImage = CType(resources.GetObject("CtlSuperWandTolerance.DropDownButtonImage"), System.Drawing.Image)
        Me.CtlSuperWandTolerance.Location = New System.Drawing.Point(60, 440)
        Me.CtlSuperWandTolerance.MaxValue = 255.0!
        Me.CtlSuperWandTolerance.MinValue = 1.0!
        Me.CtlSuperWandTolerance.Name = "CtlSuperWandTolerance"
        Me.CtlSuperWandTolerance.PopupPlacement = PosIpCtl_2010.CtlPosPopup.ePlacement.None
        Me.CtlSuperWandTolerance.PopupSliderCaption = ""
        Me.CtlSuperWandTolerance.PopupSliderCaptionWidth = 43
        Me.CtlSuperWandTolerance.PopUpSliderWidth = 275
        Me.CtlSuperWandTolerance.ShowResetButton = True
        Me.CtlSuperWandTolerance.Size = New System.Drawing.Size(144, 22)
        Me.CtlSuperWandTolerance.StableValueTimeInterval = 500
        Me.CtlSuperWandTolerance.TabIndex = 26
        Me.CtlSuperWandTolerance.TextBoxWidth = 30
        Me.CtlSuperWandTolerance.Value = 80.0!
        Me.CtlSuperWandTolerance.Visible = False
        '
        'CtlMagicWandFillHoles
        '
        Me.CtlMagicWandFillHoles.BorderDraw = False
        Me.CtlMagicWandFillHoles.ButtonOffset = 1
        Me.CtlMagicWandFillHoles.Caption = "Fill Holes:"
        Me.CtlMagicWandFillHoles.ControlViewStyle = PosIpCtl_2010.CtlPosPopupCombSlider.ControlStyle.ImgEmbeded
        Me.CtlMagicWandFillHoles.DefaultValue = 0.0!
        Me.CtlMagicWandFillHoles.DropDownButtonImage = CType(resources.GetObject("CtlMagicWandFillHoles.DropDownButtonImage"), System.Drawing.Image)
        Me.CtlMagicWandFillHoles.Location = New System.Drawing.Point(60, 468)
        Me.CtlMagicWandFillHoles.MaxValue = 20.0!
        Me.CtlMagicWandFillHoles.MinValue = 0.0!
        Me.CtlMagicWandFillHoles.Name = "CtlMagicWandFillHoles"
        Me.CtlMagicWandFillHoles.PopupPlacement = PosIpCtl_2010.CtlPosPopup.ePlacement.None
        Me.CtlMagicWandFillHoles.PopupSliderCaption = ""
        Me.CtlMagicWandFillHoles.PopupSliderCaptionWidth = 43
        Me.CtlMagicWandFillHoles.PopUpSliderWidth = 275
        Me.CtlMagicWandFillHoles.ShowResetButton = True
        Me.CtlMagicWandFillHoles.Size = New System.Drawing.Size(109, 22)
        Me.CtlMagicWandFillHoles.StableValueTimeInterval = 500
        Me.CtlMagicWandFillHoles.TabIndex = 24
        Me.CtlMagicWandFillHoles.TextBoxWidth = 30
        Me.CtlMagicWandFillHoles.Value = 0.0!
        Me.CtlMagicWandFillHoles.Visible = False
        '
        'CtlMagicWandTolerance
        '
        Me.CtlMagicWandTolerance.BorderDraw = False
        Me.CtlMagicWandTolerance.ButtonOffset = 1
        Me.CtlMagicWandTolerance.Caption = "Tolerance:"
        Me.CtlMagicWandTolerance.ControlViewStyle = PosIpCtl_2010.CtlPosPopupCombSlider.ControlStyle.ImgEmbeded
        Me.CtlMagicWandTolerance.DefaultValue = 10.0!
        Me.CtlMagicWandTolerance.DropDownButtonImage = CType(resources.GetObject("CtlMagicWandTolerance.DropDownButtonImage"), System.Drawing.Image)
        Me.CtlMagicWandTolerance.Location = New System.Drawing.Point(60, 496)
        Me.CtlMagicWandTolerance.MaxValue = 255.0!
        Me.CtlMagicWandTolerance.MinValue = 1.0!
        Me.CtlMagicWandTolerance.Name = "CtlMagicWandTolerance"
        Me.CtlMagicWandTolerance.PopupPlacement = PosIpCtl_2010.CtlPosPopup.ePlacement.None
        Me.CtlMagicWandTolerance.PopupSliderCaption = ""
        Me.CtlMagicWandTolerance.PopupSliderCaptionWidth = 43
        Me.CtlMagicWandTolerance.PopUpSliderWidth = 275
        Me.CtlMagicWandTolerance.ShowResetButton = True
        Me.CtlMagicWandTolerance.Size = New System.Drawing.Size(115, 22)
        Me.CtlMagicWandTolerance.StableValueTimeInterval = 500
        Me.CtlMagicWandTolerance.TabIndex = 22
        Me.CtlMagicWandTolerance.TextBoxWidth = 30
        Me.CtlMagicWandTolerance.Value = 10.0!
        Me.CtlMagicWandTolerance.Visible = False
        '
        'CtlSelectionPathFeather
        '
        Me.CtlSelectionPathFeather.BorderDraw = False
        Me.CtlSelectionPathFeather.ButtonOffset = 1
        Me.CtlSelectionPathFeather.Caption = "Feather:"
        Me.CtlSelectionPathFeather.ControlViewStyle = PosIpCtl_2010.CtlPosPopupCombSlider.ControlStyle.ImgEmbeded
        Me.CtlSelectionPathFeather.DefaultValue = 0.0!
        Me.CtlSelectionPathFeather.DropDownButtonImage = CType(resources.GetObject("CtlSelectionPathFeather.DropDownButtonImage"), System.Drawing.Image)
        Me.CtlSelectionPathFeather.Location = New System.Drawing.Point(60, 524)
        Me.CtlSelectionPathFeather.MaxValue = 500.0!
        Me.CtlSelectionPathFeather.MinValue = 0.0!
        Me.CtlSelectionPathFeather.Name = "CtlSelectionPathFeather"
        Me.CtlSelectionPathFeather.PopupPlacement = PosIpCtl_2010.CtlPosPopup.ePlacement.None
        Me.CtlSelectionPathFeather.PopupSliderCaption = ""
        Me.CtlSelectionPathFeather.PopupSliderCaptionWidth = 43
        Me.CtlSelectionPathFeather.PopUpSliderWidth = 275
        Me.CtlSelectionPathFeather.ShowResetButton = True
        Me.CtlSelectionPathFeather.Size = New System.Drawing.Size(102, 22)
        Me.CtlSelectionPathFeather.StableValueTimeInterval = 500
        Me.CtlSelectionPathFeather.TabIndex = 20
        Me.CtlSelectionPathFeather.TextBoxWidth = 30
        Me.CtlSelectionPathFeather.Value = 0.0!
        Me.CtlSelectionPathFeather.Visible = False
        '
        'ImgLstTemplatesMenu24px
        '
        Me.ImgLstTemplatesMenu24px.ImageStream = CType(resources.GetObject("ImgLstTemplatesMenu24px.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgLstTemplatesMenu24px.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgLstTemplatesMenu24px.Images.SetKeyName(0, "Collages")
        Me.ImgLstTemplatesMenu24px.Images.SetKeyName(1, "Frames")
        Me.ImgLstTemplatesMenu24px.Images.SetKeyName(2, "Effects")
        Me.ImgLstTemplatesMenu24px.Images.SetKeyName(3, "Greeting Cards")
        Me.ImgLstTemplatesMenu24px.Images.SetKeyName(4, "Business Cards")
        Me.ImgLstTemplatesMenu24px.Images.SetKeyName(5, "Other")
        '
        'TimerStickers1
        '
        Me.TimerStickers1.Interval = 500
        '
        'FrmMain
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 791)
        Me.Controls.Add(Me.CtlPosActionsManager1)
        Me.Controls.Add(Me.CtlRefinerParam1)
        Me.Controls.Add(Me.CtlPaintBrushTexture)
        Me.Controls.Add(Me.CtlPosPopupBrushShapeSelect2)
        Me.Controls.Add(Me.CtlSelectionBrushTension)
        Me.Controls.Add(Me.CtlSelectionBrushTolerance)
        Me.Controls.Add(Me.CtlMagneticSelectionMinTH)
        Me.Controls.Add(Me.CtlMagneticSelectionSmoothFactor)
        Me.Controls.Add(Me.CtlMagneticSelectionScanSteps)
        Me.Controls.Add(Me.CtlMagneticSelectionWinSize)
        Me.Controls.Add(Me.CtlPathInsetPre)
        Me.Controls.Add(Me.CtlPathTensPre)
        Me.Controls.Add(Me.TextBoxSamplerSnapshot)
        Me.Controls.Add(Me.TextBoxSamplerPreview)
        Me.Controls.Add(Me.CtlShapeOutlineThickness)
        Me.Controls.Add(Me.CtlCurveTens)
        Me.Controls.Add(Me.CtlPosPopupObjectFeather)
        Me.Controls.Add(Me.CtlPosPopupObjectDensity)
        Me.Controls.Add(Me.CtlPosPopupObjectOpacity)
        Me.Controls.Add(Me.CtlLineThickness)
        Me.Controls.Add(Me.CtlHistoryManage1)
        Me.Controls.Add(Me.CtlSuperWandTolerance)
        Me.Controls.Add(Me.CtlMagicWandFillHoles)
        Me.Controls.Add(Me.CtlMagicWandTolerance)
        Me.Controls.Add(Me.CtlSelectionPathFeather)
        Me.Controls.Add(Me.RadCommandLeft)
        Me.Controls.Add(Me.PanelStylesPickers)
        Me.Controls.Add(Me.RadStatusStrip1)
        Me.Controls.Add(Me.RadCommandBarUp)
        Me.Controls.Add(Me.MainMenu1)
        Me.DoubleBuffered = False
        Me.IsMdiContainer = True
        Me.MinimumSize = New System.Drawing.Size(400, 400)
        Me.Name = "FrmMain"
        Me.RootElement.ApplyShapeToControl = True
        Me.Tag = "XC"
        Me.Text = "FrmMain"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.PanelStylesPickers.ResumeLayout(False)
        Me.SplitContainerForeColor.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerForeColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerForeColor.ResumeLayout(False)
        Me.SplitContainerBackColor.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerBackColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerBackColor.ResumeLayout(False)
        CType(Me.PicStyleReplace, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadStatusStrip1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadStatusStrip1.ResumeLayout(False)
        CType(Me.RadCommandLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadCommandBarUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
