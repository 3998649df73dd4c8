' Stand-in for the Telerik UI for WinForms library: the docking manager (RadDock) with tool windows
' docked in zones on its right side, MDI child forms taken in as tabbed document windows, auto-hide
' tabs, floating windows, and the layout saved to and loaded from XML. Built on Panel and TabControl.
Imports System.ComponentModel
Imports System.Xml.Linq

Namespace Telerik.WinControls.UI.Docking

#Region " Enums, event arguments, delegates "
    Public Enum DockState
        Docked
        TabbedDocument
        Hidden
        AutoHide
        Floating
    End Enum

    <Flags()> Public Enum AllowedDockState
        Docked = 1
        Hidden = 2
        AutoHide = 4
        Floating = 8
    End Enum

    ''' <summary>
    ''' Only Right, Bottom and Fill exist in this stub, while Telerik's DockPosition also has Left
    ''' and Top.
    ''' </summary>
    Public Enum DockPosition
        Right
        Bottom
        Fill
    End Enum

    <Flags()> Public Enum AllowedDockPosition
        None = 0
        Fill = 1
        All = 31
    End Enum

    Public Enum DockWindowCloseAction
        CloseAndDispose
    End Enum

    Public Class DockWindowEventArgs
        Inherits EventArgs
        Public ReadOnly Property DockWindow As DockWindow
        Public Sub New(ByVal pWindow As DockWindow)
            DockWindow = pWindow
        End Sub
    End Class

    Public Class DockWindowCancelEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Property DockWindow As DockWindow
        Public Sub New(ByVal pWindow As DockWindow)
            DockWindow = pWindow
        End Sub
    End Class

    Public Class FloatingWindowEventArgs
        Inherits EventArgs
        Public ReadOnly Property Window As FloatingWindow
        Public Sub New(ByVal pWindow As FloatingWindow)
            Window = pWindow
        End Sub
    End Class

    Public Class DragDropDockPositionEventArgs
        Inherits EventArgs
        Public ReadOnly Property DropTarget As Object
        Public Property AllowedDockPosition As AllowedDockPosition = AllowedDockPosition.All
    End Class

    Public Delegate Sub DockWindowEventHandler(ByVal sender As Object, ByVal e As DockWindowEventArgs)
    Public Delegate Sub DockWindowCancelEventHandler(ByVal sender As Object, ByVal e As DockWindowCancelEventArgs)
    Public Delegate Sub FloatingWindowEventHandler(ByVal sender As Object, ByVal e As FloatingWindowEventArgs)
    Public Delegate Sub DragDropDockPositionEventHandler(ByVal sender As Object, ByVal e As DragDropDockPositionEventArgs)
#End Region

#Region " Windows and containers "
    ''' <summary>A window of the dock: a tab page shown in a DockTabStrip (side zone, documents or floating).</summary>
    Public Class DockWindow
        Inherits TabPage

        Friend Owner As RadDock
        Friend State As DockState = DockState.Docked
        Friend Zone As Integer

        Public Property DockState As DockState
            Get
                Return State
            End Get
            Set(ByVal value As DockState)
                If Owner Is Nothing Then
                    State = value
                Else
                    Owner.SetDockState(Me, value)
                End If
            End Set
        End Property

        Public ReadOnly Property DockTabStrip As DockTabStrip
            Get
                Return TryCast(Parent, DockTabStrip)
            End Get
        End Property

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            MyBase.OnEnter(e)
            If Owner IsNot Nothing Then Owner.ActiveWindow = Me
        End Sub
    End Class

    Public Class ToolWindow
        Inherits DockWindow
        Public Property AllowedDockState As AllowedDockState = AllowedDockState.Docked Or AllowedDockState.Hidden Or AllowedDockState.AutoHide Or AllowedDockState.Floating
    End Class

    ''' <summary>Holds an MDI child form of the dock's form, as a non-top-level control.</summary>
    Public Class DocumentWindow
        Inherits DockWindow
        Friend HostedForm As Form

        Public ReadOnly Property FloatingParent As FloatingWindow
            Get
                Return TryCast(FindForm(), FloatingWindow)
            End Get
        End Property
    End Class

    Public Class DockTabStrip
        Inherits TabControl
    End Class

    Public Class DocumentContainer
        Inherits Panel
    End Class

    Public Class DockWindowCollection
        Inherits List(Of DockWindow)

        Public Function GetWindows(ByVal pState As DockState) As DockWindow()
            Return FindAll(Function(w) w.State = pState).ToArray()
        End Function
    End Class

    ''' <summary>A window floated out of the dock; closing it closes the dock window.</summary>
    Public Class FloatingWindow
        Inherits Form

        Friend Window As DockWindow
        Friend Strip As New DockTabStrip With {.Dock = DockStyle.Fill}
        Public Property ThemeName As String

        Friend Sub New(ByVal pWindow As DockWindow)
            Window = pWindow
            Text = pWindow.Text
            ShowInTaskbar = False
            FormBorderStyle = FormBorderStyle.SizableToolWindow
            StartPosition = FormStartPosition.Manual
            Controls.Add(Strip)
        End Sub

        Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
            MyBase.OnFormClosing(e)
            If e.CloseReason = CloseReason.UserClosing AndAlso Strip.TabPages.Contains(Window) Then
                e.Cancel = True
                Window.Owner.CloseWindow(Window)
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Nothing in this stub raises PreviewDockPosition or reads AllowedDockManagerEdges, and
    ''' Context is always Nothing; Telerik's drag-drop service raises PreviewDockPosition while a
    ''' window is dragged over the dock, so handlers of that event never run here.
    ''' </summary>
    Public Class DragDropService
        Public Event PreviewDockPosition As DragDropDockPositionEventHandler
        Public Property AllowedDockManagerEdges As AllowedDockPosition = AllowedDockPosition.All
        Public ReadOnly Property Context As Object
    End Class
#End Region

    ''' <summary>
    ''' Tool windows sit in zones stacked on the right (a zone is a tab strip; Fill puts a window in
    ''' its target's zone, Bottom makes a new zone under it). Documents are tabs in the document
    ''' container: every MDI child form shown on the dock's form is taken in as a DocumentWindow
    ''' named "&lt;FormName&gt;~!~DockContainer". Auto-hidden windows get a tab on the right edge
    ''' that slides the window out; Floating ones get their own FloatingWindow.
    ''' </summary>
    Public Class RadDock
        Inherits Panel

        Private m_Windows As New DockWindowCollection
        Private m_ZoneOrder As New List(Of Integer)
        Private m_ZoneHeights As New Dictionary(Of Integer, Integer)
        Private m_NextZone As Integer
        Private m_Active As DockWindow
        ' While a tool window changes its state, the focus and tab moves that brings make no window active.
        Private m_MovingToolWindow As Boolean
        Private m_NoWindow As New ToolWindow
        Private m_Service As New DragDropService
        Private m_MainDocumentContainerVisible As Boolean = True

        Private m_Side As New Panel With {.Dock = DockStyle.Right, .Width = 260}
        Private m_Splitter As New Splitter With {.Dock = DockStyle.Right}
        Private m_AutoHideStrip As New ToolStrip With {.Dock = DockStyle.Right, .LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow, .GripStyle = ToolStripGripStyle.Hidden, .Visible = False}
        Private m_AutoHidePopup As New Panel With {.Visible = False, .BorderStyle = BorderStyle.FixedSingle}
        Private m_DocContainer As New DocumentContainer With {.Dock = DockStyle.Fill, .AllowDrop = True}
        Private m_DocTabs As New DockTabStrip With {.Dock = DockStyle.Fill, .Visible = False}
        Private m_Menu As New ContextMenuStrip
        Private WithEvents m_AdoptTimer As New Timer With {.Interval = 1}
        Private m_ToAdopt As New List(Of Form)

        Public ReadOnly Property SplitPanels As New List(Of Control)
        Public Property SingleScreen As Boolean
        ''' <summary>
        ''' This is only stored here, and the document tabs show whenever any document is open; in
        ''' Telerik's RadDock, false hides the document tab strip.
        ''' </summary>
        Public Property DocumentTabsVisible As Boolean = True

        Public Event ActiveWindowChanged As DockWindowEventHandler
        Public Event DockWindowAdded As DockWindowEventHandler
        Public Event DockStateChanged As DockWindowEventHandler
        Public Event DockWindowClosing As DockWindowCancelEventHandler
        Public Event FloatingWindowCreated As FloatingWindowEventHandler

        Public Sub New()
            AllowDrop = True
            m_DocContainer.Controls.Add(m_DocTabs)
            Controls.AddRange(New Control() {m_AutoHidePopup, m_DocContainer, m_Splitter, m_Side, m_AutoHideStrip})
            SplitPanels.Add(m_DocContainer)
            m_DocTabs.ContextMenuStrip = m_Menu
            AddHandler m_DocTabs.SelectedIndexChanged, AddressOf Strip_SelectedIndexChanged
            AddHandler m_DocContainer.DragEnter, Sub(s As Object, e As DragEventArgs) OnDragEnter(e)
            AddHandler m_DocContainer.DragDrop, Sub(s As Object, e As DragEventArgs) OnDragDrop(e)
            AddHandler m_Menu.Opening, AddressOf Menu_Opening
        End Sub

#Region " Public members "
        Public ReadOnly Property DockWindows As DockWindowCollection
            Get
                Return m_Windows
            End Get
        End Property

        ''' <summary>Never Nothing: with no active window the first window (or an empty one) is returned.</summary>
        Public Property ActiveWindow As DockWindow
            Get
                If m_Active IsNot Nothing Then Return m_Active
                If m_Windows.Count > 0 Then Return m_Windows(0)
                Return m_NoWindow
            End Get
            Set(ByVal value As DockWindow)
                If value Is Nothing OrElse Not m_Windows.Contains(value) OrElse m_MovingToolWindow Then Exit Property
                Dim l_Strip As DockTabStrip = value.DockTabStrip
                If l_Strip IsNot Nothing AndAlso l_Strip.SelectedTab IsNot value Then l_Strip.SelectedTab = value
                If TypeOf value.FindForm() Is FloatingWindow Then value.FindForm().Activate()
                If m_Active Is value Then Exit Property
                m_Active = value
                RaiseEvent ActiveWindowChanged(Me, New DockWindowEventArgs(value))
            End Set
        End Property

        Public Property MainDocumentContainerVisible As Boolean
            Get
                Return m_MainDocumentContainerVisible
            End Get
            Set(ByVal value As Boolean)
                m_MainDocumentContainerVisible = value
                m_DocContainer.Visible = value
                m_Splitter.Visible = value
                m_Side.Dock = If(value, DockStyle.Right, DockStyle.Fill)
                If Not value Then Width = m_Side.Width
            End Set
        End Property

        Public Overloads Function GetService(Of T)() As T
            ' The drag-drop service is the only service this stub holds, so any other T gives
            ' Nothing; Telerik's RadDock also hands out its other services, such as the context
            ' menu service, through GetService.
            Dim l_Service As Object = m_Service
            If TypeOf l_Service Is T Then Return CType(l_Service, T)
            Return Nothing
        End Function

        ''' <summary>Docks a window in a new zone at the bottom of the right side.</summary>
        Public Sub DockWindow(ByVal pWindow As DockWindow, ByVal pPosition As DockPosition)
            ' pPosition is ignored in this stub: every call makes a new zone at the bottom of the
            ' right side. Telerik's RadDock docks the window at the edge it is given.
            m_NextZone += 1
            pWindow.Zone = m_NextZone
            m_ZoneOrder.Add(pWindow.Zone)
            AddWindow(pWindow, DockState.Docked)
        End Sub

        ''' <summary>Fill: into the target's zone. Otherwise: a new zone after the target's zone.</summary>
        Public Sub DockWindow(ByVal pWindow As DockWindow, ByVal pTarget As DockWindow, ByVal pPosition As DockPosition)
            If pPosition = DockPosition.Fill Then
                pWindow.Zone = pTarget.Zone
            Else
                m_NextZone += 1
                pWindow.Zone = m_NextZone
                m_ZoneOrder.Insert(m_ZoneOrder.IndexOf(pTarget.Zone) + 1, pWindow.Zone)
            End If
            AddWindow(pWindow, DockState.Docked)
        End Sub

        Public Sub RemoveWindow(ByVal pWindow As DockWindow)
            If Not m_Windows.Contains(pWindow) Then Exit Sub
            m_Windows.Remove(pWindow)
            ' The hosted form closes before its tab is taken out, which would show it once more.
            Dim l_Form As Form = If(TypeOf pWindow Is DocumentWindow, CType(pWindow, DocumentWindow).HostedForm, Nothing)
            If l_Form IsNot Nothing AndAlso Not l_Form.IsDisposed Then l_Form.Close()
            Detach(pWindow)
            pWindow.Owner = Nothing
            If TypeOf pWindow Is DocumentWindow Then pWindow.Dispose()
            Relayout()
            If m_Active Is pWindow Then
                m_Active = Nothing
                Dim l_Docs As DockWindow() = m_Windows.GetWindows(DockState.TabbedDocument)
                If l_Docs.Length > 0 Then
                    ActiveWindow = If(m_DocTabs.SelectedTab, l_Docs(UBound(l_Docs)))
                ElseIf m_Windows.Count > 0 Then
                    RaiseEvent ActiveWindowChanged(Me, New DockWindowEventArgs(ActiveWindow))
                End If
            End If
        End Sub

        Public Sub RemoveAllDocumentWindows(Optional ByVal pCloseAction As DockWindowCloseAction = DockWindowCloseAction.CloseAndDispose)
            For Each l_Window As DockWindow In m_Windows.FindAll(Function(w) TypeOf w Is DocumentWindow)
                RemoveWindow(l_Window)
            Next
        End Sub

        ''' <summary>Writes each window's name, state, zone and size, and the side width.</summary>
        Public Sub SaveToXml(ByVal pPath As String)
            Dim l_Root As New XElement("DockLayout", New XAttribute("SideWidth", m_Side.Width))
            For Each l_Window As DockWindow In m_Windows
                Dim l_Bounds As Rectangle = If(l_Window.FindForm() IsNot Nothing AndAlso TypeOf l_Window.FindForm() Is FloatingWindow, l_Window.FindForm().Bounds, Rectangle.Empty)
                Dim l_Height As Integer = 0
                m_ZoneHeights.TryGetValue(l_Window.Zone, l_Height)
                l_Root.Add(New XElement("Window", New XAttribute("Name", l_Window.Name), New XAttribute("DockState", l_Window.State.ToString()),
                    New XAttribute("Zone", m_ZoneOrder.IndexOf(l_Window.Zone)), New XAttribute("ZoneHeight", l_Height),
                    New XAttribute("Bounds", String.Join(",", l_Bounds.X, l_Bounds.Y, l_Bounds.Width, l_Bounds.Height))))
            Next
            Using l_Stream As IO.Stream = IO.File.Create(pPath)
                l_Root.Save(l_Stream)
            End Using
        End Sub

        ''' <summary>
        ''' Applies a layout written by SaveToXml to the windows already in the dock (matched by
        ''' name). A missing file or one that is not such a layout throws.
        ''' </summary>
        Public Sub LoadFromXml(ByVal pPath As String)
            Dim l_Root As XElement
            Using l_Stream As IO.Stream = IO.File.OpenRead(pPath)
                l_Root = XElement.Load(l_Stream)
            End Using
            If l_Root.Name.LocalName <> "DockLayout" Then Throw New Xml.XmlException("Not a dock layout: " & pPath)
            m_Side.Width = CInt(l_Root.Attribute("SideWidth"))
            Dim l_Order As New SortedDictionary(Of Integer, Integer)
            For Each l_Node As XElement In l_Root.Elements("Window")
                Dim l_Window As DockWindow = m_Windows.Find(Function(w) w.Name = CStr(l_Node.Attribute("Name")))
                If l_Window Is Nothing Then Continue For
                Dim l_Zone As Integer = CInt(l_Node.Attribute("Zone"))
                If Not l_Order.ContainsKey(l_Zone) Then
                    m_NextZone += 1
                    l_Order(l_Zone) = m_NextZone
                End If
                l_Window.Zone = l_Order(l_Zone)
                If CInt(l_Node.Attribute("ZoneHeight")) > 0 Then m_ZoneHeights(l_Window.Zone) = CInt(l_Node.Attribute("ZoneHeight"))
                Dim l_State As DockState = CType([Enum].Parse(GetType(DockState), CStr(l_Node.Attribute("DockState"))), DockState)
                SetDockState(l_Window, l_State)
                Dim l_B As Integer() = Array.ConvertAll(CStr(l_Node.Attribute("Bounds")).Split(","c), Function(v) CInt(v))
                If l_State = DockState.Floating AndAlso l_B(2) > 0 Then l_Window.FindForm().Bounds = New Rectangle(l_B(0), l_B(1), l_B(2), l_B(3))
            Next
            m_ZoneOrder = New List(Of Integer)(l_Order.Values)
            For Each l_Window As DockWindow In m_Windows
                If Not m_ZoneOrder.Contains(l_Window.Zone) Then m_ZoneOrder.Add(l_Window.Zone)
            Next
            Relayout()
        End Sub
#End Region

#Region " State changes and layout "
        Private Sub AddWindow(ByVal pWindow As DockWindow, ByVal pState As DockState)
            pWindow.Owner = Me
            pWindow.State = pState
            m_Windows.Add(pWindow)
            If pState = DockState.TabbedDocument Then m_DocTabs.TabPages.Add(pWindow)
            Relayout()
            RaiseEvent DockWindowAdded(Me, New DockWindowEventArgs(pWindow))
        End Sub

        Friend Sub SetDockState(ByVal pWindow As DockWindow, ByVal pState As DockState)
            If pWindow.State = pState Then Exit Sub
            If TypeOf pWindow Is ToolWindow Then
                Dim l_Allowed As AllowedDockState = CType(pWindow, ToolWindow).AllowedDockState
                If pState = DockState.Docked AndAlso (l_Allowed And AllowedDockState.Docked) = 0 Then Exit Sub
                If pState = DockState.AutoHide AndAlso (l_Allowed And AllowedDockState.AutoHide) = 0 Then Exit Sub
                If pState = DockState.Floating AndAlso (l_Allowed And AllowedDockState.Floating) = 0 Then Exit Sub
            ElseIf pState = DockState.Docked Then
                pState = DockState.TabbedDocument
            End If
            m_MovingToolWindow = TypeOf pWindow Is ToolWindow
            Detach(pWindow)
            pWindow.State = pState
            If pState = DockState.TabbedDocument Then
                m_DocTabs.TabPages.Add(pWindow)
                m_DocTabs.SelectedTab = pWindow
            ElseIf pState = DockState.Floating Then
                Dim l_Float As New FloatingWindow(pWindow)
                l_Float.Size = New Size(Math.Max(pWindow.Width, 250) + 16, Math.Max(pWindow.Height, 200) + 40)
                l_Float.Location = Cursor.Position
                l_Float.Strip.ContextMenuStrip = m_Menu
                l_Float.Show(FindForm())
                l_Float.Strip.TabPages.Add(pWindow)
                RaiseEvent FloatingWindowCreated(Me, New FloatingWindowEventArgs(l_Float))
            End If
            Relayout()
            m_MovingToolWindow = False
            RaiseEvent DockStateChanged(Me, New DockWindowEventArgs(pWindow))
        End Sub

        ''' <summary>Takes a window out of its tab strip and closes its floating window, if any.</summary>
        Private Sub Detach(ByVal pWindow As DockWindow)
            Dim l_Float As FloatingWindow = TryCast(pWindow.FindForm(), FloatingWindow)
            ' Mono shows no document in place of the selected one taken out: the next one is selected first.
            If m_DocTabs.SelectedTab Is pWindow AndAlso m_DocTabs.TabCount > 1 Then m_DocTabs.SelectedIndex = If(m_DocTabs.SelectedIndex < m_DocTabs.TabCount - 1, m_DocTabs.SelectedIndex + 1, m_DocTabs.SelectedIndex - 1)
            If pWindow.DockTabStrip IsNot Nothing Then pWindow.DockTabStrip.TabPages.Remove(pWindow)
            If l_Float IsNot Nothing Then l_Float.Close()
            If m_AutoHidePopup.Controls.Count > 0 Then HideAutoHidePopup()
        End Sub

        ''' <summary>Rebuilds the zones of docked tool windows and the auto-hide tabs.</summary>
        Private Sub Relayout()
            SuspendLayout()
            For Each l_Old As Control In m_Side.Controls
                If TypeOf l_Old Is DockTabStrip Then CType(l_Old, DockTabStrip).TabPages.Clear()
            Next
            m_Side.Controls.Clear()
            Dim l_Zones As New List(Of Control)
            For Each l_Zone As Integer In m_ZoneOrder
                Dim l_Docked As List(Of DockWindow) = m_Windows.FindAll(Function(w) w.Zone = l_Zone AndAlso w.State = DockState.Docked)
                If l_Docked.Count = 0 Then Continue For
                Dim l_Strip As New DockTabStrip With {.Tag = l_Zone, .Dock = DockStyle.Top, .ContextMenuStrip = m_Menu}
                AddHandler l_Strip.SelectedIndexChanged, AddressOf Strip_SelectedIndexChanged
                If l_Zones.Count > 0 Then
                    ' A splitter resizes the zone above it: the height the user gives it is kept.
                    Dim l_Above As Control = l_Zones(l_Zones.Count - 1)
                    Dim l_Splitter As New Splitter With {.Dock = DockStyle.Top}
                    AddHandler l_Splitter.SplitterMoved, Sub() m_ZoneHeights(CInt(l_Above.Tag)) = l_Above.Height
                    l_Zones.Add(l_Splitter)
                End If
                l_Zones.Add(l_Strip)
            Next
            If l_Zones.Count > 0 Then l_Zones(l_Zones.Count - 1).Dock = DockStyle.Fill
            l_Zones.Reverse()
            m_Side.Controls.AddRange(l_Zones.ToArray())
            ' The windows go in once their strip is on the side (Mono draws nothing of a page moved into a strip not yet placed).
            For Each l_Strip As DockTabStrip In m_Side.Controls.OfType(Of DockTabStrip)()
                l_Strip.TabPages.AddRange(m_Windows.FindAll(Function(w) w.Zone = CInt(l_Strip.Tag) AndAlso w.State = DockState.Docked).ToArray())
            Next
            m_Side.Visible = (l_Zones.Count > 0)
            FitZoneHeights()
            m_Splitter.Visible = m_Side.Visible AndAlso m_MainDocumentContainerVisible

            m_AutoHideStrip.Items.Clear()
            For Each l_Window As DockWindow In m_Windows.FindAll(Function(w) w.State = DockState.AutoHide)
                m_AutoHideStrip.Items.Add(l_Window.Text, Nothing, AddressOf AutoHideTab_Click).Tag = l_Window
            Next
            m_AutoHideStrip.Visible = (m_AutoHideStrip.Items.Count > 0)
            m_DocTabs.Visible = (m_DocTabs.TabPages.Count > 0)
            ResumeLayout(True)
        End Sub

        ''' <summary>
        ''' Gives each zone but the last (which fills the rest) its kept height (200 if none), cut
        ''' down so that every zone under it keeps at least 80 pixels of the dock's height.
        ''' </summary>
        Private Sub FitZoneHeights()
            Dim l_Strips As List(Of DockTabStrip) = m_Side.Controls.OfType(Of DockTabStrip)().Reverse().ToList()
            Dim l_Left As Integer = ClientSize.Height
            For l_Index As Integer = 0 To l_Strips.Count - 2
                Dim l_Height As Integer = 0
                If Not m_ZoneHeights.TryGetValue(CInt(l_Strips(l_Index).Tag), l_Height) OrElse l_Height <= 0 Then l_Height = 200
                l_Height = Math.Max(40, Math.Min(l_Height, l_Left - 83 * (l_Strips.Count - 1 - l_Index)))
                l_Strips(l_Index).Height = l_Height
                l_Left -= l_Height + 3
            Next
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            FitZoneHeights()
        End Sub

        Private Sub Strip_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
            Dim l_Window As DockWindow = TryCast(CType(sender, DockTabStrip).SelectedTab, DockWindow)
            If l_Window IsNot Nothing Then ActiveWindow = l_Window
        End Sub

        ''' <summary>Slides an auto-hidden window out over the dock, or back in.</summary>
        Private Sub AutoHideTab_Click(ByVal sender As Object, ByVal e As EventArgs)
            Dim l_Window As DockWindow = CType(CType(sender, ToolStripItem).Tag, DockWindow)
            Dim l_Shown As Boolean = (m_AutoHidePopup.Controls.Count > 0 AndAlso CType(m_AutoHidePopup.Controls(0), DockTabStrip).TabPages.Contains(l_Window))
            HideAutoHidePopup()
            If l_Shown Then Exit Sub
            Dim l_Strip As New DockTabStrip With {.Dock = DockStyle.Fill, .ContextMenuStrip = m_Menu}
            m_AutoHidePopup.Bounds = New Rectangle(m_AutoHideStrip.Left - m_Side.Width, 0, m_Side.Width, ClientSize.Height)
            m_AutoHidePopup.Visible = True
            m_AutoHidePopup.BringToFront()
            m_AutoHidePopup.Controls.Add(l_Strip)
            l_Strip.TabPages.Add(l_Window)
            ActiveWindow = l_Window
        End Sub

        Private Sub HideAutoHidePopup()
            For Each l_Strip As DockTabStrip In m_AutoHidePopup.Controls
                l_Strip.TabPages.Clear()
            Next
            m_AutoHidePopup.Controls.Clear()
            m_AutoHidePopup.Visible = False
        End Sub

        ''' <summary>Raises DockWindowClosing; unless cancelled, documents close and tool windows hide.</summary>
        Friend Sub CloseWindow(ByVal pWindow As DockWindow)
            Dim l_Args As New DockWindowCancelEventArgs(pWindow)
            RaiseEvent DockWindowClosing(Me, l_Args)
            If l_Args.Cancel Then Exit Sub
            If TypeOf pWindow Is DocumentWindow Then
                RemoveWindow(pWindow)
            Else
                SetDockState(pWindow, DockState.Hidden)
            End If
        End Sub

        ''' <summary>The window menu of every tab strip: the states the window may take, and Close.</summary>
        Private Sub Menu_Opening(ByVal sender As Object, ByVal e As CancelEventArgs)
            m_Menu.Items.Clear()
            Dim l_Strip As DockTabStrip = TryCast(m_Menu.SourceControl, DockTabStrip)
            ' The menu is the tabs' own and acts on the tab right-clicked, which it shows: a right click inside a page (an image, a panel) is the page's.
            Dim l_Pt As Point = If(l_Strip Is Nothing, Point.Empty, l_Strip.PointToClient(Cursor.Position))
            Dim l_Window As DockWindow = If(l_Strip Is Nothing, Nothing, Enumerable.Range(0, l_Strip.TabCount).Where(Function(i) l_Strip.GetTabRect(i).Contains(l_Pt)).Select(Function(i) TryCast(l_Strip.TabPages(i), DockWindow)).FirstOrDefault())
            If l_Window Is Nothing Then
                e.Cancel = True
                Exit Sub
            End If
            ActiveWindow = l_Window
            For Each l_State As DockState In If(TypeOf l_Window Is DocumentWindow, {DockState.TabbedDocument, DockState.Floating}, {DockState.Docked, DockState.Floating, DockState.AutoHide})
                If l_State <> l_Window.State Then m_Menu.Items.Add(l_State.ToString(), Nothing, Sub() SetDockState(l_Window, l_State))
            Next
            m_Menu.Items.Add("Close", Nothing, Sub() CloseWindow(l_Window))
        End Sub

        ''' <summary>Watches the MDI client of the form the dock is placed on.</summary>
        Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
            MyBase.OnParentChanged(e)
            If Parent Is Nothing Then Exit Sub
            For Each l_Ctl As Control In Parent.Controls
                If TypeOf l_Ctl Is MdiClient Then
                    RemoveHandler l_Ctl.ControlAdded, AddressOf MdiClient_ControlAdded
                    AddHandler l_Ctl.ControlAdded, AddressOf MdiClient_ControlAdded
                End If
            Next
        End Sub

        Private Sub MdiClient_ControlAdded(ByVal sender As Object, ByVal e As ControlEventArgs)
            If m_MainDocumentContainerVisible AndAlso TypeOf e.Control Is Form Then
                m_ToAdopt.Add(CType(e.Control, Form))
                m_AdoptTimer.Enabled = True
            End If
        End Sub

        ''' <summary>Moves each new MDI child into a new DocumentWindow (after its MdiParent set has finished).</summary>
        Private Sub m_AdoptTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_AdoptTimer.Tick
            m_AdoptTimer.Enabled = False
            Dim l_Forms As New List(Of Form)(m_ToAdopt)
            m_ToAdopt.Clear()
            For Each l_Form As Form In l_Forms
                If l_Form.IsDisposed Then Continue For
                Dim l_Visible As Boolean = l_Form.Visible
                Dim l_Window As New DocumentWindow With {.Name = l_Form.Name & "~!~DockContainer", .Text = l_Form.Text, .HostedForm = l_Form}
                UnhookMdiWindowManager(l_Form)
                l_Form.MdiParent = Nothing
                l_Form.WindowState = FormWindowState.Normal
                l_Form.TopLevel = False
                l_Form.FormBorderStyle = FormBorderStyle.None
                l_Form.Dock = DockStyle.Fill
                l_Window.Controls.Add(l_Form)
                AddHandler l_Form.TextChanged, Sub() l_Window.Text = l_Form.Text
                AddHandler l_Form.FormClosed, Sub() RemoveWindow(l_Window)
                l_Form.Visible = l_Visible
                AddWindow(l_Window, DockState.TabbedDocument)
            Next
        End Sub

        ''' <summary>
        ''' Mono leaves the handlers of its MDI window manager on a form taken out of MDI; they would
        ''' read the then empty MdiParent. Removes them (nothing to do where the field is absent).
        ''' </summary>
        Private Shared Sub UnhookMdiWindowManager(ByVal pForm As Form)
            Dim l_Flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.DeclaredOnly
            Dim l_Field As Reflection.FieldInfo = GetType(Form).GetField("window_manager", l_Flags)
            Dim l_Manager As Object = If(l_Field Is Nothing, Nothing, l_Field.GetValue(pForm))
            If l_Manager Is Nothing Then Exit Sub
            Dim l_Type As Type = l_Manager.GetType()
            Do While l_Type IsNot Nothing
                For Each l_Method As Reflection.MethodInfo In l_Type.GetMethods(l_Flags)
                    Dim l_Params As Reflection.ParameterInfo() = l_Method.GetParameters()
                    If l_Params.Length <> 2 OrElse l_Params(0).ParameterType IsNot GetType(Object) OrElse l_Params(1).ParameterType IsNot GetType(EventArgs) Then Continue For
                    Dim l_Handler As [Delegate] = [Delegate].CreateDelegate(GetType(EventHandler), l_Manager, l_Method)
                    For Each l_Event As String In {"SizeChanged", "TextChanged", "LocationChanged", "VisibleChanged", "Closed"}
                        GetType(Form).GetEvent(l_Event).RemoveEventHandler(pForm, l_Handler)
                    Next
                Next
                l_Type = l_Type.BaseType
            Loop
        End Sub
#End Region

    End Class

End Namespace
