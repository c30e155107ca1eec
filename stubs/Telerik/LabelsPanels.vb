' Stand-in for Telerik UI for WinForms (which can't be had here): labels, panels and the collapsible panel.
Imports Telerik.WinControls.Primitives

Namespace Telerik.WinControls.UI

    ''' <summary>The element of a label: draws its image and text.</summary>
    Public Class RadLabelElement
        Inherits LightVisualElement

        Public Sub New()
            DrawFill = True
        End Sub

        Public Function GetPreferredSize() As Size
            Dim content = ContentPainter.MeasureContent(Nothing, Image, Text, Font, TextImageRelation)
            Return New Size(content.Width + Padding.Horizontal + 2, content.Height + Padding.Vertical)
        End Function
    End Class

    ''' <summary>A label: the label element is child 0 of the root. Auto-sized to its content unless AutoSize is off.</summary>
    Public Class RadLabel
        Inherits RadControl

        Private m_element As RadLabelElement

        Public Sub New()
            AutoSize = True
            SetStyle(ControlStyles.Selectable, False)
        End Sub

        Protected Overrides Sub CreateChildItems(parent As RadElement)
            m_element = New RadLabelElement()
            parent.Children.Add(m_element)
        End Sub

        Public ReadOnly Property LabelElement As RadLabelElement
            Get
                Return m_element
            End Get
        End Property

        Public Overrides Property Text As String
            Get
                Return m_element.Text
            End Get
            Set(value As String)
                m_element.Text = value
                MyBase.Text = value
                AdjustSize()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return m_element.Image
            End Get
            Set(value As Image)
                m_element.Image = value
                AdjustSize()
            End Set
        End Property

        Public Property ImageAlignment As ContentAlignment
            Get
                Return m_element.ImageAlignment
            End Get
            Set(value As ContentAlignment)
                m_element.ImageAlignment = value
            End Set
        End Property

        Public Property TextAlignment As ContentAlignment
            Get
                Return m_element.TextAlignment
            End Get
            Set(value As ContentAlignment)
                m_element.TextAlignment = value
            End Set
        End Property

        Public Property TextImageRelation As TextImageRelation
            Get
                Return m_element.TextImageRelation
            End Get
            Set(value As TextImageRelation)
                m_element.TextImageRelation = value
                AdjustSize()
            End Set
        End Property

        Public Property TextWrap As Boolean
            Get
                Return m_element.TextWrap
            End Get
            Set(value As Boolean)
                m_element.TextWrap = value
            End Set
        End Property

        Public Overrides Function GetPreferredSize(proposedSize As Size) As Size
            Dim size = m_element.GetPreferredSize()
            Return New Size(size.Width + Padding.Horizontal, size.Height + Padding.Vertical)
        End Function

        Protected Sub AdjustSize()
            If AutoSize AndAlso Dock = DockStyle.None AndAlso m_element IsNot Nothing Then
                Size = GetPreferredSize(Size.Empty)
            End If
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            AdjustSize()
        End Sub

        Protected Overrides Sub OnAutoSizeChanged(e As EventArgs)
            MyBase.OnAutoSizeChanged(e)
            AdjustSize()
        End Sub
    End Class

    ''' <summary>The element of a panel. Children: (0) FillPrimitive, (1) BorderPrimitive, (2) TextPrimitive.</summary>
    Public Class RadPanelElement
        Inherits VisualElement

        Private ReadOnly m_fill As New FillPrimitive()
        Private ReadOnly m_border As New BorderPrimitive()
        Private ReadOnly m_text As New TextPrimitive()

        Public Sub New()
            Children.Add(m_fill)
            Children.Add(m_border)
            Children.Add(m_text)
        End Sub

        Public ReadOnly Property PanelBorder As BorderPrimitive
            Get
                Return m_border
            End Get
        End Property

        Public ReadOnly Property PanelText As TextPrimitive
            Get
                Return m_text
            End Get
        End Property

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            If m_fill.Visibility = ElementVisibility.Visible Then m_fill.PaintElement(g, bounds)
            Dim inner = ContentPainter.Deflate(bounds, Padding)
            If m_text.Visibility = ElementVisibility.Visible Then m_text.PaintElement(g, ContentPainter.Deflate(inner, m_text.Margin))
            If m_border.Visibility = ElementVisibility.Visible Then m_border.PaintElement(g, bounds)
        End Sub
    End Class

    ''' <summary>A container control with a fill, a border and an optional text, drawn by its panel element.</summary>
    Public Class RadPanel
        Inherits RadControl

        Private m_element As RadPanelElement

        Public Sub New()
            SetStyle(ControlStyles.ContainerControl, True)
            SetStyle(ControlStyles.Selectable, False)
        End Sub

        Protected Overrides Sub CreateChildItems(parent As RadElement)
            m_element = New RadPanelElement()
            parent.Children.Add(m_element)
        End Sub

        Public ReadOnly Property PanelElement As RadPanelElement
            Get
                Return m_element
            End Get
        End Property

        Public Overrides Property Text As String
            Get
                Return m_element.PanelText.Text
            End Get
            Set(value As String)
                m_element.PanelText.Text = value
                MyBase.Text = value
            End Set
        End Property

        Public Property TextAlignment As ContentAlignment
            Get
                Return m_element.PanelText.Alignment
            End Get
            Set(value As ContentAlignment)
                m_element.PanelText.Alignment = value
                Invalidate()
            End Set
        End Property
    End Class

    ''' <summary>The element of a collapsible panel: its header (text and arrow) and its expanded state.</summary>
    Public Class RadCollapsiblePanelElement
        Inherits VisualElement

        Private ReadOnly m_owner As RadCollapsiblePanel

        Friend Sub New(owner As RadCollapsiblePanel)
            m_owner = owner
        End Sub

        Public Property HeaderText As String = String.Empty

        Public Property IsExpanded As Boolean
            Get
                Return m_owner.IsExpanded
            End Get
            Set(value As Boolean)
                m_owner.IsExpanded = value
            End Set
        End Property

        Public Sub Expand()
            IsExpanded = True
        End Sub

        Public Sub Collapse()
            IsExpanded = False
        End Sub

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            Dim header = New Rectangle(bounds.Left, bounds.Top, bounds.Width, RadCollapsiblePanel.HeaderHeight)
            Dim arrow = New Rectangle(header.Left + 4, header.Top + (header.Height - 8) \ 2, 8, 8)
            Dim points As Point()
            If IsExpanded Then
                points = {New Point(arrow.Left, arrow.Top + 2), New Point(arrow.Right, arrow.Top + 2), New Point(arrow.Left + 4, arrow.Bottom - 1)}
            Else
                points = {New Point(arrow.Left + 2, arrow.Top), New Point(arrow.Right - 1, arrow.Top + 4), New Point(arrow.Left + 2, arrow.Bottom)}
            End If
            Using brush As New SolidBrush(ForeColor)
                g.FillPolygon(brush, points)
            End Using
            Dim textRect = Rectangle.FromLTRB(arrow.Right + 6, header.Top, header.Right, header.Bottom)
            TextRenderer.DrawText(g, HeaderText, Font, textRect, ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            Using pen As New Pen(SystemColors.ControlDark)
                g.DrawLine(pen, header.Left, header.Bottom - 1, header.Right, header.Bottom - 1)
            End Using
        End Sub
    End Class

    ''' <summary>
    ''' A panel with a header that expands and collapses it. The controls go in PanelContainer,
    ''' which sits in ControlsContainer below the header. Collapsed, the panel keeps only its
    ''' header height; OwnerBoundsCache holds the expanded bounds.
    ''' </summary>
    Public Class RadCollapsiblePanel
        Inherits RadControl

        Friend Const HeaderHeight As Integer = 23

        Private m_element As RadCollapsiblePanelElement
        Private ReadOnly m_controlsContainer As New Panel()
        Private ReadOnly m_panelContainer As New Panel()
        Private m_expanded As Boolean = True

        Public Sub New()
            m_controlsContainer.Dock = DockStyle.Fill
            m_panelContainer.Dock = DockStyle.Fill
            m_controlsContainer.Controls.Add(m_panelContainer)
            Controls.Add(m_controlsContainer)
            Padding = New Padding(0, HeaderHeight, 0, 0)
        End Sub

        Protected Overrides Sub CreateChildItems(parent As RadElement)
            m_element = New RadCollapsiblePanelElement(Me)
            parent.Children.Add(m_element)
        End Sub

        Public ReadOnly Property ControlsContainer As Panel
            Get
                Return m_controlsContainer
            End Get
        End Property

        Public ReadOnly Property PanelContainer As Panel
            Get
                Return m_panelContainer
            End Get
        End Property

        Public Property OwnerBoundsCache As Rectangle

        Public Property HeaderText As String
            Get
                Return m_element.HeaderText
            End Get
            Set(value As String)
                m_element.HeaderText = If(value, String.Empty)
                Invalidate()
            End Set
        End Property

        Public Property IsExpanded As Boolean
            Get
                Return m_expanded
            End Get
            Set(value As Boolean)
                ' Changing the state here only resizes the panel and hides or shows
                ' ControlsContainer at once, and it raises no events. Telerik's
                ' RadCollapsiblePanel raises Expanding and Collapsing events, which a handler can
                ' cancel, and Expanded and Collapsed events, and it can animate the change. This
                ' stub does none of this, so handlers attached to those events never run here.
                If value = m_expanded Then Return
                m_expanded = value
                If value Then
                    If OwnerBoundsCache.Height > HeaderHeight Then Height = OwnerBoundsCache.Height
                    m_controlsContainer.Visible = True
                Else
                    OwnerBoundsCache = Bounds
                    m_controlsContainer.Visible = False
                    Height = HeaderHeight
                End If
                Invalidate()
            End Set
        End Property

        Public Sub Expand()
            IsExpanded = True
        End Sub

        Public Sub Collapse()
            IsExpanded = False
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Button = MouseButtons.Left AndAlso e.Y < HeaderHeight Then IsExpanded = Not IsExpanded
        End Sub
    End Class

End Namespace
