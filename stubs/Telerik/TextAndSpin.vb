' Stand-in for Telerik UI for WinForms (which can't be had here): hosted controls, text boxes, spin editors and the base of the editors.
Imports Telerik.WinControls.UI

Namespace Telerik.WinControls

    ''' <summary>An element that stands for a Windows Forms control hosted by the element's control.</summary>
    Public Class RadHostItem
        Inherits RadItem

        Public Sub New(hostedControl As Control)
            Me.HostedControl = hostedControl
        End Sub

        Public ReadOnly Property HostedControl As Control

        Public Overrides Property Text As String
            Get
                Return HostedControl.Text
            End Get
            Set(value As String)
                HostedControl.Text = value
            End Set
        End Property

        Public Overrides Sub Dispose()
            HostedControl.Dispose()
            MyBase.Dispose()
        End Sub
    End Class

End Namespace

Namespace Telerik.WinControls.UI

    ''' <summary>The text box hosted by the text box items.</summary>
    Public Class HostedTextBoxBase
        Inherits TextBox
    End Class

    ''' <summary>Hosts a text box.</summary>
    Public Class RadTextBoxItem
        Inherits RadHostItem

        Public Sub New()
            MyBase.New(New HostedTextBoxBase() With {.BorderStyle = BorderStyle.None})
        End Sub

        Public ReadOnly Property TextBoxControl As HostedTextBoxBase
            Get
                Return DirectCast(HostedControl, HostedTextBoxBase)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' An element that edits a value through a Windows Forms control (EditorControl); the
    ''' control that shows the element hosts that control in the element's place.
    ''' </summary>
    Public Class RadEditorElement
        Inherits RadItem

        ''' <summary>The Windows Forms control that does the editing.</summary>
        Public Overridable ReadOnly Property EditorControl As Control
            Get
                Return Nothing
            End Get
        End Property
    End Class

    ''' <summary>A text box element: child 0 is the item hosting the text box.</summary>
    Public Class RadTextBoxElement
        Inherits RadEditorElement

        Private ReadOnly m_item As New RadTextBoxItem()

        Public Sub New()
            Children.Add(m_item)
            AddHandler m_item.TextBoxControl.TextChanged, Sub(sender, e) OnTextChanged(e)
        End Sub

        Public ReadOnly Property TextBoxItem As RadTextBoxItem
            Get
                Return m_item
            End Get
        End Property

        Public Overrides ReadOnly Property EditorControl As Control
            Get
                Return m_item.TextBoxControl
            End Get
        End Property

        Public Overrides Property Text As String
            Get
                Return m_item.TextBoxControl.Text
            End Get
            Set(value As String)
                m_item.TextBoxControl.Text = value
            End Set
        End Property
    End Class

    Public Class RadTextBoxEditorElement
        Inherits RadTextBoxElement
    End Class

    ''' <summary>
    ''' Base of the controls that host the editing control of their element: the hosted control
    ''' fills the client area and its keys reach the control's own key events.
    ''' </summary>
    Public MustInherit Class RadEditorControl
        Inherits RadControl

        Private m_hosted As Control

        Protected Sub HostEditorControl(hosted As Control)
            m_hosted = hosted
            hosted.Dock = DockStyle.Fill
            Controls.Add(hosted)
            AddHandler hosted.KeyDown, Sub(sender, e) OnKeyDown(e)
            AddHandler hosted.KeyUp, Sub(sender, e) OnKeyUp(e)
            AddHandler hosted.KeyPress, Sub(sender, e) OnKeyPress(e)
            AddHandler hosted.Click, Sub(sender, e) OnClick(e)
            AddHandler hosted.DoubleClick, Sub(sender, e) OnDoubleClick(e)
            AddHandler hosted.MouseDown, Sub(sender, e) OnMouseDown(e)
            AddHandler hosted.MouseUp, Sub(sender, e) OnMouseUp(e)
        End Sub

        Protected ReadOnly Property HostedEditorControl As Control
            Get
                Return m_hosted
            End Get
        End Property

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            If m_hosted IsNot Nothing AndAlso m_hosted.CanFocus Then m_hosted.Focus()
        End Sub

        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            MyBase.OnEnabledChanged(e)
            If m_hosted IsNot Nothing Then m_hosted.Enabled = Enabled
        End Sub

        Protected Overrides Sub OnContextMenuStripChanged(e As EventArgs)
            MyBase.OnContextMenuStripChanged(e)
            If m_hosted IsNot Nothing Then m_hosted.ContextMenuStrip = ContextMenuStrip
        End Sub

        ''' <summary>An auto-sized editor takes the height of its hosted control.</summary>
        Protected Overridable ReadOnly Property AutoHeight As Integer
            Get
                Return m_hosted.PreferredSize.Height
            End Get
        End Property

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            If AutoSize AndAlso m_hosted IsNot Nothing AndAlso Dock <> DockStyle.Fill AndAlso Dock <> DockStyle.Left AndAlso Dock <> DockStyle.Right Then
                Dim h = AutoHeight + Padding.Vertical
                If h > 0 AndAlso Height <> h Then Height = h
            End If
            MyBase.OnLayout(e)
        End Sub
    End Class

    ''' <summary>A text box control: the text box element (child 0) hosts a real text box.</summary>
    Public Class RadTextBoxBase
        Inherits RadEditorControl

        Private m_element As RadTextBoxElement

        Public Sub New()
            AutoSize = True
            HostEditorControl(TextBoxControl)
            AddHandler TextBoxControl.TextChanged, Sub(sender, e) OnTextChanged(e)
            BackColor = SystemColors.Window
            Padding = New Padding(2)
        End Sub

        Protected Overrides Sub CreateChildItems(parent As RadElement)
            m_element = New RadTextBoxElement()
            parent.Children.Add(m_element)
        End Sub

        Public ReadOnly Property TextBoxElement As RadTextBoxElement
            Get
                Return m_element
            End Get
        End Property

        Private ReadOnly Property TextBoxControl As HostedTextBoxBase
            Get
                Return m_element.TextBoxItem.TextBoxControl
            End Get
        End Property

        Public Overrides Property Text As String
            Get
                Return TextBoxControl.Text
            End Get
            Set(value As String)
                TextBoxControl.Text = value
            End Set
        End Property

        Public Property MaxLength As Integer
            Get
                Return TextBoxControl.MaxLength
            End Get
            Set(value As Integer)
                TextBoxControl.MaxLength = value
            End Set
        End Property

        Public Property Multiline As Boolean
            Get
                Return TextBoxControl.Multiline
            End Get
            Set(value As Boolean)
                TextBoxControl.Multiline = value
                PerformLayout()
            End Set
        End Property

        Public Property ScrollBars As ScrollBars
            Get
                Return TextBoxControl.ScrollBars
            End Get
            Set(value As ScrollBars)
                TextBoxControl.ScrollBars = value
            End Set
        End Property

        Protected Overrides Sub OnBackColorChanged(e As EventArgs)
            MyBase.OnBackColorChanged(e)
            TextBoxControl.BackColor = BackColor
        End Sub

        Protected Overrides ReadOnly Property AutoHeight As Integer
            Get
                If TextBoxControl.Multiline Then Return Height - Padding.Vertical
                Return TextBoxControl.PreferredHeight
            End Get
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' In this stub the border is always a solid ControlDark line drawn over the client
            ' rectangle. Telerik paints the border from the control's theme.
            ControlPaint.DrawBorder(e.Graphics, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
        End Sub
    End Class

    Public Class RadTextBox
        Inherits RadTextBoxBase
    End Class

    ''' <summary>The up and down buttons of a number box, one above the other.</summary>
    Friend Class SpinButtons
        Inherits Control

        Public Event StepRequested(steps As Integer)

        Public Sub New()
            SetStyle(ControlStyles.Selectable, False)
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
            Width = SystemInformation.VerticalScrollBarWidth
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim half = Height \ 2
            Dim state = If(Enabled, ButtonState.Normal, ButtonState.Inactive)
            ControlPaint.DrawScrollButton(e.Graphics, New Rectangle(0, 0, Width, half), ScrollButton.Up, state)
            ControlPaint.DrawScrollButton(e.Graphics, New Rectangle(0, half, Width, Height - half), ScrollButton.Down, state)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            ' Each left press here moves the value by exactly one step, and holding the button
            ' down does nothing more. Telerik's spin buttons keep repeating the step while they
            ' are held.
            If e.Button = MouseButtons.Left Then RaiseEvent StepRequested(If(e.Y < Height \ 2, 1, -1))
        End Sub
    End Class

    ''' <summary>
    ''' A number box: a text box with up and down buttons that keeps a decimal value between a
    ''' minimum and a maximum.
    ''' </summary>
    Friend Class SpinBox
        Inherits Panel

        Private ReadOnly m_owner As RadSpinElement
        Private ReadOnly m_buttons As New SpinButtons() With {.Dock = DockStyle.Right}

        Public Sub New(owner As RadSpinElement, textBox As TextBox)
            m_owner = owner
            textBox.Dock = DockStyle.Fill
            Controls.Add(textBox)
            Controls.Add(m_buttons)
            BackColor = SystemColors.Window
            AddHandler m_buttons.StepRequested, Sub(steps) m_owner.PerformStep(steps)
            AddHandler textBox.KeyDown, AddressOf TextBox_KeyDown
            AddHandler textBox.Leave, Sub(sender, e) m_owner.Validate()
            AddHandler textBox.MouseWheel, Sub(sender, e) m_owner.PerformStep(Math.Sign(e.Delta))
        End Sub

        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            MyBase.OnEnabledChanged(e)
            m_buttons.Invalidate()
        End Sub

        Public Overrides Function GetPreferredSize(proposedSize As Size) As Size
            Return New Size(Width, m_owner.TextBoxControl.PreferredHeight)
        End Function

        Private Sub TextBox_KeyDown(sender As Object, e As KeyEventArgs)
            Select Case e.KeyCode
                Case Keys.Up
                    m_owner.PerformStep(1)
                    e.Handled = True
                Case Keys.Down
                    m_owner.PerformStep(-1)
                    e.Handled = True
                Case Keys.Enter
                    m_owner.Validate()
            End Select
        End Sub
    End Class

    ''' <summary>
    ''' A spin element: a text box (TextBoxItem, child 0) with up and down buttons that edits a
    ''' decimal value between MinValue and MaxValue.
    ''' </summary>
    Public Class RadSpinElement
        Inherits RadEditorElement

        Private ReadOnly m_item As New RadTextBoxItem()
        Private ReadOnly m_box As SpinBox
        Private m_value As Decimal
        Private m_min As Decimal = 0D
        Private m_max As Decimal = 100D
        Private m_decimals As Integer
        Private m_isNull As Boolean

        Public Event ValueChanged As EventHandler

        Public Sub New()
            Children.Add(m_item)
            m_box = New SpinBox(Me, m_item.TextBoxControl)
            AddHandler m_item.TextBoxControl.TextChanged, Sub(sender, e) OnTextChanged(e)
            ShowValue()
        End Sub

        Public ReadOnly Property TextBoxItem As RadTextBoxItem
            Get
                Return m_item
            End Get
        End Property

        Public ReadOnly Property TextBoxControl As HostedTextBoxBase
            Get
                Return m_item.TextBoxControl
            End Get
        End Property

        Public Overrides ReadOnly Property EditorControl As Control
            Get
                Return m_box
            End Get
        End Property

        Public Overrides Property Text As String
            Get
                Return m_item.TextBoxControl.Text
            End Get
            Set(value As String)
                m_item.TextBoxControl.Text = value
            End Set
        End Property

        Public Property MinValue As Decimal
            Get
                Return m_min
            End Get
            Set(value As Decimal)
                m_min = value
                If m_max < m_min Then m_max = m_min
                Me.Value = m_value
            End Set
        End Property

        Public Property MaxValue As Decimal
            Get
                Return m_max
            End Get
            Set(value As Decimal)
                m_max = value
                If m_min > m_max Then m_min = m_max
                Me.Value = m_value
            End Set
        End Property

        Public Property [Step] As Decimal = 1D

        Public Property DecimalPlaces As Integer
            Get
                Return m_decimals
            End Get
            Set(value As Integer)
                m_decimals = value
                ShowValue()
            End Set
        End Property

        ''' <summary>The value, kept between MinValue and MaxValue.</summary>
        Public Property Value As Decimal
            Get
                Return m_value
            End Get
            Set(value As Decimal)
                value = Math.Min(m_max, Math.Max(m_min, value))
                If value <> m_value OrElse m_isNull Then
                    m_value = value
                    m_isNull = False
                    ShowValue()
                    RaiseEvent ValueChanged(Me, EventArgs.Empty)
                Else
                    ShowValue()
                End If
            End Set
        End Property

        ''' <summary>The value, or Nothing while the box is empty.</summary>
        Public Property NullableValue As Decimal?
            Get
                If m_isNull Then Return Nothing
                Return m_value
            End Get
            Set(value As Decimal?)
                If value.HasValue Then
                    Me.Value = value.Value
                Else
                    m_isNull = True
                    m_item.TextBoxControl.Text = String.Empty
                    RaiseEvent ValueChanged(Me, EventArgs.Empty)
                End If
            End Set
        End Property

        Private Sub ShowValue()
            If m_isNull Then Return
            Dim text = m_value.ToString("F" & m_decimals.ToString())
            If m_item.TextBoxControl.Text <> text Then m_item.TextBoxControl.Text = text
        End Sub

        ''' <summary>Moves the value by steps (up for positive).</summary>
        Public Sub PerformStep(steps As Integer)
            Validate()
            Value = m_value + steps * [Step]
        End Sub

        ''' <summary>Takes the typed text as the value; text that is not a number shows the value again.</summary>
        Public Sub Validate()
            Dim typed As Decimal
            If Decimal.TryParse(m_item.TextBoxControl.Text, typed) Then
                Value = Math.Round(typed, m_decimals)
            Else
                ShowValue()
            End If
        End Sub
    End Class

    Public Class BaseSpinEditorElement
        Inherits RadSpinElement
    End Class

    Public Class RadSpinEditorElement
        Inherits BaseSpinEditorElement
    End Class

    ''' <summary>A number box control: the spin element (child 0) hosts a text box with up and down buttons.</summary>
    Public Class RadSpinEditor
        Inherits RadEditorControl

        Private m_element As RadSpinEditorElement

        Public Event ValueChanged As EventHandler

        Public Sub New()
            AutoSize = True
            Padding = New Padding(1)
            HostEditorControl(m_element.EditorControl)
            AddHandler m_element.ValueChanged, Sub(sender, e) RaiseEvent ValueChanged(Me, e)
            AddHandler m_element.TextBoxControl.TextChanged, Sub(sender, e) OnTextChanged(e)
        End Sub

        Protected Overrides Sub CreateChildItems(parent As RadElement)
            m_element = New RadSpinEditorElement()
            parent.Children.Add(m_element)
        End Sub

        Public Property Value As Decimal
            Get
                Return m_element.Value
            End Get
            Set(value As Decimal)
                m_element.Value = value
            End Set
        End Property

        Public Property NullableValue As Decimal?
            Get
                Return m_element.NullableValue
            End Get
            Set(value As Decimal?)
                m_element.NullableValue = value
            End Set
        End Property

        Public Property Minimum As Decimal
            Get
                Return m_element.MinValue
            End Get
            Set(value As Decimal)
                m_element.MinValue = value
            End Set
        End Property

        Public Property Maximum As Decimal
            Get
                Return m_element.MaxValue
            End Get
            Set(value As Decimal)
                m_element.MaxValue = value
            End Set
        End Property

        Public Property Increment As Decimal
            Get
                Return m_element.Step
            End Get
            Set(value As Decimal)
                m_element.Step = value
            End Set
        End Property

        Public Property DecimalPlaces As Integer
            Get
                Return m_element.DecimalPlaces
            End Get
            Set(value As Integer)
                m_element.DecimalPlaces = value
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return m_element.Text
            End Get
            Set(value As String)
                m_element.Text = value
                m_element.Validate()
            End Set
        End Property

        Protected Overrides ReadOnly Property AutoHeight As Integer
            Get
                Return m_element.TextBoxControl.PreferredHeight
            End Get
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            ControlPaint.DrawBorder(e.Graphics, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
        End Sub
    End Class

End Namespace
