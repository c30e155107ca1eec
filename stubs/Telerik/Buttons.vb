' Stand-in for Telerik UI for WinForms (which can't be had here): buttons, toggle buttons, check boxes and radio buttons.
Imports System.Collections.ObjectModel
Imports Telerik.WinControls.Enumerations
Imports Telerik.WinControls.Primitives

Namespace Telerik.WinControls

    ''' <summary>A key with its modifiers that clicks an item while its form is active.</summary>
    Public Class RadShortcut
        Public Sub New(modifiers As Keys, ParamArray keyMappings As Keys())
            Me.Modifiers = modifiers
            Me.KeyMappings = keyMappings
        End Sub

        Public ReadOnly Property Modifiers As Keys
        Public ReadOnly Property KeyMappings As Keys()

        Public Function IsMatch(keyData As Keys) As Boolean
            Return (keyData And Keys.Modifiers) = Modifiers AndAlso
                   KeyMappings.Contains(keyData And Keys.KeyCode)
        End Function
    End Class

    ''' <summary>The shortcuts of one item; adding one makes the item listen for it.</summary>
    Public Class RadShortcutCollection
        Inherits Collection(Of RadShortcut)

        Private ReadOnly m_owner As RadItem

        Public Sub New(owner As RadItem)
            m_owner = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As RadShortcut)
            MyBase.InsertItem(index, item)
            ShortcutFilter.Register(m_owner)
        End Sub
    End Class

    ''' <summary>Watches key presses of the application and clicks the items whose shortcut matches.</summary>
    Friend Class ShortcutFilter
        Implements IMessageFilter

        Private Const WM_KEYDOWN As Integer = &H100
        Private Const WM_SYSKEYDOWN As Integer = &H104
        Private Shared s_filter As ShortcutFilter
        Private Shared ReadOnly s_items As New List(Of WeakReference)

        Public Shared Sub Register(item As RadItem)
            If s_filter Is Nothing Then
                s_filter = New ShortcutFilter()
                Application.AddMessageFilter(s_filter)
            End If
            s_items.Add(New WeakReference(item))
        End Sub

        Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            If m.Msg <> WM_KEYDOWN AndAlso m.Msg <> WM_SYSKEYDOWN Then Return False
            Dim keyData = CType(m.WParam.ToInt32(), Keys) Or Control.ModifierKeys
            Dim active = Form.ActiveForm
            s_items.RemoveAll(Function(r) Not r.IsAlive)
            For Each reference In s_items.ToArray()
                Dim element = TryCast(reference.Target, UI.RadButtonElement)
                If element Is Nothing OrElse Not element.Enabled OrElse Not element.IsVisibleInTree Then Continue For
                Dim tree = element.ElementTree
                If tree Is Nothing OrElse tree.Control Is Nothing OrElse Not tree.Control.Enabled Then Continue For
                If tree.Control.FindForm() IsNot active Then Continue For
                If element.Shortcuts.Any(Function(s) s.IsMatch(keyData)) Then
                    element.PerformClick()
                    Return True
                End If
            Next
            Return False
        End Function
    End Class

End Namespace

Namespace Telerik.WinControls.UI

    Public Class StateChangingEventArgs
        Inherits CancelEventArgs

        Public Sub New(oldValue As ToggleState, newValue As ToggleState, cancel As Boolean)
            MyBase.New(cancel)
            Me.OldValue = oldValue
            Me.NewValue = newValue
        End Sub

        Public ReadOnly Property OldValue As ToggleState
        Public ReadOnly Property NewValue As ToggleState
    End Class

    Public Class StateChangedEventArgs
        Inherits EventArgs

        Public Sub New(toggleState As ToggleState)
            Me.ToggleState = toggleState
        End Sub

        Public ReadOnly Property ToggleState As ToggleState
    End Class

    Public Delegate Sub StateChangingEventHandler(sender As Object, args As StateChangingEventArgs)
    Public Delegate Sub StateChangedEventHandler(sender As Object, args As StateChangedEventArgs)

    ''' <summary>Holds the text (child 0) and the image (child 1) of an item.</summary>
    Public Class ImageAndTextLayoutPanel
        Inherits RadElement
    End Class

    ''' <summary>Holds the text and image panel (child 0) and the check mark (child 1) of a check box or radio button.</summary>
    Public Class CheckBoxLayoutPanel
        Inherits RadElement
    End Class

    ''' <summary>The box of a check box; Border sets the width of its frame.</summary>
    Public Class RadCheckmark
        Inherits VisualElement

        Public Sub New()
            Children.Add(Border)
        End Sub

        Public ReadOnly Property Border As New BorderPrimitive()
    End Class

    ''' <summary>
    ''' A clickable item with an image and a text. Children: (0) FillPrimitive, (1) the layout
    ''' panel holding (0) TextPrimitive and (1) ImagePrimitive, (2) BorderPrimitive.
    ''' </summary>
    Public Class RadButtonElement
        Inherits RadItem

        Private ReadOnly m_fill As New FillPrimitive()
        Private ReadOnly m_layout As New ImageAndTextLayoutPanel()
        Private ReadOnly m_text As New TextPrimitive()
        Private ReadOnly m_image As New ImagePrimitive()
        Private ReadOnly m_border As New BorderPrimitive()
        Private m_shortcuts As RadShortcutCollection
        Private m_imageAlignment As ContentAlignment = ContentAlignment.MiddleCenter
        Private m_textAlignment As ContentAlignment = ContentAlignment.MiddleCenter
        Private m_relation As TextImageRelation = TextImageRelation.Overlay

        Public Sub New()
            m_layout.Children.Add(m_text)
            m_layout.Children.Add(m_image)
            Children.Add(m_fill)
            Children.Add(m_layout)
            Children.Add(m_border)
        End Sub

        Public ReadOnly Property Shortcuts As RadShortcutCollection
            Get
                If m_shortcuts Is Nothing Then m_shortcuts = New RadShortcutCollection(Me)
                Return m_shortcuts
            End Get
        End Property

        Public Property Image As Image
            Get
                Return m_image.Image
            End Get
            Set(value As Image)
                m_image.Image = value
                OnPropertyChanged("Image")
            End Set
        End Property

        Public Property ImageAlignment As ContentAlignment
            Get
                Return m_imageAlignment
            End Get
            Set(value As ContentAlignment)
                m_imageAlignment = value
                OnPropertyChanged("ImageAlignment")
            End Set
        End Property

        Public Property TextAlignment As ContentAlignment
            Get
                Return m_textAlignment
            End Get
            Set(value As ContentAlignment)
                m_textAlignment = value
                OnPropertyChanged("TextAlignment")
            End Set
        End Property

        Public Property TextImageRelation As TextImageRelation
            Get
                Return m_relation
            End Get
            Set(value As TextImageRelation)
                m_relation = value
                OnPropertyChanged("TextImageRelation")
            End Set
        End Property

        Public Property ShowBorder As Boolean = True
        Public Property TextWrap As Boolean

        Public ReadOnly Property ButtonFillElement As FillPrimitive
            Get
                Return m_fill
            End Get
        End Property

        Public ReadOnly Property BorderElement As BorderPrimitive
            Get
                Return m_border
            End Get
        End Property

        Protected ReadOnly Property LayoutPanel As ImageAndTextLayoutPanel
            Get
                Return m_layout
            End Get
        End Property

        ''' <summary>Set by the hosting control while the mouse is over or pressed on the item.</summary>
        Public Property IsMouseOver As Boolean
        Public Property IsMouseDown As Boolean

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            m_text.Text = Text
            MyBase.OnTextChanged(e)
        End Sub

        ''' <summary>True when the item shows as pressed (a toggle button that is on).</summary>
        Protected Overridable ReadOnly Property IsPressed As Boolean
            Get
                Return IsMouseDown
            End Get
        End Property

        ''' <summary>Width the check mark takes at the left (none for a push button).</summary>
        Protected Overridable ReadOnly Property MarkWidth As Integer
            Get
                Return 0
            End Get
        End Property

        Protected Overridable Sub PaintMark(g As Graphics, bounds As Rectangle)
        End Sub

        Protected Overridable Sub PaintFace(g As Graphics, bounds As Rectangle)
            If m_fill.Visibility <> ElementVisibility.Visible Then Return
            Dim back = m_fill.BackColor
            If back.IsEmpty Then back = BackColor
            If IsPressed Then
                back = ProfessionalColors.ButtonPressedHighlight
            ElseIf IsMouseOver AndAlso Enabled Then
                back = ProfessionalColors.ButtonSelectedHighlight
            ElseIf back.IsEmpty Then
                back = SystemColors.Control
            End If
            Using brush As New SolidBrush(back)
                g.FillRectangle(brush, bounds)
            End Using
        End Sub

        ''' <summary>The size the content needs, padding included (g may be Nothing).</summary>
        Public Overridable Function GetPreferredSize(g As Graphics) As Size
            Dim content = ContentPainter.MeasureContent(g, Image, Text, Font, TextImageRelation)
            Dim mark = MarkWidth
            Return New Size(content.Width + mark + Padding.Horizontal + m_text.Margin.Horizontal + 4,
                            Math.Max(content.Height, If(mark > 0, 13, 0)) + Padding.Vertical + 4)
        End Function

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            PaintFace(g, bounds)
            Dim content = ContentPainter.Deflate(bounds, Padding)
            Dim mark = MarkWidth
            If mark > 0 Then
                PaintMark(g, New Rectangle(content.Left, content.Top + (content.Height - 13) \ 2, 13, 13))
                content = Rectangle.FromLTRB(content.Left + mark, content.Top, content.Right, content.Bottom)
            End If
            If m_layout.Visibility = ElementVisibility.Visible Then
                m_layout.Bounds = content
                content = ContentPainter.Deflate(content, m_text.Margin)
                Dim text = If(m_text.Visibility = ElementVisibility.Visible, Me.Text, Nothing)
                Dim image = If(m_image.Visibility = ElementVisibility.Visible, Me.Image, Nothing)
                ContentPainter.DrawContent(g, content, image, ImageAlignment, text, Font, ForeColor, TextAlignment,
                                           TextImageRelation, Enabled, TextWrap)
            End If
            If ShowBorder AndAlso m_border.Visibility = ElementVisibility.Visible Then
                m_border.PaintElement(g, bounds)
            End If
        End Sub
    End Class

    ''' <summary>A button element that stays pressed while on.</summary>
    Public Class RadToggleButtonElement
        Inherits RadButtonElement

        Private m_state As ToggleState = ToggleState.Off

        Public Event ToggleStateChanging As StateChangingEventHandler
        Public Event ToggleStateChanged As StateChangedEventHandler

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
            End Set
        End Property

        Public Property CheckState As CheckState
            Get
                Return CType(m_state, CheckState)
            End Get
            Set(value As CheckState)
                ToggleState = CType(value, ToggleState)
            End Set
        End Property

        Public Property IsChecked As Boolean
            Get
                Return m_state = ToggleState.On
            End Get
            Set(value As Boolean)
                ToggleState = If(value, ToggleState.On, ToggleState.Off)
            End Set
        End Property

        ''' <summary>Moves to the next state, as a click does.</summary>
        Public Overridable Sub Toggle()
            ToggleState = If(m_state = ToggleState.On, ToggleState.Off, ToggleState.On)
        End Sub

        Protected Overrides ReadOnly Property IsPressed As Boolean
            Get
                Return IsMouseDown OrElse m_state = ToggleState.On
            End Get
        End Property
    End Class

    ''' <summary>A toggle element drawn as a check box: a box at the left, then the image and text.</summary>
    Public Class RadCheckBoxElement
        Inherits RadToggleButtonElement

        Private ReadOnly m_mark As New RadCheckmark()

        Public Sub New()
            Dim panel As New CheckBoxLayoutPanel()
            Dim layout = LayoutPanel
            Children(1) = panel
            panel.Children.Add(layout)
            panel.Children.Add(m_mark)
            BorderElement.Visibility = ElementVisibility.Collapsed
            TextAlignment = ContentAlignment.MiddleLeft
            ImageAlignment = ContentAlignment.MiddleLeft
            TextImageRelation = TextImageRelation.ImageBeforeText
        End Sub

        Public ReadOnly Property Checkmark As RadCheckmark
            Get
                Return m_mark
            End Get
        End Property

        Protected Overrides ReadOnly Property IsPressed As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides Sub PaintFace(g As Graphics, bounds As Rectangle)
            Dim back = ButtonFillElement.BackColor
            If back.IsEmpty Then back = BackColor
            If Not back.IsEmpty AndAlso ButtonFillElement.Visibility = ElementVisibility.Visible Then
                Using brush As New SolidBrush(back)
                    g.FillRectangle(brush, bounds)
                End Using
            End If
        End Sub

        Protected Overrides ReadOnly Property MarkWidth As Integer
            Get
                Return If(m_mark.Visibility = ElementVisibility.Visible, 17, 0)
            End Get
        End Property

        Protected Overrides Sub PaintMark(g As Graphics, bounds As Rectangle)
            m_mark.Bounds = bounds
            g.FillRectangle(If(Enabled, SystemBrushes.Window, SystemBrushes.Control), bounds)
            Dim width = Math.Max(1.0!, m_mark.Border.Width)
            Using pen As New Pen(If(Enabled, SystemColors.ControlDarkDark, SystemColors.GrayText), width)
                g.DrawRectangle(pen, bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1)
            End Using
            If ToggleState = ToggleState.On Then
                Using pen As New Pen(If(Enabled, SystemColors.ControlText, SystemColors.GrayText), 2)
                    g.DrawLines(pen, {New Point(bounds.Left + 3, bounds.Top + 6), New Point(bounds.Left + 5, bounds.Top + 9), New Point(bounds.Left + 10, bounds.Top + 3)})
                End Using
            ElseIf ToggleState = ToggleState.Indeterminate Then
                g.FillRectangle(SystemBrushes.ControlDark, Rectangle.Inflate(bounds, -3, -3))
            End If
        End Sub
    End Class

    ''' <summary>A toggle element drawn as a radio button; turning it on turns its siblings off.</summary>
    Public Class RadRadioButtonElement
        Inherits RadCheckBoxElement

        Public Overrides Sub Toggle()
            ToggleState = ToggleState.On
        End Sub

        Protected Overrides Sub PaintMark(g As Graphics, bounds As Rectangle)
            Checkmark.Bounds = bounds
            Dim state = ButtonState.Flat
            If ToggleState = ToggleState.On Then state = state Or ButtonState.Checked
            If Not Enabled Then state = state Or ButtonState.Inactive
            ControlPaint.DrawRadioButton(g, bounds, state)
        End Sub
    End Class

    ''' <summary>
    ''' Base of the button controls: the button element is child 0 of the root. A click (mouse,
    ''' space or enter) raises Click and, for toggle kinds, moves the toggle state on.
    ''' </summary>
    Public MustInherit Class RadButtonBase
        Inherits RadControl
        Implements IButtonControl

        Private m_element As RadButtonElement

        Protected Sub New()
            SetStyle(ControlStyles.Selectable Or ControlStyles.StandardClick, True)
        End Sub

        Protected MustOverride Function CreateButtonElement() As RadButtonElement

        Protected Overrides Sub CreateChildItems(parent As RadElement)
            m_element = CreateButtonElement()
            parent.Children.Add(m_element)
        End Sub

        Public ReadOnly Property ButtonElement As RadButtonElement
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

        Public Property DialogResult As DialogResult Implements IButtonControl.DialogResult

        Public Sub NotifyDefault(value As Boolean) Implements IButtonControl.NotifyDefault
        End Sub

        ''' <summary>Clicks the button as the mouse does: its element, then the control.</summary>
        Public Sub PerformClick() Implements IButtonControl.PerformClick
            If Not Enabled Then Return
            m_element.PerformClick()
            OnClick(EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            If DialogResult <> DialogResult.None Then
                Dim form = FindForm()
                If form IsNot Nothing Then form.DialogResult = DialogResult
            End If
        End Sub

        ''' <summary>A click anywhere on the button clicks its element.</summary>
        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            ' A left click clicks only the element. MyBase.OnMouseClick is not called, so this
            ' stub never raises the control's MouseClick event, unlike a WinForms control
            ' (Telerik's included), which raises it for each mouse click.
            If e.Button = MouseButtons.Left Then m_element.PerformClick()
        End Sub

        Protected Overrides Sub OnMouseEnter(e As EventArgs)
            MyBase.OnMouseEnter(e)
            m_element.IsMouseOver = True
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            MyBase.OnMouseLeave(e)
            m_element.IsMouseOver = False
            m_element.IsMouseDown = False
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button = MouseButtons.Left Then
                If CanFocus Then Focus()
                m_element.IsMouseDown = True
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            m_element.IsMouseDown = False
            Invalidate()
        End Sub

        Protected Overrides Sub OnKeyUp(e As KeyEventArgs)
            MyBase.OnKeyUp(e)
            If e.KeyCode = Keys.Space Then PerformClick()
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            AdjustSize()
        End Sub

        Protected Overrides Sub OnAutoSizeChanged(e As EventArgs)
            MyBase.OnAutoSizeChanged(e)
            AdjustSize()
        End Sub

        Public Overrides Function GetPreferredSize(proposedSize As Size) As Size
            Dim size = m_element.GetPreferredSize(Nothing)
            Return New Size(size.Width + Padding.Horizontal, size.Height + Padding.Vertical)
        End Function

        ''' <summary>An auto-sized button takes the size of its content.</summary>
        Protected Sub AdjustSize()
            If AutoSize AndAlso Dock = DockStyle.None AndAlso m_element IsNot Nothing Then
                Size = GetPreferredSize(Size.Empty)
            End If
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Focused AndAlso ShowFocusCues Then
                ControlPaint.DrawFocusRectangle(e.Graphics, Rectangle.Inflate(ClientRectangle, -2, -2))
            End If
        End Sub

    End Class

    Public Class RadButton
        Inherits RadButtonBase

        Protected Overrides Function CreateButtonElement() As RadButtonElement
            Return New RadButtonElement()
        End Function
    End Class

    ''' <summary>A button that toggles: raises ToggleStateChanging/Changed and CheckStateChanged with the control as sender.</summary>
    Public Class RadToggleButton
        Inherits RadButtonBase

        Public Event ToggleStateChanging As StateChangingEventHandler
        Public Event ToggleStateChanged As StateChangedEventHandler
        Public Event CheckStateChanged As EventHandler

        Protected Overrides Sub CreateChildItems(parent As RadElement)
            MyBase.CreateChildItems(parent)
            Dim element = ToggleElement
            AddHandler element.ToggleStateChanging, AddressOf Element_ToggleStateChanging
            AddHandler element.ToggleStateChanged, AddressOf Element_ToggleStateChanged
            AddHandler element.Click, AddressOf Element_Click
        End Sub

        Protected ReadOnly Property ToggleElement As RadToggleButtonElement
            Get
                Return DirectCast(ButtonElement, RadToggleButtonElement)
            End Get
        End Property

        Public Property ToggleState As ToggleState
            Get
                Return ToggleElement.ToggleState
            End Get
            Set(value As ToggleState)
                ToggleElement.ToggleState = value
            End Set
        End Property

        Public Property CheckState As CheckState
            Get
                Return ToggleElement.CheckState
            End Get
            Set(value As CheckState)
                ToggleElement.CheckState = value
            End Set
        End Property

        Public Property IsChecked As Boolean
            Get
                Return ToggleElement.IsChecked
            End Get
            Set(value As Boolean)
                ToggleElement.IsChecked = value
            End Set
        End Property

        Private Sub Element_Click(sender As Object, e As EventArgs)
            ToggleElement.Toggle()
        End Sub

        Private Sub Element_ToggleStateChanging(sender As Object, args As StateChangingEventArgs)
            RaiseEvent ToggleStateChanging(Me, args)
        End Sub

        Private Sub Element_ToggleStateChanged(sender As Object, args As StateChangedEventArgs)
            OnToggleStateChanged(args)
            RaiseEvent ToggleStateChanged(Me, args)
            RaiseEvent CheckStateChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnToggleStateChanged(args As StateChangedEventArgs)
        End Sub

        Protected Overrides Function CreateButtonElement() As RadButtonElement
            Return New RadToggleButtonElement()
        End Function
    End Class

    Public Class RadCheckBox
        Inherits RadToggleButton

        Public Sub New()
            AutoSize = True
        End Sub

        Protected Overrides Function CreateButtonElement() As RadButtonElement
            Return New RadCheckBoxElement()
        End Function

        Public Property Checked As Boolean
            Get
                Return IsChecked
            End Get
            Set(value As Boolean)
                IsChecked = value
            End Set
        End Property
    End Class

    ''' <summary>A radio button; turning it on turns off the other radio buttons of its parent.</summary>
    Public Class RadRadioButton
        Inherits RadToggleButton

        Public Sub New()
            AutoSize = True
        End Sub

        Protected Overrides Function CreateButtonElement() As RadButtonElement
            Return New RadRadioButtonElement()
        End Function

        Protected Overrides Sub OnToggleStateChanged(args As StateChangedEventArgs)
            If args.ToggleState = ToggleState.On AndAlso Parent IsNot Nothing Then
                For Each sibling In Parent.Controls.OfType(Of RadRadioButton)()
                    If sibling IsNot Me Then sibling.ToggleState = ToggleState.Off
                Next
            End If
        End Sub
    End Class

End Namespace
