' Stand-in for Telerik UI for WinForms (which can't be had here): the command bar, a tool bar of
' rows of strips of items (buttons, toggle buttons, drop-down buttons, drop-down lists, separators).
' Tree: RadCommandBar > RadCommandBarElement > rows > strips; a strip's children are its grip (0),
' the panel of its items (1) and its overflow button (2).
Imports Telerik.WinControls.Enumerations

Namespace Telerik.WinControls.UI

    ''' <summary>A tool bar control: rows of strips of command items, stacked from the top.</summary>
    Public Class RadCommandBar
        Inherits RadControl

        Private m_element As RadCommandBarElement

        Protected Overrides Sub CreateChildItems(parent As RadElement)
            m_element = New RadCommandBarElement()
            parent.Children.Add(m_element)
        End Sub

        Public ReadOnly Property CommandBarElement As RadCommandBarElement
            Get
                Return m_element
            End Get
        End Property

        Public ReadOnly Property Rows As RadElementHostCollection(Of CommandBarRowElement)
            Get
                Return m_element.Rows
            End Get
        End Property

        ''' <summary>The menu a right click shows: one entry per strip, to show or hide it.</summary>
        Public ReadOnly Property CustomizeContextMenu As New RadDropDownMenu()

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If e.Button <> MouseButtons.Right Then Return
            CustomizeContextMenu.Items.Clear()
            For Each row In Rows
                For Each strip In row.Strips
                    Dim target = strip
                    Dim entry As New RadMenuItem(If(String.IsNullOrEmpty(strip.DisplayName), strip.Name, strip.DisplayName)) With {
                        .IsChecked = strip.Visibility = ElementVisibility.Visible}
                    AddHandler entry.Click, Sub() target.Visibility = If(target.Visibility = ElementVisibility.Visible, ElementVisibility.Collapsed, ElementVisibility.Visible)
                    CustomizeContextMenu.Items.Add(entry)
                Next
            Next
            CustomizeContextMenu.Show(Me, e.Location)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then CustomizeContextMenu.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary>The height of the rows: a docked bar is as high as its rows need.</summary>
        Public Function GetRowsHeight() As Integer
            Return m_element.GetDesiredHeight() + Padding.Vertical
        End Function

        Protected Overrides Sub OnLayout(levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            If Dock = DockStyle.Top OrElse Dock = DockStyle.Bottom Then
                Dim height = GetRowsHeight()
                If height > 0 AndAlso height <> Me.Height Then Me.Height = height
            End If
        End Sub
    End Class

    ''' <summary>The element of a command bar that holds its rows.</summary>
    Public Class RadCommandBarElement
        Inherits LightVisualElement

        Private ReadOnly m_rows As RadElementHostCollection(Of CommandBarRowElement)

        Public Sub New()
            m_rows = New RadElementHostCollection(Of CommandBarRowElement)(Me)
        End Sub

        Public ReadOnly Property Rows As RadElementHostCollection(Of CommandBarRowElement)
            Get
                Return m_rows
            End Get
        End Property

        Friend Function GetDesiredHeight() As Integer
            Dim height = 0
            For Each row In m_rows
                If row.Visibility <> ElementVisibility.Collapsed Then height += row.GetDesiredHeight() + row.Margin.Vertical
            Next
            Return height + Padding.Vertical
        End Function

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            If Not BackColor.IsEmpty Then
                Using brush As New SolidBrush(BackColor)
                    g.FillRectangle(brush, bounds)
                End Using
            End If
            Dim inner = ElementLayout.Deflate(bounds, Padding)
            Dim y = inner.Top
            For Each row In m_rows
                If row.Visibility = ElementVisibility.Collapsed Then
                    row.Bounds = Rectangle.Empty
                    Continue For
                End If
                Dim h = row.GetDesiredHeight()
                ElementLayout.PaintChild(row, g, New Rectangle(inner.Left + row.Margin.Left, y + row.Margin.Top, inner.Width - row.Margin.Horizontal, h))
                y += h + row.Margin.Vertical
            Next
        End Sub
    End Class

    ''' <summary>One row of a command bar: its strips side by side.</summary>
    Public Class CommandBarRowElement
        Inherits LightVisualElement

        Private ReadOnly m_strips As RadElementHostCollection(Of CommandBarStripElement)

        Public Sub New()
            m_strips = New RadElementHostCollection(Of CommandBarStripElement)(Me)
            MinSize = New Size(25, 25)
        End Sub

        Public ReadOnly Property Strips As RadElementHostCollection(Of CommandBarStripElement)
            Get
                Return m_strips
            End Get
        End Property

        Friend Function GetDesiredHeight() As Integer
            Dim height = 0
            For Each strip In m_strips
                If strip.Visibility <> ElementVisibility.Collapsed Then
                    height = Math.Max(height, strip.GetDesiredSize().Height + strip.Margin.Vertical)
                End If
            Next
            Return ElementLayout.Clamp(New Size(0, height + Padding.Vertical), MinSize, MaxSize).Height
        End Function

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            Dim inner = ElementLayout.Deflate(bounds, Padding)
            Dim shown = m_strips.Where(Function(s) s.Visibility <> ElementVisibility.Collapsed).ToList()
            Dim widths = shown.Select(Function(s) s.GetDesiredSize().Width + s.Margin.Horizontal).ToList()
            Dim stretchers = shown.Where(Function(s) s.StretchHorizontally).Count()
            Dim extra = inner.Width - widths.Sum()
            Dim x = inner.Left
            For i = 0 To shown.Count - 1
                Dim strip = shown(i)
                Dim w = widths(i)
                If extra > 0 AndAlso strip.StretchHorizontally Then w += extra \ stretchers
                w = Math.Min(w, inner.Right - x)
                ElementLayout.PaintChild(strip, g, New Rectangle(x + strip.Margin.Left, inner.Top + strip.Margin.Top,
                                                                 Math.Max(0, w - strip.Margin.Horizontal), inner.Height - strip.Margin.Vertical))
                x += w
            Next
            For Each strip In m_strips
                If strip.Visibility = ElementVisibility.Collapsed Then strip.Bounds = Rectangle.Empty
            Next
            If DrawBorder Then
                Using pen As New Pen(BorderColor)
                    g.DrawRectangle(pen, bounds.Left, bounds.Top, bounds.Width - 1, bounds.Height - 1)
                End Using
            End If
        End Sub
    End Class

    ''' <summary>A strip of items: a grip to drag it by, its items and a button for those that don't fit.</summary>
    Public Class CommandBarStripElement
        Inherits LightVisualElement

        Private ReadOnly m_grip As New RadCommandBarGrip()
        Private ReadOnly m_panel As New RadElement()
        Private ReadOnly m_overflow As New RadCommandBarOverflowButton()
        Private ReadOnly m_items As RadElementHostCollection(Of RadCommandBarBaseItem)

        Public Sub New()
            Children.Add(m_grip)
            Children.Add(m_panel)
            Children.Add(m_overflow)
            m_items = New RadElementHostCollection(Of RadCommandBarBaseItem)(m_panel)
            DrawBorder = True
            BorderColor = Color.FromArgb(200, 200, 200)
            StretchHorizontally = False
        End Sub

        Public ReadOnly Property Grip As RadCommandBarGrip
            Get
                Return m_grip
            End Get
        End Property

        Public ReadOnly Property OverflowButton As RadCommandBarOverflowButton
            Get
                Return m_overflow
            End Get
        End Property

        Public ReadOnly Property Items As RadElementHostCollection(Of RadCommandBarBaseItem)
            Get
                Return m_items
            End Get
        End Property

        Public Property CanFocus As Boolean = True
        ''' <summary>
        ''' Nothing in this stub reads EnableDragging, so a strip can't be dragged by its grip
        ''' whatever it holds, unlike Telerik, where a strip with dragging enabled is moved to
        ''' another place or row by its grip.
        ''' </summary>
        Public Property EnableDragging As Boolean = True

        ''' <summary>The items that didn't fit in the strip when it was last painted.</summary>
        Friend ReadOnly Property HiddenItems As IEnumerable(Of RadItem)
            Get
                Return m_items.Where(Function(i) i.Visibility = ElementVisibility.Visible AndAlso i.Bounds.IsEmpty).Cast(Of RadItem)()
            End Get
        End Property

        Friend Function GetDesiredSize() As Size
            Dim width = 0
            Dim height = 0
            If m_grip.Visibility <> ElementVisibility.Collapsed Then width += RadCommandBarGrip.GripWidth
            If m_overflow.Visibility <> ElementVisibility.Collapsed Then width += RadCommandBarOverflowButton.ButtonWidth
            For Each item In m_items
                If item.Visibility = ElementVisibility.Collapsed Then Continue For
                Dim size = item.GetDesiredSize()
                width += size.Width + item.Margin.Horizontal
                height = Math.Max(height, size.Height + item.Margin.Vertical)
            Next
            Return ElementLayout.Clamp(New Size(width + Padding.Horizontal, height + Padding.Vertical), MinSize, MaxSize)
        End Function

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            If Not BackColor.IsEmpty Then
                Using brush As New SolidBrush(BackColor)
                    g.FillRectangle(brush, bounds)
                End Using
            End If
            Dim inner = ElementLayout.Deflate(bounds, Padding)
            Dim left = inner.Left
            Dim right = inner.Right
            If m_grip.Visibility <> ElementVisibility.Collapsed Then
                ElementLayout.PaintChild(m_grip, g, New Rectangle(left, inner.Top, RadCommandBarGrip.GripWidth, inner.Height))
                left += RadCommandBarGrip.GripWidth
            Else
                m_grip.Bounds = Rectangle.Empty
            End If
            If m_overflow.Visibility <> ElementVisibility.Collapsed Then
                right -= RadCommandBarOverflowButton.ButtonWidth
            End If
            m_panel.Bounds = Rectangle.FromLTRB(left, inner.Top, Math.Max(left, right), inner.Bottom)
            Dim x = left
            For Each item In m_items
                If item.Visibility = ElementVisibility.Collapsed Then
                    item.Bounds = Rectangle.Empty
                    Continue For
                End If
                Dim size = item.GetDesiredSize()
                Dim w = size.Width + item.Margin.Horizontal
                If x + w > right Then
                    item.Bounds = Rectangle.Empty
                    item.OnShownChanged(False)
                    Continue For
                End If
                Dim h = inner.Height - item.Margin.Vertical
                If item.MaxSize.Height > 0 Then h = Math.Min(h, item.MaxSize.Height)
                Dim top = inner.Top + item.Margin.Top + (inner.Height - item.Margin.Vertical - h) \ 2
                ElementLayout.PaintChild(item, g, New Rectangle(x + item.Margin.Left, top, size.Width, h))
                item.OnShownChanged(item.Visibility = ElementVisibility.Visible)
                x += w
            Next
            If m_overflow.Visibility <> ElementVisibility.Collapsed Then
                ElementLayout.PaintChild(m_overflow, g, New Rectangle(right, inner.Top, RadCommandBarOverflowButton.ButtonWidth, inner.Height))
            Else
                m_overflow.Bounds = Rectangle.Empty
            End If
            If DrawBorder Then PaintBorder(g, bounds)
        End Sub

        Private Sub PaintBorder(g As Graphics, bounds As Rectangle)
            If BorderBoxStyle = BorderBoxStyle.FourBorders Then
                PaintSide(g, BorderLeftColor, BorderLeftWidth, bounds.Left, bounds.Top, bounds.Left, bounds.Bottom - 1)
                PaintSide(g, BorderTopColor, BorderTopWidth, bounds.Left, bounds.Top, bounds.Right - 1, bounds.Top)
                PaintSide(g, BorderRightColor, BorderRightWidth, bounds.Right - 1, bounds.Top, bounds.Right - 1, bounds.Bottom - 1)
                PaintSide(g, BorderBottomColor, BorderBottomWidth, bounds.Left, bounds.Bottom - 1, bounds.Right - 1, bounds.Bottom - 1)
            ElseIf BorderWidth > 0 Then
                PaintSide(g, BorderColor, BorderWidth, bounds.Left, bounds.Bottom - 1, bounds.Right - 1, bounds.Bottom - 1)
            End If
        End Sub

        Private Shared Sub PaintSide(g As Graphics, color As Color, width As Single, x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer)
            If width <= 0 Then Return
            Using pen As New Pen(color, width)
                g.DrawLine(pen, x1, y1, x2, y2)
            End Using
        End Sub
    End Class

    ''' <summary>The handle at the start of a strip: a column of dots.</summary>
    Public Class RadCommandBarGrip
        Inherits LightVisualElement

        Friend Const GripWidth As Integer = 7

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            Dim x = bounds.Left + 2
            For y = bounds.Top + 4 To bounds.Bottom - 6 Step 4
                g.FillRectangle(SystemBrushes.ControlDark, x, y, 2, 2)
            Next
        End Sub
    End Class

    ''' <summary>The button at the end of a strip; it lists the items that don't fit.</summary>
    Public Class RadCommandBarOverflowButton
        Inherits LightVisualElement

        Friend Const ButtonWidth As Integer = 12

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            Dim strip = TryCast(Parent, CommandBarStripElement)
            If strip IsNot Nothing AndAlso ElementTree IsNot Nothing Then
                ' The drop-down lists only the items that didn't fit, unlike Telerik, whose
                ' overflow menu also offers entries to add or remove buttons and to customize the
                ' strip.
                ElementLayout.ShowDropDown(strip.HiddenItems, ElementTree.Control, Bounds)
            End If
        End Sub

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            ElementLayout.PaintArrow(g, New Rectangle(bounds.Left, bounds.Bottom - 12, bounds.Width, 8), ForeColor)
        End Sub
    End Class

    ''' <summary>The base of the items of a strip: an image and text, highlighted under the mouse.</summary>
    Public Class RadCommandBarBaseItem
        Inherits LightVisualElement

        Private m_hover As Boolean

        Public Sub New()
            AddHandler MouseEnter, Sub() SetHover(True)
            AddHandler MouseLeave, Sub() SetHover(False)
        End Sub

        ''' <summary>
        ''' This is only stored and nothing in this stub reads it, so it has no effect on any menu,
        ''' unlike Telerik, where it decides whether the item is offered in the strip's overflow
        ''' menu.
        ''' </summary>
        Public Property VisibleInOverflowMenu As Boolean = True

        Protected ReadOnly Property IsMouseOver As Boolean
            Get
                Return m_hover
            End Get
        End Property

        Private Sub SetHover(value As Boolean)
            m_hover = value
            Dim tree = ElementTree
            If tree IsNot Nothing AndAlso tree.Control IsNot Nothing Then tree.Control.Invalidate()
        End Sub

        Friend Overridable Function GetDesiredSize() As Size
            Return ElementLayout.Measure(Me)
        End Function

        ''' <summary>Called after each layout with whether the item is shown in the strip.</summary>
        Friend Overridable Sub OnShownChanged(shown As Boolean)
        End Sub

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            If m_hover AndAlso Enabled Then ElementLayout.PaintHighlight(g, bounds, False)
            MyBase.PaintElement(g, bounds)
        End Sub
    End Class

    ''' <summary>A push button of a strip; it shows its image (its text is its tool tip).</summary>
    Public Class CommandBarButton
        Inherits RadCommandBarBaseItem

        Public Sub New()
            DrawText = False
            ImageAlignment = ContentAlignment.MiddleCenter
            TextImageRelation = TextImageRelation.Overlay
        End Sub
    End Class

    ''' <summary>A button of a strip that stays pressed (on) or not (off) and flips on each click.</summary>
    Public Class CommandBarToggleButton
        Inherits CommandBarButton

        Private m_state As ToggleState = ToggleState.Off

        Public Event ToggleStateChanging As StateChangingEventHandler
        Public Event ToggleStateChanged As StateChangedEventHandler
        Public Event CheckStateChanged As EventHandler

        Public Property ToggleState As ToggleState
            Get
                Return m_state
            End Get
            Set(value As ToggleState)
                If value = m_state Then Return
                Dim args As New StateChangingEventArgs(m_state, value, False)
                RaiseEvent ToggleStateChanging(Me, args)
                If args.Cancel Then Return
                m_state = value
                OnPropertyChanged("ToggleState")
                RaiseEvent ToggleStateChanged(Me, New StateChangedEventArgs(value))
                RaiseEvent CheckStateChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>The toggle state as a check state; any value but Unchecked and Indeterminate checks it.</summary>
        Public Property CheckState As CheckState
            Get
                Select Case m_state
                    Case ToggleState.On
                        Return CheckState.Checked
                    Case ToggleState.Indeterminate
                        Return CheckState.Indeterminate
                    Case Else
                        Return CheckState.Unchecked
                End Select
            End Get
            Set(value As CheckState)
                Select Case value
                    Case CheckState.Unchecked
                        ToggleState = ToggleState.Off
                    Case CheckState.Indeterminate
                        ToggleState = ToggleState.Indeterminate
                    Case Else
                        ToggleState = ToggleState.On
                End Select
            End Set
        End Property

        Protected Overrides Sub OnClick(e As EventArgs)
            If Not Enabled Then Return
            ToggleState = If(m_state = ToggleState.On, ToggleState.Off, ToggleState.On)
            MyBase.OnClick(e)
        End Sub

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            If m_state = ToggleState.On Then ElementLayout.PaintHighlight(g, bounds, True)
            MyBase.PaintElement(g, bounds)
        End Sub
    End Class

    ''' <summary>A button of a strip that opens a menu of its items.</summary>
    Public Class CommandBarDropDownButton
        Inherits CommandBarButton

        Private Const ArrowWidth As Integer = 10

        Public ReadOnly Property Items As New RadItemOwnerCollection()

        Friend Overrides Function GetDesiredSize() As Size
            Dim size = ElementLayout.Measure(Me)
            Return ElementLayout.Clamp(New Size(size.Width + ArrowWidth, size.Height), MinSize, MaxSize)
        End Function

        Protected Overrides Sub OnClick(e As EventArgs)
            If Not Enabled Then Return
            MyBase.OnClick(e)
            If ElementTree IsNot Nothing Then ElementLayout.ShowDropDown(Items, ElementTree.Control, Bounds)
        End Sub

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            MyBase.PaintElement(g, New Rectangle(bounds.Left, bounds.Top, Math.Max(0, bounds.Width - ArrowWidth), bounds.Height))
            Me.Bounds = bounds
            ElementLayout.PaintArrow(g, New Rectangle(bounds.Right - ArrowWidth, bounds.Top, ArrowWidth, bounds.Height),
                                     If(Enabled, ForeColor, SystemColors.GrayText))
        End Sub
    End Class

    ''' <summary>A thin vertical line between groups of items.</summary>
    Public Class CommandBarSeparator
        Inherits RadCommandBarBaseItem

        Public Sub New()
            MinSize = New Size(6, 0)
        End Sub

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            Dim x = bounds.Left + bounds.Width \ 2
            g.DrawLine(SystemPens.ControlDark, x, bounds.Top + 3, x, bounds.Bottom - 4)
        End Sub
    End Class

    ''' <summary>
    ''' A drop-down list in a strip: a real combo box placed over the item, holding the items and
    ''' the selection.
    ''' </summary>
    Public Class CommandBarDropDownList
        Inherits RadCommandBarBaseItem

        Private ReadOnly m_combo As New ComboBox() With {.Visible = False}
        Private m_maxDropDownItems As Integer

        Public Event SelectedIndexChanged As EventHandler

        Public Sub New()
            MinSize = New Size(60, 22)
            AddHandler m_combo.SelectedIndexChanged, Sub(s, e) RaiseEvent SelectedIndexChanged(Me, e)
            AddHandler m_combo.TextChanged, Sub(s, e) OnTextChanged(e)
        End Sub

        ''' <summary>
        ''' The items and the selection are those of a Windows Forms ComboBox, so the list holds
        ''' plain objects and SelectedItem gives back the object that was added, unlike Telerik,
        ''' where the list holds RadListDataItem entries.
        ''' </summary>
        Public ReadOnly Property Items As ComboBox.ObjectCollection
            Get
                Return m_combo.Items
            End Get
        End Property

        Public Property SelectedIndex As Integer
            Get
                Return m_combo.SelectedIndex
            End Get
            Set(value As Integer)
                m_combo.SelectedIndex = value
            End Set
        End Property

        Public Property SelectedItem As Object
            Get
                Return m_combo.SelectedItem
            End Get
            Set(value As Object)
                m_combo.SelectedItem = value
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return If(m_combo.Text, String.Empty)
            End Get
            Set(value As String)
                m_combo.Text = value
                If String.IsNullOrEmpty(value) Then m_combo.SelectedIndex = -1 ' a list of fixed choices keeps its choice when given no text
            End Set
        End Property

        Public Property DropDownStyle As RadDropDownStyle
            Get
                Return If(m_combo.DropDownStyle = ComboBoxStyle.DropDownList, RadDropDownStyle.DropDownList, RadDropDownStyle.DropDown)
            End Get
            Set(value As RadDropDownStyle)
                m_combo.DropDownStyle = If(value = RadDropDownStyle.DropDownList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
            End Set
        End Property

        Public Property DropDownHeight As Integer
            Get
                Return m_combo.DropDownHeight
            End Get
            Set(value As Integer)
                m_combo.DropDownHeight = Math.Max(1, value)
            End Set
        End Property

        ''' <summary>The most items the list shows at once; 0 leaves it to the drop-down height.</summary>
        Public Property MaxDropDownItems As Integer
            Get
                Return m_maxDropDownItems
            End Get
            Set(value As Integer)
                m_maxDropDownItems = value
                If value > 0 Then m_combo.MaxDropDownItems = Math.Min(value, 100)
            End Set
        End Property

        ''' <summary>
        ''' This is only stored, and the combo box opens the same way whatever it holds, unlike
        ''' Telerik, where it turns the drop-down's opening animation on or off.
        ''' </summary>
        Public Property DropDownAnimationEnabled As Boolean

        Friend Overrides Function GetDesiredSize() As Size
            Return ElementLayout.Clamp(New Size(MinSize.Width, m_combo.PreferredHeight), MinSize, MaxSize)
        End Function

        Friend Overrides Sub OnShownChanged(shown As Boolean)
            If Not shown Then m_combo.Visible = False
        End Sub

        Protected Overrides Sub OnPropertyChanged(propertyName As String)
            MyBase.OnPropertyChanged(propertyName)
            Select Case propertyName
                Case "Visibility"
                    If Not IsVisibleInTree Then m_combo.Visible = False
                Case "Enabled"
                    m_combo.Enabled = Enabled
                Case "BackColor"
                    If Not BackColor.IsEmpty Then m_combo.BackColor = BackColor
            End Select
        End Sub

        ''' <summary>Places the combo box over the item in the control that paints it.</summary>
        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            Dim tree = ElementTree
            If tree Is Nothing OrElse tree.Control Is Nothing Then Return
            If m_combo.Parent IsNot tree.Control Then
                tree.Control.Controls.Add(m_combo)
                m_combo.Font = Font
            End If
            Dim comboBounds = New Rectangle(bounds.Left, bounds.Top + (bounds.Height - m_combo.Height) \ 2, bounds.Width, m_combo.Height)
            If m_combo.Bounds <> comboBounds Then m_combo.Bounds = comboBounds
            If Not m_combo.Visible Then m_combo.Visible = True
        End Sub

        Public Overrides Sub Dispose()
            m_combo.Dispose()
            MyBase.Dispose()
        End Sub
    End Class

End Namespace
