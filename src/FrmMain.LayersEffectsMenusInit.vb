Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class FrmMain
	Inherits Telerik.WinControls.UI.RadForm
#Region "INITIALIZATION"


	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponentPart12()
		Dim objRadListDataItem25 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem26 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem27 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem28 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem29 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem30 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem31 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem32 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem33 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem34 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem35 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem36 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem37 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem38 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem39 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem40 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem41 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem42 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem43 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem44 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem45 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem46 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem47 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem48 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem49 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem50 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem51 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem52 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem53 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem54 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem55 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem56 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem57 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem58 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem59 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem60 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem61 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem62 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem63 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem64 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem65 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem66 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem67 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem68 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem69 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem70 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem71 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem72 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem73 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem74 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem75 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem76 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem77 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem78 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem79 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem80 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem81 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem82 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem83 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem84 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem85 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem86 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem87 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem88 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		Dim objRadListDataItem89 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem
		MenuMergeLayers.AccessibleName = "Mer&ge/Flat Layer(s)"
		MenuMergeLayers.Name = "MenuMergeLayers"
		MenuMergeLayers.Text = "Mer&ge/Flat Layer(s)"
		MenuMergeLayers.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuLayerItemInfo.AccessibleDescription = "Item In&fo..."
		MenuLayerItemInfo.AccessibleName = "Item In&fo..."
		MenuLayerItemInfo.Name = "MenuLayerItemInfo"
		MenuLayerItemInfo.Text = "Item In&fo..."
		MenuLayerItemInfo.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuChangeItemsPosition.AccessibleDescription = "C&hange Item(s) Position"
		MenuChangeItemsPosition.AccessibleName = "C&hange Item(s) Position"
		MenuChangeItemsPosition.Items.AddRange(New Telerik.WinControls.RadItem(){Me.MenuMoveTop, Me.MenuMoveUp, Me.MenuMoveDown, Me.MenuMoveBottom})
		MenuChangeItemsPosition.Name = "MenuChangeItemsPosition"
		MenuChangeItemsPosition.Text = "C&hange Item(s) Position"
		MenuChangeItemsPosition.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuMoveTop.AccessibleDescription = "Move &Top"
		MenuMoveTop.AccessibleName = "Move &Top"
		MenuMoveTop.Name = "MenuMoveTop"
		MenuMoveTop.Text = "Move &Top"
		MenuMoveTop.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuMoveUp.AccessibleDescription = "Move &Up"
		MenuMoveUp.AccessibleName = "Move &Up"
		MenuMoveUp.Name = "MenuMoveUp"
		MenuMoveUp.Text = "Move &Up"
		MenuMoveUp.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuMoveDown.AccessibleDescription = "Move &Down"
		MenuMoveDown.AccessibleName = "Move &Down"
		MenuMoveDown.Name = "MenuMoveDown"
		MenuMoveDown.Text = "Move &Down"
		MenuMoveDown.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuMoveBottom.AccessibleDescription = "Move &Bottom"
		MenuMoveBottom.AccessibleName = "Move &Bottom"
		MenuMoveBottom.Name = "MenuMoveBottom"
		MenuMoveBottom.Text = "Move &Bottom"
		MenuMoveBottom.Visibility = Telerik.WinControls.ElementVisibility.Visible
		RadMenuSeparatorItem25.AccessibleDescription = "RadMenuSeparatorItem25"
		RadMenuSeparatorItem25.AccessibleName = "RadMenuSeparatorItem25"
		RadMenuSeparatorItem25.Name = "RadMenuSeparatorItem25"
		RadMenuSeparatorItem25.Text = "RadMenuSeparatorItem25"
		RadMenuSeparatorItem25.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuLayerAlphaMask.AccessibleDescription = "Alpha &Mask"
		MenuLayerAlphaMask.AccessibleName = "Alpha &Mask"
		MenuLayerAlphaMask.Items.AddRange(New Telerik.WinControls.RadItem(){Me.MenuCreateNewAlphaMask, Me.MenuInvertAlphaMask, Me.MenuDeleteAlphaMask, Me.RadMenuSeparatorItem26, Me.MenuCreateMaskFromSelectionShow, Me.MenuCreateMaskFromSelectionHide})
		MenuLayerAlphaMask.Name = "MenuLayerAlphaMask"
		MenuLayerAlphaMask.Text = "Alpha &Mask"
		MenuLayerAlphaMask.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuCreateNewAlphaMask.AccessibleDescription = "Create &New Mask..."
		MenuCreateNewAlphaMask.AccessibleName = "Create &New Mask..."
		MenuCreateNewAlphaMask.Name = "MenuCreateNewAlphaMask"
		MenuCreateNewAlphaMask.Text = "Create &New Mask..."
		MenuCreateNewAlphaMask.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuInvertAlphaMask.AccessibleDescription = "&Invert Mask..."
		MenuInvertAlphaMask.AccessibleName = "&Invert Mask..."
		MenuInvertAlphaMask.Name = "MenuInvertAlphaMask"
		MenuInvertAlphaMask.Text = "&Invert Mask..."
		MenuInvertAlphaMask.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuDeleteAlphaMask.AccessibleDescription = "&Delete Mask"
		MenuDeleteAlphaMask.AccessibleName = "&Delete Mask"
		MenuDeleteAlphaMask.Name = "MenuDeleteAlphaMask"
		MenuDeleteAlphaMask.Text = "&Delete Mask"
		MenuDeleteAlphaMask.Visibility = Telerik.WinControls.ElementVisibility.Visible
		RadMenuSeparatorItem26.AccessibleDescription = "RadMenuSeparatorItem26"
		RadMenuSeparatorItem26.AccessibleName = "RadMenuSeparatorItem26"
		RadMenuSeparatorItem26.Name = "RadMenuSeparatorItem26"
		RadMenuSeparatorItem26.Text = "RadMenuSeparatorItem26"
		RadMenuSeparatorItem26.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuCreateMaskFromSelectionShow.AccessibleDescription = "Create From Selection (&Show Selection)"
		MenuCreateMaskFromSelectionShow.AccessibleName = "Create From Selection (&Show Selection)"
		MenuCreateMaskFromSelectionShow.Name = "MenuCreateMaskFromSelectionShow"
		MenuCreateMaskFromSelectionShow.Text = "Create From Selection (&Show Selection)"
		MenuCreateMaskFromSelectionShow.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuCreateMaskFromSelectionHide.AccessibleDescription = "Create From Selection (&Hide Selection)"
		MenuCreateMaskFromSelectionHide.AccessibleName = "Create From Selection (&Hide Selection)"
		MenuCreateMaskFromSelectionHide.Name = "MenuCreateMaskFromSelectionHide"
		MenuCreateMaskFromSelectionHide.Text = "Create From Selection (&Hide Selection)"
		MenuCreateMaskFromSelectionHide.Visibility = Telerik.WinControls.ElementVisibility.Visible
		CommandBarDropDownList1.AccessibleDescription = "Dash Style"
		CommandBarDropDownList1.AccessibleName = "Dash Style"
		CommandBarDropDownList1.AutoSize = False
		CommandBarDropDownList1.Bounds = New System.Drawing.Rectangle(0, 0, 114, 22)
		CommandBarDropDownList1.DisplayName = "CommandBarDropDownList2"
		CommandBarDropDownList1.DropDownAnimationEnabled = True
		CommandBarDropDownList1.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
		objRadListDataItem25.Image = My.Resources.Resources.LineDash_0
		objRadListDataItem25.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem25.TextWrap = True
		objRadListDataItem26.Image = My.Resources.Resources.LineDash_1
		objRadListDataItem26.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem26.TextWrap = True
		objRadListDataItem27.Image = My.Resources.Resources.LineDash_2
		objRadListDataItem27.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem27.TextWrap = True
		objRadListDataItem28.Image = My.Resources.Resources.LineDash_3
		objRadListDataItem28.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem28.TextWrap = True
		objRadListDataItem29.Image = My.Resources.Resources.LineDash_4
		objRadListDataItem29.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem29.TextWrap = True
		objRadListDataItem30.Image = My.Resources.Resources.LineDash_5
		objRadListDataItem30.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem30.TextWrap = True
		objRadListDataItem31.Image = My.Resources.Resources.LineDash_6
		objRadListDataItem31.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem31.TextWrap = True
		objRadListDataItem32.Image = My.Resources.Resources.LineDash_7
		objRadListDataItem32.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem32.TextWrap = True
		objRadListDataItem33.Image = My.Resources.Resources.LineDash_8
		objRadListDataItem33.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem33.TextWrap = True
		objRadListDataItem34.Image = My.Resources.Resources.LineDash_9
		objRadListDataItem34.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem34.TextWrap = True
		objRadListDataItem35.Image = My.Resources.Resources.LineDash_10
		objRadListDataItem35.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem35.TextWrap = True
		objRadListDataItem36.Image = My.Resources.Resources.LineDash_11
		objRadListDataItem36.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem36.TextWrap = True
		objRadListDataItem37.Image = My.Resources.Resources.LineDash_12
		objRadListDataItem37.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem37.TextWrap = True
		CommandBarDropDownList1.Items.Add(objRadListDataItem25)
		CommandBarDropDownList1.Items.Add(objRadListDataItem26)
		CommandBarDropDownList1.Items.Add(objRadListDataItem27)
		CommandBarDropDownList1.Items.Add(objRadListDataItem28)
		CommandBarDropDownList1.Items.Add(objRadListDataItem29)
		CommandBarDropDownList1.Items.Add(objRadListDataItem30)
		CommandBarDropDownList1.Items.Add(objRadListDataItem31)
		CommandBarDropDownList1.Items.Add(objRadListDataItem32)
		CommandBarDropDownList1.Items.Add(objRadListDataItem33)
		CommandBarDropDownList1.Items.Add(objRadListDataItem34)
		CommandBarDropDownList1.Items.Add(objRadListDataItem35)
		CommandBarDropDownList1.Items.Add(objRadListDataItem36)
		CommandBarDropDownList1.Items.Add(objRadListDataItem37)
		CommandBarDropDownList1.MaxDropDownItems = 0
		CommandBarDropDownList1.Name = "CommandBarDropDownList1"
		CommandBarDropDownList1.Text = ""
		CommandBarDropDownList1.Visibility = Telerik.WinControls.ElementVisibility.Visible
		CommandBarDropDownList2.AccessibleDescription = "Dash Style"
		CommandBarDropDownList2.AccessibleName = "Dash Style"
		CommandBarDropDownList2.AutoSize = False
		CommandBarDropDownList2.Bounds = New System.Drawing.Rectangle(0, 0, 114, 22)
		CommandBarDropDownList2.DisplayName = "CommandBarDropDownList2"
		CommandBarDropDownList2.DropDownAnimationEnabled = True
		CommandBarDropDownList2.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
		objRadListDataItem38.Image = My.Resources.Resources.LineDash_0
		objRadListDataItem38.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem38.TextWrap = True
		objRadListDataItem39.Image = My.Resources.Resources.LineDash_1
		objRadListDataItem39.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem39.TextWrap = True
		objRadListDataItem40.Image = My.Resources.Resources.LineDash_2
		objRadListDataItem40.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem40.TextWrap = True
		objRadListDataItem41.Image = My.Resources.Resources.LineDash_3
		objRadListDataItem41.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem41.TextWrap = True
		objRadListDataItem42.Image = My.Resources.Resources.LineDash_4
		objRadListDataItem42.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem42.TextWrap = True
		objRadListDataItem43.Image = My.Resources.Resources.LineDash_5
		objRadListDataItem43.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem43.TextWrap = True
		objRadListDataItem44.Image = My.Resources.Resources.LineDash_6
		objRadListDataItem44.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem44.TextWrap = True
		objRadListDataItem45.Image = My.Resources.Resources.LineDash_7
		objRadListDataItem45.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem45.TextWrap = True
		objRadListDataItem46.Image = My.Resources.Resources.LineDash_8
		objRadListDataItem46.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem46.TextWrap = True
		objRadListDataItem47.Image = My.Resources.Resources.LineDash_9
		objRadListDataItem47.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem47.TextWrap = True
		objRadListDataItem48.Image = My.Resources.Resources.LineDash_10
		objRadListDataItem48.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem48.TextWrap = True
		objRadListDataItem49.Image = My.Resources.Resources.LineDash_11
		objRadListDataItem49.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem49.TextWrap = True
		objRadListDataItem50.Image = My.Resources.Resources.LineDash_12
		objRadListDataItem50.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem50.TextWrap = True
		CommandBarDropDownList2.Items.Add(objRadListDataItem38)
		CommandBarDropDownList2.Items.Add(objRadListDataItem39)
		CommandBarDropDownList2.Items.Add(objRadListDataItem40)
		CommandBarDropDownList2.Items.Add(objRadListDataItem41)
		CommandBarDropDownList2.Items.Add(objRadListDataItem42)
		CommandBarDropDownList2.Items.Add(objRadListDataItem43)
		CommandBarDropDownList2.Items.Add(objRadListDataItem44)
		CommandBarDropDownList2.Items.Add(objRadListDataItem45)
		CommandBarDropDownList2.Items.Add(objRadListDataItem46)
		CommandBarDropDownList2.Items.Add(objRadListDataItem47)
		CommandBarDropDownList2.Items.Add(objRadListDataItem48)
		CommandBarDropDownList2.Items.Add(objRadListDataItem49)
		CommandBarDropDownList2.Items.Add(objRadListDataItem50)
		CommandBarDropDownList2.MaxDropDownItems = 0
		CommandBarDropDownList2.Name = "CommandBarDropDownList2"
		CommandBarDropDownList2.Text = ""
		CommandBarDropDownList2.Visibility = Telerik.WinControls.ElementVisibility.Visible
		CommandBarDropDownList3.AccessibleDescription = "Dash Style"
		CommandBarDropDownList3.AccessibleName = "Dash Style"
		CommandBarDropDownList3.AutoSize = False
		CommandBarDropDownList3.Bounds = New System.Drawing.Rectangle(0, 0, 114, 22)
		CommandBarDropDownList3.DisplayName = "CommandBarDropDownList2"
		CommandBarDropDownList3.DropDownAnimationEnabled = True
		CommandBarDropDownList3.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
		objRadListDataItem51.Image = My.Resources.Resources.LineDash_0
		objRadListDataItem51.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem51.TextWrap = True
		objRadListDataItem52.Image = My.Resources.Resources.LineDash_1
		objRadListDataItem52.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem52.TextWrap = True
		objRadListDataItem53.Image = My.Resources.Resources.LineDash_2
		objRadListDataItem53.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem53.TextWrap = True
		objRadListDataItem54.Image = My.Resources.Resources.LineDash_3
		objRadListDataItem54.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem54.TextWrap = True
		objRadListDataItem55.Image = My.Resources.Resources.LineDash_4
		objRadListDataItem55.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem55.TextWrap = True
		objRadListDataItem56.Image = My.Resources.Resources.LineDash_5
		objRadListDataItem56.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem56.TextWrap = True
		objRadListDataItem57.Image = My.Resources.Resources.LineDash_6
		objRadListDataItem57.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem57.TextWrap = True
		objRadListDataItem58.Image = My.Resources.Resources.LineDash_7
		objRadListDataItem58.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem58.TextWrap = True
		objRadListDataItem59.Image = My.Resources.Resources.LineDash_8
		objRadListDataItem59.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem59.TextWrap = True
		objRadListDataItem60.Image = My.Resources.Resources.LineDash_9
		objRadListDataItem60.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem60.TextWrap = True
		objRadListDataItem61.Image = My.Resources.Resources.LineDash_10
		objRadListDataItem61.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem61.TextWrap = True
		objRadListDataItem62.Image = My.Resources.Resources.LineDash_11
		objRadListDataItem62.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem62.TextWrap = True
		objRadListDataItem63.Image = My.Resources.Resources.LineDash_12
		objRadListDataItem63.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem63.TextWrap = True
		CommandBarDropDownList3.Items.Add(objRadListDataItem51)
		CommandBarDropDownList3.Items.Add(objRadListDataItem52)
		CommandBarDropDownList3.Items.Add(objRadListDataItem53)
		CommandBarDropDownList3.Items.Add(objRadListDataItem54)
		CommandBarDropDownList3.Items.Add(objRadListDataItem55)
		CommandBarDropDownList3.Items.Add(objRadListDataItem56)
		CommandBarDropDownList3.Items.Add(objRadListDataItem57)
		CommandBarDropDownList3.Items.Add(objRadListDataItem58)
		CommandBarDropDownList3.Items.Add(objRadListDataItem59)
		CommandBarDropDownList3.Items.Add(objRadListDataItem60)
		CommandBarDropDownList3.Items.Add(objRadListDataItem61)
		CommandBarDropDownList3.Items.Add(objRadListDataItem62)
		CommandBarDropDownList3.Items.Add(objRadListDataItem63)
		CommandBarDropDownList3.MaxDropDownItems = 0
		CommandBarDropDownList3.Name = "CommandBarDropDownList3"
		CommandBarDropDownList3.Text = ""
		CommandBarDropDownList3.Visibility = Telerik.WinControls.ElementVisibility.Visible
		CommandBarDropDownList4.AccessibleDescription = "Dash Style"
		CommandBarDropDownList4.AccessibleName = "Dash Style"
		CommandBarDropDownList4.AutoSize = False
		CommandBarDropDownList4.Bounds = New System.Drawing.Rectangle(0, 0, 114, 22)
		CommandBarDropDownList4.DisplayName = "CommandBarDropDownList2"
		CommandBarDropDownList4.DropDownAnimationEnabled = True
		CommandBarDropDownList4.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
		objRadListDataItem64.Image = My.Resources.Resources.LineDash_0
		objRadListDataItem64.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem64.TextWrap = True
		objRadListDataItem65.Image = My.Resources.Resources.LineDash_1
		objRadListDataItem65.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem65.TextWrap = True
		objRadListDataItem66.Image = My.Resources.Resources.LineDash_2
		objRadListDataItem66.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem66.TextWrap = True
		objRadListDataItem67.Image = My.Resources.Resources.LineDash_3
		objRadListDataItem67.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem67.TextWrap = True
		objRadListDataItem68.Image = My.Resources.Resources.LineDash_4
		objRadListDataItem68.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem68.TextWrap = True
		objRadListDataItem69.Image = My.Resources.Resources.LineDash_5
		objRadListDataItem69.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem69.TextWrap = True
		objRadListDataItem70.Image = My.Resources.Resources.LineDash_6
		objRadListDataItem70.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem70.TextWrap = True
		objRadListDataItem71.Image = My.Resources.Resources.LineDash_7
		objRadListDataItem71.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem71.TextWrap = True
		objRadListDataItem72.Image = My.Resources.Resources.LineDash_8
		objRadListDataItem72.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem72.TextWrap = True
		objRadListDataItem73.Image = My.Resources.Resources.LineDash_9
		objRadListDataItem73.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem73.TextWrap = True
		objRadListDataItem74.Image = My.Resources.Resources.LineDash_10
		objRadListDataItem74.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem74.TextWrap = True
		objRadListDataItem75.Image = My.Resources.Resources.LineDash_11
		objRadListDataItem75.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem75.TextWrap = True
		objRadListDataItem76.Image = My.Resources.Resources.LineDash_12
		objRadListDataItem76.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem76.TextWrap = True
		CommandBarDropDownList4.Items.Add(objRadListDataItem64)
		CommandBarDropDownList4.Items.Add(objRadListDataItem65)
		CommandBarDropDownList4.Items.Add(objRadListDataItem66)
		CommandBarDropDownList4.Items.Add(objRadListDataItem67)
		CommandBarDropDownList4.Items.Add(objRadListDataItem68)
		CommandBarDropDownList4.Items.Add(objRadListDataItem69)
		CommandBarDropDownList4.Items.Add(objRadListDataItem70)
		CommandBarDropDownList4.Items.Add(objRadListDataItem71)
		CommandBarDropDownList4.Items.Add(objRadListDataItem72)
		CommandBarDropDownList4.Items.Add(objRadListDataItem73)
		CommandBarDropDownList4.Items.Add(objRadListDataItem74)
		CommandBarDropDownList4.Items.Add(objRadListDataItem75)
		CommandBarDropDownList4.Items.Add(objRadListDataItem76)
		CommandBarDropDownList4.MaxDropDownItems = 0
		CommandBarDropDownList4.Name = "CommandBarDropDownList4"
		CommandBarDropDownList4.Text = ""
		CommandBarDropDownList4.Visibility = Telerik.WinControls.ElementVisibility.Visible
		CommandBarDropDownList5.AccessibleDescription = "Dash Style"
		CommandBarDropDownList5.AccessibleName = "Dash Style"
		CommandBarDropDownList5.AutoSize = False
		CommandBarDropDownList5.Bounds = New System.Drawing.Rectangle(0, 0, 114, 22)
		CommandBarDropDownList5.DisplayName = "CommandBarDropDownList2"
		CommandBarDropDownList5.DropDownAnimationEnabled = True
		CommandBarDropDownList5.DropDownStyle = Telerik.WinControls.RadDropDownStyle.DropDownList
		objRadListDataItem77.Image = My.Resources.Resources.LineDash_0
		objRadListDataItem77.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem77.TextWrap = True
		objRadListDataItem78.Image = My.Resources.Resources.LineDash_1
		objRadListDataItem78.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem78.TextWrap = True
		objRadListDataItem79.Image = My.Resources.Resources.LineDash_2
		objRadListDataItem79.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem79.TextWrap = True
		objRadListDataItem80.Image = My.Resources.Resources.LineDash_3
		objRadListDataItem80.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem80.TextWrap = True
		objRadListDataItem81.Image = My.Resources.Resources.LineDash_4
		objRadListDataItem81.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem81.TextWrap = True
		objRadListDataItem82.Image = My.Resources.Resources.LineDash_5
		objRadListDataItem82.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem82.TextWrap = True
		objRadListDataItem83.Image = My.Resources.Resources.LineDash_6
		objRadListDataItem83.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem83.TextWrap = True
		objRadListDataItem84.Image = My.Resources.Resources.LineDash_7
		objRadListDataItem84.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem84.TextWrap = True
		objRadListDataItem85.Image = My.Resources.Resources.LineDash_8
		objRadListDataItem85.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem85.TextWrap = True
		objRadListDataItem86.Image = My.Resources.Resources.LineDash_9
		objRadListDataItem86.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem86.TextWrap = True
		objRadListDataItem87.Image = My.Resources.Resources.LineDash_10
		objRadListDataItem87.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem87.TextWrap = True
		objRadListDataItem88.Image = My.Resources.Resources.LineDash_11
		objRadListDataItem88.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem88.TextWrap = True
		objRadListDataItem89.Image = My.Resources.Resources.LineDash_12
		objRadListDataItem89.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
		objRadListDataItem89.TextWrap = True
		CommandBarDropDownList5.Items.Add(objRadListDataItem77)
		CommandBarDropDownList5.Items.Add(objRadListDataItem78)
		CommandBarDropDownList5.Items.Add(objRadListDataItem79)
		CommandBarDropDownList5.Items.Add(objRadListDataItem80)
		CommandBarDropDownList5.Items.Add(objRadListDataItem81)
		CommandBarDropDownList5.Items.Add(objRadListDataItem82)
		CommandBarDropDownList5.Items.Add(objRadListDataItem83)
		CommandBarDropDownList5.Items.Add(objRadListDataItem84)
		CommandBarDropDownList5.Items.Add(objRadListDataItem85)
		CommandBarDropDownList5.Items.Add(objRadListDataItem86)
		CommandBarDropDownList5.Items.Add(objRadListDataItem87)
		CommandBarDropDownList5.Items.Add(objRadListDataItem88)
		CommandBarDropDownList5.Items.Add(objRadListDataItem89)
		CommandBarDropDownList5.MaxDropDownItems = 0
		CommandBarDropDownList5.Name = "CommandBarDropDownList5"
		CommandBarDropDownList5.Text = ""
		CommandBarDropDownList5.Visibility = Telerik.WinControls.ElementVisibility.Visible
		TextBoxSamplerPreview.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		TextBoxSamplerPreview.Location = New System.Drawing.Point(512, 440)
		TextBoxSamplerPreview.Name = "TextBoxSamplerPreview"
		TextBoxSamplerPreview.ReadOnly = True
		TextBoxSamplerPreview.Size = New System.Drawing.Size(144, 17)
		TextBoxSamplerPreview.TabIndex = 42
		TextBoxSamplerPreview.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		TextBoxSamplerPreview.Visible = False
		TextBoxSamplerSnapshot.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		TextBoxSamplerSnapshot.Location = New System.Drawing.Point(564, 463)
		TextBoxSamplerSnapshot.Name = "TextBoxSamplerSnapshot"
		TextBoxSamplerSnapshot.ReadOnly = True
		TextBoxSamplerSnapshot.Size = New System.Drawing.Size(17, 17)
		TextBoxSamplerSnapshot.TabIndex = 44
		TextBoxSamplerSnapshot.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		TextBoxSamplerSnapshot.Visible = False
		MenuEffects.AccessibleDescription = "Effec&ts"
		MenuEffects.AccessibleName = "Effec&ts"
		MenuEffects.Items.AddRange(New Telerik.WinControls.RadItem(){Me.MenuEffectsStickers, Me.MenuEffectsDeformations, Me.MenuEffectsColors, Me.MenuEffectsLight, Me.MenuEffectsOptics, Me.MenuEffectsMotion, Me.MenuEffectsMagical, Me.MenuEffectsNoise, Me.MenuEffectsMore, Me.RadMenuItem1})
		MenuEffects.Name = "MenuEffects"
		MenuEffects.Text = "Effec&ts"
		MenuEffects.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuEffectsStickers.AccessibleDescription = "RadMenuItem1"
		MenuEffectsStickers.AccessibleName = "RadMenuItem1"
		MenuEffectsStickers.Name = "MenuEffectsStickers"
		MenuEffectsStickers.Text = "&Stickers..."
		MenuEffectsStickers.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuEffectsDeformations.AccessibleDescription = "RadMenuItem1"
		MenuEffectsDeformations.AccessibleName = "RadMenuItem1"
		MenuEffectsDeformations.Items.AddRange(New Telerik.WinControls.RadItem(){Me.MenuPerspective, Me.MenuShear, Me.MenuSpin, Me.MenuSpinWave, Me.MenuWaveFlag, Me.MenuTriangularWave, Me.MenuSquareWave, Me.MenuStepWave, Me.MenuZigzagWave, Me.MenuPinch, Me.MenuUnderwaterEffect, Me.MenuRandomEffect, Me.MenuOffsetTransform, Me.RadMenuItem2})
		MenuEffectsDeformations.Name = "MenuEffectsDeformations"
		MenuEffectsDeformations.Text = "&Deformations"
		MenuEffectsDeformations.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuPerspective.AccessibleDescription = "&Perspective..."
		MenuPerspective.AccessibleName = "&Perspective..."
		MenuPerspective.Name = "MenuPerspective"
		MenuPerspective.Text = "&Perspective..."
		MenuPerspective.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuShear.AccessibleDescription = "Shear X/Y..."
		MenuShear.AccessibleName = "Shear X/Y..."
		MenuShear.Name = "MenuShear"
		MenuShear.Text = "&Shear x/y..."
		MenuShear.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuSpin.AccessibleDescription = "RadMenuItem3"
		MenuSpin.AccessibleName = "RadMenuItem3"
		MenuSpin.Name = "MenuSpin"
		MenuSpin.Text = "Spi&n..."
		MenuSpin.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuSpinWave.AccessibleDescription = "RadMenuItem4"
		MenuSpinWave.AccessibleName = "RadMenuItem4"
		MenuSpinWave.Name = "MenuSpinWave"
		MenuSpinWave.Text = "&Ripples (Spin Wave)..."
		MenuSpinWave.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuWaveFlag.AccessibleDescription = "&Wave/Flag..."
		MenuWaveFlag.AccessibleName = "&Wave/Flag..."
		MenuWaveFlag.Name = "MenuWaveFlag"
		MenuWaveFlag.Text = "&Wave/Flag..."
		MenuWaveFlag.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuTriangularWave.AccessibleDescription = "&Triangular Wave..."
		MenuTriangularWave.AccessibleName = "&Triangular Wave..."
		MenuTriangularWave.Name = "MenuTriangularWave"
		MenuTriangularWave.Text = "&Triangular Wave..."
		MenuTriangularWave.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuSquareWave.AccessibleDescription = "S&quare Wave..."
		MenuSquareWave.AccessibleName = "S&quare Wave..."
		MenuSquareWave.Name = "MenuSquareWave"
		MenuSquareWave.Text = "S&quare Wave..."
		MenuSquareWave.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuStepWave.AccessibleDescription = "St&ep Wave..."
		MenuStepWave.AccessibleName = "St&ep Wave..."
		MenuStepWave.Name = "MenuStepWave"
		MenuStepWave.Text = "St&ep Wave..."
		MenuStepWave.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuZigzagWave.AccessibleDescription = "&Zigzag..."
		MenuZigzagWave.AccessibleName = "&Zigzag..."
		MenuZigzagWave.Name = "MenuZigzagWave"
		MenuZigzagWave.Text = "&Zigzag..."
		MenuZigzagWave.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuPinch.AccessibleDescription = "Pinch..."
		MenuPinch.AccessibleName = "Pinch..."
		MenuPinch.Name = "MenuPinch"
		MenuPinch.Text = "&Pinch..."
		MenuPinch.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuUnderwaterEffect.AccessibleDescription = "&Underwater Effect..."
		MenuUnderwaterEffect.AccessibleName = "&Underwater Effect..."
		MenuUnderwaterEffect.Name = "MenuUnderwaterEffect"
		MenuUnderwaterEffect.Text = "&Underwater Effect..."
		MenuUnderwaterEffect.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuRandomEffect.AccessibleDescription = "Random..."
		MenuRandomEffect.AccessibleName = "Random..."
		MenuRandomEffect.Name = "MenuRandomEffect"
		MenuRandomEffect.Text = "Ra&ndom..."
		MenuRandomEffect.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuOffsetTransform.AccessibleDescription = "Offset..."
		MenuOffsetTransform.AccessibleName = "Offset..."
		MenuOffsetTransform.Name = "MenuOffsetTransform"
		MenuOffsetTransform.Text = "Offs&et..."
		MenuOffsetTransform.Visibility = Telerik.WinControls.ElementVisibility.Visible
		RadMenuItem2.AccessibleDescription = "Many more to come soon!"
		RadMenuItem2.AccessibleName = "Many more to come soon!"
		RadMenuItem2.Name = "RadMenuItem2"
		RadMenuItem2.Text = "Many more to come soon!"
		RadMenuItem2.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
		MenuEffectsColors.AccessibleDescription = "&Colors"
		MenuEffectsColors.AccessibleName = "&Colors"
		MenuEffectsColors.Items.AddRange(New Telerik.WinControls.RadItem(){Me.MenuSolarize, Me.MenuColorize, Me.MenuXolorize, Me.MenuPosterize, Me.MenuFadetoGray, Me.MenuMetalize, Me.MenuRGBtoBGR, Me.MenuDuotone, Me.MenuBlackandWhitePhotograph, Me.MenuSepia})
		MenuEffectsColors.Name = "MenuEffectsColors"
		MenuEffectsColors.Text = "&Colors"
		MenuEffectsColors.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuSolarize.AccessibleDescription = "&Solarize.."
		MenuSolarize.AccessibleName = "&Solarize.."
		MenuSolarize.Name = "MenuSolarize"
		MenuSolarize.Text = "&Solarize.."
		MenuSolarize.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuColorize.AccessibleDescription = "&Colorize..."
		MenuColorize.AccessibleName = "&Colorize..."
		MenuColorize.Name = "MenuColorize"
		MenuColorize.Text = "&Colorize..."
		MenuColorize.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuXolorize.AccessibleDescription = "&Xolorize..."
		MenuXolorize.AccessibleName = "&Xolorize..."
		MenuXolorize.Name = "MenuXolorize"
		MenuXolorize.Text = "&Xolorize..."
		MenuXolorize.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuPosterize.AccessibleDescription = "&Posterize..."
		MenuPosterize.AccessibleName = "&Posterize..."
		MenuPosterize.Name = "MenuPosterize"
		MenuPosterize.Text = "&Posterize..."
		MenuPosterize.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuFadetoGray.AccessibleDescription = "&Fade to Gray..."
		MenuFadetoGray.AccessibleName = "&Fade to Gray..."
		MenuFadetoGray.Name = "MenuFadetoGray"
		MenuFadetoGray.Text = "&Fade to Gray..."
		MenuFadetoGray.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuMetalize.AccessibleDescription = "&Metalize..."
		MenuMetalize.AccessibleName = "&Metalize..."
		MenuMetalize.Name = "MenuMetalize"
		MenuMetalize.Text = "&Metalize..."
		MenuMetalize.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuRGBtoBGR.AccessibleDescription = "&RGB -> BGR"
		MenuRGBtoBGR.AccessibleName = "&RGB -> BGR"
		MenuRGBtoBGR.Name = "MenuRGBtoBGR"
		MenuRGBtoBGR.Text = "&RGB -> BGR"
		MenuRGBtoBGR.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuDuotone.AccessibleDescription = "&Duotone..."
		MenuDuotone.AccessibleName = "&Duotone..."
		MenuDuotone.Name = "MenuDuotone"
		MenuDuotone.Text = "&Duotone..."
		MenuDuotone.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuBlackandWhitePhotograph.AccessibleDescription = "&Black & White Photograph..."
		MenuBlackandWhitePhotograph.AccessibleName = "&Black & White Photograph..."
		MenuBlackandWhitePhotograph.Name = "MenuBlackandWhitePhotograph"
		MenuBlackandWhitePhotograph.Text = "&Black && White Photograph..."
		MenuBlackandWhitePhotograph.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuSepia.AccessibleDescription = "S&epia..."
		MenuSepia.AccessibleName = "S&epia..."
		MenuSepia.Name = "MenuSepia"
		MenuSepia.Text = "S&epia..."
		MenuSepia.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuEffectsLight.AccessibleDescription = "&Light"
		MenuEffectsLight.AccessibleName = "&Light"
		MenuEffectsLight.Items.AddRange(New Telerik.WinControls.RadItem(){Me.MenuShadow, Me.MenuInnerShadow, Me.MenuGlow, Me.MenuInnerGlow, Me.MenuHighlight, Me.MenuNeonLight})
		MenuEffectsLight.Name = "MenuEffectsLight"
		MenuEffectsLight.Text = "&Light"
		MenuEffectsLight.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuShadow.AccessibleDescription = "&Shadow..."
		MenuShadow.AccessibleName = "&Shadow..."
		MenuShadow.Name = "MenuShadow"
		MenuShadow.Text = "&Shadow..."
		MenuShadow.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuInnerShadow.AccessibleDescription = "&Inner Sha&dow..."
		MenuInnerShadow.AccessibleName = "&Inner Sha&dow..."
		MenuInnerShadow.Name = "MenuInnerShadow"
		MenuInnerShadow.Text = "&Inner Sha&dow..."
		MenuInnerShadow.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuGlow.AccessibleDescription = "&Glow..."
		MenuGlow.AccessibleName = "&Glow..."
		MenuGlow.Name = "MenuGlow"
		MenuGlow.Text = "&Glow..."
		MenuGlow.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuInnerGlow.AccessibleDescription = "&Inner Glow..."
		MenuInnerGlow.AccessibleName = "&Inner Glow..."
		MenuInnerGlow.Name = "MenuInnerGlow"
		MenuInnerGlow.Text = "&Inner Glow..."
		MenuInnerGlow.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuHighlight.AccessibleDescription = "&Highlight"
		MenuHighlight.AccessibleName = "&Highlight"
		MenuHighlight.Name = "MenuHighlight"
		MenuHighlight.Text = "&Highlight"
		MenuHighlight.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
		MenuNeonLight.AccessibleDescription = "&Neon Light..."
		MenuNeonLight.AccessibleName = "&Neon Light..."
		MenuNeonLight.Name = "MenuNeonLight"
		MenuNeonLight.Text = "&Neon Light..."
		MenuNeonLight.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuEffectsOptics.AccessibleDescription = "&Optics"
		MenuEffectsOptics.AccessibleName = "&Optics"
		MenuEffectsOptics.Items.AddRange(New Telerik.WinControls.RadItem(){Me.MenuLens1, Me.MenuLens2, Me.MenuShpere, Me.MenuCelenderX, Me.MenuCelenderY, Me.MenuMosiac, Me.MenuFishEye})
		MenuEffectsOptics.Name = "MenuEffectsOptics"
		MenuEffectsOptics.Text = "&Optics"
		MenuEffectsOptics.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuLens1.AccessibleDescription = "&Lens (1) Transformation..."
		MenuLens1.AccessibleName = "&Lens (1) Transformation..."
		MenuLens1.Name = "MenuLens1"
		MenuLens1.Text = "&Lens (1) Transformation..."
		MenuLens1.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuLens2.AccessibleDescription = "L&ens (1) Transformation..."
		MenuLens2.AccessibleName = "L&ens (1) Transformation..."
		MenuLens2.Name = "MenuLens2"
		MenuLens2.Text = "L&ens (2) Transformation..."
		MenuLens2.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuShpere.AccessibleDescription = "Shpere..."
		MenuShpere.AccessibleName = "Shpere..."
		MenuShpere.Name = "MenuShpere"
		MenuShpere.Text = "S&hpere..."
		MenuShpere.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuCelenderX.AccessibleDescription = "&Thin/Fat Funny Mirror..."
		MenuCelenderX.AccessibleName = "&Thin/Fat Funny Mirror..."
		MenuCelenderX.Name = "MenuCelenderX"
		MenuCelenderX.Text = "&Thin/Fat Funny Mirror..."
		MenuCelenderX.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuCelenderY.AccessibleDescription = "&Short/Tall Funny Mirror..."
		MenuCelenderY.AccessibleName = "&Short/Tall Funny Mirror..."
		MenuCelenderY.Name = "MenuCelenderY"
		MenuCelenderY.Text = "&Short/Tall Funny Mirror..."
		MenuCelenderY.Visibility = Telerik.WinControls.ElementVisibility.Visible
		MenuMosiac.AccessibleDescription = "Mosiac..."
		MenuMosiac.AccessibleName = "Mosiac..."
		MenuMosiac.Name = "MenuMosiac"
		MenuMosiac.Text = "M&osiac..."
	End Sub
#End Region
End Class
