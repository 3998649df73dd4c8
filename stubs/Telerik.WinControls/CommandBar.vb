' Stand-in for the Telerik UI for WinForms library: the command bar (rows of strips holding buttons,
' toggle/drop-down/split buttons, labels, separators, text boxes, drop-down lists and hosted
' controls), built on Panel, ToolStrip and the ToolStrip item classes.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports Telerik.WinControls
Imports Telerik.WinControls.Enumerations
Imports Telerik.WinControls.UI.Data

Namespace Telerik.WinControls.UI

    Public Interface LightVisualElement
        WriteOnly Property Image As Image
        Property DrawText As Boolean
        WriteOnly Property TextImageRelation As TextImageRelation
        WriteOnly Property ImageAlignment As ContentAlignment
        WriteOnly Property TextAlignment As ContentAlignment
        Property DrawBorder As Boolean
        Property DrawFill As Boolean
        ReadOnly Property ImageKey As String
    End Interface

    Public Interface RadCommandBarVisualElement
        Property DisplayName As String
    End Interface

    Public Interface RadCommandBarBaseItem
        Property VisibleInOverflowMenu As Boolean
        WriteOnly Property ToolTipText As String
        Property DisplayName As String
        Property Text As String
    End Interface

#Region " Bar, rows and strips "

    ''' <summary>
    ''' A panel that lays its rows out one under the other (side by side when vertical); each row
    ''' places its visible strips one after the other, no nearer than their DesiredLocation, and
    ''' starts a new line of the row for a strip that does not fit.
    ''' </summary>
    Public Class RadCommandBar
        Inherits Panel
        Implements ISupportInitialize

        Private m_ImageList As ImageList
        Private m_Orientation As Orientation = Orientation.Horizontal
        Private m_ShowItemToolTips As Boolean

        Public ReadOnly Property Rows As CommandBarRowCollection

        Public Sub New()
            Rows = New CommandBarRowCollection(Me)
        End Sub

        Public Property ImageList As ImageList
            Get
                Return m_ImageList
            End Get
            Set(ByVal value As ImageList)
                m_ImageList = value
                SyncStrips()
            End Set
        End Property

        Public Property Orientation As Orientation
            Get
                Return m_Orientation
            End Get
            Set(ByVal value As Orientation)
                m_Orientation = value
                SyncStrips()
            End Set
        End Property

        Public Property ShowItemToolTips As Boolean
            Get
                Return m_ShowItemToolTips
            End Get
            Set(ByVal value As Boolean)
                m_ShowItemToolTips = value
                SyncStrips()
            End Set
        End Property

        ''' <summary>Puts every strip of every row on the bar with the bar's settings.</summary>
        Friend Sub SyncStrips()
            For Each l_Row As CommandBarRowElement In Rows
                For Each l_Strip As CommandBarStripElement In l_Row.Strips
                    ' The bar hands every strip its own ImageList, tooltip setting and flow
                    ' direction each time one of them changes, so a strip's own values for these
                    ' are overwritten here, whereas Telerik strips take them from the bar element
                    ' without this copy.
                    l_Strip.ImageList = m_ImageList
                    l_Strip.ShowItemToolTips = m_ShowItemToolTips
                    ' Strips flow and wrap their items onto further lines here. A Telerik strip
                    ' that runs out of room moves its last items into its overflow menu instead.
                    l_Strip.LayoutStyle = ToolStripLayoutStyle.Flow
                    CType(l_Strip.LayoutSettings, FlowLayoutSettings).FlowDirection = If(m_Orientation = Orientation.Vertical, FlowDirection.TopDown, FlowDirection.LeftToRight)
                    If l_Strip.Parent IsNot Me Then Controls.Add(l_Strip)
                Next
            Next
            PerformLayout()
        End Sub

        Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            Dim l_Vertical As Boolean = (m_Orientation = Orientation.Vertical)
            Dim l_Across As Integer = 0
            For Each l_Row As CommandBarRowElement In Rows
                If l_Row.Visibility <> ElementVisibility.Visible Then Continue For
                Dim l_Along As Integer = 0
                Dim l_Thick As Integer = If(l_Vertical, l_Row.MinSize.Width, l_Row.MinSize.Height)
                For Each l_Strip As CommandBarStripElement In l_Row.Strips
                    If Not l_Strip.Visible Then Continue For
                    If l_Vertical Then
                        ' A strip taller than the bar wraps its items into more columns.
                        Dim l_Size As Size = l_Strip.GetPreferredSize(Size.Empty)
                        l_Strip.Measured = l_Size
                        Dim l_Height As Integer = Math.Max(ClientSize.Height - l_Along, 1)
                        If l_Size.Height > l_Height Then l_Size = l_Strip.GetPreferredSize(New Size(0, l_Height))
                        l_Strip.AutoSize = False
                        l_Strip.Size = New Size(l_Size.Width, l_Height)
                        l_Along = Math.Max(l_Along, CInt(l_Strip.DesiredLocation.Y))
                        l_Strip.Location = New Point(l_Across, l_Along)
                        l_Along += l_Strip.Height
                        l_Thick = Math.Max(l_Thick, l_Strip.Width)
                    Else
                        ' A strip wider than the bar wraps its items; one that does not fit goes on a new line.
                        Dim l_Size As Size = l_Strip.GetPreferredSize(Size.Empty)
                        l_Strip.Measured = l_Size
                        If l_Size.Width > ClientSize.Width Then l_Size = l_Strip.GetPreferredSize(New Size(Math.Max(ClientSize.Width, 1), 0))
                        l_Strip.AutoSize = False
                        l_Strip.Size = l_Size
                        l_Along = Math.Max(l_Along, CInt(l_Strip.DesiredLocation.X))
                        If l_Along > 0 AndAlso l_Along + l_Strip.Width > ClientSize.Width Then
                            l_Across += l_Thick
                            l_Along = 0
                            l_Thick = l_Row.MinSize.Height
                        End If
                        l_Strip.Location = New Point(l_Along, l_Across)
                        l_Along += l_Strip.Width
                        l_Thick = Math.Max(l_Thick, l_Strip.Height)
                    End If
                Next
                l_Across += l_Thick
            Next
            If l_Vertical AndAlso Width <> l_Across Then
                Width = l_Across
            ElseIf Not l_Vertical AndAlso Height <> l_Across Then
                Height = l_Across
            End If
        End Sub

        ''' <summary>
        ''' BeginInit and EndInit do nothing here, so every property set during designer
        ''' initialisation lays the bar out at once. Telerik's RadControl defers layout until
        ''' EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class CommandBarRowCollection
        Inherits List(Of CommandBarRowElement)

        Private m_Bar As RadCommandBar

        Friend Sub New(ByVal pBar As RadCommandBar)
            m_Bar = pBar
        End Sub

        Public Shadows Sub AddRange(ByVal pRows As IEnumerable(Of CommandBarRowElement))
            For Each l_Row As CommandBarRowElement In pRows
                l_Row.Bar = m_Bar
                Add(l_Row)
            Next
            m_Bar.SyncStrips()
        End Sub
    End Class

    Public Class CommandBarRowElement
        Friend Bar As RadCommandBar
        Private m_Visibility As ElementVisibility = ElementVisibility.Visible

        Public ReadOnly Property Strips As CommandBarStripCollection
        Public Property MinSize As Size
        Public Property Text As String

        Public Sub New()
            Strips = New CommandBarStripCollection(Me)
        End Sub

        ''' <summary>
        ''' A Hidden row hides its strips and is skipped by the bar's layout just like a Collapsed
        ''' one, so its space is given up. In Telerik only Collapsed frees the space and Hidden
        ''' keeps it.
        ''' </summary>
        Public Property Visibility As ElementVisibility
            Get
                Return m_Visibility
            End Get
            Set(ByVal value As ElementVisibility)
                m_Visibility = value
                For Each l_Strip As CommandBarStripElement In Strips
                    l_Strip.Visible = (value = ElementVisibility.Visible AndAlso l_Strip.Visibility = ElementVisibility.Visible)
                Next
            End Set
        End Property
    End Class

    Public Class CommandBarStripCollection
        Inherits List(Of CommandBarStripElement)

        Private m_Row As CommandBarRowElement

        Friend Sub New(ByVal pRow As CommandBarRowElement)
            m_Row = pRow
        End Sub

        Public Shadows Sub AddRange(ByVal pStrips As IEnumerable(Of CommandBarStripElement))
            MyBase.AddRange(pStrips)
            If m_Row.Bar IsNot Nothing Then m_Row.Bar.SyncStrips()
        End Sub
    End Class

    Public Class RadCommandBarGrip
        Inherits Layouts.LayoutElement
    End Class

    Public Class RadCommandBarOverflowButton
        Inherits Layouts.LayoutElement
    End Class

    ''' <summary>A ToolStrip that keeps its own Visibility (Visible reads False while the bar is hidden).</summary>
    Public Class CommandBarStripElement
        Inherits ToolStrip
        Implements RadElement, LightVisualElement, RadCommandBarVisualElement

        Private m_Items As RadItemCollection
        Private m_Visibility As ElementVisibility = ElementVisibility.Visible
        Private m_DesiredLocation As PointF

        ''' <summary>
        ''' Grip and OverflowButton are empty placeholders with no behaviour, and the ToolStrip grip
        ''' is hidden. A strip here can neither be dragged by a grip nor open an overflow menu, as a
        ''' Telerik strip can.
        ''' </summary>
        Public ReadOnly Property Grip As New RadCommandBarGrip
        Public Shadows ReadOnly Property OverflowButton As New RadCommandBarOverflowButton
        ''' <summary>
        ''' EnableFloating is only stored. No strip can be dragged off the bar to float, which a
        ''' Telerik strip with it set allows.
        ''' </summary>
        Public Property EnableFloating As Boolean
        ''' <summary>
        ''' GradientAngle and StretchVertically are only stored: the strip is drawn by the ToolStrip
        ''' renderer and sized by the bar's layout, so neither changes anything here, unlike
        ''' Telerik.
        ''' </summary>
        Public Property GradientAngle As Single
        Public Property StretchVertically As Boolean

        Public Sub New()
            MyBase.New(New ToolStripItem() {})
            Dock = DockStyle.None
            GripStyle = ToolStripGripStyle.Hidden
            m_Items = New RadItemCollection(MyBase.Items)
        End Sub

        Public Shadows ReadOnly Property Items As RadItemCollection
            Get
                Return m_Items
            End Get
        End Property

        ''' <summary>
        ''' Hidden and Collapsed both set Visible to False, so the bar's layout skips the strip and
        ''' closes the gap. In Telerik a Hidden element keeps its space.
        ''' </summary>
        Public Property Visibility As ElementVisibility Implements RadElement.Visibility
            Get
                Return m_Visibility
            End Get
            Set(ByVal value As ElementVisibility)
                m_Visibility = value
                Visible = (value = ElementVisibility.Visible)
            End Set
        End Property

        Public Property DesiredLocation As PointF
            Get
                Return m_DesiredLocation
            End Get
            Set(ByVal value As PointF)
                m_DesiredLocation = value
                If Parent IsNot Nothing Then Parent.PerformLayout()
            End Set
        End Property

        ''' <summary>The size the bar last measured. The bar sizes its strips, so a strip whose items change that size lays the bar out again.</summary>
        Friend Measured As Size

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If Parent Is Nothing OrElse GetPreferredSize(Size.Empty) = Measured Then Exit Sub
            Parent.PerformLayout()
            ' Once more at the size the bar gave (the strip's own layout waits while this one runs).
            MyBase.OnLayout(e)
        End Sub

        ''' <summary>0 is the grip, 2 the overflow button.</summary>
        Public Function GetChildAt(ByVal pIndex As Integer) As Object
            If pIndex = 0 Then Return Grip
            If pIndex = 2 Then Return OverflowButton
            Return Nothing
        End Function

#Region " Ancestor interfaces "
        ''' <summary>
        ''' Only the size of the rectangle is applied and its location is dropped, since the bar
        ''' places strips itself. Telerik's Bounds sets the position as well.
        ''' </summary>
        Public Shadows WriteOnly Property Bounds As Rectangle Implements RadElement.Bounds
            Set(ByVal value As Rectangle)
                Size = value.Size : End Set : End Property
        Public Property DisplayName As String Implements RadCommandBarVisualElement.DisplayName
        Public Property StretchHorizontally As Boolean Implements RadElement.StretchHorizontally
        ''' <summary>
        ''' DrawText, DrawBorder and DrawFill are only stored on a strip and change nothing in how
        ''' it is painted. In Telerik they switch the element's text, border and fill drawing.
        ''' </summary>
        Public Property DrawText As Boolean Implements LightVisualElement.DrawText
        Public Property DrawBorder As Boolean Implements LightVisualElement.DrawBorder
        Public Property DrawFill As Boolean Implements LightVisualElement.DrawFill
        Private WriteOnly Property RE_Name As String Implements RadElement.Name
            Set(ByVal value As String)
                Name = value : End Set : End Property
        Private WriteOnly Property RE_AutoSize As Boolean Implements RadElement.AutoSize
            Set(ByVal value As Boolean)
                AutoSize = value : End Set : End Property
        Private WriteOnly Property RE_Tag As Object Implements RadElement.Tag
            Set(ByVal value As Object)
                Tag = value : End Set : End Property
        ''' <summary>
        ''' The image becomes the ToolStrip's background, laid out by BackgroundImageLayout, rather
        ''' than one image placed by ImageAlignment as in Telerik's LightVisualElement.
        ''' </summary>
        Private WriteOnly Property LV_Image As Image Implements LightVisualElement.Image
            Set(ByVal value As Image)
                BackgroundImage = value : End Set : End Property
        ''' <summary>
        ''' The text/image relation and both alignments are ignored on a strip, unlike Telerik's
        ''' LightVisualElement, which arranges its image and text by them.
        ''' </summary>
        Private WriteOnly Property LV_Relation As TextImageRelation Implements LightVisualElement.TextImageRelation
            Set(ByVal value As TextImageRelation)
            End Set : End Property
        Private WriteOnly Property LV_ImageAlign As ContentAlignment Implements LightVisualElement.ImageAlignment
            Set(ByVal value As ContentAlignment)
            End Set : End Property
        Private WriteOnly Property LV_TextAlign As ContentAlignment Implements LightVisualElement.TextAlignment
            Set(ByVal value As ContentAlignment)
            End Set : End Property
        Private ReadOnly Property LV_ImageKey As String Implements LightVisualElement.ImageKey
            Get
                Return "" : End Get : End Property
#End Region
    End Class

#End Region

#Region " Items "

    ''' <summary>The arrow of a drop-down or split button; Click is raised when its drop-down opens.</summary>
    Public Class RadCommandBarArrowButton
        Public Event Click As EventHandler
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property BackColor3 As Color
        Public Property GradientStyle As LinearGradientMode

        ''' <summary>
        ''' Only these four names are reset, to Empty or to Horizontal; any other property and the
        ''' pFlags argument are ignored. Telerik's ResetValue works for any RadProperty and honours
        ''' the flags, restoring the default or themed value.
        ''' </summary>
        Public Sub ResetValue(ByVal pProperty As RadProperty, ByVal pFlags As ValueResetFlags)
            Select Case pProperty.PropName
                Case "BackColor" : BackColor = Color.Empty
                Case "BackColor2" : BackColor2 = Color.Empty
                Case "BackColor3" : BackColor3 = Color.Empty
                Case "GradientStyle" : GradientStyle = LinearGradientMode.Horizontal
            End Select
        End Sub

        Friend Sub RaiseClick(ByVal sender As Object)
            RaiseEvent Click(sender, EventArgs.Empty)
        End Sub
    End Class

    Public Class CommandBarButton
        Inherits ToolStripButton
        Implements RadElement, RadItem, LightVisualElement, RadCommandBarVisualElement, RadCommandBarBaseItem

        ''' <summary>
        ''' VisibleInStrip is only stored on a button, so setting it False leaves the button shown.
        ''' In Telerik that removes the item from the strip; the separator's own VisibleInStrip
        ''' below does act on Available.
        ''' </summary>
        Public Property VisibleInStrip As Boolean = True

        Public Sub New()
            DisplayStyle = ToolStripItemDisplayStyle.Image
        End Sub

#Region " Ancestor interfaces "
        ''' <summary>
        ''' Setting Hidden makes the item unavailable, so it also gives up its place in the strip,
        ''' and reading back any hidden state gives Collapsed. In Telerik, Hidden keeps the item's
        ''' space and reads back as Hidden.
        ''' </summary>
        Public Property Visibility As ElementVisibility Implements RadElement.Visibility
            Get
                Return If(Available, ElementVisibility.Visible, ElementVisibility.Collapsed)
            End Get
            Set(ByVal value As ElementVisibility)
                Available = (value = ElementVisibility.Visible)
            End Set
        End Property
        Public Shadows WriteOnly Property Bounds As Rectangle Implements RadElement.Bounds
            Set(ByVal value As Rectangle)
                Size = value.Size : End Set : End Property
        Public Property DisplayName As String Implements RadCommandBarVisualElement.DisplayName, RadCommandBarBaseItem.DisplayName
        ''' <summary>
        ''' VisibleInOverflowMenu is only stored, as no overflow menu exists here.
        ''' </summary>
        Public Property VisibleInOverflowMenu As Boolean Implements RadCommandBarBaseItem.VisibleInOverflowMenu
        ''' <summary>
        ''' StretchHorizontally is only stored, so items keep their preferred width instead of
        ''' stretching as Telerik items can.
        ''' </summary>
        Public Property StretchHorizontally As Boolean Implements RadElement.StretchHorizontally
        Private WriteOnly Property RE_Name As String Implements RadElement.Name
            Set(ByVal value As String)
                Name = value : End Set : End Property
        Private WriteOnly Property RE_AutoSize As Boolean Implements RadElement.AutoSize
            Set(ByVal value As Boolean)
                AutoSize = value : End Set : End Property
        Private WriteOnly Property RE_Tag As Object Implements RadElement.Tag
            Set(ByVal value As Object)
                Tag = value : End Set : End Property
        Private WriteOnly Property RI_AccDesc As String Implements RadItem.AccessibleDescription
            Set(ByVal value As String)
                AccessibleDescription = value : End Set : End Property
        Private WriteOnly Property RI_AccName As String Implements RadItem.AccessibleName
            Set(ByVal value As String)
                AccessibleName = value : End Set : End Property
        Private Property RI_Text As String Implements RadItem.Text, RadCommandBarBaseItem.Text
            Get
                Return Text : End Get
            Set(ByVal value As String)
                Text = value : End Set : End Property
        Private WriteOnly Property RI_ToolTip As String Implements RadItem.ToolTipText, RadCommandBarBaseItem.ToolTipText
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
        Public Property DrawText As Boolean Implements LightVisualElement.DrawText
            Get
                Return DisplayStyle <> ToolStripItemDisplayStyle.Image
            End Get
            Set(ByVal value As Boolean)
                DisplayStyle = If(value, ToolStripItemDisplayStyle.ImageAndText, ToolStripItemDisplayStyle.Image)
            End Set
        End Property
        ''' <summary>
        ''' DrawBorder and DrawFill are only stored on items; the ToolStrip renderer draws them the
        ''' same either way, unlike Telerik.
        ''' </summary>
        Public Property DrawBorder As Boolean Implements LightVisualElement.DrawBorder
        Public Property DrawFill As Boolean Implements LightVisualElement.DrawFill
        Public WriteOnly Property TextAlignment As ContentAlignment Implements LightVisualElement.TextAlignment
            Set(ByVal value As ContentAlignment)
                TextAlign = value : End Set : End Property
        Public WriteOnly Property ImageAlignment As ContentAlignment Implements LightVisualElement.ImageAlignment
            Set(ByVal value As ContentAlignment)
                ImageAlign = value : End Set : End Property
        Private WriteOnly Property LV_Image As Image Implements LightVisualElement.Image
            Set(ByVal value As Image)
                Image = value : End Set : End Property
        Private WriteOnly Property LV_Relation As TextImageRelation Implements LightVisualElement.TextImageRelation
            Set(ByVal value As TextImageRelation)
                TextImageRelation = value : End Set : End Property
        Private ReadOnly Property LV_ImageKey As String Implements LightVisualElement.ImageKey
            Get
                Return ImageKey : End Get : End Property
#End Region
    End Class

    ''' <summary>Toggles on click; ToggleStateChanged is raised on every change, also from code.</summary>
    Public Class CommandBarToggleButton
        Inherits ToolStripButton
        Implements RadElement, RadItem, LightVisualElement, RadCommandBarVisualElement, RadCommandBarBaseItem

        Public Event ToggleStateChanged As StateChangedEventHandler
        ''' <summary>
        ''' BackColor2, BackColor3, GradientStyle, BorderColor and StretchVertically are only
        ''' stored. No gradient, border colour or vertical stretch is drawn from them, as Telerik
        ''' does.
        ''' </summary>
        Public Property BackColor2 As Color
        Public Property BackColor3 As Color
        Public Property GradientStyle As LinearGradientMode
        Public Property BorderColor As Color
        Public Property StretchVertically As Boolean

        Public Sub New()
            DisplayStyle = ToolStripItemDisplayStyle.Image
            CheckOnClick = True
        End Sub

        Public Property ToggleState As ToggleState
            Get
                Return If(Checked, ToggleState.On, ToggleState.Off)
            End Get
            Set(ByVal value As ToggleState)
                ' Only On checks the button, so Indeterminate is stored as Off and reads back as
                ' Off. Telerik keeps a third, indeterminate state.
                Checked = (value = ToggleState.On)
            End Set
        End Property

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            MyBase.OnCheckedChanged(e)
            RaiseEvent ToggleStateChanged(Me, New StateChangedEventArgs)
        End Sub

#Region " Ancestor interfaces "
        Public Property Visibility As ElementVisibility Implements RadElement.Visibility
            Get
                Return If(Available, ElementVisibility.Visible, ElementVisibility.Collapsed)
            End Get
            Set(ByVal value As ElementVisibility)
                Available = (value = ElementVisibility.Visible)
            End Set
        End Property
        Public Shadows WriteOnly Property Bounds As Rectangle Implements RadElement.Bounds
            Set(ByVal value As Rectangle)
                Size = value.Size : End Set : End Property
        Public Property DisplayName As String Implements RadCommandBarVisualElement.DisplayName, RadCommandBarBaseItem.DisplayName
        Public Property VisibleInOverflowMenu As Boolean Implements RadCommandBarBaseItem.VisibleInOverflowMenu
        Public Property StretchHorizontally As Boolean Implements RadElement.StretchHorizontally
        Private WriteOnly Property RE_Name As String Implements RadElement.Name
            Set(ByVal value As String)
                Name = value : End Set : End Property
        Private WriteOnly Property RE_AutoSize As Boolean Implements RadElement.AutoSize
            Set(ByVal value As Boolean)
                AutoSize = value : End Set : End Property
        Private WriteOnly Property RE_Tag As Object Implements RadElement.Tag
            Set(ByVal value As Object)
                Tag = value : End Set : End Property
        Private WriteOnly Property RI_AccDesc As String Implements RadItem.AccessibleDescription
            Set(ByVal value As String)
                AccessibleDescription = value : End Set : End Property
        Private WriteOnly Property RI_AccName As String Implements RadItem.AccessibleName
            Set(ByVal value As String)
                AccessibleName = value : End Set : End Property
        Private Property RI_Text As String Implements RadItem.Text, RadCommandBarBaseItem.Text
            Get
                Return Text : End Get
            Set(ByVal value As String)
                Text = value : End Set : End Property
        Private WriteOnly Property RI_ToolTip As String Implements RadItem.ToolTipText, RadCommandBarBaseItem.ToolTipText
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
        Public Property DrawText As Boolean Implements LightVisualElement.DrawText
            Get
                Return DisplayStyle <> ToolStripItemDisplayStyle.Image
            End Get
            Set(ByVal value As Boolean)
                DisplayStyle = If(value, ToolStripItemDisplayStyle.ImageAndText, ToolStripItemDisplayStyle.Image)
            End Set
        End Property
        Public Property DrawBorder As Boolean Implements LightVisualElement.DrawBorder
        Public Property DrawFill As Boolean Implements LightVisualElement.DrawFill
        Public WriteOnly Property TextAlignment As ContentAlignment Implements LightVisualElement.TextAlignment
            Set(ByVal value As ContentAlignment)
                TextAlign = value : End Set : End Property
        Public WriteOnly Property ImageAlignment As ContentAlignment Implements LightVisualElement.ImageAlignment
            Set(ByVal value As ContentAlignment)
                ImageAlign = value : End Set : End Property
        Private WriteOnly Property LV_Image As Image Implements LightVisualElement.Image
            Set(ByVal value As Image)
                Image = value : End Set : End Property
        Private WriteOnly Property LV_Relation As TextImageRelation Implements LightVisualElement.TextImageRelation
            Set(ByVal value As TextImageRelation)
                TextImageRelation = value : End Set : End Property
        Private ReadOnly Property LV_ImageKey As String Implements LightVisualElement.ImageKey
            Get
                Return ImageKey : End Get : End Property
#End Region
    End Class

    Public Class CommandBarLabel
        Inherits ToolStripLabel
        Implements RadElement, RadItem, LightVisualElement, RadCommandBarVisualElement, RadCommandBarBaseItem

#Region " Ancestor interfaces "
        Public Property Visibility As ElementVisibility Implements RadElement.Visibility
            Get
                Return If(Available, ElementVisibility.Visible, ElementVisibility.Collapsed)
            End Get
            Set(ByVal value As ElementVisibility)
                Available = (value = ElementVisibility.Visible)
            End Set
        End Property
        Public Shadows WriteOnly Property Bounds As Rectangle Implements RadElement.Bounds
            Set(ByVal value As Rectangle)
                Size = value.Size : End Set : End Property
        Public Property DisplayName As String Implements RadCommandBarVisualElement.DisplayName, RadCommandBarBaseItem.DisplayName
        Public Property VisibleInOverflowMenu As Boolean Implements RadCommandBarBaseItem.VisibleInOverflowMenu
        Public Property StretchHorizontally As Boolean Implements RadElement.StretchHorizontally
        Private WriteOnly Property RE_Name As String Implements RadElement.Name
            Set(ByVal value As String)
                Name = value : End Set : End Property
        Private WriteOnly Property RE_AutoSize As Boolean Implements RadElement.AutoSize
            Set(ByVal value As Boolean)
                AutoSize = value : End Set : End Property
        Private WriteOnly Property RE_Tag As Object Implements RadElement.Tag
            Set(ByVal value As Object)
                Tag = value : End Set : End Property
        Private WriteOnly Property RI_AccDesc As String Implements RadItem.AccessibleDescription
            Set(ByVal value As String)
                AccessibleDescription = value : End Set : End Property
        Private WriteOnly Property RI_AccName As String Implements RadItem.AccessibleName
            Set(ByVal value As String)
                AccessibleName = value : End Set : End Property
        Private Property RI_Text As String Implements RadItem.Text, RadCommandBarBaseItem.Text
            Get
                Return Text : End Get
            Set(ByVal value As String)
                Text = value : End Set : End Property
        Private WriteOnly Property RI_ToolTip As String Implements RadItem.ToolTipText, RadCommandBarBaseItem.ToolTipText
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
        Public Property DrawText As Boolean Implements LightVisualElement.DrawText
            Get
                Return DisplayStyle <> ToolStripItemDisplayStyle.Image
            End Get
            Set(ByVal value As Boolean)
                DisplayStyle = If(value, ToolStripItemDisplayStyle.ImageAndText, ToolStripItemDisplayStyle.Image)
            End Set
        End Property
        Public Property DrawBorder As Boolean Implements LightVisualElement.DrawBorder
        Public Property DrawFill As Boolean Implements LightVisualElement.DrawFill
        Public WriteOnly Property TextAlignment As ContentAlignment Implements LightVisualElement.TextAlignment
            Set(ByVal value As ContentAlignment)
                TextAlign = value : End Set : End Property
        Public WriteOnly Property ImageAlignment As ContentAlignment Implements LightVisualElement.ImageAlignment
            Set(ByVal value As ContentAlignment)
                ImageAlign = value : End Set : End Property
        Private WriteOnly Property LV_Image As Image Implements LightVisualElement.Image
            Set(ByVal value As Image)
                Image = value : End Set : End Property
        Private WriteOnly Property LV_Relation As TextImageRelation Implements LightVisualElement.TextImageRelation
            Set(ByVal value As TextImageRelation)
                TextImageRelation = value : End Set : End Property
        Private ReadOnly Property LV_ImageKey As String Implements LightVisualElement.ImageKey
            Get
                Return ImageKey : End Get : End Property
#End Region
    End Class

    Public Class CommandBarSeparator
        Inherits ToolStripSeparator
        Implements RadElement, RadItem, RadCommandBarVisualElement, RadCommandBarBaseItem

        ''' <summary>
        ''' AngleTransform and StretchVertically are only stored. A separator is never rotated or
        ''' stretched by them here, whereas in Telerik it is.
        ''' </summary>
        Public Property AngleTransform As Single
        Public Property StretchVertically As Boolean

        Public WriteOnly Property VisibleInStrip As Boolean
            Set(ByVal value As Boolean)
                Available = value
            End Set
        End Property

        ''' <summary>Drawn across a column of a vertical strip, which flows its items as a horizontal one.</summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            If Owner Is Nothing OrElse IsOnDropDown OrElse Width <= Height Then
                MyBase.OnPaint(e)
            Else
                Owner.Renderer.DrawSeparator(New ToolStripSeparatorRenderEventArgs(e.Graphics, Me, False))
            End If
        End Sub

#Region " Ancestor interfaces "
        Public Property Visibility As ElementVisibility Implements RadElement.Visibility
            Get
                Return If(Available, ElementVisibility.Visible, ElementVisibility.Collapsed)
            End Get
            Set(ByVal value As ElementVisibility)
                Available = (value = ElementVisibility.Visible)
            End Set
        End Property
        Public Shadows WriteOnly Property Bounds As Rectangle Implements RadElement.Bounds
            Set(ByVal value As Rectangle)
                Size = value.Size : End Set : End Property
        Public Property DisplayName As String Implements RadCommandBarVisualElement.DisplayName, RadCommandBarBaseItem.DisplayName
        Public Property VisibleInOverflowMenu As Boolean Implements RadCommandBarBaseItem.VisibleInOverflowMenu
        Public Property StretchHorizontally As Boolean Implements RadElement.StretchHorizontally
        Private WriteOnly Property RE_Name As String Implements RadElement.Name
            Set(ByVal value As String)
                Name = value : End Set : End Property
        Private WriteOnly Property RE_AutoSize As Boolean Implements RadElement.AutoSize
            Set(ByVal value As Boolean)
                AutoSize = value : End Set : End Property
        Private WriteOnly Property RE_Tag As Object Implements RadElement.Tag
            Set(ByVal value As Object)
                Tag = value : End Set : End Property
        Private WriteOnly Property RI_AccDesc As String Implements RadItem.AccessibleDescription
            Set(ByVal value As String)
                AccessibleDescription = value : End Set : End Property
        Private WriteOnly Property RI_AccName As String Implements RadItem.AccessibleName
            Set(ByVal value As String)
                AccessibleName = value : End Set : End Property
        Private Property RI_Text As String Implements RadItem.Text, RadCommandBarBaseItem.Text
            Get
                Return Text : End Get
            Set(ByVal value As String)
                Text = value : End Set : End Property
        Private WriteOnly Property RI_ToolTip As String Implements RadItem.ToolTipText, RadCommandBarBaseItem.ToolTipText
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

    Public Class CommandBarDropDownButton
        Inherits ToolStripDropDownButton
        Implements RadElement, RadItem, LightVisualElement, RadCommandBarVisualElement, RadCommandBarBaseItem

        Private m_Items As RadItemCollection

        Public ReadOnly Property ArrowPart As New RadCommandBarArrowButton

        Public Sub New()
            DisplayStyle = ToolStripItemDisplayStyle.Image
            m_Items = New RadItemCollection(DropDownItems)
        End Sub

        Public ReadOnly Property Items As RadItemCollection
            Get
                Return m_Items
            End Get
        End Property

        Protected Overrides Sub OnDropDownShow(ByVal e As EventArgs)
            If Owner IsNot Nothing Then DropDown.ImageList = Owner.ImageList
            MyBase.OnDropDownShow(e)
            ' The arrow's Click follows any opening of the drop-down, including ShowDropDown from
            ' code or the keyboard. In Telerik it follows a click on the arrow part itself.
            ArrowPart.RaiseClick(Me)
        End Sub

#Region " Ancestor interfaces "
        Public Property Visibility As ElementVisibility Implements RadElement.Visibility
            Get
                Return If(Available, ElementVisibility.Visible, ElementVisibility.Collapsed)
            End Get
            Set(ByVal value As ElementVisibility)
                Available = (value = ElementVisibility.Visible)
            End Set
        End Property
        Public Shadows WriteOnly Property Bounds As Rectangle Implements RadElement.Bounds
            Set(ByVal value As Rectangle)
                Size = value.Size : End Set : End Property
        Public Property DisplayName As String Implements RadCommandBarVisualElement.DisplayName, RadCommandBarBaseItem.DisplayName
        Public Property VisibleInOverflowMenu As Boolean Implements RadCommandBarBaseItem.VisibleInOverflowMenu
        Public Property StretchHorizontally As Boolean Implements RadElement.StretchHorizontally
        Private WriteOnly Property RE_Name As String Implements RadElement.Name
            Set(ByVal value As String)
                Name = value : End Set : End Property
        Private WriteOnly Property RE_AutoSize As Boolean Implements RadElement.AutoSize
            Set(ByVal value As Boolean)
                AutoSize = value : End Set : End Property
        Private WriteOnly Property RE_Tag As Object Implements RadElement.Tag
            Set(ByVal value As Object)
                Tag = value : End Set : End Property
        Private WriteOnly Property RI_AccDesc As String Implements RadItem.AccessibleDescription
            Set(ByVal value As String)
                AccessibleDescription = value : End Set : End Property
        Private WriteOnly Property RI_AccName As String Implements RadItem.AccessibleName
            Set(ByVal value As String)
                AccessibleName = value : End Set : End Property
        Private Property RI_Text As String Implements RadItem.Text, RadCommandBarBaseItem.Text
            Get
                Return Text : End Get
            Set(ByVal value As String)
                Text = value : End Set : End Property
        Private WriteOnly Property RI_ToolTip As String Implements RadItem.ToolTipText, RadCommandBarBaseItem.ToolTipText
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
        Public Property DrawText As Boolean Implements LightVisualElement.DrawText
            Get
                Return DisplayStyle <> ToolStripItemDisplayStyle.Image
            End Get
            Set(ByVal value As Boolean)
                DisplayStyle = If(value, ToolStripItemDisplayStyle.ImageAndText, ToolStripItemDisplayStyle.Image)
            End Set
        End Property
        Public Property DrawBorder As Boolean Implements LightVisualElement.DrawBorder
        Public Property DrawFill As Boolean Implements LightVisualElement.DrawFill
        Public WriteOnly Property TextAlignment As ContentAlignment Implements LightVisualElement.TextAlignment
            Set(ByVal value As ContentAlignment)
                TextAlign = value : End Set : End Property
        Public WriteOnly Property ImageAlignment As ContentAlignment Implements LightVisualElement.ImageAlignment
            Set(ByVal value As ContentAlignment)
                ImageAlign = value : End Set : End Property
        Private WriteOnly Property LV_Image As Image Implements LightVisualElement.Image
            Set(ByVal value As Image)
                Image = value : End Set : End Property
        Private WriteOnly Property LV_Relation As TextImageRelation Implements LightVisualElement.TextImageRelation
            Set(ByVal value As TextImageRelation)
                TextImageRelation = value : End Set : End Property
        Private ReadOnly Property LV_ImageKey As String Implements LightVisualElement.ImageKey
            Get
                Return ImageKey : End Get : End Property
#End Region
    End Class

    ''' <summary>Clicking the button part clicks DefaultItem (Mono's ToolStripSplitButton raises only ButtonClick).</summary>
    Public Class CommandBarSplitButton
        Inherits ToolStripSplitButton
        Implements RadElement, RadItem, RadCommandBarVisualElement, RadCommandBarBaseItem

        Private m_Items As RadItemCollection
        Private m_ArrowPressed As Boolean
        Private m_ClosedByArrow As Boolean

        Public ReadOnly Property ArrowPart As New RadCommandBarArrowButton
        ''' <summary>
        ''' The colour, gradient and border values of the split button are only stored and never
        ''' painted, unlike Telerik, where they style the button.
        ''' </summary>
        Public Property BackColor2 As Color
        Public Property BackColor3 As Color
        Public Property GradientStyle As LinearGradientMode
        Public Property BorderColor As Color
        Public Property StretchVertically As Boolean

        Public Sub New()
            DisplayStyle = ToolStripItemDisplayStyle.Image
            m_Items = New RadItemCollection(DropDownItems)
            AddHandler DropDown.Closed, AddressOf DropDown_Closed
        End Sub

        ''' <summary>Mono closes the open drop-down on a press outside it before the press reaches the item: a press on the arrow is noted.</summary>
        Private Sub DropDown_Closed(ByVal sender As Object, ByVal e As ToolStripDropDownClosedEventArgs)
            Dim l_Pt As Point = If(Owner Is Nothing, Point.Empty, Owner.PointToClient(Control.MousePosition))
            m_ClosedByArrow = e.CloseReason = ToolStripDropDownCloseReason.AppClicked AndAlso MyBase.Bounds.Contains(l_Pt) AndAlso l_Pt.X >= MyBase.Bounds.Right - DropDownButtonWidth
        End Sub

        Public ReadOnly Property Items As RadItemCollection
            Get
                Return m_Items
            End Get
        End Property

        Public WriteOnly Property DrawText As Boolean
            Set(ByVal value As Boolean)
                DisplayStyle = If(value, ToolStripItemDisplayStyle.ImageAndText, ToolStripItemDisplayStyle.Image)
            End Set
        End Property

        ''' <summary>
        ''' Only these five names are reset, and pFlags is ignored. BackColor goes back to the
        ''' ToolStrip default and the rest to Empty or Horizontal, whereas Telerik's ResetValue
        ''' handles any RadProperty by its flags.
        ''' </summary>
        Public Sub ResetValue(ByVal pProperty As RadProperty, ByVal pFlags As ValueResetFlags)
            Select Case pProperty.PropName
                Case "BackColor" : ResetBackColor()
                Case "BackColor2" : BackColor2 = Color.Empty
                Case "BackColor3" : BackColor3 = Color.Empty
                Case "GradientStyle" : GradientStyle = LinearGradientMode.Horizontal
                Case "BorderColor" : BorderColor = Color.Empty
            End Select
        End Sub

        Protected Overrides Sub OnDropDownShow(ByVal e As EventArgs)
            If Owner IsNot Nothing Then DropDown.ImageList = Owner.ImageList
            MyBase.OnDropDownShow(e)
            ArrowPart.RaiseClick(Me)
        End Sub

        Protected Overrides Sub OnButtonClick(ByVal e As EventArgs)
            If DefaultItem IsNot Nothing Then DefaultItem.PerformClick()
            MyBase.OnButtonClick(e)
        End Sub

        ''' <summary>A press on the arrow part opens or closes the drop-down: Mono's own test takes the arrow at Y = 0 of the strip.
        ''' Its release raises no Click (Mono raises one for any release on the item).</summary>
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If e.X < MyBase.Bounds.Right - DropDownButtonWidth Then
                m_ArrowPressed = False
                MyBase.OnMouseDown(e)
            Else
                If DropDown.Visible Then HideDropDown() Else If Not m_ClosedByArrow Then ShowDropDown()
                m_ArrowPressed = True : m_ClosedByArrow = False
            End If
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            If m_ArrowPressed Then m_ArrowPressed = False Else MyBase.OnClick(e)
        End Sub

#Region " Ancestor interfaces "
        Public Property Visibility As ElementVisibility Implements RadElement.Visibility
            Get
                Return If(Available, ElementVisibility.Visible, ElementVisibility.Collapsed)
            End Get
            Set(ByVal value As ElementVisibility)
                Available = (value = ElementVisibility.Visible)
            End Set
        End Property
        Public Shadows WriteOnly Property Bounds As Rectangle Implements RadElement.Bounds
            Set(ByVal value As Rectangle)
                Size = value.Size : End Set : End Property
        Public Property DisplayName As String Implements RadCommandBarVisualElement.DisplayName, RadCommandBarBaseItem.DisplayName
        Public Property VisibleInOverflowMenu As Boolean Implements RadCommandBarBaseItem.VisibleInOverflowMenu
        Public Property StretchHorizontally As Boolean Implements RadElement.StretchHorizontally
        Private WriteOnly Property RE_Name As String Implements RadElement.Name
            Set(ByVal value As String)
                Name = value : End Set : End Property
        Private WriteOnly Property RE_AutoSize As Boolean Implements RadElement.AutoSize
            Set(ByVal value As Boolean)
                AutoSize = value : End Set : End Property
        Private WriteOnly Property RE_Tag As Object Implements RadElement.Tag
            Set(ByVal value As Object)
                Tag = value : End Set : End Property
        Private WriteOnly Property RI_AccDesc As String Implements RadItem.AccessibleDescription
            Set(ByVal value As String)
                AccessibleDescription = value : End Set : End Property
        Private WriteOnly Property RI_AccName As String Implements RadItem.AccessibleName
            Set(ByVal value As String)
                AccessibleName = value : End Set : End Property
        Private Property RI_Text As String Implements RadItem.Text, RadCommandBarBaseItem.Text
            Get
                Return Text : End Get
            Set(ByVal value As String)
                Text = value : End Set : End Property
        Private WriteOnly Property RI_ToolTip As String Implements RadItem.ToolTipText, RadCommandBarBaseItem.ToolTipText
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

    Public Class CommandBarTextBox
        Inherits ToolStripTextBox
        Implements RadElement, RadItem, RadCommandBarVisualElement, RadCommandBarBaseItem

        ''' <summary>
        ''' These RadProperty fields carry nothing but a name, which the ResetValue methods of the
        ''' other items match on. They hold no default values or metadata as Telerik's registered
        ''' properties do.
        ''' </summary>
        Public Shared ReadOnly BackColorProperty As New RadProperty("BackColor")
        Public Shared ReadOnly BackColor2Property As New RadProperty("BackColor2")
        Public Shared ReadOnly BackColor3Property As New RadProperty("BackColor3")
        Public Shared ReadOnly GradientStyleProperty As New RadProperty("GradientStyle")
        Public Shared ReadOnly BorderColorProperty As New RadProperty("BorderColor")

        ''' <summary>
        ''' Mono captures the mouse for a press once the press has moved the focus; a release handled meanwhile
        ''' (the program's LostFocus handlers run DoEvents) would leave the box holding the mouse: it lets go.
        ''' </summary>
        Public Sub New()
            AddHandler TextBox.MouseDown, Sub()
                                              If System.Windows.Forms.Control.MouseButtons = MouseButtons.None Then TextBox.Capture = False
                                          End Sub
        End Sub

        ''' <summary>
        ''' Only the width is used, and it can only grow: a smaller MinSize later never narrows the
        ''' box, and the height is ignored. In Telerik, MinSize is a lower bound that can be lowered
        ''' again and covers both dimensions.
        ''' </summary>
        Public WriteOnly Property MinSize As Size
            Set(ByVal value As Size)
                Width = Math.Max(Width, value.Width)
            End Set
        End Property

#Region " Ancestor interfaces "
        Public Property Visibility As ElementVisibility Implements RadElement.Visibility
            Get
                Return If(Available, ElementVisibility.Visible, ElementVisibility.Collapsed)
            End Get
            Set(ByVal value As ElementVisibility)
                Available = (value = ElementVisibility.Visible)
            End Set
        End Property
        Public Shadows WriteOnly Property Bounds As Rectangle Implements RadElement.Bounds
            Set(ByVal value As Rectangle)
                Size = value.Size : End Set : End Property
        Public Property DisplayName As String Implements RadCommandBarVisualElement.DisplayName, RadCommandBarBaseItem.DisplayName
        Public Property VisibleInOverflowMenu As Boolean Implements RadCommandBarBaseItem.VisibleInOverflowMenu
        Public Property StretchHorizontally As Boolean Implements RadElement.StretchHorizontally
        Private WriteOnly Property RE_Name As String Implements RadElement.Name
            Set(ByVal value As String)
                Name = value : End Set : End Property
        Private WriteOnly Property RE_AutoSize As Boolean Implements RadElement.AutoSize
            Set(ByVal value As Boolean)
                AutoSize = value : End Set : End Property
        Private WriteOnly Property RE_Tag As Object Implements RadElement.Tag
            Set(ByVal value As Object)
                Tag = value : End Set : End Property
        Private WriteOnly Property RI_AccDesc As String Implements RadItem.AccessibleDescription
            Set(ByVal value As String)
                AccessibleDescription = value : End Set : End Property
        Private WriteOnly Property RI_AccName As String Implements RadItem.AccessibleName
            Set(ByVal value As String)
                AccessibleName = value : End Set : End Property
        Private Property RI_Text As String Implements RadItem.Text, RadCommandBarBaseItem.Text
            Get
                Return Text : End Get
            Set(ByVal value As String)
                Text = value : End Set : End Property
        Private WriteOnly Property RI_ToolTip As String Implements RadItem.ToolTipText, RadCommandBarBaseItem.ToolTipText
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

    ''' <summary>Hosts a control set later through HostedControl, inside a placeholder panel.</summary>
    Public Class CommandBarHostItem
        Inherits ToolStripControlHost
        Implements RadElement, RadItem, RadCommandBarVisualElement, RadCommandBarBaseItem

        Private m_Hosted As Control

        Public Sub New()
            MyBase.New(New Panel)
        End Sub

        Public Property HostedControl As Control
            Get
                Return m_Hosted
            End Get
            Set(ByVal value As Control)
                If m_Hosted IsNot Nothing Then Control.Controls.Remove(m_Hosted)
                m_Hosted = value
                If value Is Nothing Then Exit Property
                Control.Controls.Add(value)
                value.Location = New Point(Math.Max(0, (Control.Width - value.Width) \ 2), Math.Max(0, (Control.Height - value.Height) \ 2))
                value.Visible = True
            End Set
        End Property

        ''' <summary>The panel fills the item: Mono keeps the control's own size, which a layout of the item at no size leaves at 0×0.</summary>
        Protected Overrides Sub OnBoundsChanged()
            MyBase.OnBoundsChanged()
            Control.Bounds = MyBase.Bounds
        End Sub

#Region " Ancestor interfaces "
        Public Property Visibility As ElementVisibility Implements RadElement.Visibility
            Get
                Return If(Available, ElementVisibility.Visible, ElementVisibility.Collapsed)
            End Get
            Set(ByVal value As ElementVisibility)
                Available = (value = ElementVisibility.Visible)
                ' Mono leaves a collapsed item's control drawn where it was.
                Control.Visible = Available
            End Set
        End Property
        Public Shadows WriteOnly Property Bounds As Rectangle Implements RadElement.Bounds
            Set(ByVal value As Rectangle)
                Size = value.Size : End Set : End Property
        Public Property DisplayName As String Implements RadCommandBarVisualElement.DisplayName, RadCommandBarBaseItem.DisplayName
        Public Property VisibleInOverflowMenu As Boolean Implements RadCommandBarBaseItem.VisibleInOverflowMenu
        Public Property StretchHorizontally As Boolean Implements RadElement.StretchHorizontally
        Private WriteOnly Property RE_Name As String Implements RadElement.Name
            Set(ByVal value As String)
                Name = value : End Set : End Property
        Private WriteOnly Property RE_AutoSize As Boolean Implements RadElement.AutoSize
            Set(ByVal value As Boolean)
                AutoSize = value : End Set : End Property
        Private WriteOnly Property RE_Tag As Object Implements RadElement.Tag
            Set(ByVal value As Object)
                Tag = value : End Set : End Property
        Private WriteOnly Property RI_AccDesc As String Implements RadItem.AccessibleDescription
            Set(ByVal value As String)
                AccessibleDescription = value : End Set : End Property
        Private WriteOnly Property RI_AccName As String Implements RadItem.AccessibleName
            Set(ByVal value As String)
                AccessibleName = value : End Set : End Property
        Private Property RI_Text As String Implements RadItem.Text, RadCommandBarBaseItem.Text
            Get
                Return Text : End Get
            Set(ByVal value As String)
                Text = value : End Set : End Property
        Private WriteOnly Property RI_ToolTip As String Implements RadItem.ToolTipText, RadCommandBarBaseItem.ToolTipText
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

    ''' <summary>
    ''' TextWrap is only stored; the owner-drawn list draws each item on one line whatever it holds.
    ''' </summary>
    Public Class RadListDataItem
        Public Property Text As String = ""
        Public Property Image As Image
        Public Property ImageAlignment As ContentAlignment
        Public Property TextWrap As Boolean
        Public Property Font As Font

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>Items of a drop-down list: Strings are kept as RadListDataItems.</summary>
    Public Class RadListDataItemCollection
        Private m_Items As ComboBox.ObjectCollection

        Friend Sub New(ByVal pItems As ComboBox.ObjectCollection)
            m_Items = pItems
        End Sub

        Public Sub Add(ByVal pItem As Object)
            If TypeOf pItem Is RadListDataItem Then
                m_Items.Add(pItem)
            Else
                m_Items.Add(New RadListDataItem With {.Text = CStr(pItem)})
            End If
        End Sub

        Public Sub Clear()
            m_Items.Clear()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return m_Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal pIndex As Integer) As RadListDataItem
            Get
                Return CType(m_Items(pIndex), RadListDataItem)
            End Get
        End Property
    End Class

    ''' <summary>A combo box that draws each item's image and font.</summary>
    Public Class CommandBarDropDownList
        Inherits ToolStripComboBox
        Implements RadElement, RadItem, RadCommandBarVisualElement, RadCommandBarBaseItem

        Public Shadows ReadOnly Property Items As RadListDataItemCollection
        ''' <summary>
        ''' DropDownAnimationEnabled is only stored; the list opens as the plain ComboBox does,
        ''' whether it is True or False.
        ''' </summary>
        Public Property DropDownAnimationEnabled As Boolean
        Public Shadows Event SelectedIndexChanged As PositionChangedEventHandler

        Public Sub New()
            Items = New RadListDataItemCollection(ComboBox.Items)
            ComboBox.DrawMode = DrawMode.OwnerDrawFixed
            AddHandler ComboBox.DrawItem, AddressOf ComboBox_DrawItem
        End Sub

        ''' <summary>
        ''' Every value gives a non-editable list here. In Telerik, RadDropDownStyle.DropDown lets
        ''' the user type into the box.
        ''' </summary>
        Public Shadows WriteOnly Property DropDownStyle As RadDropDownStyle
            Set(ByVal value As RadDropDownStyle)
                MyBase.DropDownStyle = ComboBoxStyle.DropDownList
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            ' The arguments are built empty, so handlers must read the new index from
            ' SelectedIndex rather than from the event's position as Telerik passes it.
            RaiseEvent SelectedIndexChanged(Me, New PositionChangedEventArgs)
        End Sub

        Private Sub ComboBox_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index < 0 OrElse e.Index >= ComboBox.Items.Count Then Exit Sub
            Dim l_Item As RadListDataItem = Items(e.Index)
            Dim l_Rect As Rectangle = e.Bounds
            If l_Item.Image IsNot Nothing Then
                Dim l_H As Integer = Math.Min(l_Rect.Height - 2, l_Item.Image.Height)
                Dim l_W As Integer = CInt(l_Item.Image.Width * l_H / Math.Max(1, l_Item.Image.Height))
                e.Graphics.DrawImage(l_Item.Image, l_Rect.X + 2, l_Rect.Y + (l_Rect.Height - l_H) \ 2, l_W, l_H)
                l_Rect.X += l_W + 4
                l_Rect.Width -= l_W + 4
            End If
            TextRenderer.DrawText(e.Graphics, l_Item.Text, If(l_Item.Font, e.Font), l_Rect, e.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
        End Sub

#Region " Ancestor interfaces "
        Public Property Visibility As ElementVisibility Implements RadElement.Visibility
            Get
                Return If(Available, ElementVisibility.Visible, ElementVisibility.Collapsed)
            End Get
            Set(ByVal value As ElementVisibility)
                Available = (value = ElementVisibility.Visible)
                ' Mono leaves a collapsed item's control drawn where it was.
                Control.Visible = Available
            End Set
        End Property
        Public Shadows WriteOnly Property Bounds As Rectangle Implements RadElement.Bounds
            Set(ByVal value As Rectangle)
                Size = value.Size : End Set : End Property
        Public Property DisplayName As String Implements RadCommandBarVisualElement.DisplayName, RadCommandBarBaseItem.DisplayName
        Public Property VisibleInOverflowMenu As Boolean Implements RadCommandBarBaseItem.VisibleInOverflowMenu
        Public Property StretchHorizontally As Boolean Implements RadElement.StretchHorizontally
        Private WriteOnly Property RE_Name As String Implements RadElement.Name
            Set(ByVal value As String)
                Name = value : End Set : End Property
        Private WriteOnly Property RE_AutoSize As Boolean Implements RadElement.AutoSize
            Set(ByVal value As Boolean)
                AutoSize = value : End Set : End Property
        Private WriteOnly Property RE_Tag As Object Implements RadElement.Tag
            Set(ByVal value As Object)
                Tag = value : End Set : End Property
        Private WriteOnly Property RI_AccDesc As String Implements RadItem.AccessibleDescription
            Set(ByVal value As String)
                AccessibleDescription = value : End Set : End Property
        Private WriteOnly Property RI_AccName As String Implements RadItem.AccessibleName
            Set(ByVal value As String)
                AccessibleName = value : End Set : End Property
        Private Property RI_Text As String Implements RadItem.Text, RadCommandBarBaseItem.Text
            Get
                Return Text : End Get
            Set(ByVal value As String)
                Text = value : End Set : End Property
        Private WriteOnly Property RI_ToolTip As String Implements RadItem.ToolTipText, RadCommandBarBaseItem.ToolTipText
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

#End Region

End Namespace
