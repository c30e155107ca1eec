' Stand-in for Telerik UI for WinForms (which can't be had here): docking. A dock is a split container
' of tab strips (tool strips with a caption, document strips with tabs) that hold dock windows; a
' window can be docked, auto-hidden (a tab at the dock's side shows it over the others), hidden,
' floated in a small form or moved among the documents.
Imports Telerik.WinControls.Primitives

Namespace Telerik.WinControls.UI.Docking

    Public Enum DockState
        Docked
        TabbedDocument
        Hidden
        AutoHide
        Floating
    End Enum

    <Flags>
    Public Enum AllowedDockState
        None = 0
        Docked = 1
        TabbedDocument = 2
        Hidden = 4
        AutoHide = 8
        Floating = 16
        All = 31
    End Enum

    Public Enum DockType
        ToolWindow
        Document
    End Enum

    <Flags>
    Public Enum ToolStripCaptionButtons
        None = 0
        Close = 1
        AutoHide = 2
        SystemMenu = 4
        All = 7
    End Enum

    <Flags>
    Public Enum DocumentStripButtons
        None = 0
        Close = 1
        ActiveWindowList = 2
        SystemMenu = 4
        All = 7
    End Enum

    Public Class DockWindowCancelEventArgs
        Inherits CancelEventArgs

        Public Sub New(window As DockWindow)
            DockWindow = window
        End Sub

        Public ReadOnly Property DockWindow As DockWindow
    End Class

    Public Class AutoHideWindowDisplayingEventArgs
        Inherits DockWindowCancelEventArgs

        Public Sub New(window As DockWindow)
            MyBase.New(window)
        End Sub

        Public ReadOnly Property NewWindow As DockWindow
            Get
                Return DockWindow
            End Get
        End Property
    End Class

    Public Class DockTabStripNeededEventArgs
        Inherits EventArgs

        Public Sub New(type As DockType)
            DockType = type
        End Sub

        Public ReadOnly Property DockType As DockType
        ''' <summary>The strip to use; left empty, the dock makes a plain one.</summary>
        Public Property Strip As DockTabStrip
    End Class

    Public Class StateServiceStartingEventArgs
        Inherits CancelEventArgs

        Public Sub New(context As Object)
            Me.Context = context
        End Sub

        ''' <summary>What the operation is about (the dock window dragged).</summary>
        Public ReadOnly Property Context As Object
    End Class

    Public Class ContextMenuDisplayingEventArgs
        Inherits CancelEventArgs

        Public Sub New(window As DockWindow, menu As ContextMenuStrip)
            DockWindow = window
            Me.Menu = menu
        End Sub

        Public ReadOnly Property DockWindow As DockWindow
        ''' <summary>The menu about to show; handlers may change its items.</summary>
        Public ReadOnly Property Menu As ContextMenuStrip
    End Class

    Public Delegate Sub AutoHideWindowDisplayingEventHandler(sender As Object, e As AutoHideWindowDisplayingEventArgs)
    Public Delegate Sub DockWindowCancelEventHandler(sender As Object, e As DockWindowCancelEventArgs)
    Public Delegate Sub DockTabStripNeededEventHandler(sender As Object, e As DockTabStripNeededEventArgs)
    Public Delegate Sub StateServiceStartingEventHandler(sender As Object, e As StateServiceStartingEventArgs)
    Public Delegate Sub ContextMenuDisplayingEventHandler(sender As Object, e As ContextMenuDisplayingEventArgs)

    ''' <summary>A service of a dock, reached with RadDock.GetService.</summary>
    Public Class RadDockService
        Public Sub New(dock As RadDock)
            DockManager = dock
        End Sub

        Public ReadOnly Property DockManager As RadDock
    End Class

    ''' <summary>Starts the drag of a window out of its strip; a handler of Starting may refuse it.</summary>
    Public Class DragDropService
        Inherits RadDockService

        Public Event Starting As StateServiceStartingEventHandler

        Public Sub New(dock As RadDock)
            MyBase.New(dock)
        End Sub

        ''' <summary>Drags a window off: it floats, if nothing cancels and floating is allowed.</summary>
        Public Sub Start(window As DockWindow)
            ' Unless a Starting handler cancels, the window floats at once when floating is
            ' allowed: no docking guides or drop targets appear. Telerik instead runs a drag
            ' operation with docking guides, so the window can be dropped to dock elsewhere.
            Dim args As New StateServiceStartingEventArgs(window)
            RaiseEvent Starting(Me, args)
            If Not args.Cancel AndAlso (window.AllowedDockState And AllowedDockState.Floating) <> 0 Then
                window.DockState = DockState.Floating
            End If
        End Sub
    End Class

    ''' <summary>Shows the menu of a dock window (its dock states); a handler may cancel it.</summary>
    Public Class ContextMenuService
        Inherits RadDockService

        Public Event ContextMenuDisplaying As ContextMenuDisplayingEventHandler

        Public Sub New(dock As RadDock)
            MyBase.New(dock)
        End Sub

        Public Sub DisplayContextMenu(window As DockWindow, screenLocation As Point)
            ' The menu is a plain WinForms ContextMenuStrip with only the dock-state entries
            ' allowed for the window, and the event hands it to handlers as a whole. Telerik
            ' builds its own menu items and hands handlers a list of them. For documents, Telerik
            ' also adds commands such as closing the other documents or making a new tab group.
            Dim menu As New ContextMenuStrip()
            For Each entry In {Tuple.Create(DockState.Floating, AllowedDockState.Floating, "Floating"),
                               Tuple.Create(DockState.Docked, AllowedDockState.Docked, "Dockable"),
                               Tuple.Create(DockState.TabbedDocument, AllowedDockState.TabbedDocument, "Tabbed Document"),
                               Tuple.Create(DockState.AutoHide, AllowedDockState.AutoHide, "Auto Hide"),
                               Tuple.Create(DockState.Hidden, AllowedDockState.Hidden, "Close")}
                If (window.AllowedDockState And entry.Item2) = 0 Then Continue For
                Dim state = entry.Item1
                Dim item As New ToolStripMenuItem(entry.Item3) With {.Checked = window.DockState = state}
                AddHandler item.Click, Sub() window.DockState = state
                menu.Items.Add(item)
            Next
            Dim args As New ContextMenuDisplayingEventArgs(window, menu)
            RaiseEvent ContextMenuDisplaying(Me, args)
            If args.Cancel OrElse menu.Items.Count = 0 Then
                menu.Dispose()
                Return
            End If
            AddHandler menu.Closed, Sub() DockManager.BeginInvoke(New MethodInvoker(AddressOf menu.Dispose))
            menu.Show(screenLocation)
        End Sub
    End Class

    Public Class QuickNavigatorSettings
        Public Property Enabled As Boolean = True
    End Class

    ''' <summary>The keyboard commands of a dock, by name.</summary>
    Public Class RadDockCommandManager
        Private ReadOnly m_commands As New Dictionary(Of String, Keys)

        Friend Sub RegisterCommand(name As String, keys As Keys)
            m_commands(name) = keys
        End Sub

        Public Sub UnregisterCommand(name As String)
            m_commands.Remove(name)
        End Sub

        Friend Function FindCommand(keyData As Keys) As String
            For Each entry In m_commands
                If entry.Value = keyData Then Return entry.Key
            Next
            Return Nothing
        End Function
    End Class

    ''' <summary>A window of a dock: its controls show in a strip while it is docked.</summary>
    Public Class DockWindow
        Inherits Panel

        Private m_state As DockState

        Protected Sub New(state As DockState)
            m_state = state
            PreviousDockState = state
        End Sub

        Public Property DockState As DockState
            Get
                Return m_state
            End Get
            Set(value As DockState)
                Dim dock = DockManager
                If dock Is Nothing Then
                    m_state = value
                Else
                    dock.SetWindowState(Me, value)
                End If
            End Set
        End Property

        Friend Sub SetState(value As DockState)
            PreviousDockState = m_state
            m_state = value
        End Sub

        Public Property PreviousDockState As DockState
        Public Property AllowedDockState As AllowedDockState = AllowedDockState.All

        ''' <summary>The strip the window belongs to (its own one while it floats).</summary>
        Public ReadOnly Property TabStrip As DockTabStrip
            Get
                Return If(TryCast(Parent, DockTabStrip), HomeStrip)
            End Get
        End Property

        ''' <summary>The strip the window goes back to when it leaves the documents or stops floating.</summary>
        Friend Property HomeStrip As DockTabStrip
        Friend Property FloatingForm As Form

        Public ReadOnly Property DockManager As RadDock
            Get
                Dim control As Control = If(FloatingForm IsNot Nothing, HomeStrip, Parent)
                While control IsNot Nothing AndAlso TypeOf control IsNot RadDock
                    control = control.Parent
                End While
                Return DirectCast(control, RadDock)
            End Get
        End Property

        Public Overridable ReadOnly Property DockType As DockType
            Get
                Return DockType.ToolWindow
            End Get
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Dim strip = TryCast(Parent, ToolTabStrip)
            If strip IsNot Nothing Then strip.RefreshCaption()
            If TypeOf Parent Is DockTabStrip Then DirectCast(Parent, DockTabStrip).UpdateItems()
            If FloatingForm IsNot Nothing Then FloatingForm.Text = Text
        End Sub
    End Class

    Public Class ToolWindow
        Inherits DockWindow

        Private m_caption As String
        Private m_buttons As ToolStripCaptionButtons = ToolStripCaptionButtons.All

        Public Sub New()
            MyBase.New(DockState.Docked)
        End Sub

        ''' <summary>The caption shown over the window; empty, its text shows.</summary>
        Public Property Caption As String
            Get
                Return m_caption
            End Get
            Set(value As String)
                m_caption = value
                Dim strip = TryCast(Parent, ToolTabStrip)
                If strip IsNot Nothing Then strip.RefreshCaption()
            End Set
        End Property

        Public Property ToolCaptionButtons As ToolStripCaptionButtons
            Get
                Return m_buttons
            End Get
            Set(value As ToolStripCaptionButtons)
                m_buttons = value
                Dim strip = TryCast(Parent, DockTabStrip)
                If strip IsNot Nothing Then strip.UpdateItems()
            End Set
        End Property
    End Class

    Public Class DocumentWindow
        Inherits DockWindow

        Public Sub New()
            MyBase.New(DockState.TabbedDocument)
        End Sub

        ''' <summary>
        ''' Setting this property changes nothing in this stub, because no document strip draws any
        ''' buttons. In Telerik these flags choose which buttons (close, active window list, system
        ''' menu) the document strip shows.
        ''' </summary>
        Public Property DocumentButtons As DocumentStripButtons = DocumentStripButtons.All

        Public Overrides ReadOnly Property DockType As DockType
            Get
                Return DockType.Document
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The strip element of a dock tab strip: its tabs (child 0, one item per window) and its content
    ''' area (child 1), where the selected window shows.
    ''' </summary>
    Public Class DockTabStripElement
        Inherits RadElement

        Private ReadOnly m_items As New StripViewItemContainer()
        Private ReadOnly m_content As New RadPageViewContentAreaElement()

        Public Sub New()
            Children.Add(m_items)
            Children.Add(m_content)
        End Sub

        Public ReadOnly Property ItemContainer As StripViewItemContainer
            Get
                Return m_items
            End Get
        End Property

        Public ReadOnly Property ContentArea As RadPageViewContentAreaElement
            Get
                Return m_content
            End Get
        End Property

        Friend Property ShowTabs As Boolean
        Friend Property TabsAtBottom As Boolean

        Friend ReadOnly Property TabHeight As Integer
            Get
                Dim tree = ElementTree
                Return If(tree IsNot Nothing AndAlso tree.Control IsNot Nothing, tree.Control.Font.Height, Control.DefaultFont.Height) + 8
            End Get
        End Property

        ''' <summary>Splits the area into the band of the tabs and the part where windows show.</summary>
        Friend Sub Split(area As Rectangle, ByRef tabs As Rectangle, ByRef content As Rectangle)
            tabs = Rectangle.Empty
            content = area
            If ShowTabs AndAlso m_items.Visibility = ElementVisibility.Visible Then
                Dim h = Math.Min(TabHeight, area.Height)
                If TabsAtBottom Then
                    tabs = New Rectangle(area.Left, area.Bottom - h, area.Width, h)
                    content = Rectangle.FromLTRB(area.Left, area.Top, area.Right, tabs.Top)
                Else
                    tabs = New Rectangle(area.Left, area.Top, area.Width, h)
                    content = Rectangle.FromLTRB(area.Left, tabs.Bottom, area.Right, area.Bottom)
                End If
            End If
        End Sub

        Friend Function WindowBounds(area As Rectangle) As Rectangle
            Dim tabs, content As Rectangle
            Split(area, tabs, content)
            If m_content.Visibility = ElementVisibility.Visible Then content = ElementLayout.Deflate(content, m_content.Padding)
            Return content
        End Function

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            Dim tabs, content As Rectangle
            Split(bounds, tabs, content)
            ElementLayout.PaintChild(m_content, g, content)
            m_items.Bounds = tabs
            Dim x = tabs.Left + 2
            For Each item In m_items.Children
                If tabs.IsEmpty OrElse item.Visibility <> ElementVisibility.Visible Then
                    item.Bounds = Rectangle.Empty
                    Continue For
                End If
                Dim w = Math.Min(ElementLayout.Measure(item).Width + 16, Math.Max(0, tabs.Right - x))
                item.PaintElement(g, New Rectangle(x, tabs.Top + If(TabsAtBottom, 0, 2), w, tabs.Height - 2))
                x += w
            Next
        End Sub
    End Class

    ''' <summary>The tab of one window in a strip; clicking it selects the window.</summary>
    Friend Class DockTabItem
        Inherits LightVisualElement

        Public Sub New(window As DockWindow)
            Me.Window = window
            Text = window.Text
            TextAlignment = ContentAlignment.MiddleCenter
        End Sub

        Public ReadOnly Property Window As DockWindow

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            Dim strip = TryCast(Window.Parent, DockTabStrip)
            If strip IsNot Nothing Then strip.ActiveWindow = Window
        End Sub

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Dim strip = TryCast(Window.Parent, DockTabStrip)
            Dim selected = strip IsNot Nothing AndAlso strip.ActiveWindow Is Window
            DrawFill = selected
            BackColor = If(selected, SystemColors.Window, Color.Empty)
            DrawBorder = selected
            MyBase.PaintElement(g, bounds)
        End Sub
    End Class

    ''' <summary>A strip of dock windows; the selected one shows, the others behind their tabs.</summary>
    Public Class DockTabStrip
        Inherits SplitPanel

        Private m_tabStrip As DockTabStripElement
        Private ReadOnly m_windows As New List(Of DockWindow)
        Private m_selected As DockWindow
        Private m_dragFrom As Point?

        Protected Overrides Sub CreateChildItems(parent As RadElement)
            MyBase.CreateChildItems(parent)
            SplitPanelElement.Border.Visibility = ElementVisibility.Visible
            m_tabStrip = New DockTabStripElement()
            SplitPanelElement.Children.Add(CreateContent(m_tabStrip))
        End Sub

        ''' <summary>The element (child 2 of the split panel element) that holds the strip element.</summary>
        Protected Overridable Function CreateContent(tabStrip As DockTabStripElement) As RadElement
            Return tabStrip
        End Function

        Public ReadOnly Property TabStripElement As DockTabStripElement
            Get
                Return m_tabStrip
            End Get
        End Property

        Public Property CanUpdateChildIndex As Boolean

        ''' <summary>True while the strip shows over the others for its auto-hidden window.</summary>
        Friend Property IsAutoHidePopup As Boolean

        Public ReadOnly Property DockWindows As IList(Of DockWindow)
            Get
                Return m_windows.AsReadOnly()
            End Get
        End Property

        ''' <summary>The windows that show in the strip (docked, or the auto-hidden one shown).</summary>
        Friend ReadOnly Property ShownWindows As List(Of DockWindow)
            Get
                Return m_windows.Where(Function(w) w.DockState = DockState.Docked OrElse w.DockState = DockState.TabbedDocument OrElse
                                                   (IsAutoHidePopup AndAlso w.DockState = DockState.AutoHide)).ToList()
            End Get
        End Property

        Public Property ActiveWindow As DockWindow
            Get
                Return m_selected
            End Get
            Set(value As DockWindow)
                If value IsNot Nothing AndAlso Not m_windows.Contains(value) Then Return
                m_selected = value
                UpdateItems()
            End Set
        End Property

        Public Property SelectedIndex As Integer
            Get
                Return If(m_selected Is Nothing, -1, m_windows.IndexOf(m_selected))
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < m_windows.Count Then ActiveWindow = m_windows(value)
            End Set
        End Property

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim window = TryCast(e.Control, DockWindow)
            If window Is Nothing OrElse m_windows.Contains(window) Then Return
            m_windows.Add(window)
            If window.HomeStrip Is Nothing Then window.HomeStrip = Me
            If m_selected Is Nothing Then m_selected = window
            UpdateItems()
            Dim dock = window.DockManager
            If dock IsNot Nothing Then dock.UpdateStrips()
        End Sub

        Protected Overrides Sub OnControlRemoved(e As ControlEventArgs)
            MyBase.OnControlRemoved(e)
            Dim window = TryCast(e.Control, DockWindow)
            If window Is Nothing OrElse Not m_windows.Remove(window) Then Return
            If m_selected Is window Then m_selected = Nothing
            UpdateItems()
        End Sub

        ''' <summary>Rebuilds the tabs and the caption after the windows or the selection changed.</summary>
        Friend Overridable Sub UpdateItems()
            Dim shown = ShownWindows
            If m_selected Is Nothing OrElse Not shown.Contains(m_selected) Then
                m_selected = If(shown.FirstOrDefault(), If(m_selected, m_windows.FirstOrDefault()))
            End If
            m_tabStrip.ItemContainer.Children.Clear()
            For Each window In shown
                m_tabStrip.ItemContainer.Children.Add(New DockTabItem(window))
            Next
            m_tabStrip.ShowTabs = TabsShown(shown.Count)
            PerformLayout()
            Invalidate()
        End Sub

        Protected Overridable Function TabsShown(count As Integer) As Boolean
            Return count > 1
        End Function

        ''' <summary>The area under the caption, where the strip element goes.</summary>
        Protected Overridable Function GetStripArea(area As Rectangle) As Rectangle
            Return area
        End Function

        Private Function GetContentArea() As Rectangle
            Dim element = SplitPanelElement
            Dim area = ElementLayout.Deflate(ElementLayout.Deflate(ClientRectangle, element.Margin), element.Padding)
            area = ElementLayout.Deflate(area, element.Children(2).Margin)
            Return m_tabStrip.WindowBounds(GetStripArea(area))
        End Function

        Protected Overrides Sub OnLayout(levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            Dim content = GetContentArea()
            Dim shown = ShownWindows
            For Each window In m_windows
                Dim visible = window Is m_selected AndAlso shown.Contains(window)
                If visible Then window.Bounds = content
                window.Visible = visible
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button = MouseButtons.Left AndAlso Not GetContentArea().Contains(e.Location) Then m_dragFrom = e.Location
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If m_dragFrom.HasValue AndAlso m_selected IsNot Nothing AndAlso
               (Math.Abs(e.X - m_dragFrom.Value.X) > SystemInformation.DragSize.Width OrElse Math.Abs(e.Y - m_dragFrom.Value.Y) > SystemInformation.DragSize.Height) Then
                m_dragFrom = Nothing
                Dim dock = m_selected.DockManager
                If dock IsNot Nothing Then dock.GetService(Of DragDropService)().Start(m_selected)
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            m_dragFrom = Nothing
            If e.Button = MouseButtons.Right AndAlso m_selected IsNot Nothing AndAlso Not GetContentArea().Contains(e.Location) Then
                ShowWindowMenu(PointToScreen(e.Location))
            End If
        End Sub

        Friend Sub ShowWindowMenu(screenLocation As Point)
            Dim dock = If(m_selected Is Nothing, Nothing, m_selected.DockManager)
            If dock IsNot Nothing Then dock.GetService(Of ContextMenuService)().DisplayContextMenu(m_selected, screenLocation)
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            MyBase.OnLeave(e)
            If IsAutoHidePopup AndAlso m_selected IsNot Nothing Then
                Dim dock = m_selected.DockManager
                If dock IsNot Nothing Then dock.HideAutoHidePopup()
            End If
        End Sub
    End Class

    ''' <summary>A strip of documents: tabs on top (unless hidden) over the selected document.</summary>
    Public Class DocumentTabStrip
        Inherits DockTabStrip

        Private m_tabStripVisible As Boolean = True

        Public Property TabStripVisible As Boolean
            Get
                Return m_tabStripVisible
            End Get
            Set(value As Boolean)
                m_tabStripVisible = value
                UpdateItems()
            End Set
        End Property

        Protected Overrides Function TabsShown(count As Integer) As Boolean
            Dim dock = DockManagerOf(Me)
            Return count > 0 AndAlso m_tabStripVisible AndAlso (dock Is Nothing OrElse dock.DocumentTabsVisible)
        End Function

        Friend Shared Function DockManagerOf(control As Control) As RadDock
            While control IsNot Nothing AndAlso TypeOf control IsNot RadDock
                control = control.Parent
            End While
            Return DirectCast(control, RadDock)
        End Function
    End Class

    ''' <summary>
    ''' A strip of tool windows: a caption on top with the selected window's text and its buttons,
    ''' tabs at the bottom when it holds more than one window. Child 2 of its split panel element
    ''' holds the caption (child 0) and the strip element (child 1).
    ''' </summary>
    Public Class ToolTabStrip
        Inherits DockTabStrip

        Private m_caption As ToolTabStripCaption
        Private m_captionFor As DockWindow

        Protected Overrides Function CreateContent(tabStrip As DockTabStripElement) As RadElement
            tabStrip.TabsAtBottom = True
            m_caption = New ToolTabStripCaption()
            Dim layout As New ToolTabStripLayout()
            layout.Children.Add(m_caption)
            layout.Children.Add(tabStrip)
            Return layout
        End Function

        Friend ReadOnly Property Caption As ToolTabStripCaption
            Get
                Return m_caption
            End Get
        End Property

        Protected Overrides Function GetStripArea(area As Rectangle) As Rectangle
            If m_caption.Visibility = ElementVisibility.Collapsed Then Return area
            Return Rectangle.FromLTRB(area.Left, Math.Min(area.Bottom, area.Top + m_caption.CaptionHeight), area.Right, area.Bottom)
        End Function

        Friend Overrides Sub UpdateItems()
            MyBase.UpdateItems()
            Dim tool = TryCast(ActiveWindow, ToolWindow)
            ' The caption text follows the selected window; set on its own, it stays until another is selected.
            If ActiveWindow IsNot Nothing AndAlso ActiveWindow IsNot m_captionFor Then
                m_captionFor = ActiveWindow
                m_caption.TextPrimitive.Text = If(tool IsNot Nothing AndAlso Not String.IsNullOrEmpty(tool.Caption), tool.Caption, ActiveWindow.Text)
            End If
            Dim buttons = If(tool Is Nothing, ToolStripCaptionButtons.All, tool.ToolCaptionButtons)
            m_caption.SetButtons(buttons)
        End Sub

        Friend Sub RefreshCaption()
            m_captionFor = Nothing
            UpdateItems()
        End Sub

        Friend Sub OnCaptionButton(kind As ToolStripCaptionButtons, screenLocation As Point)
            Dim window = ActiveWindow
            If window Is Nothing Then Return
            Select Case kind
                Case ToolStripCaptionButtons.Close
                    window.DockState = DockState.Hidden
                Case ToolStripCaptionButtons.AutoHide
                    window.DockState = If(window.DockState = DockState.AutoHide, DockState.Docked, DockState.AutoHide)
                Case ToolStripCaptionButtons.SystemMenu
                    ShowWindowMenu(screenLocation)
            End Select
        End Sub
    End Class

    ''' <summary>Places the caption of a tool strip on top and the strip element under it.</summary>
    Friend Class ToolTabStripLayout
        Inherits RadElement

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            Dim caption = DirectCast(Children(0), ToolTabStripCaption)
            Dim top = bounds.Top
            If caption.Visibility = ElementVisibility.Visible Then
                Dim h = Math.Min(caption.CaptionHeight, bounds.Height)
                caption.PaintElement(g, New Rectangle(bounds.Left, bounds.Top, bounds.Width, h))
                top += h
            ElseIf caption.Visibility = ElementVisibility.Hidden Then
                top += Math.Min(caption.CaptionHeight, bounds.Height)
            End If
            ElementLayout.PaintChild(Children(1), g, Rectangle.FromLTRB(bounds.Left, top, bounds.Right, bounds.Bottom))
        End Sub
    End Class

    ''' <summary>
    ''' The caption of a tool strip: a fill (child 0), a border (child 1) and a panel (child 2) with
    ''' the menu, auto-hide and close buttons (children 0 to 2) and the text (child 3).
    ''' </summary>
    Friend Class ToolTabStripCaption
        Inherits VisualElement

        Private ReadOnly m_panel As New RadElement()
        Private ReadOnly m_text As New TextPrimitive()

        Public Sub New()
            Children.Add(New FillPrimitive() With {.BackColor = Color.FromArgb(230, 234, 240)})
            Children.Add(New BorderPrimitive() With {.ForeColor = Color.FromArgb(200, 204, 210)})
            Children.Add(m_panel)
            m_panel.Children.Add(New CaptionButton(ToolStripCaptionButtons.SystemMenu))
            m_panel.Children.Add(New CaptionButton(ToolStripCaptionButtons.AutoHide))
            m_panel.Children.Add(New CaptionButton(ToolStripCaptionButtons.Close))
            m_panel.Children.Add(m_text)
        End Sub

        Public ReadOnly Property TextPrimitive As TextPrimitive
            Get
                Return m_text
            End Get
        End Property

        Public ReadOnly Property CaptionHeight As Integer
            Get
                Return Math.Max(m_text.Font.Height, 16) + 8
            End Get
        End Property

        Public Sub SetButtons(buttons As ToolStripCaptionButtons)
            For i = 0 To 2
                Dim button = DirectCast(m_panel.Children(i), CaptionButton)
                button.Visibility = If((buttons And button.Kind) <> 0, ElementVisibility.Visible, ElementVisibility.Collapsed)
            Next
        End Sub

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            ElementLayout.PaintChild(Children(0), g, bounds)
            ElementLayout.PaintChild(Children(1), g, bounds)
            m_panel.Bounds = bounds
            Dim right = bounds.Right - 2
            For i = 2 To 0 Step -1
                Dim button = m_panel.Children(i)
                If button.Visibility = ElementVisibility.Visible Then
                    right -= 18
                    button.PaintElement(g, New Rectangle(right, bounds.Top + (bounds.Height - 16) \ 2, 16, 16))
                Else
                    button.Bounds = Rectangle.Empty
                End If
            Next
            ElementLayout.PaintChild(m_text, g, Rectangle.FromLTRB(bounds.Left + 6, bounds.Top, right - 2, bounds.Bottom))
        End Sub
    End Class

    ''' <summary>A button of a tool strip's caption.</summary>
    Friend Class CaptionButton
        Inherits LightVisualElement

        Public Sub New(kind As ToolStripCaptionButtons)
            Me.Kind = kind
        End Sub

        Public ReadOnly Property Kind As ToolStripCaptionButtons

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            Dim tree = ElementTree
            Dim strip = If(tree Is Nothing, Nothing, TryCast(tree.Control, ToolTabStrip))
            If strip IsNot Nothing Then strip.OnCaptionButton(Kind, strip.PointToScreen(New Point(Bounds.Left, Bounds.Bottom)))
        End Sub

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            Dim color = ForeColor
            Dim cx = bounds.Left + bounds.Width \ 2
            Dim cy = bounds.Top + bounds.Height \ 2
            Using pen As New Pen(color)
                Select Case Kind
                    Case ToolStripCaptionButtons.SystemMenu
                        ElementLayout.PaintArrow(g, bounds, color)
                    Case ToolStripCaptionButtons.AutoHide
                        g.DrawRectangle(pen, cx - 2, cy - 5, 4, 6)
                        g.DrawLine(pen, cx - 4, cy + 1, cx + 4, cy + 1)
                        g.DrawLine(pen, cx, cy + 1, cx, cy + 5)
                    Case Else
                        g.DrawLine(pen, cx - 4, cy - 4, cx + 4, cy + 4)
                        g.DrawLine(pen, cx - 4, cy + 4, cx + 4, cy - 4)
                End Select
            End Using
        End Sub
    End Class

    ''' <summary>The tab at a dock's side of an auto-hidden window; clicking it shows the window.</summary>
    Friend Class AutoHideTabItem
        Inherits LightVisualElement

        Public Sub New(window As DockWindow, onLeft As Boolean)
            Me.Window = window
            Me.OnLeft = onLeft
            Text = window.Text
        End Sub

        Public ReadOnly Property Window As DockWindow
        Public ReadOnly Property OnLeft As Boolean

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            Dim dock = Window.DockManager
            If dock IsNot Nothing Then dock.ShowAutoHidePopup(Window)
        End Sub

        ''' <summary>Painted where the dock placed it, its text running down.</summary>
        Protected Friend Overrides Sub PaintElement(g As Graphics, area As Rectangle)
            If Bounds.IsEmpty Then Return
            g.FillRectangle(SystemBrushes.ControlLight, Bounds)
            g.DrawRectangle(SystemPens.ControlDark, Bounds.Left, Bounds.Top, Bounds.Width - 1, Bounds.Height - 1)
            Using format As New StringFormat(StringFormatFlags.DirectionVertical) With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                Using brush As New SolidBrush(ForeColor)
                    g.DrawString(Text, Font, brush, Bounds, format)
                End Using
            End Using
        End Sub
    End Class

    ''' <summary>A split container of document strips: the documents' part of a dock.</summary>
    Public Class DocumentContainer
        Inherits RadSplitContainer

        Public Sub New()
            SizeInfo.SizeMode = SplitPanelSizeMode.Fill
        End Sub
    End Class

    ''' <summary>
    ''' The dock: a split container of tool strips and the main document container. It keeps every
    ''' window's dock state and shows the tabs of the auto-hidden windows at its left or right edge.
    ''' </summary>
    Public Class RadDock
        Inherits RadSplitContainer

        Private ReadOnly m_services As New List(Of RadDockService)
        Private ReadOnly m_autoHideItems As New List(Of AutoHideTabItem)
        Private ReadOnly m_autoHideLeft As New Dictionary(Of DockWindow, Boolean)
        Private ReadOnly m_floating As New List(Of DockWindow)
        Private m_activeWindow As DockWindow
        Private m_popupStrip As DockTabStrip
        Private m_documentTabsVisible As Boolean = True
        Private m_updating As Boolean

        Public Event AutoHideWindowDisplaying As AutoHideWindowDisplayingEventHandler
        Public Event AutoHideWindowHiding As DockWindowCancelEventHandler
        Public Event DockTabStripNeeded As DockTabStripNeededEventHandler

        Public Sub New()
            m_services.Add(New DragDropService(Me))
            m_services.Add(New ContextMenuService(Me))
            ' Only this one command is registered, so Ctrl+Tab is the only key the dock handles
            ' itself. Telerik's command manager comes with further predefined commands.
            CommandManager.RegisterCommand("DisplayQuickNavigator", Keys.Control Or Keys.Tab)
            SizeInfo.SizeMode = SplitPanelSizeMode.Fill
        End Sub

        Public ReadOnly Property CommandManager As New RadDockCommandManager()
        Public ReadOnly Property QuickNavigatorSettings As New QuickNavigatorSettings()
        Public Property MainDocumentContainer As DocumentContainer
        Public Property IsCleanUpTarget As Boolean

        Public Property DocumentTabsVisible As Boolean
            Get
                Return m_documentTabsVisible
            End Get
            Set(value As Boolean)
                m_documentTabsVisible = value
                For Each strip In Strips()
                    strip.UpdateItems()
                Next
            End Set
        End Property

        Public Function GetService(Of T As RadDockService)() As T
            Return m_services.OfType(Of T)().FirstOrDefault()
        End Function

        ''' <summary>Every window of the dock, docked, hidden or floating.</summary>
        Public ReadOnly Property DockWindows As DockWindow()
            Get
                Return Strips().SelectMany(Function(s) s.DockWindows).Union(m_floating).ToArray()
            End Get
        End Property

        Public Property ActiveWindow As DockWindow
            Get
                Return m_activeWindow
            End Get
            Set(value As DockWindow)
                ' Setting the active window only records it and selects it in its strip. No
                ' ActiveWindowChanging or ActiveWindowChanged events are raised, and nothing gets
                ' focus here, unlike Telerik's RadDock, which raises those events on activation.
                m_activeWindow = value
                If value IsNot Nothing AndAlso TypeOf value.Parent Is DockTabStrip Then
                    DirectCast(value.Parent, DockTabStrip).ActiveWindow = value
                End If
            End Set
        End Property

        Private Function Strips() As List(Of DockTabStrip)
            Dim list As New List(Of DockTabStrip)
            Dim visit As Action(Of Control) = Nothing
            visit = Sub(c)
                        For Each child As Control In c.Controls
                            If TypeOf child Is DockTabStrip Then
                                list.Add(DirectCast(child, DockTabStrip))
                            ElseIf TypeOf child Is RadSplitContainer Then
                                visit(child)
                            End If
                        Next
                    End Sub
            visit(Me)
            Return list
        End Function

        ''' <summary>The first document strip of the main document container; made (and announced) if asked for and there is none.</summary>
        Public Function GetDefaultDocumentTabStrip(createNew As Boolean) As DocumentTabStrip
            Dim container As RadSplitContainer = If(MainDocumentContainer, CType(Me, RadSplitContainer))
            Dim strip = Strips().OfType(Of DocumentTabStrip)().FirstOrDefault(Function(s) IsInside(s, container))
            If strip Is Nothing AndAlso createNew Then
                Dim args As New DockTabStripNeededEventArgs(DockType.Document)
                RaiseEvent DockTabStripNeeded(Me, args)
                strip = If(TryCast(args.Strip, DocumentTabStrip), New DocumentTabStrip())
                container.Controls.Add(strip)
            End If
            Return strip
        End Function

        Private Shared Function IsInside(control As Control, container As Control) As Boolean
            While control IsNot Nothing
                If control Is container Then Return True
                control = control.Parent
            End While
            Return False
        End Function

        ''' <summary>Moves a window to a new dock state, if its allowed states permit it.</summary>
        Friend Sub SetWindowState(window As DockWindow, state As DockState)
            Dim flags = {AllowedDockState.Docked, AllowedDockState.TabbedDocument, AllowedDockState.Hidden, AllowedDockState.AutoHide, AllowedDockState.Floating}
            Dim allowed = flags(CInt(state))
            If window.DockState = state OrElse (window.AllowedDockState And allowed) = 0 Then Return
            Dim wasVisible = window.DockState = DockState.Docked OrElse window.DockState = DockState.TabbedDocument
            If window.DockState = DockState.AutoHide AndAlso m_popupStrip IsNot Nothing Then HideAutoHidePopup()
            If window.FloatingForm IsNot Nothing Then
                Dim form = window.FloatingForm
                window.FloatingForm = Nothing
                m_floating.Remove(window)
                window.Dock = DockStyle.None
                window.HomeStrip.Controls.Add(window)
                form.Dispose()
            End If
            If state = DockState.AutoHide Then
                Dim strip = window.TabStrip
                ' An auto-hidden window's tab goes to the dock's left edge if its strip's centre
                ' lies in the left half of the dock, and to the right edge otherwise. A window
                ' with no strip also goes left. Telerik can also place auto-hide tabs on the top
                ' and bottom edges.
                m_autoHideLeft(window) = strip Is Nothing OrElse PointToClient(strip.Parent.PointToScreen(strip.Location)).X + strip.Width \ 2 < Width \ 2
            End If
            window.SetState(state)
            Select Case state
                Case DockState.TabbedDocument
                    If TypeOf window.Parent IsNot DocumentTabStrip Then
                        window.HomeStrip = window.TabStrip
                        GetDefaultDocumentTabStrip(True).Controls.Add(window)
                    End If
                Case DockState.Floating
                    FloatWindow(window)
                Case Else
                    If TypeOf window.Parent Is DocumentTabStrip AndAlso TypeOf window.HomeStrip Is ToolTabStrip Then
                        window.HomeStrip.Controls.Add(window)
                    End If
            End Select
            UpdateStrips()
            If state = DockState.AutoHide AndAlso wasVisible Then
                ' The hiding event is raised only after the window has already been moved to
                ' auto-hide and the strips updated, and its Cancel flag is never read. A handler
                ' therefore cannot keep the window shown, unlike in Telerik, where the event comes
                ' before hiding and can be cancelled.
                RaiseEvent AutoHideWindowHiding(Me, New DockWindowCancelEventArgs(window))
            End If
        End Sub

        Private Sub FloatWindow(window As DockWindow)
            Dim form As New Form() With {.FormBorderStyle = FormBorderStyle.SizableToolWindow, .ShowInTaskbar = False,
                                         .StartPosition = FormStartPosition.Manual, .Text = window.Text,
                                         .Location = Cursor.Position, .ClientSize = window.Size, .Owner = FindForm()}
            window.HomeStrip = window.TabStrip
            window.FloatingForm = form
            m_floating.Add(window)
            form.Controls.Add(window)
            window.Dock = DockStyle.Fill
            window.Visible = True
            AddHandler form.FormClosing, Sub(s, e)
                                             If window.FloatingForm Is form Then
                                                 e.Cancel = True
                                                 window.DockState = If(window.PreviousDockState = DockState.Floating, DockState.Docked, window.PreviousDockState)
                                             End If
                                         End Sub
            form.Show()
        End Sub

        ''' <summary>Shows or hides each strip by its windows' states and lays out the auto-hide tabs.</summary>
        Friend Sub UpdateStrips()
            If m_updating Then Return
            m_updating = True
            Try
                For Each strip In Strips()
                    strip.UpdateItems()
                    strip.Visible = strip.DockWindows.Count = 0 OrElse strip.ShownWindows.Count > 0
                Next
                For Each item In m_autoHideItems
                    RootElement.Children.Remove(item)
                Next
                m_autoHideItems.Clear()
                For Each window In DockWindows.Where(Function(w) w.DockState = DockState.AutoHide)
                    Dim left = True
                    m_autoHideLeft.TryGetValue(window, left)
                    Dim item As New AutoHideTabItem(window, left)
                    m_autoHideItems.Add(item)
                    RootElement.Children.Add(item)
                Next
            Finally
                m_updating = False
            End Try
            PerformLayout()
            For Each inner In Controls.OfType(Of RadSplitContainer)()
                inner.PerformLayout()
            Next
        End Sub

        Private ReadOnly Property BandWidth As Integer
            Get
                Return Font.Height + 8
            End Get
        End Property

        Protected Overrides Function GetPanelsArea() As Rectangle
            Dim area = MyBase.GetPanelsArea()
            Dim left = m_autoHideItems.Any(Function(i) i.OnLeft)
            Dim right = m_autoHideItems.Any(Function(i) Not i.OnLeft)
            Dim leftPos = area.Top
            Dim rightPos = area.Top
            For Each item In m_autoHideItems
                Dim length = TextRenderer.MeasureText(item.Text, Font).Width + 16
                If item.OnLeft Then
                    item.Bounds = New Rectangle(area.Left, leftPos, BandWidth, length)
                    leftPos += length + 2
                Else
                    item.Bounds = New Rectangle(area.Right - BandWidth, rightPos, BandWidth, length)
                    rightPos += length + 2
                End If
            Next
            Return Rectangle.FromLTRB(area.Left + If(left, BandWidth, 0), area.Top, area.Right - If(right, BandWidth, 0), area.Bottom)
        End Function

        Protected Friend Overrides Function IsOverlay(panel As SplitPanel) As Boolean
            Return panel Is m_popupStrip
        End Function

        ''' <summary>Shows an auto-hidden window over the others, unless a handler cancels.</summary>
        Friend Sub ShowAutoHidePopup(window As DockWindow)
            Dim strip = window.TabStrip
            If strip Is m_popupStrip AndAlso strip IsNot Nothing AndAlso strip.ActiveWindow Is window Then
                HideAutoHidePopup()
                Return
            End If
            Dim args As New AutoHideWindowDisplayingEventArgs(window)
            RaiseEvent AutoHideWindowDisplaying(Me, args)
            If args.Cancel OrElse window.DockState <> DockState.AutoHide OrElse strip Is Nothing Then Return
            HideAutoHidePopup()
            m_popupStrip = strip
            strip.IsAutoHidePopup = True
            strip.ActiveWindow = window
            strip.Visible = True
            If strip.Parent IsNot Nothing Then strip.Parent.PerformLayout()
            If Not window.SelectNextControl(Nothing, True, True, True, False) Then strip.Focus()
        End Sub

        Friend Sub HideAutoHidePopup()
            Dim strip = m_popupStrip
            If strip Is Nothing Then Return
            m_popupStrip = Nothing
            strip.IsAutoHidePopup = False
            Dim window = strip.ActiveWindow
            UpdateStrips()
            ' This event is raised after the popup is already gone, and Cancel is ignored, so the
            ' window stays hidden whatever a handler sets.
            If window IsNot Nothing Then RaiseEvent AutoHideWindowHiding(Me, New DockWindowCancelEventArgs(window))
        End Sub

        Public Overrides Sub EndInit()
            MyBase.EndInit()
            UpdateStrips()
        End Sub

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            If CommandManager.FindCommand(keyData) = "DisplayQuickNavigator" AndAlso QuickNavigatorSettings.Enabled Then
                ' Activates the next shown window, in the order of the strips.
                Dim windows = Strips().SelectMany(Function(s) s.ShownWindows).ToList()
                If windows.Count > 0 Then
                    Dim index = (windows.IndexOf(m_activeWindow) + 1) Mod windows.Count
                    ActiveWindow = windows(index)
                    windows(index).Focus()
                End If
                Return True
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                For Each window In m_floating.ToArray()
                    window.FloatingForm.Dispose()
                Next
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
