' Stand-in for the Telerik UI for WinForms library: enums, ancestor interfaces, shared collections,
' shortcuts, key bindings, themes and event arguments. Built on System.Windows.Forms.
Imports System.ComponentModel

Namespace Telerik.WinControls

    Public Enum ElementVisibility
        Visible
        Hidden
        Collapsed
    End Enum

    ''' <summary>
    ''' Only DropDownList is defined here, while Telerik's RadDropDownStyle also has DropDown.
    ''' </summary>
    Public Enum RadDropDownStyle
        DropDownList
    End Enum

    Public Enum ValueResetFlags
        Local
    End Enum

    Public Enum RadMenuItemAutoSizeMode
        ShrinkAndGrow
    End Enum

    ' The designer code sets properties through casts to these ancestor types; the concrete
    ' stand-ins derive from ToolStrip classes, so the ancestors are interfaces.
    Public Interface RadElement
        WriteOnly Property Name As String
        Property Visibility As ElementVisibility
        WriteOnly Property Bounds As Rectangle
        WriteOnly Property AutoSize As Boolean
        WriteOnly Property Tag As Object
        Property StretchHorizontally As Boolean
    End Interface

    Public Interface RadItem
        WriteOnly Property AccessibleDescription As String
        WriteOnly Property AccessibleName As String
        Property Text As String
        WriteOnly Property ToolTipText As String
        WriteOnly Property AutoToolTip As Boolean
        Property Font As Font
        WriteOnly Property Enabled As Boolean
    End Interface

    ''' <summary>
    ''' Items of a menu, menu item, strip or drop-down button: wraps the ToolStrip collection, takes
    ''' arrays of any item type, and skips items that are already in it (the designer adds twice).
    ''' </summary>
    Public Class RadItemCollection
        Implements IEnumerable

        Private m_Items As ToolStripItemCollection

        Friend Sub New(ByVal pItems As ToolStripItemCollection)
            m_Items = pItems
        End Sub

        Public Sub Add(ByVal pItem As ToolStripItem)
            If Not m_Items.Contains(pItem) Then m_Items.Add(pItem)
        End Sub

        Public Sub AddRange(ByVal ParamArray pItems() As Object)
            For Each l_Item As ToolStripItem In pItems
                If l_Item IsNot Nothing Then Add(l_Item)
            Next
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return m_Items.Count
            End Get
        End Property

        ''' <summary>By index or by Name; returned as Object so any item member can be used.</summary>
        Default Public ReadOnly Property Item(ByVal pKey As Object) As Object
            Get
                If TypeOf pKey Is String Then Return m_Items(CStr(pKey))
                Return m_Items(CInt(pKey))
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_Items.GetEnumerator()
        End Function
    End Class

    ''' <summary>A key combination: modifiers plus keys, e.g. (Keys.Control, Keys.X) or (Keys.F12).</summary>
    Public Class RadShortcut
        Friend KeyData As Keys

        Public Sub New(ByVal pModifiers As Keys, ByVal ParamArray pKeys() As Keys)
            KeyData = pModifiers
            For Each l_Key As Keys In pKeys
                KeyData = KeyData Or l_Key
            Next
        End Sub
    End Class

    ''' <summary>Identifies a stored value for ResetValue.</summary>
    Public Class RadProperty
        Friend PropName As String

        Friend Sub New(ByVal pName As String)
            PropName = pName
        End Sub
    End Class

    ''' <summary>
    ''' The application theme: a name with "Dark" or "Black" paints every menu, tool and status
    ''' strip dark; any other name paints them in the standard professional colours.
    ''' </summary>
    Public NotInheritable Class ThemeResolutionService
        Private Shared m_ThemeName As String = ""

        ''' <summary>
        ''' In Telerik, setting this applies the registered theme of exactly that name to its own
        ''' controls; this stub only looks for the two substrings and swaps the process-wide
        ''' ToolStripManager renderer.
        ''' </summary>
        Public Shared Property ApplicationThemeName As String
            Get
                Return m_ThemeName
            End Get
            Set(ByVal value As String)
                m_ThemeName = value
                If value.Contains("Dark") OrElse value.Contains("Black") Then
                    ToolStripManager.Renderer = New DarkRenderer
                Else
                    ToolStripManager.Renderer = New ToolStripProfessionalRenderer
                End If
            End Set
        End Property

        Private Class DarkRenderer
            Inherits ToolStripProfessionalRenderer

            Public Sub New()
                MyBase.New(New DarkColors)
                RoundedEdges = False
            End Sub

            Protected Overrides Sub OnRenderItemText(ByVal e As ToolStripItemTextRenderEventArgs)
                e.TextColor = If(e.Item.Enabled, Color.Gainsboro, Color.Gray)
                MyBase.OnRenderItemText(e)
            End Sub
        End Class

        Private Class DarkColors
            Inherits ProfessionalColorTable

            Private Shared ReadOnly m_Back As Color = Color.FromArgb(45, 45, 48)
            Private Shared ReadOnly m_Light As Color = Color.FromArgb(62, 62, 66)

            Public Overrides ReadOnly Property MenuStripGradientBegin As Color
                Get
                    Return m_Back
                End Get
            End Property
            Public Overrides ReadOnly Property MenuStripGradientEnd As Color
                Get
                    Return m_Back
                End Get
            End Property
            Public Overrides ReadOnly Property ToolStripGradientBegin As Color
                Get
                    Return m_Back
                End Get
            End Property
            Public Overrides ReadOnly Property ToolStripGradientMiddle As Color
                Get
                    Return m_Back
                End Get
            End Property
            Public Overrides ReadOnly Property ToolStripGradientEnd As Color
                Get
                    Return m_Back
                End Get
            End Property
            Public Overrides ReadOnly Property ToolStripDropDownBackground As Color
                Get
                    Return m_Back
                End Get
            End Property
            Public Overrides ReadOnly Property ImageMarginGradientBegin As Color
                Get
                    Return m_Light
                End Get
            End Property
            Public Overrides ReadOnly Property ImageMarginGradientMiddle As Color
                Get
                    Return m_Light
                End Get
            End Property
            Public Overrides ReadOnly Property ImageMarginGradientEnd As Color
                Get
                    Return m_Light
                End Get
            End Property
            Public Overrides ReadOnly Property StatusStripGradientBegin As Color
                Get
                    Return m_Back
                End Get
            End Property
            Public Overrides ReadOnly Property StatusStripGradientEnd As Color
                Get
                    Return m_Back
                End Get
            End Property
        End Class
    End Class

    Public Class RadPageViewPage
    End Class

    Public Class RootRadElement
        ''' <summary>
        ''' The value is only stored and never read here, unlike Telerik, where it clips the
        ''' control's region to the root element's shape.
        ''' </summary>
        Public Property ApplyShapeToControl As Boolean
    End Class

End Namespace

Namespace Telerik.WinControls.Enumerations
    ''' <summary>
    ''' Only Off and On exist here, while Telerik's ToggleState also has Indeterminate.
    ''' </summary>
    Public Enum ToggleState
        Off
        [On]
    End Enum
End Namespace

Namespace Telerik.WinControls.Layouts
    Public Class LayoutElement
        ''' <summary>
        ''' The value is only stored here, unlike Telerik, where it rotates the element when it is
        ''' laid out and painted.
        ''' </summary>
        Public Property AngleTransform As Single
    End Class
End Namespace

Namespace Telerik.WinControls.Themes
    ''' <summary>
    ''' These theme components are empty here, unlike Telerik, where creating one loads and
    ''' registers its theme so that its name can be given to ApplicationThemeName.
    ''' </summary>
    Public Class Office2010BlackTheme
        Inherits Component
    End Class
    Public Class Office2010SilverTheme
        Inherits Component
    End Class
    Public Class VisualStudio2012DarkTheme
        Inherits Component
    End Class
End Namespace

Namespace Telerik.WinControls.Keyboard
    Public Class ChordModifier
        Public Property AltModifier As Boolean
        Public Property ControlModifier As Boolean
        Public Property ShiftModifier As Boolean
    End Class

    Public Class Chord
        Public Property ChordModifier As ChordModifier
        Public Property Keys As String

        ''' <summary>The modifiers plus the last key named in Keys ("Ctrl+N" gives Control+N).</summary>
        Friend Function KeyData() As System.Windows.Forms.Keys
            Dim l_Parts As String() = Split(Keys, "+")
            KeyData = CType([Enum].Parse(GetType(System.Windows.Forms.Keys), l_Parts(UBound(l_Parts)), True), System.Windows.Forms.Keys)
            If ChordModifier IsNot Nothing Then
                If ChordModifier.AltModifier Then KeyData = KeyData Or System.Windows.Forms.Keys.Alt
                If ChordModifier.ControlModifier Then KeyData = KeyData Or System.Windows.Forms.Keys.Control
                If ChordModifier.ShiftModifier Then KeyData = KeyData Or System.Windows.Forms.Keys.Shift
            End If
        End Function
    End Class

    Public Class InputBinding
        Public Property Chord As Chord
        Public Property Command As Object
        Public Property CommandContext As Object
    End Class
End Namespace

Namespace Telerik.WinControls.UI
    ''' <summary>
    ''' Only Down is defined here, while Telerik's RadDirection also has Left, Right and Up.
    ''' </summary>
    Public Enum RadDirection
        Down
    End Enum

    Public Enum GutterOrientation
        Vertical
    End Enum

    Public Class StateChangedEventArgs
        Inherits EventArgs
    End Class
    Public Delegate Sub StateChangedEventHandler(ByVal sender As Object, ByVal args As StateChangedEventArgs)

    Public Class ActivateMenuItemCommand
        Public Property ContextType As Type
        Public Property ImageList As ImageList
        Public Property Name As String
        Public Property OwnerType As Type
        Public Property Text As String
        Public Property Type As String
    End Class
End Namespace

Namespace Telerik.WinControls.UI.Data
    Public Class PositionChangedEventArgs
        Inherits EventArgs
    End Class
    Public Delegate Sub PositionChangedEventHandler(ByVal sender As Object, ByVal e As PositionChangedEventArgs)
End Namespace
