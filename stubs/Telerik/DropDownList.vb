' Stand-in for Telerik UI for WinForms (which can't be had here): the drop-down list, its items and its elements.
Imports System.Collections.ObjectModel
Imports Telerik.WinControls.UI.Data

Namespace Telerik.WinControls.UI.Data

    Public Class PositionChangedEventArgs
        Inherits EventArgs

        Public Sub New(position As Integer)
            Me.Position = position
        End Sub

        Public ReadOnly Property Position As Integer
    End Class

    Public Delegate Sub PositionChangedEventHandler(sender As Object, e As PositionChangedEventArgs)

End Namespace

Namespace Telerik.WinControls.Enumerations

    Public Enum SortStyle
        None
        Ascending
        Descending
    End Enum

End Namespace

Namespace Telerik.WinControls.UI

    Public Enum SizingMode
        None
        RightBottom
        UpDown
        UpDownAndRightBottom
    End Enum

    ''' <summary>An item of a list: a text, an optional image and a value (the text unless set).</summary>
    Public Class RadListDataItem
        Private m_value As Object
        Private m_hasValue As Boolean

        Public Sub New()
        End Sub

        Public Sub New(text As String)
            Me.Text = text
        End Sub

        Public Sub New(text As String, value As Object)
            Me.Text = text
            Me.Value = value
        End Sub

        Public Property Text As String = String.Empty
        Public Property Image As Image
        Public Property Tag As Object
        Public Property Enabled As Boolean = True
        Public Property DataBoundItem As Object

        Public Property Value As Object
            Get
                Return If(m_hasValue, m_value, Text)
            End Get
            Set(value As Object)
                m_value = value
                m_hasValue = True
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>The items of a drop-down list; every change is passed on to the hosted combo box.</summary>
    Public Class RadListDataItemCollection
        Inherits Collection(Of RadListDataItem)

        Private ReadOnly m_box As ComboBox

        Friend Sub New(box As ComboBox)
            m_box = box
        End Sub

        Public Overloads Function Add(text As String) As RadListDataItem
            Dim item As New RadListDataItem(text)
            Add(item)
            Return item
        End Function

        Public Sub AddRange(items As IEnumerable(Of RadListDataItem))
            For Each element In items
                Add(element)
            Next
        End Sub

        Public Sub AddRange(ParamArray texts As String())
            For Each entry As String In texts
                Add(entry)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As RadListDataItem)
            MyBase.InsertItem(index, item)
            m_box.Items.Insert(index, item)
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As RadListDataItem)
            MyBase.SetItem(index, item)
            m_box.Items(index) = item
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            m_box.Items.RemoveAt(index)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            m_box.Items.Clear()
        End Sub
    End Class

    ''' <summary>The combo box a drop-down list hosts; it draws each item's image before its text.</summary>
    Friend Class DropDownListComboBox
        Inherits ComboBox

        Public Event PopupOpening As CancelEventHandler

        Public Sub New()
            DrawMode = DrawMode.OwnerDrawFixed
        End Sub

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 AndAlso e.Index < Items.Count Then
                Dim item = TryCast(Items(e.Index), RadListDataItem)
                Dim text = If(item IsNot Nothing, item.Text, GetItemText(Items(e.Index)))
                Dim image = If(item IsNot Nothing, item.Image, Nothing)
                Dim color = If((e.State And DrawItemState.Selected) <> 0, SystemColors.HighlightText, ForeColor)
                ContentPainter.DrawContent(e.Graphics, e.Bounds, image, ContentAlignment.MiddleLeft, text, Font, color,
                                           ContentAlignment.MiddleLeft, TextImageRelation.ImageBeforeText, Enabled, False)
            End If
            e.DrawFocusRectangle()
            MyBase.OnDrawItem(e)
        End Sub

        Protected Overrides Sub OnDropDown(e As EventArgs)
            ' The CancelEventArgs raised here is never checked afterwards, so the list opens even
            ' if a handler sets Cancel to True; in Telerik, setting Cancel in PopupOpening keeps
            ' the pop-up from opening.
            RaiseEvent PopupOpening(Me, New CancelEventArgs())
            MyBase.OnDropDown(e)
        End Sub
    End Class

    ''' <summary>The pop-up of a drop-down list; its size is the size of the combo box's drop-down.</summary>
    Public Class DropDownPopupForm
        Private ReadOnly m_box As ComboBox

        Friend Sub New(box As ComboBox)
            m_box = box
        End Sub

        Public Property Size As Size
            Get
                Return New Size(m_box.DropDownWidth, m_box.DropDownHeight)
            End Get
            Set(value As Size)
                m_box.DropDownWidth = Math.Max(1, value.Width)
                m_box.DropDownHeight = Math.Max(1, value.Height)
            End Set
        End Property
    End Class

    ''' <summary>The editable part of a drop-down list: its TextBoxItem hosts the combo box.</summary>
    Public Class RadDropDownTextBoxElement
        Inherits RadItem

        Public Sub New(box As ComboBox)
            TextBoxItem = New RadHostItem(box)
            Children.Add(TextBoxItem)
        End Sub

        Public ReadOnly Property TextBoxItem As RadHostItem
    End Class

    ''' <summary>
    ''' A drop-down list element: it hosts a combo box that holds the items, the selection and
    ''' the typed text, and shows the real drop-down.
    ''' </summary>
    Public Class RadDropDownListElement
        Inherits RadEditorElement

        Private ReadOnly m_box As New DropDownListComboBox()
        Private ReadOnly m_items As RadListDataItemCollection
        Private ReadOnly m_textBox As RadDropDownTextBoxElement
        Private ReadOnly m_popup As DropDownPopupForm
        Private m_dataSource As Object
        Private m_lastIndex As Integer = -1

        Public Event SelectedIndexChanged As PositionChangedEventHandler
        Public Event SelectedValueChanged As EventHandler
        Public Event PopupOpening As CancelEventHandler

        Public Sub New()
            m_items = New RadListDataItemCollection(m_box)
            m_textBox = New RadDropDownTextBoxElement(m_box)
            m_popup = New DropDownPopupForm(m_box)
            Children.Add(m_textBox)
            m_box.DropDownStyle = ComboBoxStyle.DropDown
            AddHandler m_box.SelectedIndexChanged, AddressOf Box_SelectedIndexChanged
            AddHandler m_box.TextChanged, Sub(sender, e) OnTextChanged(e)
            AddHandler m_box.PopupOpening, Sub(sender, e) RaiseEvent PopupOpening(Me, e)
        End Sub

        Public Overrides ReadOnly Property EditorControl As Control
            Get
                Return m_box
            End Get
        End Property

        Public ReadOnly Property Items As RadListDataItemCollection
            Get
                Return m_items
            End Get
        End Property

        Public ReadOnly Property TextBox As RadDropDownTextBoxElement
            Get
                Return m_textBox
            End Get
        End Property

        Public ReadOnly Property Popup As DropDownPopupForm
            Get
                Return m_popup
            End Get
        End Property

        Public Property DropDownStyle As RadDropDownStyle
            Get
                Return If(m_box.DropDownStyle = ComboBoxStyle.DropDownList, RadDropDownStyle.DropDownList, RadDropDownStyle.DropDown)
            End Get
            Set(value As RadDropDownStyle)
                m_box.DropDownStyle = If(value = RadDropDownStyle.DropDownList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
            End Set
        End Property

        Public Property DropDownHeight As Integer
            Get
                Return m_box.DropDownHeight
            End Get
            Set(value As Integer)
                m_box.DropDownHeight = Math.Max(1, value)
            End Set
        End Property

        Public Property MaxDropDownItems As Integer
            Get
                Return m_box.MaxDropDownItems
            End Get
            Set(value As Integer)
                m_box.MaxDropDownItems = Math.Max(1, value)
            End Set
        End Property

        ''' <summary>
        ''' These three settings are only stored and do not affect the hosted combo box. In Telerik,
        ''' DropDownSizingMode lets the user resize the pop-up, DropDownMaxSize limits its size and
        ''' DropDownAnimationEnabled animates its opening.
        ''' </summary>
        Public Property DropDownSizingMode As SizingMode
        Public Property DropDownMaxSize As Size
        Public Property DropDownAnimationEnabled As Boolean

        ''' <summary>
        ''' Only stored. The items keep the order in which they were added, whereas in Telerik
        ''' Ascending or Descending sorts the list by item text.
        ''' </summary>
        Public Property SortStyle As Enumerations.SortStyle

        Public Overrides Property Text As String
            Get
                Return m_box.Text
            End Get
            Set(value As String)
                Dim index = FindIndex(Function(i) i.Text = value)
                If index >= 0 Then
                    SelectedIndex = index
                ElseIf m_box.DropDownStyle = ComboBoxStyle.DropDown Then
                    m_box.Text = value
                End If
            End Set
        End Property

        Public Property SelectedIndex As Integer
            Get
                Return m_box.SelectedIndex
            End Get
            Set(value As Integer)
                If value >= m_items.Count Then value = -1
                m_box.SelectedIndex = value
            End Set
        End Property

        Public Property SelectedItem As RadListDataItem
            Get
                Dim index = m_box.SelectedIndex
                Return If(index >= 0 AndAlso index < m_items.Count, m_items(index), Nothing)
            End Get
            Set(value As RadListDataItem)
                SelectedIndex = If(value Is Nothing, -1, m_items.IndexOf(value))
            End Set
        End Property

        ''' <summary>The value of the selected item; setting it selects the item with that value.</summary>
        Public Property SelectedValue As Object
            Get
                Dim item = SelectedItem
                Return If(item Is Nothing, Nothing, item.Value)
            End Get
            Set(value As Object)
                SelectedIndex = FindIndex(Function(i) Equals(i.Value, value))
            End Set
        End Property

        ''' <summary>What an editor holds: the selected value (or the text when nothing is selected).</summary>
        Public Property Value As Object
            Get
                If SelectedItem IsNot Nothing Then Return SelectedValue
                Return Text
            End Get
            Set(value As Object)
                Dim index = FindIndex(Function(i) Equals(i.Value, value))
                If index < 0 AndAlso value IsNot Nothing Then index = FindIndex(Function(i) i.Text = value.ToString())
                SelectedIndex = index
            End Set
        End Property

        Private Function FindIndex(match As Func(Of RadListDataItem, Boolean)) As Integer
            For i = 0 To m_items.Count - 1
                If match(m_items(i)) Then Return i
            Next
            Return -1
        End Function

        ''' <summary>A list (of any objects) the items are made from; a binding list keeps them in step.</summary>
        Public Property DataSource As Object
            Get
                Return m_dataSource
            End Get
            Set(value As Object)
                Dim oldList = TryCast(m_dataSource, IBindingList)
                If oldList IsNot Nothing Then RemoveHandler oldList.ListChanged, AddressOf DataSource_ListChanged
                m_dataSource = value
                Dim newList = TryCast(value, IBindingList)
                If newList IsNot Nothing Then AddHandler newList.ListChanged, AddressOf DataSource_ListChanged
                LoadDataSource()
                SelectedIndex = If(m_items.Count > 0, 0, -1)
            End Set
        End Property

        Private Sub DataSource_ListChanged(sender As Object, e As ListChangedEventArgs)
            Dim selected = SelectedValue
            LoadDataSource()
            SelectedValue = selected
        End Sub

        Private Sub LoadDataSource()
            m_box.BeginUpdate()
            m_items.Clear()
            Dim list = TryCast(m_dataSource, IEnumerable)
            If list IsNot Nothing Then
                For Each entry In list
                    m_items.Add(New RadListDataItem(If(entry Is Nothing, String.Empty, entry.ToString()), entry) With {.DataBoundItem = entry})
                Next
            End If
            m_box.EndUpdate()
        End Sub

        Private Sub Box_SelectedIndexChanged(sender As Object, e As EventArgs)
            Dim index = m_box.SelectedIndex
            If index = m_lastIndex Then Return
            m_lastIndex = index
            RaiseEvent SelectedIndexChanged(Me, New PositionChangedEventArgs(index))
            RaiseEvent SelectedValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class RadDropDownListEditorElement
        Inherits RadDropDownListElement
    End Class

    ''' <summary>A drop-down list control: its element (child 0) hosts a real combo box.</summary>
    Public Class RadDropDownList
        Inherits RadEditorControl

        Private m_element As RadDropDownListElement

        Public Event SelectedIndexChanged As PositionChangedEventHandler
        Public Event SelectedValueChanged As EventHandler
        Public Event PopupOpening As CancelEventHandler

        Public Sub New()
            AutoSize = True
            HostEditorControl(m_element.EditorControl)
            AddHandler m_element.SelectedIndexChanged, Sub(sender, e) RaiseEvent SelectedIndexChanged(Me, e)
            AddHandler m_element.SelectedValueChanged, Sub(sender, e) RaiseEvent SelectedValueChanged(Me, e)
            AddHandler m_element.PopupOpening, Sub(sender, e) RaiseEvent PopupOpening(Me, e)
            AddHandler m_element.TextChanged, Sub(sender, e) OnTextChanged(e)
        End Sub

        Protected Overrides Sub CreateChildItems(parent As RadElement)
            m_element = New RadDropDownListElement()
            parent.Children.Add(m_element)
        End Sub

        Public ReadOnly Property DropDownListElement As RadDropDownListElement
            Get
                Return m_element
            End Get
        End Property

        Public ReadOnly Property Items As RadListDataItemCollection
            Get
                Return m_element.Items
            End Get
        End Property

        Public Overrides Property Text As String
            Get
                Return m_element.Text
            End Get
            Set(value As String)
                m_element.Text = value
            End Set
        End Property

        Public Property DropDownStyle As RadDropDownStyle
            Get
                Return m_element.DropDownStyle
            End Get
            Set(value As RadDropDownStyle)
                m_element.DropDownStyle = value
            End Set
        End Property

        Public Property SelectedIndex As Integer
            Get
                Return m_element.SelectedIndex
            End Get
            Set(value As Integer)
                m_element.SelectedIndex = value
            End Set
        End Property

        Public Property SelectedItem As RadListDataItem
            Get
                Return m_element.SelectedItem
            End Get
            Set(value As RadListDataItem)
                m_element.SelectedItem = value
            End Set
        End Property

        Public Property SelectedValue As Object
            Get
                Return m_element.SelectedValue
            End Get
            Set(value As Object)
                m_element.SelectedValue = value
            End Set
        End Property

        Public Property DataSource As Object
            Get
                Return m_element.DataSource
            End Get
            Set(value As Object)
                m_element.DataSource = value
            End Set
        End Property

        Public Property DropDownHeight As Integer
            Get
                Return m_element.DropDownHeight
            End Get
            Set(value As Integer)
                m_element.DropDownHeight = value
            End Set
        End Property

        Public Property MaxDropDownItems As Integer
            Get
                Return m_element.MaxDropDownItems
            End Get
            Set(value As Integer)
                m_element.MaxDropDownItems = value
            End Set
        End Property

        Public Property DropDownSizingMode As SizingMode
            Get
                Return m_element.DropDownSizingMode
            End Get
            Set(value As SizingMode)
                m_element.DropDownSizingMode = value
            End Set
        End Property

        Public Property DropDownMaxSize As Size
            Get
                Return m_element.DropDownMaxSize
            End Get
            Set(value As Size)
                m_element.DropDownMaxSize = value
            End Set
        End Property

        Public Property DropDownAnimationEnabled As Boolean
            Get
                Return m_element.DropDownAnimationEnabled
            End Get
            Set(value As Boolean)
                m_element.DropDownAnimationEnabled = value
            End Set
        End Property

        Public Property SortStyle As Enumerations.SortStyle
            Get
                Return m_element.SortStyle
            End Get
            Set(value As Enumerations.SortStyle)
                m_element.SortStyle = value
            End Set
        End Property
    End Class

End Namespace
