' Stand-in for Telerik UI for WinForms (which can't be had here): the page view, a strip of tabs over the selected page.
Namespace Telerik.WinControls.UI

    ''' <summary>
    ''' Lays out and paints a tab strip over the pages that a page view holds as child controls. The
    ''' strip element computes one rectangle per tab along the chosen side, plus the rectangle left
    ''' over for content. The page view gives every page that content rectangle and shows only the
    ''' selected page. A click selects the page whose tab bounds hold the point.
    ''' </summary>
    <Flags>
    Public Enum StripViewButtons
        None = 0
        LeftScroll = 1
        RightScroll = 2
        Close = 4
        ItemList = 8
        Scroll = LeftScroll Or RightScroll
        All = -1
        [Auto] = 16
    End Enum

    ''' <summary>The row of tabs of a strip.</summary>
    Public Class StripViewItemContainer
        Inherits LightVisualElement
    End Class

    ''' <summary>The area under the tabs where the selected page shows.</summary>
    Public Class RadPageViewContentAreaElement
        Inherits LightVisualElement
    End Class

    ''' <summary>The tab of one page.</summary>
    Public Class RadPageViewItem
        Inherits LightVisualElement

        Public Sub New(page As RadPageViewPage)
            Me.Page = page
            TextAlignment = ContentAlignment.MiddleCenter
            DrawBorder = True
            DrawFill = True
            BackColor = SystemColors.Control
        End Sub

        Public ReadOnly Property Page As RadPageViewPage
    End Class

    Public Enum StripViewAlignment
        Top
        Right
        Bottom
        Left
    End Enum

    Public Enum PageViewContentOrientation
        [Auto]
        Horizontal
        Vertical90
        Vertical270
    End Enum

    Public Class RadPageViewElement
        Inherits VisualElement

        ''' <summary>
        ''' ItemContentOrientation is only stored and tabs are never rotated, unlike Telerik, which
        ''' turns the tab content for vertical strips.
        ''' </summary>
        Public Property ItemContentOrientation As PageViewContentOrientation = PageViewContentOrientation.Auto
    End Class

    ''' <summary>The view of a page view: (0) the tab strip, (1) the content area.</summary>
    Public Class RadPageViewStripElement
        Inherits RadPageViewElement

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

        ''' <summary>
        ''' StripButtons is only stored, so no scroll, close or item-list buttons are drawn, and
        ''' tabs that run past the strip's end are not scrolled, unlike Telerik, which shows those
        ''' buttons.
        ''' </summary>
        Public Property StripButtons As StripViewButtons = StripViewButtons.Auto
        Public Property StripAlignment As StripViewAlignment = StripViewAlignment.Top

        Private ReadOnly Property IsVertical As Boolean
            Get
                Return StripAlignment = StripViewAlignment.Left OrElse StripAlignment = StripViewAlignment.Right
            End Get
        End Property

        ''' <summary>Height of one tab.</summary>
        Private Function TabHeight(pages As IEnumerable(Of RadPageViewPage)) As Integer
            Dim h = Font.Height + 10
            For Each page In pages
                h = Math.Max(h, CInt(page.ItemSize.Height))
            Next
            Return h
        End Function

        Private Function TabWidth(page As RadPageViewPage) As Integer
            If page.ItemSize.Width > 0 Then Return CInt(page.ItemSize.Width)
            Return TextRenderer.MeasureText(page.Text, Font).Width + 16
        End Function

        ''' <summary>The tabs' rectangles and the content area for a client rectangle.</summary>
        Friend Function Arrange(bounds As Rectangle, pages As List(Of RadPageViewPage), ByRef content As Rectangle) As List(Of Rectangle)
            Dim tabs As New List(Of Rectangle)()
            content = bounds
            If m_items.Visibility <> ElementVisibility.Visible OrElse pages.Count = 0 Then Return tabs
            Dim h = TabHeight(pages)
            If IsVertical Then
                Dim w = pages.Max(Function(p) TabWidth(p))
                Dim x = If(StripAlignment = StripViewAlignment.Left, bounds.Left, bounds.Right - w)
                For i = 0 To pages.Count - 1
                    tabs.Add(New Rectangle(x, bounds.Top + i * h, w, h))
                Next
                m_items.Bounds = New Rectangle(x, bounds.Top, w, bounds.Height)
                content = If(StripAlignment = StripViewAlignment.Left, Rectangle.FromLTRB(bounds.Left + w, bounds.Top, bounds.Right, bounds.Bottom),
                             Rectangle.FromLTRB(bounds.Left, bounds.Top, bounds.Right - w, bounds.Bottom))
            Else
                Dim y = If(StripAlignment = StripViewAlignment.Bottom, bounds.Bottom - h, bounds.Top)
                Dim x = bounds.Left
                For Each page In pages
                    Dim w = TabWidth(page)
                    tabs.Add(New Rectangle(x, y, w, h))
                    x += w
                Next
                m_items.Bounds = New Rectangle(bounds.Left, y, bounds.Width, h)
                content = If(StripAlignment = StripViewAlignment.Bottom, Rectangle.FromLTRB(bounds.Left, bounds.Top, bounds.Right, bounds.Bottom - h),
                             Rectangle.FromLTRB(bounds.Left, bounds.Top + h, bounds.Right, bounds.Bottom))
            End If
            Return tabs
        End Function

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            Dim owner = TryCast(ElementTree?.Control, RadPageView)
            If owner Is Nothing Then Return
            Dim pages = owner.Pages
            Dim content As Rectangle
            Dim tabs = Arrange(bounds, pages, content)
            For i = 0 To tabs.Count - 1
                pages(i).Item.PaintElement(g, tabs(i))
            Next
            If m_content.Visibility = ElementVisibility.Visible Then m_content.PaintElement(g, content)
        End Sub
    End Class

    Public Class RadPageViewCancelEventArgs
        Inherits CancelEventArgs

        Public Sub New(page As RadPageViewPage)
            Me.Page = page
        End Sub

        Public ReadOnly Property Page As RadPageViewPage
    End Class

    Public Delegate Sub RadPageViewCancelEventHandler(sender As Object, e As RadPageViewCancelEventArgs)

    ''' <summary>One page of a page view: a container whose Text is its tab's text.</summary>
    Public Class RadPageViewPage
        Inherits Panel

        Private ReadOnly m_item As RadPageViewItem

        Public Sub New()
            m_item = New RadPageViewItem(Me)
        End Sub

        Public ReadOnly Property Item As RadPageViewItem
            Get
                Return m_item
            End Get
        End Property

        Public Property ItemSize As SizeF

        Public ReadOnly Property Owner As RadPageView
            Get
                Return TryCast(Parent, RadPageView)
            End Get
        End Property

        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                If m_item IsNot Nothing Then m_item.Text = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A set of pages with a tab each: the pages are its child controls and only the selected
    ''' one shows, under the tabs. Clicking a tab selects its page.
    ''' </summary>
    Public Class RadPageView
        Inherits RadControl

        Private m_view As RadPageViewStripElement
        Private m_selected As RadPageViewPage

        Public Event SelectedPageChanging As RadPageViewCancelEventHandler
        Public Event SelectedPageChanged As EventHandler

        Protected Overrides Sub CreateChildItems(parent As RadElement)
            m_view = New RadPageViewStripElement()
            parent.Children.Add(m_view)
        End Sub

        Public ReadOnly Property ViewElement As RadPageViewElement
            Get
                Return m_view
            End Get
        End Property

        Public ReadOnly Property Pages As List(Of RadPageViewPage)
            Get
                Return Controls.OfType(Of RadPageViewPage)().ToList()
            End Get
        End Property

        Public Property SelectedPage As RadPageViewPage
            Get
                Return m_selected
            End Get
            Set(value As RadPageViewPage)
                If value Is m_selected Then Return
                If value IsNot Nothing Then
                    Dim args As New RadPageViewCancelEventArgs(value)
                    RaiseEvent SelectedPageChanging(Me, args)
                    If args.Cancel Then Return
                End If
                m_selected = value
                For Each page In Pages
                    page.Visible = page Is value
                    page.Item.BackColor = If(page Is value, SystemColors.Window, SystemColors.Control)
                Next
                PerformLayout()
                Invalidate()
                RaiseEvent SelectedPageChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim page = TryCast(e.Control, RadPageViewPage)
            If page IsNot Nothing Then
                m_view.ItemContainer.Children.Add(page.Item)
                If m_selected Is Nothing Then
                    SelectedPage = page
                Else
                    page.Visible = False
                End If
                PerformLayout()
            End If
        End Sub

        Protected Overrides Sub OnControlRemoved(e As ControlEventArgs)
            MyBase.OnControlRemoved(e)
            Dim page = TryCast(e.Control, RadPageViewPage)
            If page IsNot Nothing Then m_view.ItemContainer.Children.Remove(page.Item)
            If e.Control Is m_selected Then
                m_selected = Nothing
                SelectedPage = Pages.FirstOrDefault()
            End If
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim content As Rectangle
            Dim pages = Me.Pages
            m_view.Arrange(ClientRectangle, pages, content)
            For Each page In pages
                page.Bounds = content
            Next
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            PerformLayout()
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim item = TryCast(ElementAt(e.Location), RadPageViewItem)
            If item IsNot Nothing Then SelectedPage = item.Page
        End Sub

        Public Overrides Function ElementAt(point As Point) As RadItem
            For Each page In Pages
                If page.Item.Bounds.Contains(point) AndAlso m_view.ItemContainer.Visibility = ElementVisibility.Visible Then Return page.Item
            Next
            Return Nothing
        End Function
    End Class

End Namespace
