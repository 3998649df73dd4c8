Partial Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
<System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart8()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Dim RadListDataItem1 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem2 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem3 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem4 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem5 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem6 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem7 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem8 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem9 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem10 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem11 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem12 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem13 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem14 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem15 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem16 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem17 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()

        '
        'CommandBarLabelShapeTitle
        '
        CommandBarLabelShapeTitle.AccessibleName = "Shape:"
        CommandBarLabelShapeTitle.DisplayName = "CommandBarLabel7"
        CommandBarLabelShapeTitle.Name = "CommandBarLabelShapeTitle"
        CommandBarLabelShapeTitle.Text = "Shape:"
        CommandBarLabelShapeTitle.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnRectShape
        '
        TSBtnRectShape.AccessibleDescription = "Rectangular Shape"
        TSBtnRectShape.AccessibleName = "Rectangular Shape"
        TSBtnRectShape.AutoSize = False
        TSBtnRectShape.Bounds = New System.Drawing.Rectangle(0, 0, 25, 26)
        TSBtnRectShape.DisplayName = "CommandBarToggleButton1"
        TSBtnRectShape.Image = CType(resources.GetObject("TSBtnRectShape.Image"), System.Drawing.Image)
        TSBtnRectShape.Name = "TSBtnRectShape"
        TSBtnRectShape.Text = "Rectangular Shape"
        TSBtnRectShape.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnSqrShape
        '
        TSBtnSqrShape.AccessibleDescription = "Squared Shape"
        TSBtnSqrShape.AccessibleName = "Squared Shape"
        TSBtnSqrShape.AutoSize = False
        TSBtnSqrShape.Bounds = New System.Drawing.Rectangle(0, 0, 25, 26)
        TSBtnSqrShape.DisplayName = "CommandBarToggleButton2"
        TSBtnSqrShape.Image = CType(resources.GetObject("TSBtnSqrShape.Image"), System.Drawing.Image)
        TSBtnSqrShape.Name = "TSBtnSqrShape"
        TSBtnSqrShape.Text = "Squared Shape"
        TSBtnSqrShape.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnEllipseShape
        '
        TSBtnEllipseShape.AccessibleDescription = "Elliptical Shape"
        TSBtnEllipseShape.AccessibleName = "Elliptical Shape"
        TSBtnEllipseShape.AutoSize = False
        TSBtnEllipseShape.Bounds = New System.Drawing.Rectangle(0, 0, 25, 26)
        TSBtnEllipseShape.DisplayName = "CommandBarToggleButton3"
        TSBtnEllipseShape.Image = CType(resources.GetObject("TSBtnEllipseShape.Image"), System.Drawing.Image)
        TSBtnEllipseShape.Name = "TSBtnEllipseShape"
        TSBtnEllipseShape.Text = "Elliptical Shape"
        TSBtnEllipseShape.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnCircShape
        '
        TSBtnCircShape.AccessibleDescription = "Circular Shape"
        TSBtnCircShape.AccessibleName = "Circular Shape"
        TSBtnCircShape.AutoSize = False
        TSBtnCircShape.Bounds = New System.Drawing.Rectangle(0, 0, 25, 26)
        TSBtnCircShape.DisplayName = "CommandBarToggleButton4"
        TSBtnCircShape.Image = CType(resources.GetObject("TSBtnCircShape.Image"), System.Drawing.Image)
        TSBtnCircShape.Name = "TSBtnCircShape"
        TSBtnCircShape.Text = "Circular Shape"
        TSBtnCircShape.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnTriShape
        '
        TSBtnTriShape.AccessibleDescription = "Triangular Shape"
        TSBtnTriShape.AccessibleName = "Triangular Shape"
        TSBtnTriShape.AutoSize = False
        TSBtnTriShape.Bounds = New System.Drawing.Rectangle(0, 0, 25, 26)
        TSBtnTriShape.DisplayName = "CommandBarToggleButton5"
        TSBtnTriShape.Image = CType(resources.GetObject("TSBtnTriShape.Image"), System.Drawing.Image)
        TSBtnTriShape.Name = "TSBtnTriShape"
        TSBtnTriShape.Text = "Triangular Shape"
        TSBtnTriShape.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnLozShape
        '
        TSBtnLozShape.AccessibleDescription = "Lozenge-shaped Shape"
        TSBtnLozShape.AccessibleName = "Lozenge-shaped Shape"
        TSBtnLozShape.AutoSize = False
        TSBtnLozShape.Bounds = New System.Drawing.Rectangle(0, 0, 25, 26)
        TSBtnLozShape.DisplayName = "CommandBarToggleButton6"
        TSBtnLozShape.Image = CType(resources.GetObject("TSBtnLozShape.Image"), System.Drawing.Image)
        TSBtnLozShape.Name = "TSBtnLozShape"
        TSBtnLozShape.Text = "Lozenge-shaped Shape"
        TSBtnLozShape.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnPentShape
        '
        TSBtnPentShape.AccessibleDescription = "Pentagon-shaped Shape"
        TSBtnPentShape.AccessibleName = "Pentagon-shaped Shape"
        TSBtnPentShape.AutoSize = False
        TSBtnPentShape.Bounds = New System.Drawing.Rectangle(0, 0, 25, 26)
        TSBtnPentShape.DisplayName = "CommandBarToggleButton7"
        TSBtnPentShape.Image = CType(resources.GetObject("TSBtnPentShape.Image"), System.Drawing.Image)
        TSBtnPentShape.Name = "TSBtnPentShape"
        TSBtnPentShape.Text = "Pentagon-shaped Shape"
        TSBtnPentShape.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnHeartShape
        '
        TSBtnHeartShape.AccessibleDescription = "Heart-shaped Shape"
        TSBtnHeartShape.AccessibleName = "Heart-shaped Shape"
        TSBtnHeartShape.AutoSize = False
        TSBtnHeartShape.Bounds = New System.Drawing.Rectangle(0, 0, 25, 26)
        TSBtnHeartShape.DisplayName = "CommandBarToggleButton8"
        TSBtnHeartShape.Image = CType(resources.GetObject("TSBtnHeartShape.Image"), System.Drawing.Image)
        TSBtnHeartShape.Name = "TSBtnHeartShape"
        TSBtnHeartShape.Text = "Heart-shaped Shape"
        TSBtnHeartShape.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarHostItemCustomPathShape
        '
        CommandBarHostItemCustomPathShape.AccessibleDescription = "Custom-shaped Shape"
        CommandBarHostItemCustomPathShape.AccessibleName = "Custom-shaped Shape"
        CommandBarHostItemCustomPathShape.DisplayName = "CommandBarHostItem1"
        CommandBarHostItemCustomPathShape.Name = "CommandBarHostItemCustomPathShape"
        CommandBarHostItemCustomPathShape.Text = "Custom-shaped Shape"
        CommandBarHostItemCustomPathShape.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarLabel7
        '
        CommandBarLabel7.AutoSize = False
        CommandBarLabel7.Bounds = New System.Drawing.Rectangle(0, 0, 12, 26)
        CommandBarLabel7.DisplayName = "CommandBarLabel7"
        CommandBarLabel7.Name = "CommandBarLabel7"
        CommandBarLabel7.Text = ""
        CommandBarLabel7.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarSeparator18
        '
        CommandBarSeparator18.AccessibleDescription = "CommandBarSeparator18"
        CommandBarSeparator18.AccessibleName = "CommandBarSeparator18"
        CommandBarSeparator18.DisplayName = "CommandBarSeparator18"
        CommandBarSeparator18.Name = "CommandBarSeparator18"
        CommandBarSeparator18.Visibility = Telerik.WinControls.ElementVisibility.Visible
        CommandBarSeparator18.VisibleInOverflowMenu = False
        '
        'TSBtnShapeTypeFilled
        '
        TSBtnShapeTypeFilled.AccessibleDescription = "Filled"
        TSBtnShapeTypeFilled.AccessibleName = "Filled"
        TSBtnShapeTypeFilled.AutoSize = False
        TSBtnShapeTypeFilled.Bounds = New System.Drawing.Rectangle(0, 0, 56, 26)
        TSBtnShapeTypeFilled.DisplayName = "CommandBarToggleButton1"
        TSBtnShapeTypeFilled.DrawText = True
        TSBtnShapeTypeFilled.Image = CType(resources.GetObject("TSBtnShapeTypeFilled.Image"), System.Drawing.Image)
        TSBtnShapeTypeFilled.Name = "TSBtnShapeTypeFilled"
        TSBtnShapeTypeFilled.Text = "Filled"
        TSBtnShapeTypeFilled.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        TSBtnShapeTypeFilled.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnShapeTypeOutlined
        '
        TSBtnShapeTypeOutlined.AccessibleDescription = "Outlined"
        TSBtnShapeTypeOutlined.AccessibleName = "Outlined"
        TSBtnShapeTypeOutlined.AutoSize = False
        TSBtnShapeTypeOutlined.Bounds = New System.Drawing.Rectangle(0, 0, 71, 26)
        TSBtnShapeTypeOutlined.DisplayName = "CommandBarToggleButton2"
        TSBtnShapeTypeOutlined.DrawText = True
        TSBtnShapeTypeOutlined.Image = CType(resources.GetObject("TSBtnShapeTypeOutlined.Image"), System.Drawing.Image)
        TSBtnShapeTypeOutlined.Name = "TSBtnShapeTypeOutlined"
        TSBtnShapeTypeOutlined.Text = "Outlined"
        TSBtnShapeTypeOutlined.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        TSBtnShapeTypeOutlined.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnShapeTypeFilledAndOutlined
        '
        TSBtnShapeTypeFilledAndOutlined.AccessibleDescription = "Filled and Outlined"
        TSBtnShapeTypeFilledAndOutlined.AccessibleName = "Filled and Outlined"
        TSBtnShapeTypeFilledAndOutlined.AutoSize = False
        TSBtnShapeTypeFilledAndOutlined.Bounds = New System.Drawing.Rectangle(0, 0, 124, 26)
        TSBtnShapeTypeFilledAndOutlined.DisplayName = "CommandBarToggleButton3"
        TSBtnShapeTypeFilledAndOutlined.DrawText = True
        TSBtnShapeTypeFilledAndOutlined.Image = CType(resources.GetObject("TSBtnShapeTypeFilledAndOutlined.Image"), System.Drawing.Image)
        TSBtnShapeTypeFilledAndOutlined.Name = "TSBtnShapeTypeFilledAndOutlined"
        TSBtnShapeTypeFilledAndOutlined.Text = "Filled and Outlined"
        TSBtnShapeTypeFilledAndOutlined.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        TSBtnShapeTypeFilledAndOutlined.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarSeparator20
        '
        CommandBarSeparator20.AccessibleDescription = "CommandBarSeparator20"
        CommandBarSeparator20.AccessibleName = "CommandBarSeparator20"
        CommandBarSeparator20.DisplayName = "CommandBarSeparator20"
        CommandBarSeparator20.Name = "CommandBarSeparator20"
        CommandBarSeparator20.Visibility = Telerik.WinControls.ElementVisibility.Visible
        CommandBarSeparator20.VisibleInOverflowMenu = False
        '
        'CommandBarLabelShapeOutlineTitle
        '
        CommandBarLabelShapeOutlineTitle.AccessibleDescription = "Outline:"
        CommandBarLabelShapeOutlineTitle.AccessibleName = "Outline:"
        CommandBarLabelShapeOutlineTitle.AutoSize = False
        CommandBarLabelShapeOutlineTitle.Bounds = New System.Drawing.Rectangle(0, 0, 43, 26)
        CommandBarLabelShapeOutlineTitle.DisplayName = "CommandBarLabel8"
        CommandBarLabelShapeOutlineTitle.Name = "CommandBarLabelShapeOutlineTitle"
        CommandBarLabelShapeOutlineTitle.Text = "Outline:"
        CommandBarLabelShapeOutlineTitle.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarHostShapeOutlineThickness
        '
        CommandBarHostShapeOutlineThickness.AccessibleDescription = "CommandBarHostItem1"
        CommandBarHostShapeOutlineThickness.AccessibleName = "CommandBarHostItem1"
        CommandBarHostShapeOutlineThickness.DisplayName = "CommandBarHostItem1"
        CommandBarHostShapeOutlineThickness.Name = "CommandBarHostShapeOutlineThickness"
        CommandBarHostShapeOutlineThickness.Text = "CommandBarHostItem1"
        CommandBarHostShapeOutlineThickness.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarLabel8
        '
        CommandBarLabel8.AutoSize = False
        CommandBarLabel8.Bounds = New System.Drawing.Rectangle(0, 0, 12, 26)
        CommandBarLabel8.DisplayName = "CommandBarLabel8"
        CommandBarLabel8.Name = "CommandBarLabel8"
        CommandBarLabel8.Text = ""
        CommandBarLabel8.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarDropDownShapeOutlineDashStyle
        '
        CommandBarDropDownShapeOutlineDashStyle.AutoSize = False
        CommandBarDropDownShapeOutlineDashStyle.Bounds = New System.Drawing.Rectangle(0, 2, 110, 22)
        CommandBarDropDownShapeOutlineDashStyle.DisplayName = "CommandBarDropDownList6"
        CommandBarDropDownShapeOutlineDashStyle.DropDownAnimationEnabled = True
        CommandBarDropDownShapeOutlineDashStyle.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        RadListDataItem1.Image = My.Resources.Resources.LineDash_0
        RadListDataItem1.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        RadListDataItem1.TextWrap = True
        RadListDataItem2.Image = My.Resources.Resources.LineDash_1
        RadListDataItem2.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        RadListDataItem2.TextWrap = True
        RadListDataItem3.Image = My.Resources.Resources.LineDash_2
        RadListDataItem3.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        RadListDataItem3.TextWrap = True
        RadListDataItem4.Image = My.Resources.Resources.LineDash_3
        RadListDataItem4.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        RadListDataItem4.TextWrap = True
        RadListDataItem5.Image = My.Resources.Resources.LineDash_4
        RadListDataItem5.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        RadListDataItem5.TextWrap = True
        RadListDataItem6.Image = My.Resources.Resources.LineDash_5
        RadListDataItem6.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        RadListDataItem6.TextWrap = True
        RadListDataItem7.Image = My.Resources.Resources.LineDash_6
        RadListDataItem7.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        RadListDataItem7.TextWrap = True
        RadListDataItem8.Image = My.Resources.Resources.LineDash_7
        RadListDataItem8.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        RadListDataItem8.TextWrap = True
        RadListDataItem9.Image = My.Resources.Resources.LineDash_8
        RadListDataItem9.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        RadListDataItem9.TextWrap = True
        RadListDataItem10.Image = My.Resources.Resources.LineDash_9
        RadListDataItem10.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        RadListDataItem10.TextWrap = True
        RadListDataItem11.Image = My.Resources.Resources.LineDash_10
        RadListDataItem11.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        RadListDataItem11.TextWrap = True
        RadListDataItem12.Image = My.Resources.Resources.LineDash_11
        RadListDataItem12.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        RadListDataItem12.TextWrap = True
        RadListDataItem13.Image = My.Resources.Resources.LineDash_12
        RadListDataItem13.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        RadListDataItem13.TextWrap = True
        CommandBarDropDownShapeOutlineDashStyle.Items.Add(RadListDataItem1)
        CommandBarDropDownShapeOutlineDashStyle.Items.Add(RadListDataItem2)
        CommandBarDropDownShapeOutlineDashStyle.Items.Add(RadListDataItem3)
        CommandBarDropDownShapeOutlineDashStyle.Items.Add(RadListDataItem4)
        CommandBarDropDownShapeOutlineDashStyle.Items.Add(RadListDataItem5)
        CommandBarDropDownShapeOutlineDashStyle.Items.Add(RadListDataItem6)
        CommandBarDropDownShapeOutlineDashStyle.Items.Add(RadListDataItem7)
        CommandBarDropDownShapeOutlineDashStyle.Items.Add(RadListDataItem8)
        CommandBarDropDownShapeOutlineDashStyle.Items.Add(RadListDataItem9)
        CommandBarDropDownShapeOutlineDashStyle.Items.Add(RadListDataItem10)
        CommandBarDropDownShapeOutlineDashStyle.Items.Add(RadListDataItem11)
        CommandBarDropDownShapeOutlineDashStyle.Items.Add(RadListDataItem12)
        CommandBarDropDownShapeOutlineDashStyle.Items.Add(RadListDataItem13)
        CommandBarDropDownShapeOutlineDashStyle.MaxDropDownItems = 0
        CommandBarDropDownShapeOutlineDashStyle.Name = "CommandBarDropDownShapeOutlineDashStyle"
        CommandBarDropDownShapeOutlineDashStyle.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarLabelShapeCorners
        '
        CommandBarLabelShapeCorners.AccessibleDescription = "Corners: "
        CommandBarLabelShapeCorners.AccessibleName = "Corners: "
        CommandBarLabelShapeCorners.AutoSize = False
        CommandBarLabelShapeCorners.Bounds = New System.Drawing.Rectangle(0, 0, 56, 26)
        CommandBarLabelShapeCorners.DisplayName = "CommandBarLabel10"
        CommandBarLabelShapeCorners.Name = "CommandBarLabelShapeCorners"
        CommandBarLabelShapeCorners.Text = "Corners: "
        CommandBarLabelShapeCorners.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarDropDownShapeCorners
        '
        CommandBarDropDownShapeCorners.AutoSize = False
        CommandBarDropDownShapeCorners.Bounds = New System.Drawing.Rectangle(0, 2, 80, 22)
        CommandBarDropDownShapeCorners.DisplayName = "CommandBarDropDownList6"
        CommandBarDropDownShapeCorners.DropDownAnimationEnabled = True
        CommandBarDropDownShapeCorners.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        RadListDataItem14.Text = "Sharp"
        RadListDataItem14.TextWrap = True
        RadListDataItem15.Text = "Bevel"
        RadListDataItem15.TextWrap = True
        RadListDataItem16.Text = "Round"
        RadListDataItem16.TextWrap = True
        RadListDataItem17.Text = "Sharp Clipped"
        RadListDataItem17.TextWrap = True
        CommandBarDropDownShapeCorners.Items.Add(RadListDataItem14)
        CommandBarDropDownShapeCorners.Items.Add(RadListDataItem15)
        CommandBarDropDownShapeCorners.Items.Add(RadListDataItem16)
        CommandBarDropDownShapeCorners.Items.Add(RadListDataItem17)
        CommandBarDropDownShapeCorners.MaxDropDownItems = 0
        CommandBarDropDownShapeCorners.Name = "CommandBarDropDownShapeCorners"
        CommandBarDropDownShapeCorners.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarLabel9
        '
        CommandBarLabel9.AutoSize = False
        CommandBarLabel9.Bounds = New System.Drawing.Rectangle(0, 0, 10, 26)
        CommandBarLabel9.DisplayName = "CommandBarLabel9"
        CommandBarLabel9.Name = "CommandBarLabel9"
        CommandBarLabel9.Text = ""
        CommandBarLabel9.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarSeparator21
        '
        CommandBarSeparator21.AccessibleDescription = "CommandBarSeparator21"
        CommandBarSeparator21.AccessibleName = "CommandBarSeparator21"
        CommandBarSeparator21.DisplayName = "CommandBarSeparator21"
        CommandBarSeparator21.Name = "CommandBarSeparator21"
        CommandBarSeparator21.Visibility = Telerik.WinControls.ElementVisibility.Visible
        CommandBarSeparator21.VisibleInOverflowMenu = False
        '
        'TSBtnShapeAntiAlias
        '
        TSBtnShapeAntiAlias.AccessibleDescription = "Antialias Mode"
        TSBtnShapeAntiAlias.AccessibleName = "Antialias Mode"
        TSBtnShapeAntiAlias.AutoSize = False
        TSBtnShapeAntiAlias.Bounds = New System.Drawing.Rectangle(0, 0, 88, 26)
        TSBtnShapeAntiAlias.DisplayName = "CommandBarDropDownButton1"
        TSBtnShapeAntiAlias.DrawText = True
        TSBtnShapeAntiAlias.Image = CType(resources.GetObject("TSBtnShapeAntiAlias.Image"), System.Drawing.Image)
        TSBtnShapeAntiAlias.Items.AddRange(New Telerik.WinControls.RadItem() {TSBtnShapeAntiAliasON, TSBtnShapeAntiAliasOFF})
        TSBtnShapeAntiAlias.Name = "TSBtnShapeAntiAlias"
        TSBtnShapeAntiAlias.Text = "Antialias"
        TSBtnShapeAntiAlias.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        TSBtnShapeAntiAlias.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnShapeAntiAliasON
        '
        TSBtnShapeAntiAliasON.AccessibleDescription = "Antialias ON"
        TSBtnShapeAntiAliasON.AccessibleName = "Antialias ON"
        TSBtnShapeAntiAliasON.Name = "TSBtnShapeAntiAliasON"
        TSBtnShapeAntiAliasON.Text = "Antialias ON"
        TSBtnShapeAntiAliasON.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnShapeAntiAliasOFF
        '
        TSBtnShapeAntiAliasOFF.AccessibleDescription = "Antialias OFF"
        TSBtnShapeAntiAliasOFF.AccessibleName = "Antialias OFF"
        TSBtnShapeAntiAliasOFF.Name = "TSBtnShapeAntiAliasOFF"
        TSBtnShapeAntiAliasOFF.Text = "Antialias OFF"
        TSBtnShapeAntiAliasOFF.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnShapeDrawDirectlyOnLayer
        '
        TSBtnShapeDrawDirectlyOnLayer.AccessibleDescription = "Draw Directly On Layer"
        TSBtnShapeDrawDirectlyOnLayer.AccessibleName = "Draw Directly On Layer"
        TSBtnShapeDrawDirectlyOnLayer.AutoSize = False
        TSBtnShapeDrawDirectlyOnLayer.Bounds = New System.Drawing.Rectangle(0, 0, 105, 26)
        TSBtnShapeDrawDirectlyOnLayer.DisplayName = "CommandBarToggleButton1"
        TSBtnShapeDrawDirectlyOnLayer.DrawText = True
        TSBtnShapeDrawDirectlyOnLayer.Image = CType(resources.GetObject("TSBtnShapeDrawDirectlyOnLayer.Image"), System.Drawing.Image)
        TSBtnShapeDrawDirectlyOnLayer.Name = "TSBtnShapeDrawDirectlyOnLayer"
        TSBtnShapeDrawDirectlyOnLayer.Text = "Draw On Layer"
        TSBtnShapeDrawDirectlyOnLayer.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        TSBtnShapeDrawDirectlyOnLayer.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarStripSelectionBrush
        '
        CommandBarStripSelectionBrush.DisplayName = "Selection Brush Toolbar"
        CommandBarStripSelectionBrush.Items.AddRange(New Telerik.WinControls.UI.RadCommandBarBaseItem() {CommandBarLabelSelectionBrushTitle, TSBtnSelectionBrushRectangular, TSBtnSelectionBrushCircular, CommandBarSeparator27, CommandBarLabel14, TSBtnSelectionBrushWi, CommandBarLabel15, TSBtnSelectionBrushHe, CommandBarLabelSelectionBrushUnits, CommandBarLabel16, TSSelectionBrushSeparator1, CommandBarHostItemSelectionBrushTolerance, CommandBarHostItemSelectionBrushTension, TSSelectionBrushLblSpace1, TSSelectionBrushSeparator2, TSBtnMagicSelectionBrushMode, TSBtnMagicEraserAntiAlias})
        CommandBarStripSelectionBrush.Name = "CommandBarStripElement1"
        '
        'CommandBarLabelSelectionBrushTitle
        '
        CommandBarLabelSelectionBrushTitle.AccessibleDescription = "Selection Brush:"
        CommandBarLabelSelectionBrushTitle.AccessibleName = "Selection Brush:"
        CommandBarLabelSelectionBrushTitle.AutoSize = False
        CommandBarLabelSelectionBrushTitle.Bounds = New System.Drawing.Rectangle(0, 0, 87, 26)
        CommandBarLabelSelectionBrushTitle.DisplayName = "CommandBarLabel13"
        CommandBarLabelSelectionBrushTitle.Name = "CommandBarLabelSelectionBrushTitle"
        CommandBarLabelSelectionBrushTitle.Text = "Selection Brush:"
        CommandBarLabelSelectionBrushTitle.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnSelectionBrushRectangular
        '
        TSBtnSelectionBrushRectangular.AccessibleDescription = "Rectangular Brush"
        TSBtnSelectionBrushRectangular.AccessibleName = "Rectangular Brush"
        TSBtnSelectionBrushRectangular.AutoSize = False
        TSBtnSelectionBrushRectangular.Bounds = New System.Drawing.Rectangle(0, 0, 25, 26)
        TSBtnSelectionBrushRectangular.DisplayName = "CommandBarToggleButton1"
        TSBtnSelectionBrushRectangular.Image = CType(resources.GetObject("TSBtnSelectionBrushRectangular.Image"), System.Drawing.Image)
        TSBtnSelectionBrushRectangular.Name = "TSBtnSelectionBrushRectangular"
        TSBtnSelectionBrushRectangular.Text = "Rectangular Brush"
        TSBtnSelectionBrushRectangular.ToolTipText = "Rectangular Brush"
        TSBtnSelectionBrushRectangular.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnSelectionBrushCircular
        '
        TSBtnSelectionBrushCircular.AccessibleDescription = "Circular Brush"
        TSBtnSelectionBrushCircular.AccessibleName = "Circular Brush"
        TSBtnSelectionBrushCircular.AutoSize = False
        TSBtnSelectionBrushCircular.Bounds = New System.Drawing.Rectangle(0, 0, 25, 26)
        TSBtnSelectionBrushCircular.DisplayName = "CommandBarToggleButton2"
        TSBtnSelectionBrushCircular.Image = CType(resources.GetObject("TSBtnSelectionBrushCircular.Image"), System.Drawing.Image)
        TSBtnSelectionBrushCircular.Name = "TSBtnSelectionBrushCircular"
        TSBtnSelectionBrushCircular.Text = "Circular Brush"
        TSBtnSelectionBrushCircular.ToolTipText = "Circular Brush"
        TSBtnSelectionBrushCircular.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarSeparator27
        '
        CommandBarSeparator27.AccessibleDescription = "CommandBarSeparator27"
        CommandBarSeparator27.AccessibleName = "CommandBarSeparator27"
        CommandBarSeparator27.AutoSize = False
        CommandBarSeparator27.Bounds = New System.Drawing.Rectangle(0, 0, 2, 26)
        CommandBarSeparator27.DisplayName = "CommandBarSeparator27"
        CommandBarSeparator27.Name = "CommandBarSeparator27"
        CommandBarSeparator27.Visibility = Telerik.WinControls.ElementVisibility.Visible
        CommandBarSeparator27.VisibleInOverflowMenu = False
        '
        'CommandBarLabel14
        '
        CommandBarLabel14.AccessibleDescription = "Width:"
        CommandBarLabel14.AccessibleName = "Width:"
        CommandBarLabel14.AutoSize = False
        CommandBarLabel14.Bounds = New System.Drawing.Rectangle(0, 0, 46, 26)
        CommandBarLabel14.DisplayName = "CommandBarLabel14"
        CommandBarLabel14.Name = "CommandBarLabel14"
        CommandBarLabel14.Text = "Size:"
        CommandBarLabel14.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnSelectionBrushWi
        '
        TSBtnSelectionBrushWi.AccessibleDescription = "100"
        TSBtnSelectionBrushWi.AccessibleName = "100"
        TSBtnSelectionBrushWi.AutoSize = False
        TSBtnSelectionBrushWi.Bounds = New System.Drawing.Rectangle(0, 0, 60, 22)
        TSBtnSelectionBrushWi.DisplayName = "CommandBarTextBox1"
        TSBtnSelectionBrushWi.MinSize = New System.Drawing.Size(40, 0)
        TSBtnSelectionBrushWi.Name = "TSBtnSelectionBrushWi"
        TSBtnSelectionBrushWi.Text = "100"
        TSBtnSelectionBrushWi.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarLabel15
        '
        CommandBarLabel15.AccessibleDescription = "Height:"
        CommandBarLabel15.AccessibleName = "Height:"
        CommandBarLabel15.AutoSize = False
        CommandBarLabel15.Bounds = New System.Drawing.Rectangle(0, 0, 15, 26)
        CommandBarLabel15.DisplayName = "CommandBarLabel15"
        CommandBarLabel15.Name = "CommandBarLabel15"
        CommandBarLabel15.Text = "x"
        CommandBarLabel15.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        CommandBarLabel15.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnSelectionBrushHe
        '
        TSBtnSelectionBrushHe.AccessibleDescription = "100"
        TSBtnSelectionBrushHe.AccessibleName = "100"
        TSBtnSelectionBrushHe.AutoSize = False
        TSBtnSelectionBrushHe.Bounds = New System.Drawing.Rectangle(0, 0, 60, 22)
        TSBtnSelectionBrushHe.DisplayName = "CommandBarTextBox2"
        TSBtnSelectionBrushHe.Name = "TSBtnSelectionBrushHe"
        TSBtnSelectionBrushHe.Text = "100"
        TSBtnSelectionBrushHe.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarLabelSelectionBrushUnits
        '
        CommandBarLabelSelectionBrushUnits.AccessibleDescription = "Units"
        CommandBarLabelSelectionBrushUnits.AccessibleName = "Units"
        CommandBarLabelSelectionBrushUnits.AutoSize = False
        CommandBarLabelSelectionBrushUnits.Bounds = New System.Drawing.Rectangle(0, 0, 30, 26)
        CommandBarLabelSelectionBrushUnits.DisplayName = "CommandBarLabel17"
        CommandBarLabelSelectionBrushUnits.Name = "CommandBarLabelSelectionBrushUnits"
        CommandBarLabelSelectionBrushUnits.Text = "Units"
        CommandBarLabelSelectionBrushUnits.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarLabel16
        '
        CommandBarLabel16.AutoSize = False
        CommandBarLabel16.Bounds = New System.Drawing.Rectangle(0, 0, 17, 26)
        CommandBarLabel16.DisplayName = "CommandBarLabel16"
        CommandBarLabel16.Name = "CommandBarLabel16"
        CommandBarLabel16.Text = ""
        CommandBarLabel16.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSSelectionBrushSeparator1
        '
        TSSelectionBrushSeparator1.AccessibleDescription = "CommandBarSeparator28"
        TSSelectionBrushSeparator1.AccessibleName = "CommandBarSeparator28"
        TSSelectionBrushSeparator1.AutoSize = False
        TSSelectionBrushSeparator1.Bounds = New System.Drawing.Rectangle(0, 0, 2, 26)
        TSSelectionBrushSeparator1.DisplayName = "CommandBarSeparator28"
        TSSelectionBrushSeparator1.Name = "TSSelectionBrushSeparator1"
        TSSelectionBrushSeparator1.Visibility = Telerik.WinControls.ElementVisibility.Visible
        TSSelectionBrushSeparator1.VisibleInOverflowMenu = False
        '
        'CommandBarHostItemSelectionBrushTolerance
        '
        CommandBarHostItemSelectionBrushTolerance.AccessibleDescription = "CommandBarHostItem1"
        CommandBarHostItemSelectionBrushTolerance.AccessibleName = "CommandBarHostItem1"
        CommandBarHostItemSelectionBrushTolerance.AutoSize = False
        CommandBarHostItemSelectionBrushTolerance.Bounds = New System.Drawing.Rectangle(0, 0, 15, 15)
        CommandBarHostItemSelectionBrushTolerance.DisplayName = "CommandBarHostItem1"
        CommandBarHostItemSelectionBrushTolerance.Name = "CommandBarHostItemSelectionBrushTolerance"
        CommandBarHostItemSelectionBrushTolerance.Text = "CommandBarHostItem1"
        CommandBarHostItemSelectionBrushTolerance.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarHostItemSelectionBrushTension
        '
        CommandBarHostItemSelectionBrushTension.AccessibleDescription = "CommandBarHostItem2"
        CommandBarHostItemSelectionBrushTension.AccessibleName = "CommandBarHostItem2"
        CommandBarHostItemSelectionBrushTension.AutoSize = False
        CommandBarHostItemSelectionBrushTension.Bounds = New System.Drawing.Rectangle(0, 0, 15, 15)
        CommandBarHostItemSelectionBrushTension.DisplayName = "CommandBarHostItem2"
        CommandBarHostItemSelectionBrushTension.Name = "CommandBarHostItemSelectionBrushTension"
        CommandBarHostItemSelectionBrushTension.Text = "CommandBarHostItem2"
        CommandBarHostItemSelectionBrushTension.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSSelectionBrushLblSpace1
        '
        TSSelectionBrushLblSpace1.AutoSize = False
        TSSelectionBrushLblSpace1.Bounds = New System.Drawing.Rectangle(0, 0, 17, 26)
        TSSelectionBrushLblSpace1.DisplayName = "CommandBarLabel17"
        TSSelectionBrushLblSpace1.Name = "TSSelectionBrushLblSpace1"
        TSSelectionBrushLblSpace1.Text = ""
        TSSelectionBrushLblSpace1.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSSelectionBrushSeparator2
        '
        TSSelectionBrushSeparator2.AccessibleDescription = "CommandBarSeparator28"
        TSSelectionBrushSeparator2.AccessibleName = "CommandBarSeparator28"
        TSSelectionBrushSeparator2.DisplayName = "CommandBarSeparator28"
        TSSelectionBrushSeparator2.Name = "TSSelectionBrushSeparator2"
        TSSelectionBrushSeparator2.Visibility = Telerik.WinControls.ElementVisibility.Visible
        TSSelectionBrushSeparator2.VisibleInOverflowMenu = False
        '
        'TSBtnMagicSelectionBrushMode
        '
        TSBtnMagicSelectionBrushMode.AccessibleDescription = "Mode:"
        TSBtnMagicSelectionBrushMode.AccessibleName = "Mode:"
        TSBtnMagicSelectionBrushMode.DisplayName = "CommandBarDropDownButton1"
        TSBtnMagicSelectionBrushMode.DrawText = True
        TSBtnMagicSelectionBrushMode.Image = CType(resources.GetObject("TSBtnMagicSelectionBrushMode.Image"), System.Drawing.Image)
        TSBtnMagicSelectionBrushMode.Items.AddRange(New Telerik.WinControls.RadItem() {TSBtnMagicSelectionBrushMode_Inside, TSBtnMagicSelectionBrushMode_Outside, TSBtnMagicSelectionBrushMode_DirectSelectFillHoles, TSBtnMagicSelectionBrushMode_DirectSelect})
        TSBtnMagicSelectionBrushMode.Name = "TSBtnMagicSelectionBrushMode"
        TSBtnMagicSelectionBrushMode.Text = "Mode:"
        TSBtnMagicSelectionBrushMode.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        TSBtnMagicSelectionBrushMode.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnMagicSelectionBrushMode_Inside
        '
        TSBtnMagicSelectionBrushMode_Inside.AccessibleDescription = "Select Object From Inside"
        TSBtnMagicSelectionBrushMode_Inside.AccessibleName = "Select Object From Inside"
        TSBtnMagicSelectionBrushMode_Inside.Name = "TSBtnMagicSelectionBrushMode_Inside"
        TSBtnMagicSelectionBrushMode_Inside.Text = "Select Object From Inside"
        TSBtnMagicSelectionBrushMode_Inside.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnMagicSelectionBrushMode_Outside
        '
        TSBtnMagicSelectionBrushMode_Outside.AccessibleDescription = "Select Object From Outside"
        TSBtnMagicSelectionBrushMode_Outside.AccessibleName = "Select Object From Outside"
        TSBtnMagicSelectionBrushMode_Outside.Name = "TSBtnMagicSelectionBrushMode_Outside"
        TSBtnMagicSelectionBrushMode_Outside.Text = "Select Object From Outside"
        TSBtnMagicSelectionBrushMode_Outside.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnMagicSelectionBrushMode_DirectSelectFillHoles
        '
        TSBtnMagicSelectionBrushMode_DirectSelectFillHoles.AccessibleDescription = "Direct Area Select + Fill Holes"
        TSBtnMagicSelectionBrushMode_DirectSelectFillHoles.AccessibleName = "Direct Area Select + Fill Holes"
        TSBtnMagicSelectionBrushMode_DirectSelectFillHoles.Name = "TSBtnMagicSelectionBrushMode_DirectSelectFillHoles"
        TSBtnMagicSelectionBrushMode_DirectSelectFillHoles.Text = "Direct Area Select + Fill Holes"
        TSBtnMagicSelectionBrushMode_DirectSelectFillHoles.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnMagicSelectionBrushMode_DirectSelect
        '
        TSBtnMagicSelectionBrushMode_DirectSelect.AccessibleDescription = "Direct Area Select"
        TSBtnMagicSelectionBrushMode_DirectSelect.AccessibleName = "Direct Area Select"
        TSBtnMagicSelectionBrushMode_DirectSelect.Name = "TSBtnMagicSelectionBrushMode_DirectSelect"
        TSBtnMagicSelectionBrushMode_DirectSelect.Text = "Direct Area Select"
        TSBtnMagicSelectionBrushMode_DirectSelect.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnMagicEraserAntiAlias
        '
        TSBtnMagicEraserAntiAlias.AccessibleDescription = "Antialias Mode"
        TSBtnMagicEraserAntiAlias.AccessibleName = "Antialias Mode"
        TSBtnMagicEraserAntiAlias.AutoSize = False
        TSBtnMagicEraserAntiAlias.Bounds = New System.Drawing.Rectangle(0, 0, 88, 26)
        TSBtnMagicEraserAntiAlias.DisplayName = "CommandBarDropDownButton1"
        TSBtnMagicEraserAntiAlias.DrawText = True
        TSBtnMagicEraserAntiAlias.Image = CType(resources.GetObject("TSBtnMagicEraserAntiAlias.Image"), System.Drawing.Image)
        TSBtnMagicEraserAntiAlias.Items.AddRange(New Telerik.WinControls.RadItem() {TSBtnMagicEraserAntiAliasON, TSBtnMagicEraserAntiAliasOFF})
        TSBtnMagicEraserAntiAlias.Name = "TSBtnMagicEraserAntiAlias"
        TSBtnMagicEraserAntiAlias.Text = "Antialias"
        TSBtnMagicEraserAntiAlias.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        TSBtnMagicEraserAntiAlias.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnMagicEraserAntiAliasON
        '
        TSBtnMagicEraserAntiAliasON.AccessibleDescription = "Antialias ON"
        TSBtnMagicEraserAntiAliasON.AccessibleName = "Antialias ON"
        TSBtnMagicEraserAntiAliasON.Name = "TSBtnMagicEraserAntiAliasON"
        TSBtnMagicEraserAntiAliasON.Text = "Antialias ON"
        TSBtnMagicEraserAntiAliasON.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnMagicEraserAntiAliasOFF
        '
        TSBtnMagicEraserAntiAliasOFF.AccessibleDescription = "Antialias OFF"
        TSBtnMagicEraserAntiAliasOFF.AccessibleName = "Antialias OFF"
        TSBtnMagicEraserAntiAliasOFF.Name = "TSBtnMagicEraserAntiAliasOFF"
        TSBtnMagicEraserAntiAliasOFF.Text = "Antialias OFF"
        TSBtnMagicEraserAntiAliasOFF.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarStripMagneticSelection
        '
        CommandBarStripMagneticSelection.DisplayName = "Magnetic Selection Toolbar"
        CommandBarStripMagneticSelection.Items.AddRange(New Telerik.WinControls.UI.RadCommandBarBaseItem() {CommandBarHostItemMagneticSelectionWinSize, CommandBarLabel11, CommandBarHostItemMagneticSelectionScanSteps, CommandBarHostItemMagneticSelectionSmoothFactor, CommandBarHostItemMagneticSelectionMinTH, CommandBarLabel12})
        CommandBarStripMagneticSelection.Name = "CommandBarStripElement1"
        '
        'CommandBarHostItemMagneticSelectionWinSize
        '
        CommandBarHostItemMagneticSelectionWinSize.AccessibleDescription = "CommandBarHostItem1"
        CommandBarHostItemMagneticSelectionWinSize.AccessibleName = "CommandBarHostItem1"
        CommandBarHostItemMagneticSelectionWinSize.DisplayName = "CommandBarHostItem1"
        CommandBarHostItemMagneticSelectionWinSize.Name = "CommandBarHostItemMagneticSelectionWinSize"
        CommandBarHostItemMagneticSelectionWinSize.Text = "CommandBarHostItem1"
        CommandBarHostItemMagneticSelectionWinSize.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarLabel11
        '
        CommandBarLabel11.AutoSize = False
        CommandBarLabel11.Bounds = New System.Drawing.Rectangle(0, 0, 10, 26)
        CommandBarLabel11.DisplayName = "CommandBarLabel11"
        CommandBarLabel11.Name = "CommandBarLabel11"
        CommandBarLabel11.Text = ""
        CommandBarLabel11.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarHostItemMagneticSelectionScanSteps
        '
        CommandBarHostItemMagneticSelectionScanSteps.AccessibleDescription = "CommandBarHostItem2"
        CommandBarHostItemMagneticSelectionScanSteps.AccessibleName = "CommandBarHostItem2"
        CommandBarHostItemMagneticSelectionScanSteps.DisplayName = "CommandBarHostItem2"
        CommandBarHostItemMagneticSelectionScanSteps.Name = "CommandBarHostItemMagneticSelectionScanSteps"
        CommandBarHostItemMagneticSelectionScanSteps.Text = "CommandBarHostItem2"
        CommandBarHostItemMagneticSelectionScanSteps.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarHostItemMagneticSelectionSmoothFactor
        '
        CommandBarHostItemMagneticSelectionSmoothFactor.AccessibleDescription = "CommandBarHostItem3"
        CommandBarHostItemMagneticSelectionSmoothFactor.AccessibleName = "CommandBarHostItem3"
        CommandBarHostItemMagneticSelectionSmoothFactor.DisplayName = "CommandBarHostItem3"
        CommandBarHostItemMagneticSelectionSmoothFactor.Name = "CommandBarHostItemMagneticSelectionSmoothFactor"
        CommandBarHostItemMagneticSelectionSmoothFactor.Text = "CommandBarHostItem3"
        CommandBarHostItemMagneticSelectionSmoothFactor.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarHostItemMagneticSelectionMinTH
        '
        CommandBarHostItemMagneticSelectionMinTH.AccessibleDescription = "CommandBarHostItem4"
        CommandBarHostItemMagneticSelectionMinTH.AccessibleName = "CommandBarHostItem4"
        CommandBarHostItemMagneticSelectionMinTH.DisplayName = "CommandBarHostItem4"
        CommandBarHostItemMagneticSelectionMinTH.Name = "CommandBarHostItemMagneticSelectionMinTH"
        CommandBarHostItemMagneticSelectionMinTH.Text = "CommandBarHostItem4"
        CommandBarHostItemMagneticSelectionMinTH.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarLabel12
        '
        CommandBarLabel12.AutoSize = False
        CommandBarLabel12.Bounds = New System.Drawing.Rectangle(0, 0, 10, 26)
        CommandBarLabel12.DisplayName = "CommandBarLabel12"
        CommandBarLabel12.Name = "CommandBarLabel12"
        CommandBarLabel12.Text = ""
        CommandBarLabel12.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarStripMagicWandSelection
        '
        CommandBarStripMagicWandSelection.DisplayName = "Magic Wand Toolbar"
        CommandBarStripMagicWandSelection.Items.AddRange(New Telerik.WinControls.UI.RadCommandBarBaseItem() {CommandBarHostItemMagicWandTolerance, CommandBarHostItemSuperWandTolerance, CommandBarLabelMagicWandSpace1, CommandBarSeparator3, TSBtnMagicWandMatchMode, TSBtnMagicWandSelectMode, TSBtnMagicWandScanMethod, TSBtnMagicWandSelectOnlyContour, TSBtnSuperWandSelectOnlyContour, CommandBarSeparator4, CommandBarHostItemMagicWandHolesFill, CommandBarLabelMagicWandSpace2, CommandBarSeparatorFloodFill1, TsBtnFloodFillAsContinuesPattern, TsBtnFloodFillAntiAlias})
        CommandBarStripMagicWandSelection.Name = "CommandBarStripElement1"
        CommandBarStripMagicWandSelection.Text = ""
        '
        'CommandBarHostItemMagicWandTolerance
        '
        CommandBarHostItemMagicWandTolerance.AccessibleDescription = "Tolerance"
        CommandBarHostItemMagicWandTolerance.AccessibleName = "Tolerance"
        CommandBarHostItemMagicWandTolerance.DisplayName = "CommandBarHostItem1"
    End Sub
End Class
