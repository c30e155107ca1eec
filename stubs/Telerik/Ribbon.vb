' Stand-in for Telerik UI for WinForms (which can't be had here): the ribbon bar. Tree: RadRibbonBar >
' RadRibbonBarElement with a fill (0), a border (1), the quick access tool bar (2), the caption (3), the
' tab strip (4: tab headers 0, content area 1) and the application menu button (5). The selected
' tab's groups show side by side; a group holds a fill (0), its caption layout panel (1: items 0,
' caption 1) and a border (2).
Imports Telerik.WinControls.Layouts
Imports Telerik.WinControls.Primitives

Namespace Telerik.WinControls.Layouts

    ''' <summary>Holds an element (child 0) with a caption (child 1) under it, which may be hidden.</summary>
    Public Class ElementWithCaptionLayoutPanel
        Inherits RadElement

        Private m_showCaption As Boolean = True

        Public Property ShowCaption As Boolean
            Get
                Return m_showCaption
            End Get
            Set(value As Boolean)
                m_showCaption = value
                OnPropertyChanged("ShowCaption")
            End Set
        End Property

        Friend ReadOnly Property CaptionHeight As Integer
            Get
                Dim caption = DirectCast(Children(1), TextPrimitive)
                Return If(m_showCaption AndAlso caption.Visibility = ElementVisibility.Visible, caption.Font.Height + 4, 0)
            End Get
        End Property

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            Dim captionHeight = Math.Min(Me.CaptionHeight, bounds.Height)
            Children(0).PaintElement(g, Rectangle.FromLTRB(bounds.Left, bounds.Top, bounds.Right, bounds.Bottom - captionHeight))
            If captionHeight > 0 Then
                Children(1).PaintElement(g, Rectangle.FromLTRB(bounds.Left, bounds.Bottom - captionHeight, bounds.Right, bounds.Bottom))
            Else
                Children(1).Bounds = Rectangle.Empty
            End If
        End Sub
    End Class

End Namespace

Namespace Telerik.WinControls.UI

    Public Enum RadDirection
        Left
        Right
        Up
        Down
    End Enum

    Public Class RibbonBarLocalizationSettings
        ''' <summary>The text of the ribbon's entry that switches between its layouts.</summary>
        Public Property LayoutModeText As String = "Simplified Layout"
    End Class

    ''' <summary>The ribbon: tabs of groups of large buttons, with an application menu and a caption.</summary>
    Public Class RadRibbonBar
        Inherits RadControl

        Private m_element As RadRibbonBarElement
        Private m_hover As RadButtonElement
        Private m_keyTips As List(Of RadItem)

        Public Event KeyTipShowing As CancelEventHandler

        Public Sub New()
            Dock = DockStyle.Top
            KeyTipFilter.Register(Me)
        End Sub

        Protected Overrides Sub CreateChildItems(parent As RadElement)
            m_element = New RadRibbonBarElement()
            parent.Children.Add(m_element)
        End Sub

        Public ReadOnly Property RibbonBarElement As RadRibbonBarElement
            Get
                Return m_element
            End Get
        End Property

        Public ReadOnly Property CommandTabs As RadElementHostCollection(Of RadItem)
            Get
                Return m_element.CommandTabs
            End Get
        End Property

        Public ReadOnly Property ExitButton As RadButtonElement
            Get
                Return m_element.ApplicationButtonElement.ExitButton
            End Get
        End Property

        Public ReadOnly Property OptionsButton As RadButtonElement
            Get
                Return m_element.ApplicationButtonElement.OptionsButton
            End Get
        End Property

        Public ReadOnly Property LocalizationSettings As New RibbonBarLocalizationSettings()

        Public Property StartButtonImage As Image
            Get
                Return m_element.ApplicationButtonElement.Image
            End Get
            Set(value As Image)
                m_element.ApplicationButtonElement.Image = value
            End Set
        End Property

        ''' <summary>Shows the button at the right of the tabs that folds the groups away.</summary>
        Public Property ShowExpandButton As Boolean
            Get
                Return m_element.ExpandButton.Visibility = ElementVisibility.Visible
            End Get
            Set(value As Boolean)
                m_element.ExpandButton.Visibility = If(value, ElementVisibility.Visible, ElementVisibility.Collapsed)
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            m_element.Text = Text
        End Sub

        Protected Overrides Sub OnLayout(levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            Dim height = m_element.GetDesiredHeight()
            If height > 0 AndAlso height <> Me.Height AndAlso (Dock = DockStyle.Top OrElse Dock = DockStyle.Bottom) Then Me.Height = height
        End Sub

        Protected Friend Overrides Sub OnElementPropertyChanged(element As RadElement, propertyName As String)
            MyBase.OnElementPropertyChanged(element, propertyName)
            If propertyName = "Visibility" Then PerformLayout()
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim button = TryCast(ElementAt(e.Location), RadButtonElement)
            If button IsNot m_hover Then
                If m_hover IsNot Nothing Then m_hover.IsMouseOver = False
                m_hover = button
                If button IsNot Nothing Then button.IsMouseOver = True
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            MyBase.OnMouseLeave(e)
            If m_hover IsNot Nothing Then
                m_hover.IsMouseOver = False
                m_hover.IsMouseDown = False
                m_hover = Nothing
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If m_hover IsNot Nothing AndAlso e.Button = MouseButtons.Left Then
                m_hover.IsMouseDown = True
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If m_hover IsNot Nothing Then
                m_hover.IsMouseDown = False
                Invalidate()
            End If
        End Sub

        ''' <summary>
        ''' Alt was pressed: each shown button of the selected tab is offered a key tip (the first
        ''' letter of its text); a handler of KeyTipShowing may refuse it.
        ''' </summary>
        Friend Sub ShowKeyTips()
            m_keyTips = New List(Of RadItem)
            Dim tab = m_element.TabStripElement.SelectedTab
            If tab Is Nothing Then Return
            For Each group In tab.Items.OfType(Of RadRibbonBarGroup)()
                For Each item In group.Items
                    ' In this stub, a key tip goes only to items of the selected tab's groups that
                    ' have non-empty bounds and text, and the tip is always the first letter of
                    ' that text; Telerik instead takes each tip from the item's own KeyTip
                    ' property.
                    If item.Bounds.IsEmpty OrElse item.Text.Trim().Length = 0 Then Continue For
                    Dim args As New CancelEventArgs()
                    RaiseEvent KeyTipShowing(item, args)
                    If Not args.Cancel Then m_keyTips.Add(item)
                Next
            Next
            Invalidate()
        End Sub

        ''' <summary>A key pressed while key tips show clicks the first item whose tip it is.</summary>
        Friend Function HandleKeyTip(key As Keys) As Boolean
            If m_keyTips Is Nothing OrElse m_keyTips.Count = 0 Then Return False
            Dim item = m_keyTips.FirstOrDefault(Function(i) Char.ToUpperInvariant(i.Text.Trim()(0)) = ChrW(key And Keys.KeyCode))
            m_keyTips = Nothing
            Invalidate()
            If item Is Nothing Then Return False
            item.PerformClick()
            Return True
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If m_keyTips Is Nothing Then Return
            For Each item In m_keyTips
                Dim letter = Char.ToUpperInvariant(item.Text.Trim()(0)).ToString()
                Dim size = TextRenderer.MeasureText(letter, Font)
                Dim r As New Rectangle(item.Bounds.Left + (item.Bounds.Width - size.Width) \ 2 - 2, item.Bounds.Bottom - size.Height - 2, size.Width + 4, size.Height)
                e.Graphics.FillRectangle(SystemBrushes.Info, r)
                e.Graphics.DrawRectangle(SystemPens.ControlDark, r)
                TextRenderer.DrawText(e.Graphics, letter, Font, r, SystemColors.InfoText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            Next
        End Sub
    End Class

    ''' <summary>Watches for a lone Alt key press in the form of a ribbon, to show its key tips.</summary>
    Friend Class KeyTipFilter
        Implements IMessageFilter

        Private Const WM_KEYDOWN As Integer = &H100
        Private Const WM_SYSKEYDOWN As Integer = &H104
        Private Const WM_SYSKEYUP As Integer = &H105
        Private Shared s_filter As KeyTipFilter
        Private Shared ReadOnly s_ribbons As New List(Of WeakReference)
        Private m_altAlone As Boolean

        Public Shared Sub Register(ribbon As RadRibbonBar)
            If s_filter Is Nothing Then
                s_filter = New KeyTipFilter()
                Application.AddMessageFilter(s_filter)
            End If
            s_ribbons.Add(New WeakReference(ribbon))
        End Sub

        Private Shared Function ActiveRibbon() As RadRibbonBar
            s_ribbons.RemoveAll(Function(r) Not r.IsAlive)
            For Each reference In s_ribbons
                Dim ribbon = TryCast(reference.Target, RadRibbonBar)
                If ribbon IsNot Nothing AndAlso Not ribbon.IsDisposed AndAlso ribbon.Visible AndAlso ribbon.FindForm() Is Form.ActiveForm Then Return ribbon
            Next
            Return Nothing
        End Function

        Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            Dim key = CType(m.WParam.ToInt32() And &HFFFF, Keys)
            Select Case m.Msg
                Case WM_SYSKEYDOWN
                    m_altAlone = key = Keys.Menu
                Case WM_SYSKEYUP
                    If key = Keys.Menu AndAlso m_altAlone Then
                        m_altAlone = False
                        Dim ribbon = ActiveRibbon()
                        If ribbon IsNot Nothing Then ribbon.ShowKeyTips()
                    End If
                Case WM_KEYDOWN
                    m_altAlone = False
                    Dim ribbon = ActiveRibbon()
                    If ribbon IsNot Nothing Then Return ribbon.HandleKeyTip(key)
            End Select
            Return False
        End Function
    End Class

    ''' <summary>The element of a ribbon bar (see the file's heading for its children).</summary>
    Public Class RadRibbonBarElement
        Inherits RadItem

        Private ReadOnly m_quickAccess As New RadQuickAccessToolBar()
        Private ReadOnly m_caption As New RadRibbonBarCaption()
        Private ReadOnly m_tabStrip As New RibbonTabStripElement()
        Private ReadOnly m_appButton As New RadApplicationMenuButtonElement()
        Private ReadOnly m_expandButton As New RibbonExpandButton()

        Public Sub New()
            Children.Add(New FillPrimitive() With {.BackColor = Color.FromArgb(245, 246, 247)})
            Children.Add(New BorderPrimitive() With {.BoxStyle = BorderBoxStyle.FourBorders, .LeftWidth = 0, .TopWidth = 0, .RightWidth = 0})
            Children.Add(m_quickAccess)
            Children.Add(m_caption)
            Children.Add(m_tabStrip)
            Children.Add(m_appButton)
            Children.Add(m_expandButton)
        End Sub

        Public ReadOnly Property CommandTabs As RadElementHostCollection(Of RadItem)
            Get
                Return m_tabStrip.Tabs
            End Get
        End Property

        Public ReadOnly Property QuickAccessToolBar As RadQuickAccessToolBar
            Get
                Return m_quickAccess
            End Get
        End Property

        Public ReadOnly Property TabStripElement As RibbonTabStripElement
            Get
                Return m_tabStrip
            End Get
        End Property

        Public ReadOnly Property ApplicationButtonElement As RadApplicationMenuButtonElement
            Get
                Return m_appButton
            End Get
        End Property

        Friend ReadOnly Property ExpandButton As RibbonExpandButton
            Get
                Return m_expandButton
            End Get
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            m_caption.TextPrimitive.Text = Text
        End Sub

        Private ReadOnly Property TopBandHeight As Integer
            Get
                If m_caption.Visibility = ElementVisibility.Collapsed AndAlso m_quickAccess.Visibility = ElementVisibility.Collapsed Then Return 0
                Return Font.Height + 8
            End Get
        End Property

        Friend Function GetDesiredHeight() As Integer
            If Visibility = ElementVisibility.Collapsed Then Return 0
            Dim height = TopBandHeight + m_tabStrip.GetDesiredHeight() + Padding.Vertical
            Return ElementLayout.Clamp(New Size(0, height), MinSize, MaxSize).Height
        End Function

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            If MaxSize.Height > 0 AndAlso bounds.Height > MaxSize.Height Then bounds.Height = MaxSize.Height
            ElementLayout.PaintChild(Children(0), g, bounds)
            Dim inner = ElementLayout.Deflate(bounds, Padding)
            Dim band = TopBandHeight
            Dim top = New Rectangle(inner.Left, inner.Top, inner.Width, band)
            Dim left = top.Left
            If m_quickAccess.Visibility <> ElementVisibility.Collapsed Then
                Dim w = m_quickAccess.GetDesiredWidth()
                ElementLayout.PaintChild(m_quickAccess, g, New Rectangle(left, top.Top, w, band))
                left += w
            Else
                m_quickAccess.Bounds = Rectangle.Empty
            End If
            ElementLayout.PaintChild(m_caption, g, Rectangle.FromLTRB(left, top.Top, top.Right, top.Bottom))
            Dim rest = Rectangle.FromLTRB(inner.Left, top.Bottom, inner.Right, inner.Bottom)
            Dim tabsLeft = rest.Left
            Dim tabHeight = m_tabStrip.TabRowHeight
            If m_appButton.Visibility <> ElementVisibility.Collapsed Then
                Dim w = Math.Max(48, ElementLayout.Measure(m_appButton).Width + 12)
                ElementLayout.PaintChild(m_appButton, g, New Rectangle(rest.Left, rest.Top, w, Math.Max(tabHeight, Font.Height + 8)))
                tabsLeft += w
            Else
                m_appButton.Bounds = Rectangle.Empty
            End If
            If m_expandButton.Visibility <> ElementVisibility.Collapsed Then
                ElementLayout.PaintChild(m_expandButton, g, New Rectangle(rest.Right - 20, rest.Top, 20, Math.Max(tabHeight, 16)))
            Else
                m_expandButton.Bounds = Rectangle.Empty
            End If
            ElementLayout.PaintChild(m_tabStrip, g, Rectangle.FromLTRB(tabsLeft, rest.Top, rest.Right, rest.Bottom))
            ElementLayout.PaintChild(Children(1), g, bounds)
        End Sub
    End Class

    ''' <summary>The small button at the right of the tabs that folds the groups away and back.</summary>
    Friend Class RibbonExpandButton
        Inherits LightVisualElement

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            Dim strip = DirectCast(Parent, RadRibbonBarElement).TabStripElement
            strip.ContentArea.Visibility = If(strip.ContentArea.Visibility = ElementVisibility.Collapsed, ElementVisibility.Visible, ElementVisibility.Collapsed)
        End Sub

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            Dim strip = DirectCast(Parent, RadRibbonBarElement).TabStripElement
            Dim arrow = New Rectangle(bounds.Left, bounds.Top, bounds.Width, Math.Min(bounds.Height, 16))
            If strip.ContentArea.Visibility = ElementVisibility.Collapsed Then
                ElementLayout.PaintArrow(g, arrow, ForeColor)
            Else
                Dim cx = arrow.Left + arrow.Width \ 2
                Dim cy = arrow.Top + arrow.Height \ 2
                Using brush As New SolidBrush(ForeColor)
                    g.FillPolygon(brush, {New Point(cx - 3, cy + 2), New Point(cx + 4, cy + 2), New Point(cx, cy - 2)})
                End Using
            End If
        End Sub
    End Class

    ''' <summary>The row of small buttons over the tabs; its overflow button (child 1) lists those that don't fit.</summary>
    Public Class RadQuickAccessToolBar
        Inherits RadItem

        Private ReadOnly m_panel As New RadElement()
        Private ReadOnly m_overflow As New RadQuickAccessOverflowButton()
        Private ReadOnly m_items As RadElementHostCollection(Of RadItem)

        Public Sub New()
            Children.Add(m_panel)
            Children.Add(m_overflow)
            m_items = New RadElementHostCollection(Of RadItem)(m_panel)
        End Sub

        Public ReadOnly Property Items As RadElementHostCollection(Of RadItem)
            Get
                Return m_items
            End Get
        End Property

        Friend Function GetDesiredWidth() As Integer
            Return m_items.Where(Function(i) i.Visibility <> ElementVisibility.Collapsed).Sum(Function(i) ElementLayout.Measure(i).Width + 4) +
                   If(m_overflow.Visibility = ElementVisibility.Collapsed, 0, 14) + 4
        End Function

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            m_panel.Bounds = bounds
            Dim x = bounds.Left + 2
            For Each item In m_items
                If item.Visibility = ElementVisibility.Collapsed Then
                    item.Bounds = Rectangle.Empty
                    Continue For
                End If
                Dim w = ElementLayout.Measure(item).Width + 4
                ElementLayout.PaintChild(item, g, New Rectangle(x, bounds.Top + 2, w, bounds.Height - 4))
                x += w
            Next
            ElementLayout.PaintChild(m_overflow, g, New Rectangle(x, bounds.Top, 14, bounds.Height))
        End Sub
    End Class

    Public Class RadQuickAccessOverflowButton
        Inherits LightVisualElement

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            Dim bar = TryCast(Parent, RadQuickAccessToolBar)
            If bar IsNot Nothing AndAlso ElementTree IsNot Nothing Then ElementLayout.ShowDropDown(bar.Items, ElementTree.Control, Bounds)
        End Sub

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            ElementLayout.PaintArrow(g, bounds, ForeColor)
        End Sub
    End Class

    ''' <summary>The ribbon's title band: its text centred.</summary>
    Public Class RadRibbonBarCaption
        Inherits VisualElement

        Private ReadOnly m_text As New TextPrimitive() With {.Alignment = ContentAlignment.MiddleCenter}

        Public Sub New()
            Children.Add(m_text)
        End Sub

        Public ReadOnly Property TextPrimitive As TextPrimitive
            Get
                Return m_text
            End Get
        End Property
    End Class

    ''' <summary>The tab headers (child 0) over the content area (child 1) with the selected tab's groups.</summary>
    Public Class RibbonTabStripElement
        Inherits RadElement

        Private ReadOnly m_items As New StripViewItemContainer()
        Private ReadOnly m_content As New RadPageViewContentAreaElement()
        Private ReadOnly m_groups As New RadElement()
        Private ReadOnly m_tabs As RadElementHostCollection(Of RadItem)
        Private m_shownTab As RibbonTab

        Public Sub New()
            Children.Add(m_items)
            Children.Add(m_content)
            Children.Add(m_groups)
            m_tabs = New RadElementHostCollection(Of RadItem)(m_items)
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

        Friend ReadOnly Property Tabs As RadElementHostCollection(Of RadItem)
            Get
                Return m_tabs
            End Get
        End Property

        Friend ReadOnly Property SelectedTab As RibbonTab
            Get
                Dim all = m_tabs.OfType(Of RibbonTab)().Where(Function(t) t.Visibility <> ElementVisibility.Collapsed)
                Return If(all.FirstOrDefault(Function(t) t.IsSelected), all.FirstOrDefault())
            End Get
        End Property

        Friend ReadOnly Property TabRowHeight As Integer
            Get
                If m_items.Visibility = ElementVisibility.Collapsed Then Return 0
                Dim tree = ElementTree
                Return If(tree IsNot Nothing AndAlso tree.Control IsNot Nothing, tree.Control.Font.Height, Control.DefaultFont.Height) + 8
            End Get
        End Property

        Friend Function GetDesiredHeight() As Integer
            Dim height = TabRowHeight
            If m_content.Visibility <> ElementVisibility.Collapsed Then
                Dim tab = SelectedTab
                Dim groups = If(tab Is Nothing, 0, tab.Items.OfType(Of RadRibbonBarGroup)().Select(Function(gr) gr.GetDesiredSize().Height).DefaultIfEmpty(0).Max())
                height += groups + m_content.Padding.Vertical + 2
            End If
            Return height
        End Function

        ''' <summary>Puts the selected tab's groups under the content element, if another tab was shown.</summary>
        Private Sub SyncGroups()
            Dim tab = SelectedTab
            If tab Is m_shownTab AndAlso (tab Is Nothing OrElse m_groups.Children.Count = tab.Items.Count) Then Return
            m_shownTab = tab
            m_groups.Children.Clear()
            If tab Is Nothing Then Return
            For Each item In tab.Items
                m_groups.Children.Add(item)
            Next
        End Sub

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            SyncGroups()
            Dim tabHeight = Math.Min(TabRowHeight, bounds.Height)
            If tabHeight > 0 Then
                m_items.Bounds = New Rectangle(bounds.Left, bounds.Top, bounds.Width, tabHeight)
                Dim x = bounds.Left + 4
                For Each header In m_tabs
                    If header.Visibility = ElementVisibility.Collapsed Then
                        header.Bounds = Rectangle.Empty
                        Continue For
                    End If
                    Dim w = ElementLayout.Measure(header).Width + 20
                    ElementLayout.PaintChild(header, g, New Rectangle(x, bounds.Top, w, tabHeight))
                    x += w
                Next
            Else
                m_items.Bounds = Rectangle.Empty
            End If
            Dim content = Rectangle.FromLTRB(bounds.Left, bounds.Top + tabHeight, bounds.Right, bounds.Bottom)
            If m_content.Visibility = ElementVisibility.Collapsed Then
                m_content.Bounds = Rectangle.Empty
                m_groups.Bounds = Rectangle.Empty
                For Each group In m_groups.Children
                    group.Bounds = Rectangle.Empty
                Next
                Return
            End If
            m_content.PaintElement(g, content)
            Dim inner = ElementLayout.Deflate(content, m_content.Padding)
            inner = Rectangle.FromLTRB(inner.Left + 1, inner.Top + 1, inner.Right - 1, inner.Bottom - 1)
            m_groups.Bounds = inner
            Dim left = inner.Left
            For Each group In m_groups.Children.OfType(Of RadRibbonBarGroup)()
                If group.Visibility = ElementVisibility.Collapsed Then
                    group.Bounds = Rectangle.Empty
                    Continue For
                End If
                Dim size = group.GetDesiredSize()
                Dim h = If(group.MaxSize.Height > 0, Math.Min(inner.Height - group.Margin.Vertical, group.MaxSize.Height), inner.Height - group.Margin.Vertical)
                ElementLayout.PaintChild(group, g, New Rectangle(left + group.Margin.Left, inner.Top + group.Margin.Top, size.Width, h))
                left += size.Width + group.Margin.Horizontal
            Next
        End Sub
    End Class

    ''' <summary>A tab of a ribbon: its header, and the groups (Items) shown while it is selected.</summary>
    Public Class RibbonTab
        Inherits RadItem

        Private m_selected As Boolean

        Public ReadOnly Property Items As New RadItemOwnerCollection()
        Public Property UseMnemonic As Boolean = True

        Public Property IsSelected As Boolean
            Get
                Return m_selected
            End Get
            Set(value As Boolean)
                If value AndAlso Parent IsNot Nothing Then
                    For Each other In Parent.Children.OfType(Of RibbonTab)()
                        other.m_selected = False
                    Next
                End If
                m_selected = value
                OnPropertyChanged("IsSelected")
            End Set
        End Property

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            IsSelected = True
            ElementLayout.Relayout(Me)
        End Sub

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            If m_selected Then
                g.FillRectangle(SystemBrushes.Window, bounds.Left, bounds.Top + 2, bounds.Width, bounds.Height - 2)
                g.DrawRectangle(SystemPens.ControlDark, bounds.Left, bounds.Top + 2, bounds.Width - 1, bounds.Height - 2)
            End If
            Dim flags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter
            If Not UseMnemonic Then flags = flags Or TextFormatFlags.NoPrefix
            TextRenderer.DrawText(g, Text, Font, bounds, If(Enabled, ForeColor, SystemColors.GrayText), flags)
        End Sub
    End Class

    ''' <summary>A group of a ribbon tab: its items side by side over its caption, with a border.</summary>
    Public Class RadRibbonBarGroup
        Inherits RadItem

        Private ReadOnly m_layout As New ElementWithCaptionLayoutPanel()
        Private ReadOnly m_panel As New RibbonGroupItemsPanel()
        Private ReadOnly m_caption As New TextPrimitive() With {.Alignment = ContentAlignment.MiddleCenter}
        Private ReadOnly m_items As RadElementHostCollection(Of RadItem)

        Public Sub New()
            Children.Add(New FillPrimitive())
            Children.Add(m_layout)
            Children.Add(New BorderPrimitive() With {.BoxStyle = BorderBoxStyle.FourBorders, .LeftWidth = 0, .TopWidth = 0,
                                                     .RightColor = Color.FromArgb(210, 210, 210), .BottomColor = Color.FromArgb(210, 210, 210)})
            m_layout.Children.Add(m_panel)
            m_layout.Children.Add(m_caption)
            m_items = New RadElementHostCollection(Of RadItem)(m_panel, AddressOf MakeFlat)
        End Sub

        Public ReadOnly Property Items As RadElementHostCollection(Of RadItem)
            Get
                Return m_items
            End Get
        End Property

        ''' <summary>Buttons in a group are flat: no border, and no fill unless under the mouse or pressed.</summary>
        Private Shared Sub MakeFlat(item As RadItem)
            Dim button = TryCast(item, RadButtonElement)
            If button Is Nothing Then Return
            button.ShowBorder = False
            If button.ButtonFillElement.BackColor.IsEmpty Then button.ButtonFillElement.BackColor = Color.Transparent
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            m_caption.Text = Text
        End Sub

        Friend Shared Function MeasureItem(item As RadItem) As Size
            Dim button = TryCast(item, RadButtonElement)
            If button IsNot Nothing Then
                Using bitmap As New Bitmap(1, 1), g = Graphics.FromImage(bitmap)
                    Return ElementLayout.Clamp(button.GetPreferredSize(g), button.MinSize, button.MaxSize)
                End Using
            End If
            Dim dropDown = TryCast(item, RadDropDownButtonElement)
            If dropDown IsNot Nothing Then Return dropDown.GetDesiredSize()
            Return ElementLayout.Measure(item)
        End Function

        Friend Function GetDesiredSize() As Size
            Dim width = 0
            Dim height = 0
            For Each item In m_items
                If item.Visibility = ElementVisibility.Collapsed Then Continue For
                Dim size = MeasureItem(item)
                width += Math.Max(size.Width, 36) + item.Margin.Horizontal + 2
                height = Math.Max(height, size.Height + item.Margin.Vertical)
            Next
            If m_layout.CaptionHeight > 0 Then width = Math.Max(width, TextRenderer.MeasureText(Text, m_caption.Font).Width + 8)
            Return ElementLayout.Clamp(New Size(width + Padding.Horizontal + 4, height + m_layout.CaptionHeight + Padding.Vertical + 4), MinSize, MaxSize)
        End Function

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            ElementLayout.PaintChild(Children(0), g, bounds)
            ElementLayout.PaintChild(m_layout, g, ElementLayout.Deflate(bounds, Padding))
            ElementLayout.PaintChild(Children(2), g, bounds)
        End Sub
    End Class

    ''' <summary>The items of a ribbon group side by side, each as high as the group's content.</summary>
    Friend Class RibbonGroupItemsPanel
        Inherits RadElement

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            Dim x = bounds.Left + 2
            For Each item In Children.OfType(Of RadItem)()
                If item.Visibility = ElementVisibility.Collapsed Then
                    item.Bounds = Rectangle.Empty
                    Continue For
                End If
                Dim w = Math.Max(RadRibbonBarGroup.MeasureItem(item).Width, 36)
                ElementLayout.PaintChild(item, g, New Rectangle(x + item.Margin.Left, bounds.Top + item.Margin.Top + 2, w, bounds.Height - item.Margin.Vertical - 2))
                x += w + item.Margin.Horizontal + 2
            Next
        End Sub
    End Class

    ''' <summary>A button with a menu of items: its action part (ActionButton) and an arrow.</summary>
    Public Class RadDropDownButtonElement
        Inherits RadItem

        Private ReadOnly m_action As New RadButtonElement()
        Private ReadOnly m_arrow As New LightVisualElement()

        Public Sub New()
            Children.Add(m_action)
            Children.Add(m_arrow)
            m_action.ShowBorder = False
            m_action.ButtonFillElement.BackColor = Color.Transparent
            AddHandler m_action.Click, Sub(s, e) PerformClick()
            AddHandler m_arrow.Click, Sub(s, e) PerformClick()
        End Sub

        Public ReadOnly Property ActionButton As RadButtonElement
            Get
                Return m_action
            End Get
        End Property

        Public ReadOnly Property Items As New RadItemOwnerCollection()
        Public Property ArrowButtonMinSize As Size = New Size(12, 12)
        Public Property DropDownDirection As RadDirection = RadDirection.Down
        ''' <summary>True: the arrow takes the button's whole width under the content.</summary>
        Public Property ExpandArrowButton As Boolean

        Public Property Image As Image
            Get
                Return m_action.Image
            End Get
            Set(value As Image)
                m_action.Image = value
            End Set
        End Property

        Public Property ImageAlignment As ContentAlignment
            Get
                Return m_action.ImageAlignment
            End Get
            Set(value As ContentAlignment)
                m_action.ImageAlignment = value
            End Set
        End Property

        Public Property TextAlignment As ContentAlignment
            Get
                Return m_action.TextAlignment
            End Get
            Set(value As ContentAlignment)
                m_action.TextAlignment = value
            End Set
        End Property

        Public Property TextImageRelation As TextImageRelation
            Get
                Return m_action.TextImageRelation
            End Get
            Set(value As TextImageRelation)
                m_action.TextImageRelation = value
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            m_action.Text = Text
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnPropertyChanged(propertyName As String)
            MyBase.OnPropertyChanged(propertyName)
            If propertyName = "Enabled" Then
                m_action.Enabled = Enabled
                m_arrow.Enabled = Enabled
            End If
        End Sub

        Friend Function GetDesiredSize() As Size
            Dim size = RadRibbonBarGroup.MeasureItem(m_action)
            Return ElementLayout.Clamp(New Size(size.Width, size.Height + ArrowButtonMinSize.Height), MinSize, MaxSize)
        End Function

        ''' <summary>Raises Click and opens the menu of the items, under (or by) the button.</summary>
        Protected Overrides Sub OnClick(e As EventArgs)
            If Not Enabled Then Return
            MyBase.OnClick(e)
            Dim tree = ElementTree
            If tree Is Nothing Then Return
            Dim at = Bounds
            Select Case DropDownDirection
                Case RadDirection.Up
                    at = New Rectangle(at.Left, at.Top, at.Width, 0)
                Case RadDirection.Right
                    at = New Rectangle(at.Right, at.Top, 0, 0)
            End Select
            ElementLayout.ShowDropDown(DropDownItems(), tree.Control, at)
        End Sub

        Friend Overridable Function DropDownItems() As IEnumerable(Of RadItem)
            Return Items
        End Function

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            Dim arrowHeight = Math.Min(ArrowButtonMinSize.Height, bounds.Height)
            m_action.PaintElement(g, Rectangle.FromLTRB(bounds.Left, bounds.Top, bounds.Right, bounds.Bottom - arrowHeight))
            m_arrow.Bounds = New Rectangle(bounds.Left, bounds.Bottom - arrowHeight, bounds.Width, arrowHeight)
            ElementLayout.PaintArrow(g, m_arrow.Bounds, If(Enabled, ForeColor, SystemColors.GrayText))
        End Sub
    End Class

    ''' <summary>The application button at the left of the tabs; its menu lists its items, then Options and Exit.</summary>
    Public Class RadApplicationMenuButtonElement
        Inherits RadDropDownButtonElement

        Public ReadOnly Property OptionsButton As New RadButtonElement() With {.Text = "Options"}
        Public ReadOnly Property ExitButton As New RadButtonElement() With {.Text = "Exit"}

        Friend Overrides Function DropDownItems() As IEnumerable(Of RadItem)
            Return Items.Concat({OptionsButton, ExitButton})
        End Function
    End Class

End Namespace
