' Stand-in for the Telerik UI for WinForms library: the form, menus, context menu and status strip,
' built on Form, MenuStrip, ToolStripMenuItem, ContextMenuStrip and StatusStrip.
Imports System.ComponentModel
Imports Telerik.WinControls
Imports Telerik.WinControls.Enumerations

Namespace Telerik.WinControls.UI

    ''' <summary>A Form that runs the RadShortcuts of its menu items and the key bindings of its menus.</summary>
    Public Class RadForm
        Inherits Form
        Implements ISupportInitialize

        Public ReadOnly Property RootElement As New RootRadElement

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            For Each l_Ctl As Control In Controls
                Dim l_Menu As RadMenu = TryCast(l_Ctl, RadMenu)
                If l_Menu IsNot Nothing AndAlso l_Menu.RunShortcut(keyData) Then Return True
            Next
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function
    End Class

    Public Class RadMenu
        Inherits MenuStrip
        Implements ISupportInitialize

        Private m_Items As RadItemCollection

        Public Sub New()
            m_Items = New RadItemCollection(MyBase.Items)
        End Sub

        Public Shadows ReadOnly Property Items As RadItemCollection
            Get
                Return m_Items
            End Get
        End Property

        Public ReadOnly Property CommandBindings As New List(Of Keyboard.InputBinding)
        Public Property SmallImageList As ImageList
        Public Property AllowDragDrop As Boolean
        Public Property BorderThickness As Padding
        Public Property DrawBorder As Boolean
        Public Property ExpandDirection As RadDirection
        Public Property ExpandDown As Boolean
        Public Property GutterOrientation As GutterOrientation
        Public Property MaxItemsInRow As Integer
        Public Property MenuItemAutoSizeMode As RadMenuItemAutoSizeMode

        ''' <summary>
        ''' Hidden and Collapsed both set Visible to False here, so the menu gives up its space
        ''' either way, and the getter never returns Hidden; in Telerik, Hidden keeps the element's
        ''' space while Collapsed gives it up.
        ''' </summary>
        Public Property Visibility As ElementVisibility
            Get
                Return If(Visible, ElementVisibility.Visible, ElementVisibility.Collapsed)
            End Get
            Set(ByVal value As ElementVisibility)
                Visible = (value = ElementVisibility.Visible)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
            MyBase.OnParentChanged(e)
            If TypeOf Parent Is Form Then CType(Parent, Form).MainMenuStrip = Me
        End Sub

        ''' <summary>
        ''' Clicks the enabled item whose shortcut or key binding is keyData. An item that holds
        ''' sub-items gives way to one that holds none, and else opens its drop-down.
        ''' </summary>
        Friend Function RunShortcut(ByVal keyData As Keys) As Boolean
            Dim l_Holder As ToolStripDropDownItem = Nothing
            For Each l_Binding As Keyboard.InputBinding In CommandBindings
                If l_Binding.Chord IsNot Nothing AndAlso l_Binding.Chord.KeyData() = keyData AndAlso TypeOf l_Binding.CommandContext Is ToolStripItem Then
                    If RunItem(CType(l_Binding.CommandContext, ToolStripItem), l_Holder) Then Return True
                End If
            Next
            If RunShortcut(MyBase.Items, keyData, l_Holder) Then Return True
            If l_Holder Is Nothing Then Return False
            OpenDropDown(l_Holder)
            Return True
        End Function

        Private Function RunShortcut(ByVal pItems As ToolStripItemCollection, ByVal keyData As Keys, ByRef pHolder As ToolStripDropDownItem) As Boolean
            For Each l_Item As ToolStripItem In pItems
                Dim l_MenuItem As RadMenuItem = TryCast(l_Item, RadMenuItem)
                If l_MenuItem Is Nothing OrElse Not l_MenuItem.Enabled Then Continue For
                For Each l_Shortcut As RadShortcut In l_MenuItem.Shortcuts
                    If l_Shortcut.KeyData = keyData AndAlso RunItem(l_MenuItem, pHolder) Then Return True
                Next
                If RunShortcut(l_MenuItem.DropDownItems, keyData, pHolder) Then Return True
            Next
            Return False
        End Function

        ''' <summary>Clicks the item, or keeps the first one that holds sub-items in pHolder.</summary>
        Private Function RunItem(ByVal pItem As ToolStripItem, ByRef pHolder As ToolStripDropDownItem) As Boolean
            Dim l_DropDownItem As ToolStripDropDownItem = TryCast(pItem, ToolStripDropDownItem)
            If l_DropDownItem Is Nothing OrElse Not l_DropDownItem.HasDropDownItems Then
                pItem.PerformClick()
                Return True
            End If
            If pHolder Is Nothing Then pHolder = l_DropDownItem
            Return False
        End Function

        ''' <summary>Opens the drop-downs of the item's owners, then its own.</summary>
        Private Sub OpenDropDown(ByVal pItem As ToolStripDropDownItem)
            If TypeOf pItem.OwnerItem Is ToolStripDropDownItem Then OpenDropDown(CType(pItem.OwnerItem, ToolStripDropDownItem))
            pItem.ShowDropDown()
        End Sub
    End Class

    Public Class RadMenuItem
        Inherits ToolStripMenuItem
        Implements RadElement, RadItem, ISupportInitialize

        Private m_Items As RadItemCollection

        Public Sub New()
            m_Items = New RadItemCollection(DropDownItems)
        End Sub

        Public Sub New(ByVal pText As String, ByVal pTag As Object)
            Me.New()
            Text = pText
            Tag = pTag
        End Sub

        Public ReadOnly Property Items As RadItemCollection
            Get
                Return m_Items
            End Get
        End Property

        Public ReadOnly Property Shortcuts As New List(Of RadShortcut)

        ''' <summary>Raised before the sub-menu opens; Cancel closes it again.</summary>
        Public Shadows Event DropDownOpening As CancelEventHandler

        Protected Overrides Sub OnDropDownShow(ByVal e As EventArgs)
            If Owner IsNot Nothing Then DropDown.ImageList = Owner.ImageList
            Dim l_Args As New CancelEventArgs
            RaiseEvent DropDownOpening(Me, l_Args)
            MyBase.OnDropDownShow(e)
            If l_Args.Cancel Then HideDropDown()
        End Sub

        ''' <summary>
        ''' Hidden and Collapsed both make the item unavailable here, so it leaves the menu's layout
        ''' either way, and the getter never returns Hidden; in Telerik, a Hidden element keeps its
        ''' space while a Collapsed one does not.
        ''' </summary>
        Public Property Visibility As ElementVisibility Implements RadElement.Visibility
            Get
                Return If(Available, ElementVisibility.Visible, ElementVisibility.Collapsed)
            End Get
            Set(ByVal value As ElementVisibility)
                Available = (value = ElementVisibility.Visible)
            End Set
        End Property

        Public Property IsChecked As Boolean
            Get
                Return Checked
            End Get
            Set(ByVal value As Boolean)
                Checked = value
            End Set
        End Property

        Public Property ToggleState As ToggleState
            Get
                Return If(Checked, ToggleState.On, ToggleState.Off)
            End Get
            Set(ByVal value As ToggleState)
                Checked = (value = ToggleState.On)
            End Set
        End Property

        Public WriteOnly Property IsSelected As Boolean
            Set(ByVal value As Boolean)
                If value AndAlso Owner IsNot Nothing Then Me.Select()
            End Set
        End Property

        Public WriteOnly Property TextAlignment As ContentAlignment
            Set(ByVal value As ContentAlignment)
                TextAlign = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

#Region " Ancestor interfaces "
        Private WriteOnly Property RE_Name As String Implements RadElement.Name
            Set(ByVal value As String)
                Name = value : End Set : End Property
        Private WriteOnly Property RE_Bounds As Rectangle Implements RadElement.Bounds
            Set(ByVal value As Rectangle)
                Size = value.Size : End Set : End Property
        Private WriteOnly Property RE_AutoSize As Boolean Implements RadElement.AutoSize
            Set(ByVal value As Boolean)
                AutoSize = value : End Set : End Property
        Private WriteOnly Property RE_Tag As Object Implements RadElement.Tag
            Set(ByVal value As Object)
                Tag = value : End Set : End Property
        Private Property RE_Stretch As Boolean Implements RadElement.StretchHorizontally
        Private WriteOnly Property RI_AccDesc As String Implements RadItem.AccessibleDescription
            Set(ByVal value As String)
                AccessibleDescription = value : End Set : End Property
        Private WriteOnly Property RI_AccName As String Implements RadItem.AccessibleName
            Set(ByVal value As String)
                AccessibleName = value : End Set : End Property
        Private Property RI_Text As String Implements RadItem.Text
            Get
                Return Text : End Get
            Set(ByVal value As String)
                Text = value : End Set : End Property
        Private WriteOnly Property RI_ToolTip As String Implements RadItem.ToolTipText
            Set(ByVal value As String)
                ToolTipText = value : End Set : End Property
        Private WriteOnly Property RI_AutoToolTip As Boolean Implements RadItem.AutoToolTip
            Set(ByVal value As Boolean)
                AutoToolTip = value : End Set : End Property
        Private Property RI_Font As Font Implements RadItem.Font
            Get
                Return Font : End Get
            Set(ByVal value As Font)
                Font = value : End Set : End Property
        Private WriteOnly Property RI_Enabled As Boolean Implements RadItem.Enabled
            Set(ByVal value As Boolean)
                Enabled = value : End Set : End Property
#End Region
    End Class

    Public Class RadMenuSeparatorItem
        Inherits ToolStripSeparator
        Implements RadItem, ISupportInitialize

        Public Property Visibility As ElementVisibility
            Get
                Return If(Available, ElementVisibility.Visible, ElementVisibility.Collapsed)
            End Get
            Set(ByVal value As ElementVisibility)
                Available = (value = ElementVisibility.Visible)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

#Region " Ancestor interfaces "
        Private WriteOnly Property RI_AccDesc As String Implements RadItem.AccessibleDescription
            Set(ByVal value As String)
                AccessibleDescription = value : End Set : End Property
        Private WriteOnly Property RI_AccName As String Implements RadItem.AccessibleName
            Set(ByVal value As String)
                AccessibleName = value : End Set : End Property
        Private Property RI_Text As String Implements RadItem.Text
            Get
                Return Text : End Get
            Set(ByVal value As String)
                Text = value : End Set : End Property
        Private WriteOnly Property RI_ToolTip As String Implements RadItem.ToolTipText
            Set(ByVal value As String)
                ToolTipText = value : End Set : End Property
        Private WriteOnly Property RI_AutoToolTip As Boolean Implements RadItem.AutoToolTip
            Set(ByVal value As Boolean)
                AutoToolTip = value : End Set : End Property
        Private Property RI_Font As Font Implements RadItem.Font
            Get
                Return Font : End Get
            Set(ByVal value As Font)
                Font = value : End Set : End Property
        Private WriteOnly Property RI_Enabled As Boolean Implements RadItem.Enabled
            Set(ByVal value As Boolean)
                Enabled = value : End Set : End Property
#End Region
    End Class

    Public Class RadContextMenu
        Inherits ContextMenuStrip
        Implements ISupportInitialize

        Private m_Items As RadItemCollection

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
            m_Items = New RadItemCollection(MyBase.Items)
        End Sub

        Public Shadows ReadOnly Property Items As RadItemCollection
            Get
                Return m_Items
            End Get
        End Property

        Public Event DropDownOpening As CancelEventHandler

        Protected Overrides Sub OnOpening(ByVal e As CancelEventArgs)
            RaiseEvent DropDownOpening(Me, e)
            MyBase.OnOpening(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RadStatusStrip
        Inherits StatusStrip
        Implements ISupportInitialize

        Private m_Items As RadItemCollection

        Public Sub New()
            m_Items = New RadItemCollection(MyBase.Items)
        End Sub

        Public Shadows ReadOnly Property Items As RadItemCollection
            Get
                Return m_Items
            End Get
        End Property

        Public Sub SetSpring(ByVal pItem As ToolStripStatusLabel, ByVal pSpring As Boolean)
            pItem.Spring = pSpring
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RadLabelElement
        Inherits ToolStripStatusLabel
        Implements RadItem

        Public Property TextWrap As Boolean

        Public Property Visibility As ElementVisibility
            Get
                Return If(Available, ElementVisibility.Visible, ElementVisibility.Collapsed)
            End Get
            Set(ByVal value As ElementVisibility)
                Available = (value = ElementVisibility.Visible)
            End Set
        End Property

#Region " Ancestor interfaces "
        Private WriteOnly Property RI_AccDesc As String Implements RadItem.AccessibleDescription
            Set(ByVal value As String)
                AccessibleDescription = value : End Set : End Property
        Private WriteOnly Property RI_AccName As String Implements RadItem.AccessibleName
            Set(ByVal value As String)
                AccessibleName = value : End Set : End Property
        Private Property RI_Text As String Implements RadItem.Text
            Get
                Return Text : End Get
            Set(ByVal value As String)
                Text = value : End Set : End Property
        Private WriteOnly Property RI_ToolTip As String Implements RadItem.ToolTipText
            Set(ByVal value As String)
                ToolTipText = value : End Set : End Property
        Private WriteOnly Property RI_AutoToolTip As Boolean Implements RadItem.AutoToolTip
            Set(ByVal value As Boolean)
                AutoToolTip = value : End Set : End Property
        Private Property RI_Font As Font Implements RadItem.Font
            Get
                Return Font : End Get
            Set(ByVal value As Font)
                Font = value : End Set : End Property
        Private WriteOnly Property RI_Enabled As Boolean Implements RadItem.Enabled
            Set(ByVal value As Boolean)
                Enabled = value : End Set : End Property
#End Region
    End Class

End Namespace
