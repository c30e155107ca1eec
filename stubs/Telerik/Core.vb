' Stand-in for Telerik UI for WinForms (which can't be had here): the element tree and RadControl.
' A RadControl is a System.Windows.Forms control that holds a tree of elements under its RootElement.
' The program reads and sets the elements (GetChildAt(i) with a cast), so each control builds its
' children, typed, at the indexes the program reads. The control paints its tree: fills, borders,
' images and text, in the order of the tree.
Imports System.Drawing.Drawing2D
Imports System.Collections.ObjectModel

Namespace Telerik.WinControls

    Public Enum ElementVisibility
        Visible
        Hidden
        Collapsed
    End Enum

    Public Enum BorderBoxStyle
        SingleBorder
        FourBorders
        OuterInnerBorders
    End Enum

    Public Enum ValueResetFlags
        None
        Local
        All
    End Enum

    Public Enum RadAutoSizeMode
        Auto
        FitToAvailableSize
        WrapAroundChildren
    End Enum

    Public Enum RadDropDownStyle
        DropDown
        DropDownList
    End Enum

    ''' <summary>Names a property of an element, so that it can be reset.</summary>
    Public Class RadProperty
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        Public ReadOnly Property Name As String
    End Class

    Public Class RadPropertyChangingEventArgs
        Inherits CancelEventArgs
        Public Sub New([property] As RadProperty)
            Me.Property = [property]
        End Sub
        Public ReadOnly Property [Property] As RadProperty
    End Class

    Public Delegate Sub RadPropertyChangingEventHandler(sender As Object, args As RadPropertyChangingEventArgs)

    Public Class RadElementCollection
        Inherits Collection(Of RadElement)

        Private ReadOnly m_owner As RadElement

        Public Sub New(owner As RadElement)
            m_owner = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As RadElement)
            MyBase.InsertItem(index, item)
            item.Parent = m_owner
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As RadElement)
            MyBase.SetItem(index, item)
            item.Parent = m_owner
        End Sub
    End Class

    ''' <summary>The items a menu, strip or group holds (they are not children of its tree).</summary>
    Public Class RadItemOwnerCollection
        Inherits Collection(Of RadItem)

        Public Sub AddRange(ParamArray items As RadItem())
            For Each element As RadItem In items
                Add(element)
            Next
        End Sub
    End Class

    ''' <summary>The tree of elements of one control.</summary>
    Public Class ComponentThemableElementTree
        Public Sub New(control As Control, root As RootRadElement)
            Me.Control = control
            Me.RootElement = root
        End Sub
        Public ReadOnly Property Control As Control
        Public ReadOnly Property RootElement As RootRadElement
    End Class

    ''' <summary>A node of a control's element tree.</summary>
    Public Class RadElement
        Implements IDisposable

        Public Shared ReadOnly VisibilityProperty As New RadProperty("Visibility")
        Public Shared ReadOnly PaddingProperty As New RadProperty("Padding")

        Private m_children As RadElementCollection
        Private m_visibility As ElementVisibility = ElementVisibility.Visible
        Private m_margin As Padding = Padding.Empty
        Private m_padding As Padding = Padding.Empty
        Private m_enabled As Boolean = True

        ''' <summary>
        ''' In this stub only the Padding and Visibility setters raise RadPropertyChanging. Margin,
        ''' Enabled, the colours and the other properties change without it, unlike Telerik, where a
        ''' change to any RadProperty value raises it and can be cancelled.
        ''' </summary>
        Public Event RadPropertyChanging As RadPropertyChangingEventHandler
        Public Event PropertyChanged As PropertyChangedEventHandler

        Public ReadOnly Property Children As RadElementCollection
            Get
                If m_children Is Nothing Then
                    m_children = New RadElementCollection(Me)
                End If
                Return m_children
            End Get
        End Property

        Public Property Parent As RadElement

        Public Function GetChildAt(index As Integer) As RadElement
            Return Children(index)
        End Function

        ''' <summary>The tree this element belongs to (the one of its topmost ancestor).</summary>
        Public Overridable ReadOnly Property ElementTree As ComponentThemableElementTree
            Get
                If Parent IsNot Nothing Then
                    Return Parent.ElementTree
                End If
                Return Nothing
            End Get
        End Property

        Public Property Name As String = String.Empty
        Public Property Tag As Object
        Public Property Alignment As ContentAlignment = ContentAlignment.MiddleLeft
        Public Property MinSize As Size
        Public Property MaxSize As Size
        ''' <summary>
        ''' AutoSize, AutoSizeMode, StretchVertically, ZIndex and Size are only stored. Children
        ''' paint in collection order into their parent's padded bounds, unlike Telerik, where
        ''' ZIndex sets the painting order and the others take part in layout.
        ''' </summary>
        Public Property AutoSize As Boolean = True
        Public Property AutoSizeMode As RadAutoSizeMode = RadAutoSizeMode.Auto
        Public Property StretchHorizontally As Boolean = True
        Public Property StretchVertically As Boolean = True
        Public Property ZIndex As Integer
        Public Property [Class] As String = String.Empty
        Public Property Size As Size
        Public Property Bounds As Rectangle

        Public Property Margin As Padding
            Get
                Return m_margin
            End Get
            Set(value As Padding)
                m_margin = value
                OnPropertyChanged("Margin")
            End Set
        End Property

        Public Property Padding As Padding
            Get
                Return m_padding
            End Get
            Set(value As Padding)
                Dim args As New RadPropertyChangingEventArgs(PaddingProperty)
                RaiseEvent RadPropertyChanging(Me, args)
                If args.Cancel Then Return
                m_padding = value
                OnPropertyChanged("Padding")
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return m_enabled
            End Get
            Set(value As Boolean)
                m_enabled = value
                OnPropertyChanged("Enabled")
            End Set
        End Property

        Public Property Visibility As ElementVisibility
            Get
                Return m_visibility
            End Get
            Set(value As ElementVisibility)
                If value <> m_visibility Then
                    Dim args As New RadPropertyChangingEventArgs(VisibilityProperty)
                    RaiseEvent RadPropertyChanging(Me, args)
                    If args.Cancel Then
                        Return
                    End If
                    m_visibility = value
                    OnPropertyChanged("Visibility")
                End If
            End Set
        End Property

        ''' <summary>True when this element and all its ancestors are visible.</summary>
        Public ReadOnly Property IsVisibleInTree As Boolean
            Get
                Return m_visibility = ElementVisibility.Visible AndAlso (Parent Is Nothing OrElse Parent.IsVisibleInTree)
            End Get
        End Property

        ''' <summary>
        ''' Here ResetValue only raises a change notification. It ignores the flags and leaves the
        ''' value as it was, apart from ForeColor, BackColor and Font, which VisualElement clears.
        ''' Telerik instead resets the property's local value to its default.
        ''' </summary>
        Public Overridable Sub ResetValue([property] As RadProperty, flags As ValueResetFlags)
            OnPropertyChanged([property].Name)
        End Sub

        Public Overridable Sub ResetValue([property] As RadProperty)
            ResetValue([property], ValueResetFlags.Local)
        End Sub

        ''' <summary>Tells the control that owns the tree that it must lay out or paint again.</summary>
        Protected Overridable Sub OnPropertyChanged(propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            Dim tree = ElementTree
            If tree IsNot Nothing Then
                Dim owner = TryCast(tree.Control, RadControl)
                If owner IsNot Nothing Then
                    owner.OnElementPropertyChanged(Me, propertyName)
                ElseIf tree.Control IsNot Nothing Then
                    tree.Control.Invalidate()
                End If
            End If
        End Sub

        ''' <summary>Paints this element and its visible children into the given rectangle.</summary>
        Protected Friend Overridable Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            Dim inner = Rectangle.FromLTRB(bounds.Left + Padding.Left, bounds.Top + Padding.Top,
                                           bounds.Right - Padding.Right, bounds.Bottom - Padding.Bottom)
            For Each child In Children
                If child.Visibility = ElementVisibility.Visible Then
                    Dim r = Rectangle.FromLTRB(inner.Left + child.Margin.Left, inner.Top + child.Margin.Top,
                                               inner.Right - child.Margin.Right, inner.Bottom - child.Margin.Bottom)
                    child.PaintElement(g, r)
                End If
            Next
        End Sub

        Public Overridable Sub Dispose() Implements IDisposable.Dispose
            For Each child In Children
                child.Dispose()
            Next
        End Sub
    End Class

    ''' <summary>An element with colours and a font.</summary>
    Public Class VisualElement
        Inherits RadElement

        Public Shared ReadOnly ForeColorProperty As New RadProperty("ForeColor")
        Public Shared ReadOnly BackColorProperty As New RadProperty("BackColor")
        Public Shared ReadOnly FontProperty As New RadProperty("Font")

        Private m_foreColor As Color = Color.Empty
        Private m_backColor As Color = Color.Empty
        Private m_font As Font

        Public Property ForeColor As Color
            Get
                If m_foreColor.IsEmpty Then
                    Dim p = TryCast(Parent, VisualElement)
                    If p IsNot Nothing Then
                        Return p.ForeColor
                    End If
                    Dim tree = ElementTree
                    If tree IsNot Nothing AndAlso tree.Control IsNot Nothing Then
                        Return tree.Control.ForeColor
                    End If
                    Return SystemColors.ControlText
                End If
                Return m_foreColor
            End Get
            Set(value As Color)
                m_foreColor = value
                OnPropertyChanged("ForeColor")
            End Set
        End Property

        ''' <summary>Empty (transparent) unless set.</summary>
        Public Property BackColor As Color
            Get
                Return m_backColor
            End Get
            Set(value As Color)
                m_backColor = value
                OnPropertyChanged("BackColor")
            End Set
        End Property

        Public Property Font As Font
            Get
                If m_font Is Nothing Then
                    Dim p = TryCast(Parent, VisualElement)
                    If p IsNot Nothing Then
                        Return p.Font
                    End If
                    Dim tree = ElementTree
                    If tree IsNot Nothing AndAlso tree.Control IsNot Nothing Then
                        Return tree.Control.Font
                    End If
                    Return Control.DefaultFont
                End If
                Return m_font
            End Get
            Set(value As Font)
                m_font = value
                OnPropertyChanged("Font")
            End Set
        End Property

        ''' <summary>
        ''' SmoothingMode and Opacity are only stored, and no paint method in this stub reads them,
        ''' unlike Telerik, where Opacity fades the element as it is painted.
        ''' </summary>
        Public Property SmoothingMode As SmoothingMode = SmoothingMode.Default
        Public Property Opacity As Double = 1.0

        Public Overrides Sub ResetValue([property] As RadProperty, flags As ValueResetFlags)
            If [property] Is ForeColorProperty Then
                m_foreColor = Color.Empty
            ElseIf [property] Is BackColorProperty Then
                m_backColor = Color.Empty
            ElseIf [property] Is FontProperty Then
                m_font = Nothing
            End If
            MyBase.ResetValue([property], flags)
        End Sub
    End Class

    ''' <summary>An element a user acts on: it has text, raises Click and may show a screen tip.</summary>
    Public Class RadItem
        Inherits VisualElement

        Private m_text As String = String.Empty

        Public Event Click As EventHandler
        Public Event TextChanged As EventHandler
        Public Event MouseEnter As EventHandler
        Public Event MouseLeave As EventHandler

        Public Overridable Property Text As String
            Get
                Return m_text
            End Get
            Set(value As String)
                If value Is Nothing Then value = String.Empty
                If value <> m_text Then
                    m_text = value
                    OnPropertyChanged("Text")
                    OnTextChanged(EventArgs.Empty)
                End If
            End Set
        End Property

        Public Property ToolTipText As String = String.Empty
        Public Property ScreenTip As RadScreenTipElement
        Public Property TextRenderingHint As Drawing.Text.TextRenderingHint = Drawing.Text.TextRenderingHint.SystemDefault
        Public Property DisabledTextRenderingHint As Drawing.Text.TextRenderingHint = Drawing.Text.TextRenderingHint.SystemDefault
        Public Property UseCompatibleTextRendering As Boolean
        Public Property AccessibleDescription As String
        Public Property AccessibleName As String
        Public Property DisplayName As String = String.Empty

        Public Sub PerformClick()
            OnClick(EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnClick(e As EventArgs)
            If Enabled Then
                RaiseEvent Click(Me, e)
            End If
        End Sub

        Protected Overridable Sub OnTextChanged(e As EventArgs)
            RaiseEvent TextChanged(Me, e)
        End Sub

        Protected Friend Sub RaiseMouseEnter()
            RaiseEvent MouseEnter(Me, EventArgs.Empty)
        End Sub

        Protected Friend Sub RaiseMouseLeave()
            RaiseEvent MouseLeave(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>Base of screen tips: a caption and a main text shown over an item.</summary>
    Public Class RadScreenTipElement
        Inherits RadItem
    End Class

    ''' <summary>The top of a control's element tree.</summary>
    Public Class RootRadElement
        Inherits VisualElement

        Private ReadOnly m_tree As ComponentThemableElementTree

        Public Sub New(control As Control)
            m_tree = New ComponentThemableElementTree(control, Me)
        End Sub

        Public Overrides ReadOnly Property ElementTree As ComponentThemableElementTree
            Get
                Return m_tree
            End Get
        End Property

        Public Property EnableElementShadow As Boolean
    End Class

    Public Class ScreenTipNeededEventArgs
        Inherits EventArgs

        Public Sub New(item As RadItem)
            Me.Item = item
        End Sub

        Public ReadOnly Property Item As RadItem
        ''' <summary>Milliseconds before the tip shows.</summary>
        Public Property Delay As Integer = 800
        Public Property Offset As Size
    End Class

    Public Delegate Sub ScreenTipNeededEventHandler(sender As Object, e As ScreenTipNeededEventArgs)

    Public Class ToolTipTextNeededEventArgs
        Inherits EventArgs

        Public Sub New(toolTipText As String)
            Me.ToolTipText = toolTipText
        End Sub

        Public Property ToolTipText As String
        Public Property Offset As Size
    End Class

    Public Delegate Sub ToolTipTextNeededEventHandler(sender As Object, e As ToolTipTextNeededEventArgs)

    ''' <summary>
    ''' A Windows Forms control that holds and paints a tree of elements. Subclasses add their
    ''' elements to RootElement in CreateChildItems and may host real Windows Forms controls.
    ''' </summary>
    Public Class RadControl
        Inherits ScrollableControl
        Implements ISupportInitialize

        Private ReadOnly m_root As RootRadElement
        Private m_hoverItem As RadItem
        Private ReadOnly m_toolTip As New ToolTip()
        Private m_behavior As ComponentBehavior

        Public Event ScreenTipNeeded As ScreenTipNeededEventHandler
        Public Event ToolTipTextNeeded As ToolTipTextNeededEventHandler

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor, True)
            m_root = New RootRadElement(Me)
            CreateChildItems(m_root)
        End Sub

        ''' <summary>Adds the control's elements to the root. Runs in the constructor.</summary>
        Protected Overridable Sub CreateChildItems(parent As RadElement)
        End Sub

        Public ReadOnly Property RootElement As RootRadElement
            Get
                Return m_root
            End Get
        End Property

        ''' <summary>The control's behaviour; it presents the screen tips of the items.</summary>
        Public ReadOnly Property Behavior As ComponentBehavior
            Get
                If m_behavior Is Nothing Then m_behavior = New ComponentBehavior(Me)
                Return m_behavior
            End Get
        End Property

        ''' <summary>The designer brackets its settings with these; layout waits for EndInit.</summary>
        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
            SuspendLayout()
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
            ResumeLayout(False)
        End Sub

        Public ReadOnly Property ElementTree As ComponentThemableElementTree
            Get
                Return m_root.ElementTree
            End Get
        End Property

        Public Function GetChildAt(index As Integer) As RadElement
            Return m_root.GetChildAt(index)
        End Function

        Public Property ThemeName As String = String.Empty
        ''' <summary>The type name themes are looked up by.</summary>
        Public Overridable Property ThemeClassName As String
        Public Property EnableTheming As Boolean = True
        Public Property AllowShowFocusCues As Boolean
        Public Property EnableAnalytics As Boolean
        Public Property ShowItemToolTips As Boolean = True

        ''' <summary>Called when an element of the tree changes.</summary>
        Protected Friend Overridable Sub OnElementPropertyChanged(element As RadElement, propertyName As String)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            m_root.PaintElement(e.Graphics, ClientRectangle)
        End Sub

        ''' <summary>The item under a point of the client area, the deepest visible one.</summary>
        Public Overridable Function ElementAt(point As Point) As RadItem
            Return FindItem(m_root, point)
        End Function

        Private Shared Function FindItem(element As RadElement, point As Point) As RadItem
            For i = element.Children.Count - 1 To 0 Step -1
                Dim child = element.Children(i)
                If child.Visibility = ElementVisibility.Visible AndAlso child.Bounds.Contains(point) Then
                    Dim found = FindItem(child, point)
                    If found IsNot Nothing Then Return found
                    Dim item = TryCast(child, RadItem)
                    If item IsNot Nothing Then Return item
                End If
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim item = ElementAt(e.Location)
            If item IsNot m_hoverItem Then
                If m_hoverItem IsNot Nothing Then m_hoverItem.RaiseMouseLeave()
                m_hoverItem = item
                If m_behavior IsNot Nothing Then m_behavior.HideScreenTip()
                If item IsNot Nothing Then
                    item.RaiseMouseEnter()
                    ShowTipFor(item)
                Else
                    m_toolTip.Hide(Me)
                End If
            End If
        End Sub

        ''' <summary>A disabled control gets no mouse leave, so its tip goes when it is disabled.</summary>
        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            MyBase.OnEnabledChanged(e)
            If Not Enabled AndAlso m_behavior IsNot Nothing Then m_behavior.HideScreenTip()
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            MyBase.OnMouseLeave(e)
            If m_hoverItem IsNot Nothing Then m_hoverItem.RaiseMouseLeave()
            m_hoverItem = Nothing
            m_toolTip.Hide(Me)
            If m_behavior IsNot Nothing Then m_behavior.HideScreenTip()
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Button <> MouseButtons.Left Then Return
            Dim item = ElementAt(e.Location)
            If item IsNot Nothing Then item.PerformClick()
        End Sub

        ''' <summary>Asks the program for the item's screen tip or tool tip text and shows it (over target, or this control).</summary>
        Protected Sub ShowTipFor(item As RadItem, Optional target As Control = Nothing)
            Dim args As New ScreenTipNeededEventArgs(item)
            OnScreenTipNeeded(Me, args)
            Dim text As String = Nothing
            If item.ScreenTip IsNot Nothing AndAlso Not String.IsNullOrEmpty(item.ScreenTip.Text) Then
                m_toolTip.SetToolTip(If(target, Me), Nothing)
                Behavior.ShowScreenTip(item.ScreenTip, args.Delay)
                Return
            End If
            If String.IsNullOrEmpty(text) AndAlso ShowItemToolTips Then
                Dim tipArgs As New ToolTipTextNeededEventArgs(item.ToolTipText)
                RaiseEvent ToolTipTextNeeded(item, tipArgs)
                text = tipArgs.ToolTipText
            End If
            If Not String.IsNullOrEmpty(text) Then
                m_toolTip.InitialDelay = args.Delay
                m_toolTip.SetToolTip(If(target, Me), text)
            Else
                m_toolTip.SetToolTip(If(target, Me), Nothing)
            End If
        End Sub

        Protected Overridable Sub OnScreenTipNeeded(sender As Object, e As ScreenTipNeededEventArgs)
            RaiseEvent ScreenTipNeeded(sender, e)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                m_toolTip.Dispose()
                If m_behavior IsNot Nothing Then m_behavior.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace

Namespace Telerik.WinControls.Enumerations

    Public Enum ToggleState
        Off
        [On]
        Indeterminate
    End Enum

End Namespace

Namespace Telerik.WinControls.Primitives

    Public Class BasePrimitive
        Inherits VisualElement
    End Class

    ''' <summary>Fills its bounds with the back colour.</summary>
    Public Class FillPrimitive
        Inherits BasePrimitive

        Public Property BackColor2 As Color = Color.Empty
        Public Property GradientStyle As Telerik.WinControls.GradientStyles = Telerik.WinControls.GradientStyles.Solid

        ''' <summary>
        ''' Only a solid fill with BackColor, or the parent's BackColor, is painted. GradientStyle
        ''' and BackColor2 are never read, unlike Telerik, where they paint a gradient.
        ''' </summary>
        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Dim back = BackColor
            If back.IsEmpty Then
                Dim owner = TryCast(Parent, VisualElement)
                If owner IsNot Nothing Then back = owner.BackColor
            End If
            If Not back.IsEmpty AndAlso back.A > 0 Then
                Using brush As New SolidBrush(back)
                    g.FillRectangle(brush, bounds)
                End Using
            End If
            MyBase.PaintElement(g, bounds)
        End Sub
    End Class

    ''' <summary>Draws a border, either one width and colour for all sides or one per side.</summary>
    Public Class BorderPrimitive
        Inherits BasePrimitive

        Public Property BoxStyle As BorderBoxStyle = BorderBoxStyle.SingleBorder
        Public Property Width As Single = 1.0!
        Public Property LeftWidth As Single = 1.0!
        Public Property TopWidth As Single = 1.0!
        Public Property RightWidth As Single = 1.0!
        Public Property BottomWidth As Single = 1.0!
        Public Property LeftColor As Color = Color.DarkGray
        Public Property TopColor As Color = Color.DarkGray
        Public Property RightColor As Color = Color.DarkGray
        Public Property BottomColor As Color = Color.DarkGray
        Public Property BorderDashStyle As DashStyle = DashStyle.Solid
        Public Property GradientStyle As Telerik.WinControls.GradientStyles = Telerik.WinControls.GradientStyles.Solid

        Public Sub New()
            ForeColor = Color.DarkGray
        End Sub

        ''' <summary>
        ''' Any style but FourBorders draws one rectangle in ForeColor, so OuterInnerBorders looks
        ''' the same as SingleBorder, and GradientStyle is never read. Telerik draws an inner border
        ''' for OuterInnerBorders and can paint the border with a gradient.
        ''' </summary>
        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            If BoxStyle = BorderBoxStyle.FourBorders Then
                DrawSide(g, LeftColor, LeftWidth, bounds.Left, bounds.Top, bounds.Left, bounds.Bottom - 1)
                DrawSide(g, TopColor, TopWidth, bounds.Left, bounds.Top, bounds.Right - 1, bounds.Top)
                DrawSide(g, RightColor, RightWidth, bounds.Right - 1, bounds.Top, bounds.Right - 1, bounds.Bottom - 1)
                DrawSide(g, BottomColor, BottomWidth, bounds.Left, bounds.Bottom - 1, bounds.Right - 1, bounds.Bottom - 1)
            ElseIf Width > 0 Then
                Using pen As New Pen(ForeColor, Width)
                    pen.DashStyle = BorderDashStyle
                    g.DrawRectangle(pen, bounds.Left, bounds.Top, bounds.Width - 1, bounds.Height - 1)
                End Using
            End If
        End Sub

        Private Sub DrawSide(g As Graphics, color As Color, width As Single, x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer)
            If width <= 0 Then Return
            Using pen As New Pen(color, width)
                pen.DashStyle = BorderDashStyle
                g.DrawLine(pen, x1, y1, x2, y2)
            End Using
        End Sub
    End Class

    ''' <summary>Draws its text, aligned.</summary>
    Public Class TextPrimitive
        Inherits BasePrimitive

        Private m_text As String = String.Empty

        Public Property Text As String
            Get
                Return m_text
            End Get
            Set(value As String)
                m_text = If(value, String.Empty)
                OnPropertyChanged("Text")
            End Set
        End Property

        Public Property LineLimit As Boolean = True
        Public Property TextWrap As Boolean
        Public Property TextAlignment As ContentAlignment = ContentAlignment.MiddleLeft

        ''' <summary>
        ''' The text is placed by Alignment, not TextAlignment, and LineLimit is never read, so
        ''' setting TextAlignment moves nothing, unlike Telerik, where TextAlignment aligns the
        ''' text.
        ''' </summary>
        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            If m_text.Length = 0 Then Return
            Dim flags = TextFormatFlags.EndEllipsis Or AlignmentFlags(Alignment)
            If TextWrap Then flags = flags Or TextFormatFlags.WordBreak
            TextRenderer.DrawText(g, m_text, Font, bounds, ForeColor, flags)
        End Sub

        ''' <summary>Text format flags for a content alignment.</summary>
        Public Shared Function AlignmentFlags(alignment As ContentAlignment) As TextFormatFlags
            Dim flags As TextFormatFlags
            Select Case alignment
                Case ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight
                    flags = TextFormatFlags.Top
                Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
                    flags = TextFormatFlags.Bottom
                Case Else
                    flags = TextFormatFlags.VerticalCenter
            End Select
            Select Case alignment
                Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                    flags = flags Or TextFormatFlags.HorizontalCenter
                Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                    flags = flags Or TextFormatFlags.Right
            End Select
            Return flags
        End Function
    End Class

    ''' <summary>Draws its image, aligned.</summary>
    Public Class ImagePrimitive
        Inherits BasePrimitive

        Public Property Image As Image

        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            If Image Is Nothing Then Return
            Dim x = bounds.Left
            Dim y = bounds.Top + (bounds.Height - Image.Height) \ 2
            Select Case Alignment
                Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                    x = bounds.Left + (bounds.Width - Image.Width) \ 2
                Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                    x = bounds.Right - Image.Width
            End Select
            g.DrawImage(Image, x, y, Image.Width, Image.Height)
        End Sub
    End Class

End Namespace

Namespace Telerik.WinControls

    Public Enum GradientStyles
        Solid
        Linear
        Radial
        Glass
        OfficeGlass
        Gel
        Vista
    End Enum

End Namespace

Namespace Telerik.WinControls.UI

    ''' <summary>
    ''' An item that paints itself: a fill, a border, an image and its text, placed as its
    ''' alignment and TextImageRelation say.
    ''' </summary>
    Public Class LightVisualElement
        Inherits RadItem

        Public Shared ReadOnly DrawFillProperty As New RadProperty("DrawFill")
        Public Shared ReadOnly NumberOfColorsProperty As New RadProperty("NumberOfColors")
        Public Shared ReadOnly TextImageRelationProperty As New RadProperty("TextImageRelation")
        Public Shared ReadOnly ImageProperty As New RadProperty("Image")
        Public Shared ReadOnly DrawTextProperty As New RadProperty("DrawText")

        Private m_image As Image

        Public Property Image As Image
            Get
                Return m_image
            End Get
            Set(value As Image)
                m_image = value
                OnPropertyChanged("Image")
            End Set
        End Property

        Public Property ImageAlignment As ContentAlignment = ContentAlignment.MiddleLeft
        Public Property TextAlignment As ContentAlignment = ContentAlignment.MiddleLeft
        Public Property TextImageRelation As TextImageRelation = TextImageRelation.ImageBeforeText
        Public Property ImageLayout As ImageLayout = ImageLayout.None
        Public Property DrawText As Boolean = True
        Public Property DrawFill As Boolean
        Public Property DrawBorder As Boolean
        Public Property TextWrap As Boolean
        Public Property BackColor2 As Color = Color.Empty
        Public Property BackColor3 As Color = Color.Empty
        Public Property BackColor4 As Color = Color.Empty
        Public Property NumberOfColors As Integer = 1
        Public Property GradientStyle As GradientStyles = GradientStyles.Solid
        Public Property BorderColor As Color = Color.DarkGray
        Public Property BorderWidth As Single = 1.0!
        Public Property BorderBoxStyle As BorderBoxStyle = BorderBoxStyle.SingleBorder
        Public Property BorderLeftWidth As Single = 1.0!
        Public Property BorderTopWidth As Single = 1.0!
        Public Property BorderRightWidth As Single = 1.0!
        Public Property BorderBottomWidth As Single = 1.0!
        Public Property BorderLeftColor As Color = Color.DarkGray
        Public Property BorderTopColor As Color = Color.DarkGray
        Public Property BorderRightColor As Color = Color.DarkGray
        Public Property BorderBottomColor As Color = Color.DarkGray
        Public Property BorderTopShadowColor As Color = Color.Empty
        Public Property BorderGradientStyle As GradientStyles = GradientStyles.Solid
        Public Property ShowHorizontalLine As Boolean

        ''' <summary>
        ''' Only a solid BackColor fill is drawn, and the border is one rectangle in BorderColor.
        ''' GradientStyle, NumberOfColors, BackColor2 to BackColor4, BorderBoxStyle and the per-side
        ''' border values are never read here, unlike Telerik, which paints gradients and four
        ''' separate borders from them.
        ''' </summary>
        Protected Friend Overrides Sub PaintElement(g As Graphics, bounds As Rectangle)
            Me.Bounds = bounds
            If DrawFill AndAlso Not BackColor.IsEmpty Then
                Using brush As New SolidBrush(BackColor)
                    g.FillRectangle(brush, bounds)
                End Using
            End If
            Dim inner = Rectangle.FromLTRB(bounds.Left + Padding.Left, bounds.Top + Padding.Top,
                                           bounds.Right - Padding.Right, bounds.Bottom - Padding.Bottom)
            Dim textBounds = inner
            ' ImageAlignment and ImageLayout are never read, so the image's place comes from
            ' TextImageRelation alone and the image is always drawn at its own size, unlike
            ' Telerik, where ImageAlignment positions it and ImageLayout can stretch or tile it.
            If m_image IsNot Nothing Then
                Dim imageSize = m_image.Size
                Dim imageRect As Rectangle
                Select Case TextImageRelation
                    Case TextImageRelation.TextBeforeImage
                        imageRect = New Rectangle(inner.Right - imageSize.Width, inner.Top + (inner.Height - imageSize.Height) \ 2, imageSize.Width, imageSize.Height)
                        textBounds = Rectangle.FromLTRB(inner.Left, inner.Top, imageRect.Left - 2, inner.Bottom)
                    Case TextImageRelation.ImageAboveText
                        imageRect = New Rectangle(inner.Left + (inner.Width - imageSize.Width) \ 2, inner.Top, imageSize.Width, imageSize.Height)
                        textBounds = Rectangle.FromLTRB(inner.Left, imageRect.Bottom + 2, inner.Right, inner.Bottom)
                    Case TextImageRelation.TextAboveImage
                        imageRect = New Rectangle(inner.Left + (inner.Width - imageSize.Width) \ 2, inner.Bottom - imageSize.Height, imageSize.Width, imageSize.Height)
                        textBounds = Rectangle.FromLTRB(inner.Left, inner.Top, inner.Right, imageRect.Top - 2)
                    Case TextImageRelation.Overlay
                        imageRect = New Rectangle(inner.Left + (inner.Width - imageSize.Width) \ 2, inner.Top + (inner.Height - imageSize.Height) \ 2, imageSize.Width, imageSize.Height)
                    Case Else
                        If String.IsNullOrEmpty(Text) Then
                            imageRect = New Rectangle(inner.Left + (inner.Width - imageSize.Width) \ 2, inner.Top + (inner.Height - imageSize.Height) \ 2, imageSize.Width, imageSize.Height)
                        Else
                            imageRect = New Rectangle(inner.Left, inner.Top + (inner.Height - imageSize.Height) \ 2, imageSize.Width, imageSize.Height)
                        End If
                        textBounds = Rectangle.FromLTRB(imageRect.Right + 2, inner.Top, inner.Right, inner.Bottom)
                End Select
                If Enabled Then
                    g.DrawImage(m_image, imageRect)
                Else
                    ControlPaint.DrawImageDisabled(g, m_image, imageRect.X, imageRect.Y, Color.Transparent)
                End If
            End If
            If DrawText AndAlso Not String.IsNullOrEmpty(Text) Then
                Dim flags = TextFormatFlags.EndEllipsis Or Primitives.TextPrimitive.AlignmentFlags(TextAlignment)
                If TextWrap Then flags = flags Or TextFormatFlags.WordBreak
                TextRenderer.DrawText(g, Text, Font, textBounds, If(Enabled, ForeColor, SystemColors.GrayText), flags)
            End If
            If DrawBorder AndAlso BorderWidth > 0 Then
                Using pen As New Pen(BorderColor, BorderWidth)
                    g.DrawRectangle(pen, bounds.Left, bounds.Top, bounds.Width - 1, bounds.Height - 1)
                End Using
            End If
            For Each child In Children
                If child.Visibility = ElementVisibility.Visible Then
                    child.PaintElement(g, inner)
                End If
            Next
        End Sub
    End Class

End Namespace
