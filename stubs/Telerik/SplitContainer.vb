' Stand-in for Telerik UI for WinForms (which can't be had here): split panels and the split container
' that lays them out side by side (or one above the other) with splitters the user drags.
Imports System.Collections.ObjectModel
Imports Telerik.WinControls.Primitives
Imports Telerik.WinControls.UI.Docking

Namespace Telerik.WinControls.UI

    ''' <summary>How a split panel is sized in its container.</summary>
    Public Class SplitPanelSizeInfo
        Private ReadOnly m_owner As SplitPanel
        Private m_sizeMode As SplitPanelSizeMode = SplitPanelSizeMode.Auto
        Private m_absoluteSize As New Size(200, 200)
        Private m_relativeRatio As SizeF
        Private m_minimumSize As Size
        Private m_maximumSize As Size

        Friend Sub New(owner As SplitPanel)
            m_owner = owner
        End Sub

        Public Property SizeMode As SplitPanelSizeMode
            Get
                Return m_sizeMode
            End Get
            Set(value As SplitPanelSizeMode)
                m_sizeMode = value
                m_owner.OnSizeInfoChanged()
            End Set
        End Property

        Public Property AbsoluteSize As Size
            Get
                Return m_absoluteSize
            End Get
            Set(value As Size)
                m_absoluteSize = value
                m_owner.OnSizeInfoChanged()
            End Set
        End Property

        ''' <summary>The part of the container's length the panel takes in Relative mode (0 keeps its absolute size).</summary>
        Public Property RelativeRatio As SizeF
            Get
                Return m_relativeRatio
            End Get
            Set(value As SizeF)
                m_relativeRatio = value
                m_owner.OnSizeInfoChanged()
            End Set
        End Property

        Public Property MinimumSize As Size
            Get
                Return m_minimumSize
            End Get
            Set(value As Size)
                m_minimumSize = value
                m_owner.OnSizeInfoChanged()
            End Set
        End Property

        ''' <summary>The largest size (0 means no limit).</summary>
        Public Property MaximumSize As Size
            Get
                Return m_maximumSize
            End Get
            Set(value As Size)
                m_maximumSize = value
                m_owner.OnSizeInfoChanged()
            End Set
        End Property

        ''' <summary>
        ''' This stub only stores SplitterCorrection, and nothing here reads or changes it. Dragging
        ''' a splitter instead rewrites AbsoluteSize or RelativeRatio, and can switch an Auto or
        ''' Fill panel to Absolute. In Telerik, dragging next to an auto-sized panel is recorded in
        ''' SplitterCorrection and applied at layout.
        ''' </summary>
        Public Property SplitterCorrection As Size
    End Class

    ''' <summary>The element of a split panel: a fill (child 0) and a border (child 1).</summary>
    Public Class SplitPanelElement
        Inherits VisualElement

        Private ReadOnly m_fill As New FillPrimitive()
        Private ReadOnly m_border As New BorderPrimitive() With {.BoxStyle = BorderBoxStyle.FourBorders, .Visibility = ElementVisibility.Collapsed}

        Public Sub New()
            Children.Add(m_fill)
            Children.Add(m_border)
            m_border.LeftColor = Color.FromArgb(190, 190, 190)
            m_border.TopColor = m_border.LeftColor
            m_border.RightColor = m_border.LeftColor
            m_border.BottomColor = m_border.LeftColor
        End Sub

        Public ReadOnly Property Fill As FillPrimitive
            Get
                Return m_fill
            End Get
        End Property

        Public ReadOnly Property Border As BorderPrimitive
            Get
                Return m_border
            End Get
        End Property
    End Class

    ''' <summary>A panel of a split container; its SizeInfo says how much room it takes.</summary>
    Public Class SplitPanel
        Inherits RadControl

        Private m_element As SplitPanelElement
        Private m_sizeInfo As SplitPanelSizeInfo

        Protected Overrides Sub CreateChildItems(parent As RadElement)
            m_element = New SplitPanelElement()
            parent.Children.Add(m_element)
        End Sub

        Public ReadOnly Property SplitPanelElement As SplitPanelElement
            Get
                Return m_element
            End Get
        End Property

        Public ReadOnly Property SizeInfo As SplitPanelSizeInfo
            Get
                If m_sizeInfo Is Nothing Then m_sizeInfo = New SplitPanelSizeInfo(Me)
                Return m_sizeInfo
            End Get
        End Property

        ''' <summary>The container that lays this panel out.</summary>
        Public ReadOnly Property SplitContainer As RadSplitContainer
            Get
                Return TryCast(Parent, RadSplitContainer)
            End Get
        End Property

        Friend Sub OnSizeInfoChanged()
            If Parent IsNot Nothing Then Parent.PerformLayout()
        End Sub

        ''' <summary>Whether the panel is meant to show, even while its form is not shown yet.</summary>
        Friend ReadOnly Property IsShown As Boolean = True

        Protected Overrides Sub SetVisibleCore(value As Boolean)
            _IsShown = value
            MyBase.SetVisibleCore(value)
            If Parent IsNot Nothing Then Parent.PerformLayout()
        End Sub
    End Class

    ''' <summary>The bar between two panels of a split container; dragging it moves the border between them.</summary>
    Public Class SplitterElement
        Inherits VisualElement

        Public Property CaptureOnMouseDown As Boolean

        ''' <summary>Painted where the container placed it, not across the area given.</summary>
        Protected Friend Overrides Sub PaintElement(g As Graphics, area As Rectangle)
            If BackColor.IsEmpty OrElse Bounds.IsEmpty Then Return
            Using brush As New SolidBrush(BackColor)
                g.FillRectangle(brush, Bounds)
            End Using
        End Sub
    End Class

    ''' <summary>
    ''' Lays its split panels out in the order they were added, side by side (Vertical orientation,
    ''' the default) or one above the other, with a splitter between each two.
    ''' </summary>
    Public Class RadSplitContainer
        Inherits SplitPanel

        Private ReadOnly m_panels As New List(Of SplitPanel)
        Private ReadOnly m_splitters As New List(Of SplitterElement)
        Private m_splitterWidth As Integer = 4
        Private m_orientation As Orientation = Orientation.Vertical
        Private m_drag As Integer = -1
        Private m_dragStart As Point
        Private m_dragSize As Integer
        Private m_dragPanel As SplitPanel
        Private m_dragSign As Integer

        Public Property SplitterWidth As Integer
            Get
                Return m_splitterWidth
            End Get
            Set(value As Integer)
                m_splitterWidth = value
                PerformLayout()
            End Set
        End Property

        ''' <summary>Vertical: the splitters are vertical and the panels side by side.</summary>
        Public Property Orientation As Orientation
            Get
                Return m_orientation
            End Get
            Set(value As Orientation)
                m_orientation = value
                PerformLayout()
            End Set
        End Property

        Public Property HorizontalResizeCursor As Cursor = Cursors.HSplit
        Public Property VerticalResizeCursor As Cursor = Cursors.VSplit

        Public ReadOnly Property SplitPanels As ReadOnlyCollection(Of SplitPanel)
            Get
                Return m_panels.AsReadOnly()
            End Get
        End Property

        Public ReadOnly Property Splitters As ReadOnlyCollection(Of SplitterElement)
            Get
                Return m_splitters.AsReadOnly()
            End Get
        End Property

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim panel = TryCast(e.Control, SplitPanel)
            If panel IsNot Nothing AndAlso Not m_panels.Contains(panel) Then
                m_panels.Add(panel)
                SyncSplitters()
            End If
        End Sub

        Protected Overrides Sub OnControlRemoved(e As ControlEventArgs)
            MyBase.OnControlRemoved(e)
            If m_panels.Remove(TryCast(e.Control, SplitPanel)) Then SyncSplitters()
        End Sub

        Private Sub SyncSplitters()
            While m_splitters.Count < m_panels.Count - 1
                Dim splitter As New SplitterElement()
                m_splitters.Add(splitter)
                RootElement.Children.Add(splitter)
            End While
            While m_splitters.Count > Math.Max(0, m_panels.Count - 1)
                RootElement.Children.Remove(m_splitters(m_splitters.Count - 1))
                m_splitters.RemoveAt(m_splitters.Count - 1)
            End While
            PerformLayout()
        End Sub

        ''' <summary>The area the panels share.</summary>
        Protected Overridable Function GetPanelsArea() As Rectangle
            Return ElementLayout.Deflate(ClientRectangle, Padding)
        End Function

        ''' <summary>True for a panel that is shown over the others instead of taking room.</summary>
        Protected Friend Overridable Function IsOverlay(panel As SplitPanel) As Boolean
            Return False
        End Function

        Private ReadOnly Property SideBySide As Boolean
            Get
                Return m_orientation = Orientation.Vertical
            End Get
        End Property

        Private Function Length(size As Size) As Integer
            Return If(SideBySide, size.Width, size.Height)
        End Function

        Private Function IsFlexible(panel As SplitPanel) As Boolean
            Dim info = panel.SizeInfo
            Select Case info.SizeMode
                Case SplitPanelSizeMode.Absolute
                    Return False
                Case SplitPanelSizeMode.Relative
                    Return False
                Case Else
                    Return True
            End Select
        End Function

        Protected Overrides Sub OnLayout(levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            Dim area = GetPanelsArea()
            Dim shown = m_panels.Where(Function(p) p.IsShown AndAlso Not IsOverlay(p)).ToList()
            For Each splitter In m_splitters
                splitter.Bounds = Rectangle.Empty
            Next
            If shown.Count = 0 Then Return
            Dim total = Math.Max(0, Length(area.Size) - m_splitterWidth * (shown.Count - 1))
            Dim sizes(shown.Count - 1) As Integer
            Dim flexible = shown.Select(Function(p) IsFlexible(p)).ToArray()
            For i = 0 To shown.Count - 1
                Dim info = shown(i).SizeInfo
                If flexible(i) Then Continue For
                If info.SizeMode = SplitPanelSizeMode.Relative AndAlso If(SideBySide, info.RelativeRatio.Width, info.RelativeRatio.Height) > 0 Then
                    sizes(i) = CInt(total * If(SideBySide, info.RelativeRatio.Width, info.RelativeRatio.Height))
                Else
                    sizes(i) = Length(info.AbsoluteSize)
                End If
            Next
            Dim flexCount = flexible.Count(Function(f) f)
            Dim rest = total - sizes.Sum()
            ' Without a flexible panel the document container takes what is left.
            Dim main = shown.FindIndex(Function(p) TypeOf p Is DocumentContainer)
            If flexCount > 0 Then
                For i = 0 To shown.Count - 1
                    If flexible(i) Then sizes(i) = Math.Max(0, rest \ flexCount)
                Next
            ElseIf main >= 0 Then
                sizes(main) = Math.Max(0, sizes(main) + rest)
            ElseIf sizes.Sum() > 0 Then
                Dim sum = sizes.Sum()
                For i = 0 To shown.Count - 1
                    sizes(i) = CInt(CLng(sizes(i)) * total \ sum)
                Next
            End If
            For i = 0 To shown.Count - 1
                Dim info = shown(i).SizeInfo
                sizes(i) = Math.Max(sizes(i), Length(info.MinimumSize))
                If Length(info.MaximumSize) > 0 Then sizes(i) = Math.Min(sizes(i), Length(info.MaximumSize))
            Next
            ' What the limits left over goes to the first flexible panel or the document container
            ' that has no largest size, or else the last one.
            Dim taker = shown.Count - 1
            For i = shown.Count - 1 To 0 Step -1
                If Length(shown(i).SizeInfo.MaximumSize) = 0 AndAlso (flexible(i) OrElse i = main) Then taker = i
            Next
            sizes(taker) = Math.Max(0, sizes(taker) + total - sizes.Sum())
            Dim pos = If(SideBySide, area.Left, area.Top)
            For i = 0 To shown.Count - 1
                If SideBySide Then
                    shown(i).Bounds = New Rectangle(pos, area.Top, sizes(i), area.Height)
                Else
                    shown(i).Bounds = New Rectangle(area.Left, pos, area.Width, sizes(i))
                End If
                pos += sizes(i)
                If i < shown.Count - 1 Then
                    m_splitters(i).Bounds = If(SideBySide, New Rectangle(pos, area.Top, m_splitterWidth, area.Height),
                                                           New Rectangle(area.Left, pos, area.Width, m_splitterWidth))
                    pos += m_splitterWidth
                End If
            Next
            For Each panel In m_panels
                If panel.IsShown AndAlso IsOverlay(panel) Then
                    Dim size = Math.Max(Length(panel.SizeInfo.AbsoluteSize), 60)
                    panel.Bounds = If(SideBySide, New Rectangle(If(panel.Left + panel.Width \ 2 < area.Left + area.Width \ 2, area.Left, area.Right - size), area.Top, size, area.Height),
                                                  New Rectangle(area.Left, area.Top, area.Width, size))
                    panel.BringToFront()
                End If
            Next
            Invalidate()
        End Sub

        Private Function SplitterAt(point As Point) As Integer
            For i = 0 To m_splitters.Count - 1
                If m_splitters(i).Bounds.Contains(point) Then Return i
            Next
            Return -1
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Dim index = SplitterAt(e.Location)
            If index < 0 OrElse e.Button <> MouseButtons.Left Then Return
            Dim shown = m_panels.Where(Function(p) p.IsShown AndAlso Not IsOverlay(p)).ToList()
            If index + 1 >= shown.Count Then Return
            ' The panel before the splitter grows as it moves on, unless it takes what is left;
            ' then the panel after it shrinks.
            Dim before = shown(index)
            Dim after = shown(index + 1)
            If (IsFlexible(before) OrElse TypeOf before Is DocumentContainer) AndAlso Not IsFlexible(after) Then
                m_dragPanel = after
                m_dragSign = -1
            Else
                m_dragPanel = before
                m_dragSign = 1
            End If
            m_drag = index
            m_dragStart = e.Location
            m_dragSize = Length(m_dragPanel.Size)
            If m_splitters(index).CaptureOnMouseDown Then Capture = True
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If m_drag >= 0 Then
                Dim delta = If(SideBySide, e.X - m_dragStart.X, e.Y - m_dragStart.Y) * m_dragSign
                Dim info = m_dragPanel.SizeInfo
                Dim newSize = Math.Max(m_dragSize + delta, Math.Max(Length(info.MinimumSize), 20))
                If Length(info.MaximumSize) > 0 Then newSize = Math.Min(newSize, Length(info.MaximumSize))
                Dim total = Math.Max(1, Length(GetPanelsArea().Size))
                If info.SizeMode = SplitPanelSizeMode.Relative Then
                    info.RelativeRatio = If(SideBySide, New SizeF(CSng(newSize / total), info.RelativeRatio.Height), New SizeF(info.RelativeRatio.Width, CSng(newSize / total)))
                Else
                    If IsFlexible(m_dragPanel) Then info.SizeMode = SplitPanelSizeMode.Absolute
                    info.AbsoluteSize = If(SideBySide, New Size(newSize, info.AbsoluteSize.Height), New Size(info.AbsoluteSize.Width, newSize))
                End If
            ElseIf SplitterAt(e.Location) >= 0 Then
                Cursor = If(SideBySide, VerticalResizeCursor, HorizontalResizeCursor)
            Else
                Cursor = Cursors.Default
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            m_drag = -1
            m_dragPanel = Nothing
            Capture = False
        End Sub
    End Class

End Namespace

Namespace Telerik.WinControls.UI.Docking

    Public Enum SplitPanelSizeMode
        Auto
        Absolute
        Relative
        Fill
    End Enum

End Namespace
