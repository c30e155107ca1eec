' Stand-in for Telerik UI for WinForms (which can't be had here): the property grid, built on a hosted Windows Forms property grid.
Imports System.Drawing.Design
Imports Telerik.WinControls.Primitives

Namespace Telerik.WinControls.UI

    ''' <summary>Limits a number property to a range; the property grid keeps edited values inside it.</summary>
    <AttributeUsage(AttributeTargets.Property)>
    Public Class RadRangeAttribute
        Inherits Attribute

        Public Sub New(minValue As Double, maxValue As Double)
            Me.MinValue = minValue
            Me.MaxValue = maxValue
        End Sub

        Public ReadOnly Property MinValue As Double
        Public ReadOnly Property MaxValue As Double
    End Class

#Region "Items"

    Public MustInherit Class PropertyGridItemBase
        Public MustOverride ReadOnly Property Name As String
        Public MustOverride ReadOnly Property Label As String
        Public MustOverride Property Expanded As Boolean

        Public Sub Expand()
            Expanded = True
        End Sub

        Public Sub Collapse()
            Expanded = False
        End Sub
    End Class

    ''' <summary>A category of the grid.</summary>
    Public Class PropertyGridGroupItem
        Inherits PropertyGridItemBase

        Private ReadOnly m_gridItem As GridItem
        Private ReadOnly m_grid As PropertyGrid

        Friend Sub New(gridItem As GridItem, Optional grid As PropertyGrid = Nothing)
            m_gridItem = gridItem
            m_grid = grid
        End Sub

        Public Overrides ReadOnly Property Name As String
            Get
                Return m_gridItem.Label
            End Get
        End Property

        Public Overrides ReadOnly Property Label As String
            Get
                Return m_gridItem.Label
            End Get
        End Property

        Public Overrides Property Expanded As Boolean
            Get
                Return m_gridItem.Expanded
            End Get
            Set(value As Boolean)
                ' A collapsed group takes the selection of an item in it, as in the Windows grid
                ' (Mono's leaves the item's editor showing).
                If Not value AndAlso m_grid IsNot Nothing AndAlso m_grid.SelectedGridItem IsNot Nothing AndAlso
                   m_grid.SelectedGridItem.Parent Is m_gridItem Then m_grid.SelectedGridItem = m_gridItem
                m_gridItem.Expanded = value
            End Set
        End Property

        Public ReadOnly Property GridItems As List(Of PropertyGridItem)
            Get
                Return m_gridItem.GridItems.Cast(Of GridItem)().
                    Where(Function(g) g.PropertyDescriptor IsNot Nothing).
                    Select(Function(g) New PropertyGridItem(g.PropertyDescriptor, PropertyGridItem.OwnerOf(g), g)).ToList()
            End Get
        End Property
    End Class

    ''' <summary>One property of the selected object.</summary>
    Public Class PropertyGridItem
        Inherits PropertyGridItemBase

        Private ReadOnly m_gridItem As GridItem

        Friend Sub New(descriptor As PropertyDescriptor, component As Object, gridItem As GridItem)
            Me.PropertyDescriptor = descriptor
            Me.Component = component
            m_gridItem = gridItem
        End Sub

        ''' <summary>The object whose property a grid item shows.</summary>
        Friend Shared Function OwnerOf(gridItem As GridItem) As Object
            Dim parent = gridItem.Parent
            While parent IsNot Nothing AndAlso parent.GridItemType = GridItemType.Category
                parent = parent.Parent
            End While
            If parent Is Nothing Then Return Nothing
            Dim owner = parent.Value
            Dim wrapper = TryCast(owner, PropertyGridObjectDescriptor)
            Return If(wrapper IsNot Nothing, wrapper.Target, owner)
        End Function

        Public ReadOnly Property PropertyDescriptor As PropertyDescriptor
        Public ReadOnly Property Component As Object

        Public Overrides ReadOnly Property Name As String
            Get
                Return PropertyDescriptor.Name
            End Get
        End Property

        Public Overrides ReadOnly Property Label As String
            Get
                Return PropertyDescriptor.DisplayName
            End Get
        End Property

        Public ReadOnly Property Description As String
            Get
                Return PropertyDescriptor.Description
            End Get
        End Property

        Public ReadOnly Property Category As String
            Get
                Return PropertyDescriptor.Category
            End Get
        End Property

        Public ReadOnly Property PropertyType As Type
            Get
                Return PropertyDescriptor.PropertyType
            End Get
        End Property

        Public ReadOnly Property [ReadOnly] As Boolean
            Get
                Return PropertyDescriptor.IsReadOnly
            End Get
        End Property

        Public Property Value As Object
            Get
                Return If(Component Is Nothing, Nothing, PropertyDescriptor.GetValue(Component))
            End Get
            Set(value As Object)
                PropertyDescriptor.SetValue(Component, value)
            End Set
        End Property

        Public Overrides Property Expanded As Boolean
            Get
                Return m_gridItem IsNot Nothing AndAlso m_gridItem.Expanded
            End Get
            Set(value As Boolean)
                If m_gridItem IsNot Nothing AndAlso m_gridItem.Expandable Then m_gridItem.Expanded = value
            End Set
        End Property
    End Class

#End Region

#Region "Elements"

    ''' <summary>Children: (0) the tool bar, (1) the split element.</summary>
    Public Class PropertyGridElement
        Inherits LightVisualElement

        Public Sub New()
            Children.Add(New PropertyGridToolbarElement())
            Children.Add(New PropertyGridSplitElement())
        End Sub

        Public ReadOnly Property SplitElement As PropertyGridSplitElement
            Get
                Return DirectCast(Children(1), PropertyGridSplitElement)
            End Get
        End Property
    End Class

    Public Class PropertyGridToolbarElement
        Inherits LightVisualElement
    End Class

    ''' <summary>Children: (0) the table of items, (1) the splitter, (2) the help bar.</summary>
    Public Class PropertyGridSplitElement
        Inherits LightVisualElement

        Public Sub New()
            Children.Add(New PropertyGridTableElement())
            Children.Add(New LightVisualElement())
            Children.Add(New PropertyGridHelpElement())
        End Sub

        Public ReadOnly Property PropertyTableElement As PropertyGridTableElement
            Get
                Return DirectCast(Children(0), PropertyGridTableElement)
            End Get
        End Property
    End Class

    ''' <summary>The table of items. Children: (0) the rows, (1) the vertical scroll bar.</summary>
    Public Class PropertyGridTableElement
        Inherits LightVisualElement

        Public Sub New()
            Children.Add(New LightVisualElement())
            Children.Add(New RadScrollBarElement())
        End Sub

        Public Property ItemHeight As Integer = 25
        Public Property ItemIndent As Integer = 20
    End Class

    Public Class PropertyGridHelpElement
        Inherits LightVisualElement
    End Class

    ''' <summary>The element of one item row; Data is its item.</summary>
    Public Class PropertyGridItemElement
        Inherits LightVisualElement

        Public Sub New(data As PropertyGridItemBase)
            Me.Data = data
        End Sub

        Public ReadOnly Property Data As PropertyGridItemBase
    End Class

    ''' <summary>
    ''' A scroll bar. Children: (0) fill, (1) thumb, (2) first button, (3) second button,
    ''' (4) track, (5) border.
    ''' </summary>
    Public Class RadScrollBarElement
        Inherits LightVisualElement

        Public Sub New()
            Children.Add(New FillPrimitive())
            Children.Add(New LightVisualElement())
            Children.Add(New LightVisualElement())
            Children.Add(New LightVisualElement())
            Children.Add(New LightVisualElement())
            Children.Add(New BorderPrimitive())
        End Sub
    End Class

#End Region

#Region "Event args and menu"

    Public Class PropertyGridEditorRequiredEventArgs
        Inherits EventArgs

        Public Sub New(item As PropertyGridItemBase, editorType As Type, editor As BaseInputEditor)
            Me.Item = item
            Me.EditorType = editorType
            Me.Editor = editor
        End Sub

        Public ReadOnly Property Item As PropertyGridItemBase
        Public Property EditorType As Type
        Public Property Editor As BaseInputEditor
    End Class

    Public Class PropertyGridItemEditorInitializedEventArgs
        Inherits EventArgs

        Public Sub New(item As PropertyGridItemBase, editor As BaseInputEditor)
            Me.Item = item
            Me.Editor = editor
        End Sub

        Public ReadOnly Property Item As PropertyGridItemBase
        Public ReadOnly Property Editor As BaseInputEditor
    End Class

    Public Class PropertyGridItemValueChangedEventArgs
        Inherits EventArgs

        Public Sub New(item As PropertyGridItemBase)
            Me.Item = item
        End Sub

        Public ReadOnly Property Item As PropertyGridItemBase
    End Class

    Public Class PropertyGridContextMenuOpeningEventArgs
        Inherits CancelEventArgs

        Public Sub New(item As PropertyGridItemBase, menu As RadContextMenu)
            Me.Item = item
            Me.Menu = menu
        End Sub

        Public ReadOnly Property Item As PropertyGridItemBase
        Public Property Menu As RadContextMenu
    End Class

    Public Delegate Sub PropertyGridEditorRequiredEventHandler(sender As Object, e As PropertyGridEditorRequiredEventArgs)
    Public Delegate Sub PropertyGridItemEditorInitializedEventHandler(sender As Object, e As PropertyGridItemEditorInitializedEventArgs)
    Public Delegate Sub PropertyGridItemValueChangedEventHandler(sender As Object, e As PropertyGridItemValueChangedEventArgs)
    Public Delegate Sub PropertyGridContextMenuOpeningEventHandler(sender As Object, e As PropertyGridContextMenuOpeningEventArgs)

    ''' <summary>
    ''' The grid's menu: (0) Reset, (1) Edit, (2) Expand, (3) Collapse, (4) separator,
    ''' (5) Sort (SortMenuItem: categorized or alphabetical), (6) separator, (7) Show description.
    ''' </summary>
    Public Class PropertyGridDefaultContextMenu
        Inherits RadContextMenu

        Private ReadOnly m_sort As New RadMenuItem("Sort")

        Friend Sub New(grid As RadPropertyGrid, item As PropertyGridItemBase)
            Dim reset As New RadMenuItem("Reset")
            Dim edit As New RadMenuItem("Edit")
            Dim expand As New RadMenuItem("Expand")
            Dim collapse As New RadMenuItem("Collapse")
            Dim categorized As New RadMenuItem("Categorized") With {.IsChecked = (grid.PropertySort And PropertySort.Categorized) <> 0}
            Dim alphabetical As New RadMenuItem("Alphabetical") With {.IsChecked = grid.SortOrder <> SortOrder.None}
            Dim description As New RadMenuItem("Show Description") With {.IsChecked = grid.HelpVisible}
            Dim target = TryCast(item, PropertyGridItem)
            reset.Enabled = target IsNot Nothing AndAlso target.PropertyDescriptor.CanResetValue(target.Component)
            edit.Enabled = target IsNot Nothing AndAlso Not target.ReadOnly
            expand.Enabled = item IsNot Nothing AndAlso Not item.Expanded
            collapse.Enabled = item IsNot Nothing AndAlso item.Expanded
            AddHandler reset.Click, Sub(s, e) grid.ResetSelectedProperty()
            AddHandler edit.Click, Sub(s, e) grid.BeginEdit()
            AddHandler expand.Click, Sub(s, e) item.Expand()
            AddHandler collapse.Click, Sub(s, e) item.Collapse()
            AddHandler categorized.Click, Sub(s, e) grid.PropertySort = If(categorized.IsChecked, PropertySort.NoSort, PropertySort.Categorized)
            AddHandler alphabetical.Click, Sub(s, e) grid.SortOrder = If(alphabetical.IsChecked, SortOrder.None, SortOrder.Ascending)
            AddHandler description.Click, Sub(s, e) grid.HelpVisible = Not grid.HelpVisible
            m_sort.Items.AddRange(categorized, alphabetical)
            Items.AddRange(reset, edit, expand, collapse, New RadMenuSeparatorItem(), m_sort, New RadMenuSeparatorItem(), description)
        End Sub

        Public ReadOnly Property SortMenuItem As RadMenuItem
            Get
                Return m_sort
            End Get
        End Property
    End Class

#End Region

#Region "Descriptors"

    ''' <summary>
    ''' What the hosted grid is given instead of the selected object: the same properties, each
    ''' wrapped so that its editor is the one the program chooses and RadRange limits its value.
    ''' </summary>
    Friend Class PropertyGridObjectDescriptor
        Inherits CustomTypeDescriptor

        Private ReadOnly m_grid As RadPropertyGrid

        Public Sub New(grid As RadPropertyGrid, target As Object)
            MyBase.New(TypeDescriptor.GetProvider(target).GetTypeDescriptor(target))
            m_grid = grid
            Me.Target = target
        End Sub

        Public ReadOnly Property Target As Object

        Public Overrides Function GetProperties() As PropertyDescriptorCollection
            Return Wrap(MyBase.GetProperties())
        End Function

        Public Overrides Function GetProperties(attributes As Attribute()) As PropertyDescriptorCollection
            Return Wrap(MyBase.GetProperties(attributes))
        End Function

        Private Function Wrap(properties As PropertyDescriptorCollection) As PropertyDescriptorCollection
            Return New PropertyDescriptorCollection(properties.Cast(Of PropertyDescriptor)().
                Select(Function(p) CType(New PropertyGridPropertyDescriptor(m_grid, p), PropertyDescriptor)).ToArray())
        End Function

        Public Overrides Function GetPropertyOwner(pd As PropertyDescriptor) As Object
            Return Target
        End Function
    End Class

    Friend Class PropertyGridPropertyDescriptor
        Inherits PropertyDescriptor

        Private ReadOnly m_grid As RadPropertyGrid
        Private ReadOnly m_inner As PropertyDescriptor

        Public Sub New(grid As RadPropertyGrid, inner As PropertyDescriptor)
            MyBase.New(inner)
            m_grid = grid
            m_inner = inner
        End Sub

        Public Overrides ReadOnly Property ComponentType As Type
            Get
                Return m_inner.ComponentType
            End Get
        End Property

        Public Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return m_inner.IsReadOnly
            End Get
        End Property

        Public Overrides ReadOnly Property PropertyType As Type
            Get
                Return m_inner.PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property Converter As TypeConverter
            Get
                Return m_inner.Converter
            End Get
        End Property

        Public Overrides Function CanResetValue(component As Object) As Boolean
            Return m_inner.CanResetValue(component)
        End Function

        Public Overrides Function GetValue(component As Object) As Object
            Return m_inner.GetValue(component)
        End Function

        Public Overrides Sub ResetValue(component As Object)
            m_inner.ResetValue(component)
        End Sub

        ''' <summary>Sets the value, kept inside the property's RadRange if it has one.</summary>
        Public Overrides Sub SetValue(component As Object, value As Object)
            Dim range = TryCast(m_inner.Attributes(GetType(RadRangeAttribute)), RadRangeAttribute)
            If range IsNot Nothing AndAlso value IsNot Nothing AndAlso TypeOf value Is IConvertible AndAlso Not TypeOf value Is String Then
                Dim number = Convert.ToDouble(value)
                If number < range.MinValue OrElse number > range.MaxValue Then
                    value = Convert.ChangeType(Math.Min(range.MaxValue, Math.Max(range.MinValue, number)), m_inner.PropertyType)
                End If
            End If
            m_inner.SetValue(component, value)
        End Sub

        Public Overrides Function ShouldSerializeValue(component As Object) As Boolean
            Return m_inner.ShouldSerializeValue(component)
        End Function

        Public Overrides Function GetEditor(editorBaseType As Type) As Object
            Dim inner = m_inner.GetEditor(editorBaseType)
            If editorBaseType Is GetType(UITypeEditor) Then
                Return New PropertyGridEditorAdapter(m_grid, m_inner, TryCast(inner, UITypeEditor))
            End If
            Return inner
        End Function
    End Class

    ''' <summary>
    ''' The editor the hosted grid uses for every property: when the program chose an editor of
    ''' its own for the selected item (EditorRequired), the "..." button runs it; otherwise the
    ''' property's usual editor works.
    ''' </summary>
    Friend Class PropertyGridEditorAdapter
        Inherits UITypeEditor

        Private ReadOnly m_grid As RadPropertyGrid
        Private ReadOnly m_descriptor As PropertyDescriptor
        Private ReadOnly m_inner As UITypeEditor

        Public Sub New(grid As RadPropertyGrid, descriptor As PropertyDescriptor, inner As UITypeEditor)
            m_grid = grid
            m_descriptor = descriptor
            m_inner = inner
        End Sub

        Private Function CustomEditor() As BaseInputEditor
            Return m_grid.CustomEditorFor(m_descriptor.Name)
        End Function

        Public Overrides Function GetEditStyle(context As ITypeDescriptorContext) As UITypeEditorEditStyle
            If CustomEditor() IsNot Nothing Then Return UITypeEditorEditStyle.Modal
            If m_inner IsNot Nothing Then Return m_inner.GetEditStyle(context)
            Return UITypeEditorEditStyle.None
        End Function

        Public Overrides Function EditValue(context As ITypeDescriptorContext, provider As IServiceProvider, value As Object) As Object
            Dim editor = CustomEditor()
            If editor IsNot Nothing Then Return m_grid.RunEditor(editor, value)
            If m_inner IsNot Nothing Then Return m_inner.EditValue(context, provider, value)
            Return value
        End Function

        Public Overrides Function GetPaintValueSupported(context As ITypeDescriptorContext) As Boolean
            Return m_inner IsNot Nothing AndAlso m_inner.GetPaintValueSupported(context)
        End Function

        Public Overrides Sub PaintValue(e As PaintValueEventArgs)
            If m_inner IsNot Nothing Then m_inner.PaintValue(e)
        End Sub
    End Class

#End Region

    ''' <summary>
    ''' A property grid: it hosts a Windows Forms property grid that edits the properties of
    ''' SelectedObject. Selecting an item raises EditorRequired (with the editor the grid would
    ''' use) and EditorInitialized; an editor the program puts in its place runs from the item's
    ''' "..." button. Element tree: (0) PropertyGridElement, whose (1) holds the table (0), the
    ''' splitter (1) and the help bar (2).
    ''' </summary>
    Public Class RadPropertyGrid
        Inherits RadControl

        Private m_element As PropertyGridElement
        Private ReadOnly m_grid As New PropertyGrid()
        Private ReadOnly m_menuStrip As New ContextMenuStrip()
        Private m_selectedObject As Object
        Private m_sort As PropertySort = PropertySort.Categorized
        Private m_sortOrder As SortOrder = SortOrder.None
        Private m_currentGridItem As GridItem
        Private m_currentItem As PropertyGridItem
        Private m_currentEditor As BaseInputEditor
        Private m_currentIsCustom As Boolean

        Public Event EditorRequired As PropertyGridEditorRequiredEventHandler
        Public Event EditorInitialized As PropertyGridItemEditorInitializedEventHandler
        Public Event PropertyValueChanged As PropertyGridItemValueChangedEventHandler
        Public Event ValueChanged As EventHandler
        Public Event ContextMenuOpening As PropertyGridContextMenuOpeningEventHandler

        Public Sub New()
            m_grid.Dock = DockStyle.Fill
            m_grid.ToolbarVisible = False
            m_grid.PropertySort = PropertySort.Categorized
            Controls.Add(m_grid)
            SetMenu(m_grid)
            AddHandler m_menuStrip.Opening, AddressOf MenuStrip_Opening
            AddHandler m_grid.SelectedGridItemChanged, AddressOf Grid_SelectedGridItemChanged
            AddHandler m_grid.PropertyValueChanged, AddressOf Grid_PropertyValueChanged
        End Sub

        ''' <summary>Gives the hosted grid and all its parts this grid's context menu.</summary>
        Private Sub SetMenu(target As Control)
            target.ContextMenuStrip = m_menuStrip
            For Each child As Control In target.Controls
                SetMenu(child)
            Next
        End Sub

        Protected Overrides Sub CreateChildItems(parent As RadElement)
            m_element = New PropertyGridElement()
            parent.Children.Add(m_element)
        End Sub

        Public ReadOnly Property PropertyGridElement As PropertyGridElement
            Get
                Return m_element
            End Get
        End Property

        Public Property SelectedObject As Object
            Get
                Return m_selectedObject
            End Get
            Set(value As Object)
                m_selectedObject = value
                m_currentItem = Nothing
                m_currentEditor = Nothing
                m_currentIsCustom = False
                m_currentGridItem = Nothing
                m_grid.SelectedObject = If(value Is Nothing, Nothing, New PropertyGridObjectDescriptor(Me, value))
                If m_grid.SelectedGridItem IsNot Nothing Then OnGridItemSelected(m_grid.SelectedGridItem)
            End Set
        End Property

        Public Property PropertySort As PropertySort
            Get
                Return m_sort
            End Get
            Set(value As PropertySort)
                m_sort = value
                ApplySort()
            End Set
        End Property

        ''' <summary>Ascending or descending sorts the items by name within their groups; None keeps the object's order.</summary>
        Public Property SortOrder As SortOrder
            Get
                Return m_sortOrder
            End Get
            Set(value As SortOrder)
                m_sortOrder = value
                ApplySort()
            End Set
        End Property

        Private Sub ApplySort()
            Dim sort = m_sort And PropertySort.Categorized
            If m_sortOrder <> SortOrder.None Then sort = sort Or PropertySort.Alphabetical
            m_grid.PropertySort = sort
        End Sub

        ''' <summary>
        ''' Only stored on the table element, which draws nothing. The hosted grid's rows keep their
        ''' own height, whereas in Telerik this property sets the height of each item row.
        ''' </summary>
        Public Property ItemHeight As Integer
            Get
                Return m_element.SplitElement.PropertyTableElement.ItemHeight
            End Get
            Set(value As Integer)
                m_element.SplitElement.PropertyTableElement.ItemHeight = value
            End Set
        End Property

        ''' <summary>
        ''' Only stored on the table element. The hosted grid's indentation of sub-items does not
        ''' change, whereas in Telerik this property sets the width of that indentation.
        ''' </summary>
        Public Property ItemIndent As Integer
            Get
                Return m_element.SplitElement.PropertyTableElement.ItemIndent
            End Get
            Set(value As Integer)
                m_element.SplitElement.PropertyTableElement.ItemIndent = value
            End Set
        End Property

        ''' <summary>
        ''' Only kept as a value. Nothing here passes it to the hosted grid, so the help area keeps
        ''' its height, whereas in Telerik setting it resizes the help bar.
        ''' </summary>
        Public Property HelpBarHeight As Integer = 60

        Public Property HelpVisible As Boolean
            Get
                Return m_grid.HelpVisible
            End Get
            Set(value As Boolean)
                m_grid.HelpVisible = value
            End Set
        End Property

        Protected Overrides Sub OnBackColorChanged(e As EventArgs)
            MyBase.OnBackColorChanged(e)
            ' The hosted grid takes no see-through colour (one inherited from a transparent parent).
            If BackColor.A = 255 Then m_grid.ViewBackColor = BackColor
        End Sub

        ''' <summary>The groups (categories) of the grid.</summary>
        Public ReadOnly Property Groups As List(Of PropertyGridGroupItem)
            Get
                Dim root = RootGridItem()
                If root Is Nothing Then Return New List(Of PropertyGridGroupItem)()
                Return root.GridItems.Cast(Of GridItem)().
                    Where(Function(g) g.GridItemType = GridItemType.Category).
                    Select(Function(g) New PropertyGridGroupItem(g, m_grid)).ToList()
            End Get
        End Property

        ''' <summary>The items (properties) of the grid.</summary>
        Public ReadOnly Property Items As List(Of PropertyGridItem)
            Get
                Dim result As New List(Of PropertyGridItem)()
                Dim root = RootGridItem()
                If root IsNot Nothing Then CollectItems(root, result)
                Return result
            End Get
        End Property

        Private Shared Sub CollectItems(parent As GridItem, result As List(Of PropertyGridItem))
            For Each g As GridItem In parent.GridItems
                If g.GridItemType = GridItemType.Category Then
                    CollectItems(g, result)
                ElseIf g.PropertyDescriptor IsNot Nothing Then
                    result.Add(New PropertyGridItem(g.PropertyDescriptor, PropertyGridItem.OwnerOf(g), g))
                End If
            Next
        End Sub

        Private Function RootGridItem() As GridItem
            Dim item = m_grid.SelectedGridItem
            If item Is Nothing Then Return Nothing
            While item.Parent IsNot Nothing
                item = item.Parent
            End While
            Return item
        End Function

        ''' <summary>
        ''' A new wrapper object is built on each read, so two reads of the same selection are never
        ''' the same instance, unlike Telerik, which gives back the grid's own item.
        ''' </summary>
        Public ReadOnly Property SelectedGridItem As PropertyGridItemBase
            Get
                Dim g = m_grid.SelectedGridItem
                If g Is Nothing Then Return Nothing
                If g.GridItemType = GridItemType.Category Then Return New PropertyGridGroupItem(g, m_grid)
                If g.PropertyDescriptor Is Nothing Then Return Nothing
                Return New PropertyGridItem(g.PropertyDescriptor, PropertyGridItem.OwnerOf(g), g)
            End Get
        End Property

        Public Sub ExpandAllGridItems()
            m_grid.ExpandAllGridItems()
        End Sub

        Public Sub CollapseAllGridItems()
            ' The group of a selected item takes the selection, as in the Windows grid (Mono's leaves
            ' the item's editor showing over the collapsed groups).
            Dim item = m_grid.SelectedGridItem
            If item IsNot Nothing AndAlso item.Parent IsNot Nothing AndAlso item.Parent.GridItemType = GridItemType.Category Then m_grid.SelectedGridItem = item.Parent
            m_grid.CollapseAllGridItems()
        End Sub

        ''' <summary>Ends the edit in progress and shows the values the object holds now.</summary>
        Public Sub EndEdit()
            If m_currentEditor IsNot Nothing Then m_currentEditor.EndEdit()
            m_grid.Refresh()
        End Sub

        ''' <summary>
        ''' This stub only focuses the hosted grid and sends it the F4 key. Telerik opens the
        ''' selected item's editor itself.
        ''' </summary>
        Public Sub BeginEdit()
            m_grid.Focus()
            SendKeys.Send("{F4}")
        End Sub

        Public Sub ResetSelectedProperty()
            m_grid.ResetSelectedProperty()
        End Sub

        ''' <summary>
        ''' Shows the values again; the groups stay as they were and the selected item stays selected
        ''' (Mono's grid expands all and selects its first item).
        ''' </summary>
        Public Overrides Sub Refresh()
            Dim collapsed = Groups.Where(Function(g) Not g.Expanded).Select(Function(g) g.Label).ToList()
            Dim path As New List(Of String)
            Dim item = m_grid.SelectedGridItem
            While item IsNot Nothing AndAlso item.Parent IsNot Nothing
                path.Insert(0, item.Label)
                item = item.Parent
            End While
            MyBase.Refresh()
            m_grid.Refresh()
            For Each group In Groups.Where(Function(g) collapsed.Contains(g.Label))
                group.Expanded = False
            Next
            item = RootGridItem()
            For Each label In path
                If item Is Nothing Then Exit For
                item = item.GridItems.Cast(Of GridItem)().FirstOrDefault(Function(g) g.Label = label)
            Next
            If item IsNot Nothing AndAlso path.Count > 0 AndAlso item IsNot m_grid.SelectedGridItem Then m_grid.SelectedGridItem = item
        End Sub

        ''' <summary>The editor the program chose for the selected property, if it is not the grid's own.</summary>
        Friend Function CustomEditorFor(propertyName As String) As BaseInputEditor
            If m_currentIsCustom AndAlso m_currentItem IsNot Nothing AndAlso m_currentItem.Name = propertyName Then
                Return m_currentEditor
            End If
            Return Nothing
        End Function

        ''' <summary>Runs an editor of the program on a value and returns the value it ends with.</summary>
        Friend Function RunEditor(editor As BaseInputEditor, value As Object) As Object
            editor.Initialize(m_currentItem, value)
            editor.BeginEdit()
            If editor.EndEdit() Then Return editor.Value
            Return value
        End Function

        ''' <summary>The editor this grid gives a property of that type.</summary>
        Private Shared Function DefaultEditor(item As PropertyGridItem) As BaseInputEditor
            Dim propType = If(Nullable.GetUnderlyingType(item.PropertyType), item.PropertyType)
            Select Case System.Type.GetTypeCode(propType)
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    If propType.IsEnum Then Exit Select
                    Dim spin As New PropertyGridSpinEditor()
                    Dim range = TryCast(item.PropertyDescriptor.Attributes(GetType(RadRangeAttribute)), RadRangeAttribute)
                    If range IsNot Nothing Then
                        spin.MinValue = CDec(range.MinValue)
                        spin.MaxValue = CDec(range.MaxValue)
                    End If
                    If propType Is GetType(Single) OrElse propType Is GetType(Double) OrElse propType Is GetType(Decimal) Then spin.DecimalPlaces = 2
                    Return spin
            End Select
            Dim converter = item.PropertyDescriptor.Converter
            If propType.IsEnum OrElse propType Is GetType(Boolean) OrElse (converter IsNot Nothing AndAlso converter.GetStandardValuesSupported() AndAlso converter.GetStandardValuesExclusive()) Then
                Dim list As New PropertyGridDropDownListEditor()
                Dim element = DirectCast(list.EditorElement, RadDropDownListElement)
                Dim values = If(converter IsNot Nothing AndAlso converter.GetStandardValuesSupported(), converter.GetStandardValues(), Nothing)
                If values IsNot Nothing Then
                    For Each v In values
                        element.Items.Add(New RadListDataItem(converter.ConvertToString(v), v))
                    Next
                End If
                Return list
            End If
            Return New PropertyGridTextBoxEditor()
        End Function

        Private Sub Grid_SelectedGridItemChanged(sender As Object, e As SelectedGridItemChangedEventArgs)
            OnGridItemSelected(e.NewSelection)
        End Sub

        ''' <summary>Asks the program for the editor of the newly selected item (once per selection).</summary>
        Private Sub OnGridItemSelected(g As GridItem)
            If g Is m_currentGridItem Then Return
            m_currentGridItem = g
            m_currentItem = Nothing
            m_currentEditor = Nothing
            m_currentIsCustom = False
            If g IsNot Nothing AndAlso g.GridItemType = GridItemType.Property AndAlso g.PropertyDescriptor IsNot Nothing AndAlso Not g.PropertyDescriptor.IsReadOnly Then
                Dim item As New PropertyGridItem(g.PropertyDescriptor, PropertyGridItem.OwnerOf(g), g)
                Dim defaultEditor = RadPropertyGrid.DefaultEditor(item)
                Dim args As New PropertyGridEditorRequiredEventArgs(item, defaultEditor.GetType(), defaultEditor)
                RaiseEvent EditorRequired(Me, args)
                If args.Editor IsNot Nothing Then
                    m_currentItem = item
                    m_currentEditor = args.Editor
                    m_currentIsCustom = args.Editor IsNot defaultEditor
                    args.Editor.Initialize(item, item.Value)
                    RaiseEvent EditorInitialized(Me, New PropertyGridItemEditorInitializedEventArgs(item, args.Editor))
                End If
            End If
        End Sub

        Private Sub Grid_PropertyValueChanged(s As Object, e As PropertyValueChangedEventArgs)
            Dim g = e.ChangedItem
            Dim item As PropertyGridItemBase = m_currentItem
            If g IsNot Nothing AndAlso g.PropertyDescriptor IsNot Nothing Then
                item = New PropertyGridItem(g.PropertyDescriptor, PropertyGridItem.OwnerOf(g), g)
            End If
            RaiseEvent ValueChanged(If(CObj(m_currentEditor), Me), EventArgs.Empty)
            RaiseEvent PropertyValueChanged(Me, New PropertyGridItemValueChangedEventArgs(item))
        End Sub

        Private Sub MenuStrip_Opening(sender As Object, e As CancelEventArgs)
            m_menuStrip.Items.Clear()
            Dim menu As New PropertyGridDefaultContextMenu(Me, SelectedGridItem)
            Dim args As New PropertyGridContextMenuOpeningEventArgs(SelectedGridItem, menu)
            RaiseEvent ContextMenuOpening(Me, args)
            If args.Cancel OrElse args.Menu Is Nothing OrElse Not args.Menu.RaiseOpening() Then
                e.Cancel = True
                Return
            End If
            RadDropDownMenu.AddItems(m_menuStrip.Items, args.Menu.Items)
            e.Cancel = m_menuStrip.Items.Count = 0
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then m_menuStrip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
