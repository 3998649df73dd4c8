Partial Class FrmMain
    Inherits Telerik.WinControls.UI.RadForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart11()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.TsBtnPathSelectionAntiAlias.Items.AddRange(New Telerik.WinControls.RadItem() {Me.TsMenuPathSelectionAntiAliasON, Me.TsMenuPathSelectionAntiAliasOFF})
        Me.TsBtnPathSelectionAntiAlias.Name = "TsBtnPathSelectionAntiAlias"
        Me.TsBtnPathSelectionAntiAlias.Text = "Antialias:"
        Me.TsBtnPathSelectionAntiAlias.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.TsBtnPathSelectionAntiAlias.ToolTipText = "Antialias (Smooth) Mode"
        Me.TsBtnPathSelectionAntiAlias.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TsBtnPathSelectionMode
        '
        Me.TsBtnPathSelectionMode.AccessibleDescription = "Selection Mode"
        Me.TsBtnPathSelectionMode.AccessibleName = "Selection Mode"
        Me.TsBtnPathSelectionMode.AutoSize = False
        Me.TsBtnPathSelectionMode.AutoToolTip = True
        Me.TsBtnPathSelectionMode.Bounds = New System.Drawing.Rectangle(0, 0, 126, 26)
        Me.TsBtnPathSelectionMode.DisplayName = "CommandBarDropDownButton1"
        Me.TsBtnPathSelectionMode.DrawText = True
        Me.TsBtnPathSelectionMode.Image = CType(resources.GetObject("TsBtnPathSelectionMode.Image"), System.Drawing.Image)
        Me.TsBtnPathSelectionMode.Items.AddRange(New Telerik.WinControls.RadItem() {Me.TsBtnPathSelectionModeKeyboard, Me.TsBtnPathSelectionModeAdd, Me.TsBtnPathSelectionModeSub})
        Me.TsBtnPathSelectionMode.Name = "TsBtnPathSelectionMode"
        Me.TsBtnPathSelectionMode.Text = "Selection Mode:"
        Me.TsBtnPathSelectionMode.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.TsBtnPathSelectionMode.ToolTipText = "Selection Mode"
        Me.TsBtnPathSelectionMode.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnSelectedAreaMoveOptions
        '
        Me.TSBtnSelectedAreaMoveOptions.AccessibleDescription = "Move Selected Area"
        Me.TSBtnSelectedAreaMoveOptions.AccessibleName = "Move Selected Area"
        Me.TSBtnSelectedAreaMoveOptions.AutoSize = False
        Me.TSBtnSelectedAreaMoveOptions.AutoToolTip = True
        Me.TSBtnSelectedAreaMoveOptions.Bounds = New System.Drawing.Rectangle(0, 0, 85, 26)
        Me.TSBtnSelectedAreaMoveOptions.DisplayName = "CommandBarDropDownButton1"
        Me.TSBtnSelectedAreaMoveOptions.DrawText = True
        Me.TSBtnSelectedAreaMoveOptions.Image = CType(resources.GetObject("TSBtnSelectedAreaMoveOptions.Image"), System.Drawing.Image)
        Me.TSBtnSelectedAreaMoveOptions.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadMenuMoveSelectedWithoutContent, Me.RadMenuMoveSelectedWITHContent})
        Me.TSBtnSelectedAreaMoveOptions.Name = "TSBtnSelectedAreaMoveOptions"
        Me.TSBtnSelectedAreaMoveOptions.Text = "Moving:"
        Me.TSBtnSelectedAreaMoveOptions.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.TSBtnSelectedAreaMoveOptions.ToolTipText = "Move Selected Area"
        Me.TSBtnSelectedAreaMoveOptions.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuMoveSelectedWithoutContent
        '
        Me.RadMenuMoveSelectedWithoutContent.AccessibleDescription = "Move Selection Only"
        Me.RadMenuMoveSelectedWithoutContent.AccessibleName = "Move Selection Only"
        Me.RadMenuMoveSelectedWithoutContent.AutoToolTip = True
        Me.RadMenuMoveSelectedWithoutContent.Name = "RadMenuMoveSelectedWithoutContent"
        Me.RadMenuMoveSelectedWithoutContent.Text = "Move/Transform Selection Only"
        Me.RadMenuMoveSelectedWithoutContent.ToolTipText = "Move/Transform Selection Only"
        Me.RadMenuMoveSelectedWithoutContent.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuMoveSelectedWITHContent
        '
        Me.RadMenuMoveSelectedWITHContent.AccessibleDescription = "Move Selection Content"
        Me.RadMenuMoveSelectedWITHContent.AccessibleName = "Move Selection Content"
        Me.RadMenuMoveSelectedWITHContent.AutoToolTip = True
        Me.RadMenuMoveSelectedWITHContent.Name = "RadMenuMoveSelectedWITHContent"
        Me.RadMenuMoveSelectedWITHContent.Text = "Move/Transform Selection Content"
        Me.RadMenuMoveSelectedWITHContent.ToolTipText = "Move/Transform Selection Content"
        Me.RadMenuMoveSelectedWITHContent.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarSeparator8
        '
        Me.CommandBarSeparator8.AccessibleDescription = "CommandBarSeparator8"
        Me.CommandBarSeparator8.AccessibleName = "CommandBarSeparator8"
        Me.CommandBarSeparator8.DisplayName = "CommandBarSeparator8"
        Me.CommandBarSeparator8.Name = "CommandBarSeparator8"
        Me.CommandBarSeparator8.Visibility = Telerik.WinControls.ElementVisibility.Visible
        Me.CommandBarSeparator8.VisibleInOverflowMenu = False
        '
        'TSBtnSelectAll
        '
        Me.TSBtnSelectAll.AccessibleDescription = "Select All"
        Me.TSBtnSelectAll.AccessibleName = "Select All"
        Me.TSBtnSelectAll.AutoSize = False
        Me.TSBtnSelectAll.AutoToolTip = True
        Me.TSBtnSelectAll.Bounds = New System.Drawing.Rectangle(0, 0, 76, 26)
        Me.TSBtnSelectAll.DisplayName = "CommandBarButton1"
        Me.TSBtnSelectAll.DrawText = True
        Me.TSBtnSelectAll.Image = CType(resources.GetObject("TSBtnSelectAll.Image"), System.Drawing.Image)
        Me.TSBtnSelectAll.Name = "TSBtnSelectAll"
        Me.TSBtnSelectAll.Text = "Select All"
        Me.TSBtnSelectAll.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.TSBtnSelectAll.ToolTipText = "Select All"
        Me.TSBtnSelectAll.Visibility = Telerik.WinControls.ElementVisibility.Visible
        Me.TSBtnSelectAll.VisibleInStrip = False
        '
        'TSBtnSelectNone
        '
        Me.TSBtnSelectNone.AccessibleDescription = "Select None"
        Me.TSBtnSelectNone.AccessibleName = "Select None"
        Me.TSBtnSelectNone.AutoSize = False
        Me.TSBtnSelectNone.AutoToolTip = True
        Me.TSBtnSelectNone.Bounds = New System.Drawing.Rectangle(0, 0, 91, 26)
        Me.TSBtnSelectNone.DisplayName = "CommandBarButton2"
        Me.TSBtnSelectNone.DrawText = True
        Me.TSBtnSelectNone.Image = CType(resources.GetObject("TSBtnSelectNone.Image"), System.Drawing.Image)
        Me.TSBtnSelectNone.Name = "TSBtnSelectNone"
        Me.TSBtnSelectNone.Text = "Select None"
        Me.TSBtnSelectNone.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.TSBtnSelectNone.ToolTipText = "Select None"
        Me.TSBtnSelectNone.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnSelectInvert
        '
        Me.TSBtnSelectInvert.AccessibleDescription = "Selection Invert"
        Me.TSBtnSelectInvert.AccessibleName = "Selection Invert"
        Me.TSBtnSelectInvert.AutoSize = False
        Me.TSBtnSelectInvert.AutoToolTip = True
        Me.TSBtnSelectInvert.Bounds = New System.Drawing.Rectangle(0, 0, 107, 26)
        Me.TSBtnSelectInvert.DisplayName = "CommandBarButton3"
        Me.TSBtnSelectInvert.DrawText = True
        Me.TSBtnSelectInvert.Image = CType(resources.GetObject("TSBtnSelectInvert.Image"), System.Drawing.Image)
        Me.TSBtnSelectInvert.Name = "TSBtnSelectInvert"
        Me.TSBtnSelectInvert.Text = "Selection Invert"
        Me.TSBtnSelectInvert.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.TSBtnSelectInvert.ToolTipText = "Selection Invert"
        Me.TSBtnSelectInvert.Visibility = Telerik.WinControls.ElementVisibility.Visible
        Me.TSBtnSelectInvert.VisibleInStrip = False
        '
        'CommandBarSeparator12
        '
        Me.CommandBarSeparator12.AccessibleDescription = "CommandBarSeparator12"
        Me.CommandBarSeparator12.AccessibleName = "CommandBarSeparator12"
        Me.CommandBarSeparator12.DisplayName = "CommandBarSeparator12"
        Me.CommandBarSeparator12.Name = "CommandBarSeparator12"
        Me.CommandBarSeparator12.Visibility = Telerik.WinControls.ElementVisibility.Visible
        Me.CommandBarSeparator12.VisibleInOverflowMenu = False
        Me.CommandBarSeparator12.VisibleInStrip = False
        '
        'TSBtnSelectedAreaDelOptions
        '
        Me.TSBtnSelectedAreaDelOptions.AccessibleDescription = "Delete/Clear Selected Area"
        Me.TSBtnSelectedAreaDelOptions.AccessibleName = "Delete/Clear Selected Area"
        Me.TSBtnSelectedAreaDelOptions.AutoSize = False
        Me.TSBtnSelectedAreaDelOptions.AutoToolTip = True
        Me.TSBtnSelectedAreaDelOptions.Bounds = New System.Drawing.Rectangle(0, 0, 108, 26)
        Me.TSBtnSelectedAreaDelOptions.DisplayName = "CommandBarDropDownButton1"
        Me.TSBtnSelectedAreaDelOptions.DrawText = True
        Me.TSBtnSelectedAreaDelOptions.Image = CType(resources.GetObject("TSBtnSelectedAreaDelOptions.Image"), System.Drawing.Image)
        Me.TSBtnSelectedAreaDelOptions.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadMenuDeleteSelectedArea, Me.RadMenuSeparatorItem5, Me.RadMenuClearSelectedAreaFillForeStyle, Me.RadMenuClearSelectedAreaFillBGStyle})
        Me.TSBtnSelectedAreaDelOptions.Name = "TSBtnSelectedAreaDelOptions"
        Me.TSBtnSelectedAreaDelOptions.Text = "Delete/Clear"
        Me.TSBtnSelectedAreaDelOptions.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.TSBtnSelectedAreaDelOptions.ToolTipText = "Delete/Clear Selected Area"
        Me.TSBtnSelectedAreaDelOptions.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuDeleteSelectedArea
        '
        Me.RadMenuDeleteSelectedArea.AccessibleDescription = "Delete Selected Area"
        Me.RadMenuDeleteSelectedArea.AccessibleName = "Delete Selected Area"
        Me.RadMenuDeleteSelectedArea.Name = "RadMenuDeleteSelectedArea"
        Me.RadMenuDeleteSelectedArea.Text = "Delete Selected Area"
        Me.RadMenuDeleteSelectedArea.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem5
        '
        Me.RadMenuSeparatorItem5.AccessibleDescription = "RadMenuSeparatorItem5"
        Me.RadMenuSeparatorItem5.AccessibleName = "RadMenuSeparatorItem5"
        Me.RadMenuSeparatorItem5.Name = "RadMenuSeparatorItem5"
        Me.RadMenuSeparatorItem5.Text = "RadMenuSeparatorItem5"
        Me.RadMenuSeparatorItem5.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuClearSelectedAreaFillForeStyle
        '
        Me.RadMenuClearSelectedAreaFillForeStyle.AccessibleDescription = "Clear Selected Area (Fill With Fore Style)"
        Me.RadMenuClearSelectedAreaFillForeStyle.AccessibleName = "Clear Selected Area (Fill With Fore Style)"
        Me.RadMenuClearSelectedAreaFillForeStyle.Name = "RadMenuClearSelectedAreaFillForeStyle"
        Me.RadMenuClearSelectedAreaFillForeStyle.Text = "Clear Selected Area (Fill With Fore Style)"
        Me.RadMenuClearSelectedAreaFillForeStyle.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuClearSelectedAreaFillBGStyle
        '
        Me.RadMenuClearSelectedAreaFillBGStyle.AccessibleDescription = "Clear Selected Area (Fill With Back Style)"
        Me.RadMenuClearSelectedAreaFillBGStyle.AccessibleName = "Clear Selected Area (Fill With Back Style)"
        Me.RadMenuClearSelectedAreaFillBGStyle.Name = "RadMenuClearSelectedAreaFillBGStyle"
        Me.RadMenuClearSelectedAreaFillBGStyle.Text = "Clear Selected Area (Fill With Back Style)"
        Me.RadMenuClearSelectedAreaFillBGStyle.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarStripObjects
        '
        Me.CommandBarStripObjects.DisplayName = "Objects Related Toolbar"
        Me.CommandBarStripObjects.Items.AddRange(New Telerik.WinControls.UI.RadCommandBarBaseItem() {Me.CommandBarHostObjectOpacity, Me.CommandBarHostObjectDensity, Me.CommandBarHostObjectFeather, Me.CommandBarLabel5, Me.TSBtnObjectFeatherMode, Me.CommandBarLabel2, Me.CommandBarLabelObjectBlendMode, Me.CommandBarDropDownObjectsBlendMode, Me.CommandBarLabel3, Me.CommandBarObjectsCommonSeparator1, Me.CommandBarObjectsCommonLabel1, Me.TSBtnGroup, Me.TSBtnUngroup, Me.CommandBarObjectsCommonSeparator2, Me.TSBtnObjectInterfaceSoroundRectMode, Me.TSBtnStyleTransformRenderingMode, Me.CommandBarObjectsCommonSeparator3, Me.TBBtnSaveObjects, Me.TSBtnLoadObjects, Me.CommandBarSeparator36, Me.TSBtnDeleteObjectsDropdown, Me.TSBtnStyleTransformMode})
        Me.CommandBarStripObjects.Name = "CommandBarStripElement1"
        Me.CommandBarStripObjects.Text = ""
        Me.CommandBarStripObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarHostObjectOpacity
        '
        Me.CommandBarHostObjectOpacity.AccessibleDescription = "Opacity"
        Me.CommandBarHostObjectOpacity.AccessibleName = "Opacity"
        Me.CommandBarHostObjectOpacity.DisplayName = "CommandBarHostItem1"
        Me.CommandBarHostObjectOpacity.Name = "CommandBarHostObjectOpacity"
        Me.CommandBarHostObjectOpacity.Text = "Opacity"
        Me.CommandBarHostObjectOpacity.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarHostObjectDensity
        '
        Me.CommandBarHostObjectDensity.AccessibleDescription = "Density"
        Me.CommandBarHostObjectDensity.AccessibleName = "Density"
        Me.CommandBarHostObjectDensity.DisplayName = "CommandBarHostItem2"
        Me.CommandBarHostObjectDensity.Name = "CommandBarHostObjectDensity"
        Me.CommandBarHostObjectDensity.Text = "Density"
        Me.CommandBarHostObjectDensity.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarHostObjectFeather
        '
        Me.CommandBarHostObjectFeather.AccessibleDescription = "Feather"
        Me.CommandBarHostObjectFeather.AccessibleName = "Feather"
        Me.CommandBarHostObjectFeather.DisplayName = "CommandBarHostItem3"
        Me.CommandBarHostObjectFeather.Name = "CommandBarHostObjectFeather"
        Me.CommandBarHostObjectFeather.Text = "Feather"
        Me.CommandBarHostObjectFeather.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarLabel5
        '
        Me.CommandBarLabel5.AutoSize = False
        Me.CommandBarLabel5.Bounds = New System.Drawing.Rectangle(0, 0, 10, 26)
        Me.CommandBarLabel5.DisplayName = "CommandBarLabel5"
        Me.CommandBarLabel5.Name = "CommandBarLabel5"
        Me.CommandBarLabel5.Text = ""
        Me.CommandBarLabel5.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnObjectFeatherMode
        '
        Me.TSBtnObjectFeatherMode.AccessibleDescription = "Feather Type"
        Me.TSBtnObjectFeatherMode.AccessibleName = "Feather Type"
        Me.TSBtnObjectFeatherMode.DisplayName = "CommandBarDropDownButton1"
        Me.TSBtnObjectFeatherMode.Image = CType(resources.GetObject("TSBtnObjectFeatherMode.Image"), System.Drawing.Image)
        Me.TSBtnObjectFeatherMode.Items.AddRange(New Telerik.WinControls.RadItem() {Me.TSMenuObjectSmoothFeather, Me.TSMenuObjectSharpFeather})
        Me.TSBtnObjectFeatherMode.Name = "TSBtnObjectFeatherMode"
        Me.TSBtnObjectFeatherMode.Text = "Feather Type"
        Me.TSBtnObjectFeatherMode.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSMenuObjectSmoothFeather
        '
        Me.TSMenuObjectSmoothFeather.AccessibleDescription = "Smooth Feather"
        Me.TSMenuObjectSmoothFeather.AccessibleName = "Smooth Feather"
        Me.TSMenuObjectSmoothFeather.Name = "TSMenuObjectSmoothFeather"
        Me.TSMenuObjectSmoothFeather.Text = "Smooth Feather"
        Me.TSMenuObjectSmoothFeather.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSMenuObjectSharpFeather
        '
        Me.TSMenuObjectSharpFeather.AccessibleDescription = "Sharp Feather"
        Me.TSMenuObjectSharpFeather.AccessibleName = "Sharp Feather"
        Me.TSMenuObjectSharpFeather.Name = "TSMenuObjectSharpFeather"
        Me.TSMenuObjectSharpFeather.Text = "Sharp Feather"
        Me.TSMenuObjectSharpFeather.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarLabel2
        '
        Me.CommandBarLabel2.AutoSize = False
        Me.CommandBarLabel2.Bounds = New System.Drawing.Rectangle(0, 0, 10, 26)
        Me.CommandBarLabel2.DisplayName = "CommandBarLabel2"
        Me.CommandBarLabel2.Name = "CommandBarLabel2"
        Me.CommandBarLabel2.Text = ""
        Me.CommandBarLabel2.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarLabelObjectBlendMode
        '
        Me.CommandBarLabelObjectBlendMode.AccessibleDescription = "Blend Mode:"
        Me.CommandBarLabelObjectBlendMode.AccessibleName = "Blend Mode:"
        Me.CommandBarLabelObjectBlendMode.AutoSize = False
        Me.CommandBarLabelObjectBlendMode.Bounds = New System.Drawing.Rectangle(0, 0, 75, 26)
        Me.CommandBarLabelObjectBlendMode.DisplayName = "CommandBarLabel13"
        Me.CommandBarLabelObjectBlendMode.Name = "CommandBarLabelObjectBlendMode"
        Me.CommandBarLabelObjectBlendMode.Text = "Blend Mode:"
        Me.CommandBarLabelObjectBlendMode.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarDropDownObjectsBlendMode
        '
        Me.CommandBarDropDownObjectsBlendMode.AccessibleDescription = "CommandBarDropDownList1"
        Me.CommandBarDropDownObjectsBlendMode.AccessibleName = "CommandBarDropDownList1"
        Me.CommandBarDropDownObjectsBlendMode.AutoSize = False
        Me.CommandBarDropDownObjectsBlendMode.Bounds = New System.Drawing.Rectangle(0, 2, 100, 22)
        Me.CommandBarDropDownObjectsBlendMode.DisplayName = "CommandBarDropDownList1"
        Me.CommandBarDropDownObjectsBlendMode.DropDownAnimationEnabled = True
        Me.CommandBarDropDownObjectsBlendMode.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
        Me.CommandBarDropDownObjectsBlendMode.MaxDropDownItems = 0
        Me.CommandBarDropDownObjectsBlendMode.Name = "CommandBarDropDownObjectsBlendMode"
        Me.CommandBarDropDownObjectsBlendMode.Text = "CommandBarDropDownList1"
        Me.CommandBarDropDownObjectsBlendMode.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarLabel3
        '
        Me.CommandBarLabel3.AutoSize = False
        Me.CommandBarLabel3.Bounds = New System.Drawing.Rectangle(0, 0, 10, 26)
        Me.CommandBarLabel3.DisplayName = "CommandBarLabel3"
        Me.CommandBarLabel3.Name = "CommandBarLabel3"
        Me.CommandBarLabel3.Text = ""
        Me.CommandBarLabel3.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarObjectsCommonSeparator1
        '
        Me.CommandBarObjectsCommonSeparator1.AccessibleDescription = "CommandBarSeparator17"
        Me.CommandBarObjectsCommonSeparator1.AccessibleName = "CommandBarSeparator17"
        Me.CommandBarObjectsCommonSeparator1.DisplayName = "CommandBarSeparator17"
        Me.CommandBarObjectsCommonSeparator1.Name = "CommandBarObjectsCommonSeparator1"
        Me.CommandBarObjectsCommonSeparator1.Visibility = Telerik.WinControls.ElementVisibility.Visible
        Me.CommandBarObjectsCommonSeparator1.VisibleInOverflowMenu = False
        '
        'CommandBarObjectsCommonLabel1
        '
        Me.CommandBarObjectsCommonLabel1.AutoSize = False
        Me.CommandBarObjectsCommonLabel1.Bounds = New System.Drawing.Rectangle(0, 0, 10, 26)
        Me.CommandBarObjectsCommonLabel1.DisplayName = "CommandBarLabel4"
        Me.CommandBarObjectsCommonLabel1.Name = "CommandBarObjectsCommonLabel1"
        Me.CommandBarObjectsCommonLabel1.Text = ""
        Me.CommandBarObjectsCommonLabel1.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnGroup
        '
        Me.TSBtnGroup.AccessibleDescription = "Group Selected Objects"
        Me.TSBtnGroup.AccessibleName = "Group Selected Objects"
        Me.TSBtnGroup.AutoSize = False
        Me.TSBtnGroup.AutoToolTip = True
        Me.TSBtnGroup.Bounds = New System.Drawing.Rectangle(0, 0, 61, 26)
        Me.TSBtnGroup.DisplayName = "CommandBarButton1"
        Me.TSBtnGroup.DrawText = True
        Me.TSBtnGroup.Image = CType(resources.GetObject("TSBtnGroup.Image"), System.Drawing.Image)
        Me.TSBtnGroup.Name = "TSBtnGroup"
        Me.TSBtnGroup.Text = "Group"
        Me.TSBtnGroup.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.TSBtnGroup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.TSBtnGroup.ToolTipText = "Group Selected Objects"
        Me.TSBtnGroup.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnUngroup
        '
        Me.TSBtnUngroup.AccessibleDescription = "Ungroup Selected Objects"
        Me.TSBtnUngroup.AccessibleName = "Ungroup Selected Objects"
        Me.TSBtnUngroup.AutoSize = False
        Me.TSBtnUngroup.AutoToolTip = True
        Me.TSBtnUngroup.Bounds = New System.Drawing.Rectangle(0, 0, 73, 26)
        Me.TSBtnUngroup.DisplayName = "CommandBarButton1"
        Me.TSBtnUngroup.DrawText = True
        Me.TSBtnUngroup.Image = CType(resources.GetObject("TSBtnUngroup.Image"), System.Drawing.Image)
        Me.TSBtnUngroup.Name = "TSBtnUngroup"
        Me.TSBtnUngroup.Text = "Ungroup"
        Me.TSBtnUngroup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.TSBtnUngroup.ToolTipText = "Ungroup Selected Objects"
        Me.TSBtnUngroup.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarObjectsCommonSeparator2
        '
        Me.CommandBarObjectsCommonSeparator2.AccessibleDescription = "CommandBarSeparator6"
        Me.CommandBarObjectsCommonSeparator2.AccessibleName = "CommandBarSeparator6"
        Me.CommandBarObjectsCommonSeparator2.DisplayName = "CommandBarSeparator6"
        Me.CommandBarObjectsCommonSeparator2.Name = "CommandBarObjectsCommonSeparator2"
        Me.CommandBarObjectsCommonSeparator2.Visibility = Telerik.WinControls.ElementVisibility.Visible
        Me.CommandBarObjectsCommonSeparator2.VisibleInOverflowMenu = False
        '
        'TSBtnObjectInterfaceSoroundRectMode
        '
        Me.TSBtnObjectInterfaceSoroundRectMode.AccessibleDescription = "CommandBarDropDownButton1"
        Me.TSBtnObjectInterfaceSoroundRectMode.AccessibleName = "CommandBarDropDownButton1"
        Me.TSBtnObjectInterfaceSoroundRectMode.AutoSize = False
        Me.TSBtnObjectInterfaceSoroundRectMode.AutoToolTip = True
        Me.TSBtnObjectInterfaceSoroundRectMode.Bounds = New System.Drawing.Rectangle(0, 0, 41, 26)
        Me.TSBtnObjectInterfaceSoroundRectMode.DisplayName = "CommandBarDropDownButton1"
        Me.TSBtnObjectInterfaceSoroundRectMode.Image = CType(resources.GetObject("TSBtnObjectInterfaceSoroundRectMode.Image"), System.Drawing.Image)
        Me.TSBtnObjectInterfaceSoroundRectMode.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadMenuShowObjectsInterfaceBorder, Me.RadMenuHideObjectsInterfaceBorder})
        Me.TSBtnObjectInterfaceSoroundRectMode.Name = "TSBtnObjectInterfaceSoroundRectMode"
        Me.TSBtnObjectInterfaceSoroundRectMode.Text = "Objects Interface Border View Mode"
        Me.TSBtnObjectInterfaceSoroundRectMode.ToolTipText = "Objects Interface Border View Mode"
        Me.TSBtnObjectInterfaceSoroundRectMode.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuShowObjectsInterfaceBorder
        '
        Me.RadMenuShowObjectsInterfaceBorder.AccessibleDescription = "Show Objects Interface Border"
        Me.RadMenuShowObjectsInterfaceBorder.AccessibleName = "Show Objects Interface Border"
        Me.RadMenuShowObjectsInterfaceBorder.AutoToolTip = True
        Me.RadMenuShowObjectsInterfaceBorder.Name = "RadMenuShowObjectsInterfaceBorder"
        Me.RadMenuShowObjectsInterfaceBorder.Text = "Show Objects Interface Border"
        Me.RadMenuShowObjectsInterfaceBorder.ToolTipText = "Show Objects Interface Border"
        Me.RadMenuShowObjectsInterfaceBorder.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuHideObjectsInterfaceBorder
        '
        Me.RadMenuHideObjectsInterfaceBorder.AccessibleDescription = "Hide Objects Interface Border"
        Me.RadMenuHideObjectsInterfaceBorder.AccessibleName = "Hide Objects Interface Border"
        Me.RadMenuHideObjectsInterfaceBorder.AutoToolTip = True
        Me.RadMenuHideObjectsInterfaceBorder.Name = "RadMenuHideObjectsInterfaceBorder"
        Me.RadMenuHideObjectsInterfaceBorder.Text = "Hide Objects Interface Border"
        Me.RadMenuHideObjectsInterfaceBorder.ToolTipText = "Hide Objects Interface Border"
        Me.RadMenuHideObjectsInterfaceBorder.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnStyleTransformRenderingMode
        '
        Me.TSBtnStyleTransformRenderingMode.AccessibleDescription = "Style Transform Rendering Mode"
        Me.TSBtnStyleTransformRenderingMode.AccessibleName = "Style Transform Rendering Mode"
        Me.TSBtnStyleTransformRenderingMode.AutoSize = False
        Me.TSBtnStyleTransformRenderingMode.AutoToolTip = True
        Me.TSBtnStyleTransformRenderingMode.Bounds = New System.Drawing.Rectangle(0, 0, 41, 26)
        Me.TSBtnStyleTransformRenderingMode.DisplayName = "CommandBarDropDownButton1"
        Me.TSBtnStyleTransformRenderingMode.Image = CType(resources.GetObject("TSBtnStyleTransformRenderingMode.Image"), System.Drawing.Image)
        Me.TSBtnStyleTransformRenderingMode.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadMenuStyleTransformRenderModeSmart, Me.RadMenuStyleTransformRenderModeFull})
        Me.TSBtnStyleTransformRenderingMode.Name = "TSBtnStyleTransformRenderingMode"
        Me.TSBtnStyleTransformRenderingMode.Text = "Content Transform Rendering Mode"
        Me.TSBtnStyleTransformRenderingMode.ToolTipText = "Content Transform Rendering Mode"
        Me.TSBtnStyleTransformRenderingMode.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuStyleTransformRenderModeSmart
        '
        Me.RadMenuStyleTransformRenderModeSmart.AccessibleDescription = "Smart Rendering (Fast)"
        Me.RadMenuStyleTransformRenderModeSmart.AccessibleName = "Smart Rendering (Fast)"
        Me.RadMenuStyleTransformRenderModeSmart.Name = "RadMenuStyleTransformRenderModeSmart"
        Me.RadMenuStyleTransformRenderModeSmart.Text = "Smart Rendering (Fast)"
        Me.RadMenuStyleTransformRenderModeSmart.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuStyleTransformRenderModeFull
        '
        Me.RadMenuStyleTransformRenderModeFull.AccessibleDescription = "Full Rendering (Slow)"
        Me.RadMenuStyleTransformRenderModeFull.AccessibleName = "Full Rendering (Slow)"
        Me.RadMenuStyleTransformRenderModeFull.Name = "RadMenuStyleTransformRenderModeFull"
        Me.RadMenuStyleTransformRenderModeFull.Text = "Full Rendering (Slow)"
        Me.RadMenuStyleTransformRenderModeFull.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarObjectsCommonSeparator3
        '
        Me.CommandBarObjectsCommonSeparator3.AccessibleDescription = "CommandBarSeparator9"
        Me.CommandBarObjectsCommonSeparator3.AccessibleName = "CommandBarSeparator9"
        Me.CommandBarObjectsCommonSeparator3.DisplayName = "CommandBarSeparator9"
        Me.CommandBarObjectsCommonSeparator3.Name = "CommandBarObjectsCommonSeparator3"
        Me.CommandBarObjectsCommonSeparator3.Visibility = Telerik.WinControls.ElementVisibility.Visible
        Me.CommandBarObjectsCommonSeparator3.VisibleInOverflowMenu = False
        '
        'TBBtnSaveObjects
        '
        Me.TBBtnSaveObjects.AccessibleDescription = "CommandBarButton2"
        Me.TBBtnSaveObjects.AccessibleName = "CommandBarButton2"
        Me.TBBtnSaveObjects.AutoSize = False
        Me.TBBtnSaveObjects.Bounds = New System.Drawing.Rectangle(0, 0, 25, 26)
        Me.TBBtnSaveObjects.DisplayName = "CommandBarButton2"
        Me.TBBtnSaveObjects.Image = CType(resources.GetObject("TBBtnSaveObjects.Image"), System.Drawing.Image)
        Me.TBBtnSaveObjects.Name = "TBBtnSaveObjects"
        Me.TBBtnSaveObjects.Text = "Save Selected Layers & Objects to File"
        Me.TBBtnSaveObjects.ToolTipText = "Save Selected Layers & Objects to File"
        Me.TBBtnSaveObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnLoadObjects
        '
        Me.TSBtnLoadObjects.AccessibleDescription = "CommandBarButton2"
        Me.TSBtnLoadObjects.AccessibleName = "CommandBarButton2"
        Me.TSBtnLoadObjects.AutoSize = False
        Me.TSBtnLoadObjects.Bounds = New System.Drawing.Rectangle(0, 0, 25, 26)
        Me.TSBtnLoadObjects.DisplayName = "CommandBarButton2"
        Me.TSBtnLoadObjects.Image = CType(resources.GetObject("TSBtnLoadObjects.Image"), System.Drawing.Image)
        Me.TSBtnLoadObjects.Name = "TSBtnLoadObjects"
        Me.TSBtnLoadObjects.Text = "Load Layers & Objects from File"
        Me.TSBtnLoadObjects.ToolTipText = "Load Layers & Objects from File"
        Me.TSBtnLoadObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'CommandBarSeparator36
        '
        Me.CommandBarSeparator36.AccessibleDescription = "CommandBarSeparator36"
        Me.CommandBarSeparator36.AccessibleName = "CommandBarSeparator36"
        Me.CommandBarSeparator36.DisplayName = "CommandBarSeparator36"
        Me.CommandBarSeparator36.Name = "CommandBarSeparator36"
        Me.CommandBarSeparator36.Visibility = Telerik.WinControls.ElementVisibility.Visible
        Me.CommandBarSeparator36.VisibleInOverflowMenu = False
        '
        'TSBtnDeleteObjectsDropdown
        '
        Me.TSBtnDeleteObjectsDropdown.AccessibleDescription = "Delete"
        Me.TSBtnDeleteObjectsDropdown.AccessibleName = "Delete"
        Me.TSBtnDeleteObjectsDropdown.AutoSize = False
        Me.TSBtnDeleteObjectsDropdown.AutoToolTip = True
        Me.TSBtnDeleteObjectsDropdown.Bounds = New System.Drawing.Rectangle(0, 0, 41, 26)
        Me.TSBtnDeleteObjectsDropdown.DisplayName = "CommandBarDropDownButton1"
        Me.TSBtnDeleteObjectsDropdown.Image = CType(resources.GetObject("TSBtnDeleteObjectsDropdown.Image"), System.Drawing.Image)
        Me.TSBtnDeleteObjectsDropdown.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadMenuDeleteObjects, Me.RadMenuSeparatorItem4, Me.RadMenuDeleteSelectedAreaFromDeleteObjects, Me.RadMenuFillSelectedAreaWithForeStyleFromDeleteObjects, Me.RadMenuFillSelectedAreaWithBGStyleFromDeleteObjects})
        Me.TSBtnDeleteObjectsDropdown.Name = "TSBtnDeleteObjectsDropdown"
        Me.TSBtnDeleteObjectsDropdown.Text = "Delete"
        Me.TSBtnDeleteObjectsDropdown.ToolTipText = "Delete"
        Me.TSBtnDeleteObjectsDropdown.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuDeleteObjects
        '
        Me.RadMenuDeleteObjects.AccessibleDescription = "Delete Selected Layers & Objects"
        Me.RadMenuDeleteObjects.AccessibleName = "Delete Selected Layers & Objects"
        Me.RadMenuDeleteObjects.Name = "RadMenuDeleteObjects"
        Me.RadMenuDeleteObjects.Text = "&Delete Selected Layers && Objects"
        Me.RadMenuDeleteObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem4
        '
        Me.RadMenuSeparatorItem4.AccessibleDescription = "RadMenuSeparatorItem4"
        Me.RadMenuSeparatorItem4.AccessibleName = "RadMenuSeparatorItem4"
        Me.RadMenuSeparatorItem4.Name = "RadMenuSeparatorItem4"
        Me.RadMenuSeparatorItem4.Text = "RadMenuSeparatorItem4"
        Me.RadMenuSeparatorItem4.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuDeleteSelectedAreaFromDeleteObjects
        '
        Me.RadMenuDeleteSelectedAreaFromDeleteObjects.AccessibleDescription = "Delete Selected Area"
        Me.RadMenuDeleteSelectedAreaFromDeleteObjects.AccessibleName = "Delete Selected Area"
        Me.RadMenuDeleteSelectedAreaFromDeleteObjects.Name = "RadMenuDeleteSelectedAreaFromDeleteObjects"
        Me.RadMenuDeleteSelectedAreaFromDeleteObjects.Text = "Dele&te Selected Area"
        Me.RadMenuDeleteSelectedAreaFromDeleteObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuFillSelectedAreaWithForeStyleFromDeleteObjects
        '
        Me.RadMenuFillSelectedAreaWithForeStyleFromDeleteObjects.AccessibleDescription = "Clear Selected Area (Fill With Fore Style)"
        Me.RadMenuFillSelectedAreaWithForeStyleFromDeleteObjects.AccessibleName = "Clear Selected Area (Fill With Fore Style)"
        Me.RadMenuFillSelectedAreaWithForeStyleFromDeleteObjects.Name = "RadMenuFillSelectedAreaWithForeStyleFromDeleteObjects"
        Me.RadMenuFillSelectedAreaWithForeStyleFromDeleteObjects.Text = "Clear Selected Area (Fill With &Fore Style)"
        Me.RadMenuFillSelectedAreaWithForeStyleFromDeleteObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuFillSelectedAreaWithBGStyleFromDeleteObjects
        '
        Me.RadMenuFillSelectedAreaWithBGStyleFromDeleteObjects.AccessibleDescription = "Clear Selected Area"
        Me.RadMenuFillSelectedAreaWithBGStyleFromDeleteObjects.AccessibleName = "Clear Selected Area"
        Me.RadMenuFillSelectedAreaWithBGStyleFromDeleteObjects.Name = "RadMenuFillSelectedAreaWithBGStyleFromDeleteObjects"
        Me.RadMenuFillSelectedAreaWithBGStyleFromDeleteObjects.Text = "Clear Selected Area (Fill With &Back Style)"
        Me.RadMenuFillSelectedAreaWithBGStyleFromDeleteObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'TSBtnStyleTransformMode
        '
        Me.TSBtnStyleTransformMode.AccessibleDescription = "Style Transform Mode"
        Me.TSBtnStyleTransformMode.AccessibleName = "Style Transform Mode"
        Me.TSBtnStyleTransformMode.AutoSize = False
        Me.TSBtnStyleTransformMode.AutoToolTip = True
        Me.TSBtnStyleTransformMode.Bounds = New System.Drawing.Rectangle(0, 0, 41, 26)
        Me.TSBtnStyleTransformMode.DisplayName = "CommandBarDropDownButton1"
        Me.TSBtnStyleTransformMode.Image = CType(resources.GetObject("TSBtnStyleTransformMode.Image"), System.Drawing.Image)
        Me.TSBtnStyleTransformMode.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuStyleTransformAuto, Me.MenuStyleTransformFillStyle, Me.MenuStyleTransformOutlineStyle, Me.MenuStyleTransformAlphaMaskStyle})
        Me.TSBtnStyleTransformMode.Name = "TSBtnStyleTransformMode"
        Me.TSBtnStyleTransformMode.Text = "Style Transform Default Mode"
        Me.TSBtnStyleTransformMode.ToolTipText = "Style Transform Default Mode"
        Me.TSBtnStyleTransformMode.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuStyleTransformAuto
        '
        Me.MenuStyleTransformAuto.AccessibleDescription = "Auto Select By Default"
        Me.MenuStyleTransformAuto.AccessibleName = "Auto Select By Default"
        Me.MenuStyleTransformAuto.Name = "MenuStyleTransformAuto"
        Me.MenuStyleTransformAuto.Text = "Auto Select"
        Me.MenuStyleTransformAuto.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuStyleTransformFillStyle
        '
        Me.MenuStyleTransformFillStyle.AccessibleDescription = "Fill Style By Default"
        Me.MenuStyleTransformFillStyle.AccessibleName = "Fill Style By Default"
        Me.MenuStyleTransformFillStyle.Name = "MenuStyleTransformFillStyle"
        Me.MenuStyleTransformFillStyle.Text = "Fill Style"
        Me.MenuStyleTransformFillStyle.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuStyleTransformOutlineStyle
        '
        Me.MenuStyleTransformOutlineStyle.AccessibleDescription = "Outline Style By Default"
        Me.MenuStyleTransformOutlineStyle.AccessibleName = "Outline Style By Default"
        Me.MenuStyleTransformOutlineStyle.Name = "MenuStyleTransformOutlineStyle"
        Me.MenuStyleTransformOutlineStyle.Text = "Outline Style"
        Me.MenuStyleTransformOutlineStyle.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuStyleTransformAlphaMaskStyle
        '
        Me.MenuStyleTransformAlphaMaskStyle.AccessibleDescription = "Alpha Mask Style By Default"
        Me.MenuStyleTransformAlphaMaskStyle.AccessibleName = "Alpha Mask Style By Default"
        Me.MenuStyleTransformAlphaMaskStyle.Name = "MenuStyleTransformAlphaMaskStyle"
        Me.MenuStyleTransformAlphaMaskStyle.Text = "Alpha Mask Style"
        Me.MenuStyleTransformAlphaMaskStyle.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadCommandBarUp
        '
        Me.RadCommandBarUp.Dock = System.Windows.Forms.DockStyle.Top
        Me.RadCommandBarUp.Location = New System.Drawing.Point(0, 20)
        Me.RadCommandBarUp.Name = "RadCommandBarUp"
        Me.RadCommandBarUp.Rows.AddRange(New Telerik.WinControls.UI.CommandBarRowElement() {Me.CommandBarRowElement1, Me.CommandBarRowToolsProperties})
        Me.RadCommandBarUp.Size = New System.Drawing.Size(1264, 60)
        Me.RadCommandBarUp.TabIndex = 1
        Me.RadCommandBarUp.Text = "RadCommandBar1"
        '
        'Timer_ActiveWindowChanged
        '
        Me.Timer_ActiveWindowChanged.Interval = 50
        '
        'CommandBarRowElement3
        '
        Me.CommandBarRowElement3.MinSize = New System.Drawing.Size(25, 25)
        '
        'MenuLayersAndObjects
        '
        Me.MenuLayersAndObjects.AccessibleDescription = "&Layers && Objects"
        Me.MenuLayersAndObjects.AccessibleName = "&Layers && Objects"
        Me.MenuLayersAndObjects.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuCreateNewLayer, Me.MenuCloneLayer, Me.MenuDeselectAllLayersAndObjects, Me.MenuDeleteSelectedLayersObjects, Me.RadMenuSeparatorItem19, Me.MenuSaveLayers, Me.MenuLoadLayers, Me.RadMenuSeparatorItem27, Me.MenuGroupObjects, Me.MenuUngroupObjects, Me.MenuMergeLayers, Me.MenuLayerItemInfo, Me.MenuChangeItemsPosition, Me.RadMenuSeparatorItem25, Me.MenuLayerAlphaMask})
        Me.MenuLayersAndObjects.Name = "MenuLayersAndObjects"
        Me.MenuLayersAndObjects.Text = "&Layers && Objects"
        Me.MenuLayersAndObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuCreateNewLayer
        '
        Me.MenuCreateNewLayer.AccessibleDescription = "&Create New Layer"
        Me.MenuCreateNewLayer.AccessibleName = "&Create New Layer"
        Me.MenuCreateNewLayer.Items.AddRange(New Telerik.WinControls.RadItem() {Me.MenuCreateNewLayerFromImageFile, Me.MenuCreateNewLayerFromImageStock, Me.MenuCreateNewLayerNewEmptyLayer, Me.MenuCreateNewLayerCustomized})
        Me.MenuCreateNewLayer.Name = "MenuCreateNewLayer"
        Me.MenuCreateNewLayer.Text = "&Create New Layer"
        Me.MenuCreateNewLayer.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuCreateNewLayerFromImageFile
        '
        Me.MenuCreateNewLayerFromImageFile.AccessibleDescription = "From &Image File..."
        Me.MenuCreateNewLayerFromImageFile.AccessibleName = "From &Image File..."
        Me.MenuCreateNewLayerFromImageFile.Name = "MenuCreateNewLayerFromImageFile"
        Me.MenuCreateNewLayerFromImageFile.Text = "From &Image File..."
        Me.MenuCreateNewLayerFromImageFile.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuCreateNewLayerFromImageStock
        '
        Me.MenuCreateNewLayerFromImageStock.AccessibleDescription = "From Free Image &Stock..."
        Me.MenuCreateNewLayerFromImageStock.AccessibleName = "From Free Image &Stock..."
        Me.MenuCreateNewLayerFromImageStock.Name = "MenuCreateNewLayerFromImageStock"
        Me.MenuCreateNewLayerFromImageStock.Text = "From Free Image &Stock..."
        Me.MenuCreateNewLayerFromImageStock.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuCreateNewLayerNewEmptyLayer
        '
        Me.MenuCreateNewLayerNewEmptyLayer.AccessibleDescription = "&New Empty Layer"
        Me.MenuCreateNewLayerNewEmptyLayer.AccessibleName = "&New Empty Layer"
        Me.MenuCreateNewLayerNewEmptyLayer.Name = "MenuCreateNewLayerNewEmptyLayer"
        Me.MenuCreateNewLayerNewEmptyLayer.Text = "&New Empty Layer"
        Me.MenuCreateNewLayerNewEmptyLayer.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuCreateNewLayerCustomized
        '
        Me.MenuCreateNewLayerCustomized.AccessibleDescription = "&Customized..."
        Me.MenuCreateNewLayerCustomized.AccessibleName = "&Customized..."
        Me.MenuCreateNewLayerCustomized.Name = "MenuCreateNewLayerCustomized"
        Me.MenuCreateNewLayerCustomized.Text = "&Custom..."
        Me.MenuCreateNewLayerCustomized.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuCloneLayer
        '
        Me.MenuCloneLayer.AccessibleDescription = "Clone"
        Me.MenuCloneLayer.AccessibleName = "Clone"
        Me.MenuCloneLayer.Name = "MenuCloneLayer"
        Me.MenuCloneLayer.Text = "Cl&one Layer"
        Me.MenuCloneLayer.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuDeselectAllLayersAndObjects
        '
        Me.MenuDeselectAllLayersAndObjects.AccessibleDescription = "D&eselect All Layers && Objects"
        Me.MenuDeselectAllLayersAndObjects.AccessibleName = "D&eselect All Layers && Objects"
        Me.MenuDeselectAllLayersAndObjects.Name = "MenuDeselectAllLayersAndObjects"
        Me.MenuDeselectAllLayersAndObjects.Text = "D&eselect All Layers && Objects"
        Me.MenuDeselectAllLayersAndObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuDeleteSelectedLayersObjects
        '
        Me.MenuDeleteSelectedLayersObjects.AccessibleDescription = "&Delete Selected Layers && Objects"
        Me.MenuDeleteSelectedLayersObjects.AccessibleName = "&Delete Selected Layers && Objects"
        Me.MenuDeleteSelectedLayersObjects.Name = "MenuDeleteSelectedLayersObjects"
        Me.MenuDeleteSelectedLayersObjects.Text = "&Delete Selected Layers && Objects"
        Me.MenuDeleteSelectedLayersObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem19
        '
        Me.RadMenuSeparatorItem19.AccessibleDescription = "RadMenuSeparatorItem19"
        Me.RadMenuSeparatorItem19.AccessibleName = "RadMenuSeparatorItem19"
        Me.RadMenuSeparatorItem19.Name = "RadMenuSeparatorItem19"
        Me.RadMenuSeparatorItem19.Text = "RadMenuSeparatorItem19"
        Me.RadMenuSeparatorItem19.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuSaveLayers
        '
        Me.MenuSaveLayers.AccessibleDescription = "&Save Selected Layers && Objects to File"
        Me.MenuSaveLayers.AccessibleName = "&Save Selected Layers && Objects to File"
        Me.MenuSaveLayers.Name = "MenuSaveLayers"
        Me.MenuSaveLayers.Text = "&Save Selected Layers && Objects to File"
        Me.MenuSaveLayers.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuLoadLayers
        '
        Me.MenuLoadLayers.AccessibleDescription = "&Load Layers && Objects from File"
        Me.MenuLoadLayers.AccessibleName = "&Load Layers && Objects from File"
        Me.MenuLoadLayers.Name = "MenuLoadLayers"
        Me.MenuLoadLayers.Text = "&Load Layers && Objects from File"
        Me.MenuLoadLayers.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'RadMenuSeparatorItem27
        '
        Me.RadMenuSeparatorItem27.AccessibleDescription = "RadMenuSeparatorItem27"
        Me.RadMenuSeparatorItem27.AccessibleName = "RadMenuSeparatorItem27"
        Me.RadMenuSeparatorItem27.Name = "RadMenuSeparatorItem27"
        Me.RadMenuSeparatorItem27.Text = "RadMenuSeparatorItem27"
        Me.RadMenuSeparatorItem27.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuGroupObjects
        '
        Me.MenuGroupObjects.AccessibleDescription = "&Group Selected Layers & Objects"
        Me.MenuGroupObjects.AccessibleName = "&Group Selected Layers & Objects"
        Me.MenuGroupObjects.Name = "MenuGroupObjects"
        Me.MenuGroupObjects.Text = "&Group Selected Layers && Objects"
        Me.MenuGroupObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuUngroupObjects
        '
        Me.MenuUngroupObjects.AccessibleDescription = "&Ungroup Selected Objects"
        Me.MenuUngroupObjects.AccessibleName = "&Ungroup Selected Objects"
        Me.MenuUngroupObjects.Name = "MenuUngroupObjects"
        Me.MenuUngroupObjects.Text = "&Ungroup Selected  Layers && Objects"
        Me.MenuUngroupObjects.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'MenuMergeLayers
        '
        Me.MenuMergeLayers.AccessibleDescription = "Mer&ge/Flat Layer(s)"
    End Sub

End Class
