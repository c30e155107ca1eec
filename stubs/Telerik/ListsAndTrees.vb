' Stand-in for Telerik UI for WinForms (which can't be had here): list views, the checked list box, the tree view, the track bar and the calendar.
Imports System.Collections.ObjectModel
Imports Telerik.WinControls.Enumerations

Namespace Telerik.WinControls.Enumerations

    ''' <summary>
    ''' Mirrors each list, tree, slider and calendar on a standard WinForms control hosted as a
    ''' child. The item and node collections push every insert, replace, remove and clear into the
    ''' hosted control's own collection. Each list item and tree node stores itself in its hosted
    ''' entry's Tag, so selections and events map back to the wrapper objects. Images reach the list
    ''' view through ShowImage, which redraws them into one shared image list whose size depends on
    ''' the view type and the item size.
    ''' </summary>
    Public Enum TickStyles
        None
        TopLeft
        BottomRight
        Both
    End Enum

End Namespace

Namespace Telerik.WinControls.UI

    Public Enum ListViewType
        ListView
        IconsView
        DetailsView
    End Enum

    Public Enum TreeLineStyle
        Solid
        Dash
        Dot
        DashDot
        DashDotDot
    End Enum

    ''' <summary>An item of a list view; it stands on a list view item of the hosted list view.</summary>
    Public Class ListViewDataItem
        Friend ReadOnly Entry As New ListViewItem()
        Private m_image As Image

        Public Sub New()
            Entry.Tag = Me
        End Sub

        Public Sub New(text As String)
            Me.New()
            Me.Text = text
        End Sub

        Public Property Text As String
            Get
                Return Entry.Text
            End Get
            Set(value As String)
                Entry.Text = value
            End Set
        End Property

        Public Property Image As Image
            Get
                Return m_image
            End Get
            Set(value As Image)
                m_image = value
                Dim owner = TryCast(Entry.ListView?.Parent, RadListView)
                If owner IsNot Nothing Then owner.ShowImage(Me)
            End Set
        End Property

        Public Property Tag As Object
        ''' <summary>
        ''' These three layout settings are only stored and never reach the hosted list view item,
        ''' so in this stub they change nothing on screen, unlike Telerik, where they place each
        ''' item's image and text.
        ''' </summary>
        Public Property ImageAlignment As ContentAlignment = ContentAlignment.MiddleLeft
        Public Property TextAlignment As ContentAlignment = ContentAlignment.MiddleLeft
        Public Property TextImageRelation As TextImageRelation = TextImageRelation.ImageBeforeText

        Public Property CheckState As ToggleState
            Get
                Return If(Entry.Checked, ToggleState.On, ToggleState.Off)
            End Get
            Set(value As ToggleState)
                Entry.Checked = value = ToggleState.On
            End Set
        End Property

        Public Property Selected As Boolean
            Get
                Return Entry.Selected
            End Get
            Set(value As Boolean)
                Entry.Selected = value
            End Set
        End Property
    End Class

    ''' <summary>The items of a list view, kept in step with the hosted list view.</summary>
    Public Class ListViewDataItemCollection
        Inherits Collection(Of ListViewDataItem)

        Private ReadOnly m_owner As RadListView

        Friend Sub New(owner As RadListView)
            m_owner = owner
        End Sub

        Public Overloads Function Add(text As String) As ListViewDataItem
            Dim item As New ListViewDataItem(text)
            Add(item)
            Return item
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As ListViewDataItem)
            MyBase.InsertItem(index, item)
            m_owner.ListControl.Items.Insert(index, item.Entry)
            m_owner.ShowImage(item)
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As ListViewDataItem)
            MyBase.SetItem(index, item)
            m_owner.ListControl.Items(index) = item.Entry
            m_owner.ShowImage(item)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            m_owner.ListControl.Items.RemoveAt(index)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            m_owner.ListControl.Items.Clear()
            m_owner.ClearImages()
        End Sub
    End Class

    ''' <summary>
    ''' A list of items with text and image, on a hosted list view: in the icons view each item
    ''' shows its image (fitted into the item size) above its text.
    ''' </summary>
    Public Class RadListView
        Inherits RadControl

        Private ReadOnly m_list As New ListView() With {.Dock = DockStyle.Fill, .HideSelection = False, .MultiSelect = False, .View = View.List}
        Private ReadOnly m_images As New ImageList() With {.ColorDepth = ColorDepth.Depth32Bit, .ImageSize = New Size(16, 16)}
        Private ReadOnly m_items As ListViewDataItemCollection
        Private m_viewType As ListViewType = ListViewType.ListView
        Private m_itemSize As Size = New Size(200, 20)

        Public Event SelectedItemChanged As EventHandler

        Public Sub New()
            m_items = New ListViewDataItemCollection(Me)
            m_list.SmallImageList = m_images
            m_list.LargeImageList = m_images
            Controls.Add(m_list)
            AddHandler m_list.SelectedIndexChanged, Sub(s, e) RaiseEvent SelectedItemChanged(Me, EventArgs.Empty)
            AddHandler m_list.Click, Sub(s, e) OnClick(e)
            AddHandler m_list.DoubleClick, Sub(s, e) OnDoubleClick(e)
            AddHandler m_list.KeyDown, Sub(s, e) OnKeyDown(e)
        End Sub

        Friend ReadOnly Property ListControl As ListView
            Get
                Return m_list
            End Get
        End Property

        Public ReadOnly Property Items As ListViewDataItemCollection
            Get
                Return m_items
            End Get
        End Property

        Public ReadOnly Property SelectedItems As List(Of ListViewDataItem)
            Get
                Return m_list.SelectedItems.Cast(Of ListViewItem)().Select(Function(i) DirectCast(i.Tag, ListViewDataItem)).ToList()
            End Get
        End Property

        Public Property SelectedItem As ListViewDataItem
            Get
                Return SelectedItems.FirstOrDefault()
            End Get
            Set(value As ListViewDataItem)
                m_list.SelectedItems.Clear()
                If value IsNot Nothing Then value.Selected = True
            End Set
        End Property

        Public Property SelectedIndex As Integer
            Get
                Dim item = SelectedItem
                Return If(item Is Nothing, -1, m_items.IndexOf(item))
            End Get
            Set(value As Integer)
                SelectedItem = If(value >= 0 AndAlso value < m_items.Count, m_items(value), Nothing)
            End Set
        End Property

        Public Property ShowCheckBoxes As Boolean
            Get
                Return m_list.CheckBoxes
            End Get
            Set(value As Boolean)
                m_list.CheckBoxes = value
            End Set
        End Property

        ''' <summary>
        ''' AllowEdit, AllowRemove and GroupItemSize are only stored here and the hosted list view
        ''' ignores them, unlike Telerik, where AllowEdit turns on in-place editing of items and
        ''' AllowRemove lets the user delete items.
        ''' </summary>
        Public Property AllowEdit As Boolean
        Public Property AllowRemove As Boolean
        Public Property GroupItemSize As Size

        Public Property ViewType As ListViewType
            Get
                Return m_viewType
            End Get
            Set(value As ListViewType)
                m_viewType = value
                m_list.View = If(value = ListViewType.IconsView, View.LargeIcon, If(value = ListViewType.DetailsView, View.Details, View.List))
                ResizeImages()
            End Set
        End Property

        ''' <summary>Size of an item; in the icons view the images are fitted into it, above the text.</summary>
        Public Property ItemSize As Size
            Get
                Return m_itemSize
            End Get
            Set(value As Size)
                m_itemSize = value
                ResizeImages()
            End Set
        End Property

        Public Sub BeginUpdate()
            m_list.BeginUpdate()
        End Sub

        Public Sub EndUpdate()
            m_list.EndUpdate()
        End Sub

        Private Sub ResizeImages()
            Dim side = 16
            If m_viewType = ListViewType.IconsView Then
                side = Math.Max(16, Math.Min(256, Math.Min(m_itemSize.Width, m_itemSize.Height - Font.Height - 8)))
            End If
            If m_images.ImageSize.Width <> side Then
                m_images.Images.Clear()
                m_images.ImageSize = New Size(side, side)
                For Each item In m_items
                    ShowImage(item)
                Next
            End If
        End Sub

        ''' <summary>Puts an item's image, fitted and centred, in the list view's image list.</summary>
        Friend Sub ShowImage(item As ListViewDataItem)
            If item.Image Is Nothing Then
                item.Entry.ImageIndex = -1
                Return
            End If
            Dim side = m_images.ImageSize.Width
            Dim canvas As New Bitmap(side, side)
            Using g = Graphics.FromImage(canvas)
                Dim scale = Math.Min(side / item.Image.Width, side / item.Image.Height)
                Dim w = CInt(item.Image.Width * scale), h = CInt(item.Image.Height * scale)
                g.DrawImage(item.Image, (side - w) \ 2, (side - h) \ 2, w, h)
            End Using
            m_images.Images.Add(canvas)
            item.Entry.ImageIndex = m_images.Images.Count - 1
        End Sub

        Friend Sub ClearImages()
            m_images.Images.Clear()
        End Sub

        Public Overrides Sub Refresh()
            MyBase.Refresh()
            m_list.Refresh()
        End Sub

        Protected Overrides Sub OnRightToLeftChanged(e As EventArgs)
            MyBase.OnRightToLeftChanged(e)
            m_list.RightToLeftLayout = RightToLeft = RightToLeft.Yes
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then m_images.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A list view of items with check boxes.</summary>
    Public Class RadCheckedListBox
        Inherits RadListView

        Public Sub New()
            ShowCheckBoxes = True
            ViewType = ListViewType.DetailsView
            ListControl.HeaderStyle = ColumnHeaderStyle.None
            ListControl.Columns.Add(String.Empty, -2)
            AddHandler ListControl.Resize, Sub(s, e) ListControl.Columns(0).Width = ListControl.ClientSize.Width
        End Sub
    End Class

    Public Class RadTreeViewEventArgs
        Inherits EventArgs

        Public Sub New(node As RadTreeNode)
            Me.Node = node
        End Sub

        Public ReadOnly Property Node As RadTreeNode
    End Class

    Public Delegate Sub RadTreeViewEventHandler(sender As Object, e As RadTreeViewEventArgs)

    ''' <summary>A node of a tree view; it stands on a tree node of the hosted tree view.</summary>
    Public Class RadTreeNode
        Friend ReadOnly Entry As New TreeNode()
        Private ReadOnly m_nodes As RadTreeNodeCollection
        Private m_image As Image

        Public Sub New()
            Entry.Tag = Me
            m_nodes = New RadTreeNodeCollection(Me, Entry.Nodes)
        End Sub

        Public Sub New(text As String)
            Me.New()
            Me.Text = text
        End Sub

        Public Property Text As String
            Get
                Return Entry.Text
            End Get
            Set(value As String)
                Entry.Text = value
            End Set
        End Property

        Public Property Name As String
            Get
                Return Entry.Name
            End Get
            Set(value As String)
                Entry.Name = value
            End Set
        End Property

        Public Property Tag As Object

        Public ReadOnly Property Nodes As RadTreeNodeCollection
            Get
                Return m_nodes
            End Get
        End Property

        Public ReadOnly Property Parent As RadTreeNode
            Get
                Return If(Entry.Parent Is Nothing, Nothing, DirectCast(Entry.Parent.Tag, RadTreeNode))
            End Get
        End Property

        Public ReadOnly Property TreeView As RadTreeView
            Get
                Return If(Entry.TreeView Is Nothing, Nothing, TryCast(Entry.TreeView.Parent, RadTreeView))
            End Get
        End Property

        Public Property Expanded As Boolean
            Get
                Return Entry.IsExpanded
            End Get
            Set(value As Boolean)
                If value Then Entry.Expand() Else Entry.Collapse()
            End Set
        End Property
    End Class

    ''' <summary>The child nodes of a node or of a tree view, kept in step with the hosted tree nodes.</summary>
    Public Class RadTreeNodeCollection
        Inherits Collection(Of RadTreeNode)

        Private ReadOnly m_entries As TreeNodeCollection
        Private ReadOnly m_owner As RadTreeNode

        Friend Sub New(owner As RadTreeNode, entries As TreeNodeCollection)
            m_owner = owner
            m_entries = entries
        End Sub

        Public Overloads Function Add(text As String) As RadTreeNode
            Dim node As New RadTreeNode(text)
            Add(node)
            Return node
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As RadTreeNode)
            MyBase.InsertItem(index, item)
            m_entries.Insert(index, item.Entry)
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As RadTreeNode)
            MyBase.SetItem(index, item)
            m_entries(index) = item.Entry
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            m_entries.RemoveAt(index)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            m_entries.Clear()
        End Sub
    End Class

    Public Class RadTreeViewElement
        Inherits LightVisualElement
    End Class

    ''' <summary>A tree of nodes on a hosted tree view.</summary>
    Public Class RadTreeView
        Inherits RadControl

        Private ReadOnly m_tree As New TreeView() With {.Dock = DockStyle.Fill, .HideSelection = False, .BorderStyle = BorderStyle.None}
        Private ReadOnly m_nodes As RadTreeNodeCollection
        Private m_element As RadTreeViewElement

        Public Event NodeMouseDoubleClick As RadTreeViewEventHandler

        Public Sub New()
            m_nodes = New RadTreeNodeCollection(Nothing, m_tree.Nodes)
            Controls.Add(m_tree)
            AddHandler m_tree.NodeMouseDoubleClick, Sub(s, e) RaiseEvent NodeMouseDoubleClick(Me, New RadTreeViewEventArgs(NodeOf(e.Node)))
            AddHandler m_tree.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler m_tree.KeyUp, Sub(s, e) OnKeyUp(e)
        End Sub

        Protected Overrides Sub CreateChildItems(parent As RadElement)
            m_element = New RadTreeViewElement()
            parent.Children.Add(m_element)
        End Sub

        Private Shared Function NodeOf(entry As TreeNode) As RadTreeNode
            Return If(entry Is Nothing, Nothing, TryCast(entry.Tag, RadTreeNode))
        End Function

        Public ReadOnly Property TreeViewElement As RadTreeViewElement
            Get
                Return m_element
            End Get
        End Property

        Public ReadOnly Property Nodes As RadTreeNodeCollection
            Get
                Return m_nodes
            End Get
        End Property

        Public Property SelectedNode As RadTreeNode
            Get
                Return NodeOf(m_tree.SelectedNode)
            End Get
            Set(value As RadTreeNode)
                m_tree.SelectedNode = If(value Is Nothing, Nothing, value.Entry)
            End Set
        End Property

        Public Property ItemHeight As Integer
            Get
                Return m_tree.ItemHeight
            End Get
            Set(value As Integer)
                m_tree.ItemHeight = value
            End Set
        End Property

        Public Property LineColor As Color
            Get
                Return m_tree.LineColor
            End Get
            Set(value As Color)
                m_tree.LineColor = value
            End Set
        End Property

        ''' <summary>
        ''' LineStyle and SpacingBetweenNodes are only stored and never passed to the hosted tree
        ''' view, unlike Telerik, which draws its connecting lines in the chosen style and spaces
        ''' the nodes by the given amount.
        ''' </summary>
        Public Property LineStyle As TreeLineStyle
        Public Property SpacingBetweenNodes As Integer

        Public Sub BeginUpdate()
            m_tree.BeginUpdate()
        End Sub

        Public Sub EndUpdate()
            m_tree.EndUpdate()
        End Sub

        ''' <summary>Expands every node; the tree keeps its place and selection (Mono's scrolls to the last node).</summary>
        Public Sub ExpandAll()
            Dim top = If(m_tree.TopNode, If(m_tree.Nodes.Count > 0, m_tree.Nodes(0), Nothing))
            Dim selected = m_tree.SelectedNode
            m_tree.ExpandAll()
            If top IsNot Nothing Then m_tree.TopNode = top
            m_tree.SelectedNode = selected
        End Sub

        Public Sub CollapseAll()
            m_tree.CollapseAll()
        End Sub
    End Class

    ''' <summary>A slider on a hosted track bar; the value moves in whole steps between Minimum and Maximum.</summary>
    Public Class RadTrackBar
        Inherits RadControl

        Private ReadOnly m_bar As New TrackBar() With {.Dock = DockStyle.Fill, .AutoSize = False, .TickStyle = TickStyle.None}

        Public Event ValueChanged As EventHandler

        Public Sub New()
            Controls.Add(m_bar)
            AddHandler m_bar.ValueChanged, Sub(s, e) RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        Public Property Minimum As Single
            Get
                Return m_bar.Minimum
            End Get
            Set(value As Single)
                m_bar.Minimum = CInt(value)
            End Set
        End Property

        Public Property Maximum As Single
            Get
                Return m_bar.Maximum
            End Get
            Set(value As Single)
                m_bar.Maximum = CInt(value)
            End Set
        End Property

        Public Property Value As Single
            Get
                Return m_bar.Value
            End Get
            Set(value As Single)
                m_bar.Value = Math.Max(m_bar.Minimum, Math.Min(m_bar.Maximum, CInt(value)))
            End Set
        End Property

        Public Property TickStyle As TickStyles
            Get
                Return CType(m_bar.TickStyle, TickStyles)
            End Get
            Set(value As TickStyles)
                m_bar.TickStyle = CType(value, TickStyle)
            End Set
        End Property

        ''' <summary>
        ''' ThumbSize is only stored and the hosted track bar keeps its own thumb, unlike Telerik,
        ''' where it sets the size of the thumb.
        ''' </summary>
        Public Property ThumbSize As Size
    End Class

    ''' <summary>A month calendar on a hosted month calendar.</summary>
    Public Class RadCalendar
        Inherits RadControl

        Private ReadOnly m_calendar As New MonthCalendar() With {.Dock = DockStyle.Fill, .MaxSelectionCount = 1}

        Public Sub New()
            Controls.Add(m_calendar)
        End Sub

        ''' <summary>With several views the calendar shows more months side by side.</summary>
        Public Property AllowMultipleView As Boolean
            Get
                Return m_calendar.CalendarDimensions.Width > 1
            End Get
            Set(value As Boolean)
                m_calendar.CalendarDimensions = If(value, New Size(2, 1), New Size(1, 1))
            End Set
        End Property

        Public Property ZoomFactor As Single = 1.0!
    End Class

End Namespace
