' Stand-in for Telerik UI for WinForms: the grid's data model. A template holds the columns, the
' rows and the sort, filter and group descriptors; rows hold cells; ChildRows is the filtered,
' sorted and grouped view of the rows that the grid shows.
Imports System.Collections.ObjectModel
Imports Telerik.WinControls.Data

Namespace Telerik.WinControls.UI

    Public Enum GridViewSelectionMode
        FullRowSelect
        CellSelect
    End Enum

    Public Enum GridViewAutoSizeColumnsMode
        None
        Fill
    End Enum

    Public Enum BestFitColumnMode
        None
        HeaderCells
        DisplayedCells
        AllCells
    End Enum

    Public Enum RadSortOrder
        Ascending
        Descending
        None
    End Enum

    Public Enum PinnedRowPosition
        Top
        Bottom
    End Enum

    Public Enum GridAggregateFunction
        None
        Count
        Sum
        Avg
        Min
        Max
        First
        Last
    End Enum

    Public Enum EditMode
        OnValueChange
        OnUserInput
    End Enum

    Public Enum GridViewClipboardCopyMode
        Disable
        EnableWithoutHeaderText
        EnableAlwaysIncludeHeaderText
    End Enum

    Public Enum GridViewClipboardCutMode
        Disable
        Enable
    End Enum

    Public Enum GridViewClipboardPasteMode
        Disable
        Enable
    End Enum

    ''' <summary>Says the grid shows its rows as a table (the only view there is here).</summary>
    Public Class TableViewDefinition
    End Class

#Region "Columns"

    ''' <summary>A column of a template: its name, header, width and what the user may do with it.</summary>
    Public MustInherit Class GridViewColumn
        Private m_name As String = String.Empty
        Private m_headerText As String = String.Empty
        Private m_width As Integer = 100
        Private m_minWidth As Integer = 20
        Private m_maxWidth As Integer
        Private m_isVisible As Boolean = True
        Private m_readOnly As Boolean

        Friend Property OwnerTemplate As GridViewTemplate

        Public Property Name As String
            Get
                Return m_name
            End Get
            Set(value As String)
                m_name = If(value, String.Empty)
            End Set
        End Property

        Public Property HeaderText As String
            Get
                Return m_headerText
            End Get
            Set(value As String)
                m_headerText = If(value, String.Empty)
                Changed()
            End Set
        End Property

        ''' <summary>Kept between MinWidth and MaxWidth (0 = no maximum).</summary>
        Public Property Width As Integer
            Get
                Return m_width
            End Get
            Set(value As Integer)
                m_width = Clamp(value)
                Changed()
            End Set
        End Property

        Public Property MinWidth As Integer
            Get
                Return m_minWidth
            End Get
            Set(value As Integer)
                m_minWidth = Math.Max(2, value)
                m_width = Clamp(m_width)
                Changed()
            End Set
        End Property

        Public Property MaxWidth As Integer
            Get
                Return m_maxWidth
            End Get
            Set(value As Integer)
                m_maxWidth = value
                m_width = Clamp(m_width)
                Changed()
            End Set
        End Property

        Public Property IsVisible As Boolean
            Get
                Return m_isVisible
            End Get
            Set(value As Boolean)
                If value = m_isVisible Then Return
                m_isVisible = value
                Changed()
            End Set
        End Property

        Public Property [ReadOnly] As Boolean
            Get
                Return m_readOnly
            End Get
            Set(value As Boolean)
                m_readOnly = value
                Changed()
            End Set
        End Property

        Public Property AllowResize As Boolean = True
        Public Property AllowSearching As Boolean = True
        Public Property AllowFiltering As Boolean = True
        Public Property AllowGroup As Boolean = True
        Public Property AllowReorder As Boolean = True
        Public Property VisibleInColumnChooser As Boolean = True
        Public Property TextAlignment As ContentAlignment = ContentAlignment.MiddleLeft
        Public Property HeaderTextAlignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property WrapText As Boolean
        Public Property AutoSizeMode As BestFitColumnMode = BestFitColumnMode.None

        ''' <summary>The position in the template's columns, -1 when the column belongs to none.</summary>
        Public ReadOnly Property Index As Integer
            Get
                If OwnerTemplate Is Nothing Then Return -1
                Return OwnerTemplate.Columns.IndexOf(DirectCast(Me, GridViewDataColumn))
            End Get
        End Property

        ''' <summary>The direction of this column's sort descriptor; setting it replaces that descriptor.</summary>
        Public Property SortOrder As RadSortOrder
            Get
                If OwnerTemplate Is Nothing Then Return RadSortOrder.None
                Dim i = OwnerTemplate.SortDescriptors.IndexOf(Name)
                If i < 0 Then Return RadSortOrder.None
                Return If(OwnerTemplate.SortDescriptors(i).Direction = ListSortDirection.Ascending, RadSortOrder.Ascending, RadSortOrder.Descending)
            End Get
            Set(value As RadSortOrder)
                If OwnerTemplate Is Nothing OrElse value = SortOrder Then Return
                Dim sorts = OwnerTemplate.SortDescriptors
                Dim i = sorts.IndexOf(Name)
                If i >= 0 Then sorts.RemoveAt(i)
                If value <> RadSortOrder.None Then
                    sorts.Insert(Math.Max(0, Math.Min(i, sorts.Count)), New SortDescriptor(Name, If(value = RadSortOrder.Ascending, ListSortDirection.Ascending, ListSortDirection.Descending)))
                End If
            End Set
        End Property

        Private Function Clamp(value As Integer) As Integer
            If m_maxWidth > 0 AndAlso value > m_maxWidth Then value = m_maxWidth
            Return Math.Max(m_minWidth, value)
        End Function

        ''' <summary>Lets the grid show the column's new settings.</summary>
        Protected Sub Changed()
            If OwnerTemplate IsNot Nothing Then OwnerTemplate.OnColumnChanged(Me)
        End Sub

        ''' <summary>Sets the width the user gave the column on screen without echoing it back.</summary>
        Friend Sub SetDisplayWidth(value As Integer)
            m_width = value
        End Sub
    End Class

    ''' <summary>A column that shows a value of each row.</summary>
    Public Class GridViewDataColumn
        Inherits GridViewColumn

        Public Property DataType As Type = GetType(String)

        ''' <summary>The text a cell of this column shows for a value.</summary>
        Friend Overridable Function FormatValue(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return String.Empty
            Return value.ToString()
        End Function

        ''' <summary>The value an editor's result becomes in this column.</summary>
        Friend Overridable Function ConvertValue(value As Object) As Object
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return Nothing
            If DataType Is GetType(String) Then Return value.ToString()
            If value.ToString().Length = 0 Then Return Nothing
            Try
                Return Convert.ChangeType(value, DataType, Globalization.CultureInfo.CurrentCulture)
            Catch ex As FormatException
                Return Nothing
            End Try
        End Function
    End Class

    Public Class GridViewTextBoxColumn
        Inherits GridViewDataColumn
    End Class

    ''' <summary>A column of check boxes; its header may hold a check box that sets the whole column.</summary>
    Public Class GridViewCheckBoxColumn
        Inherits GridViewDataColumn

        Private m_enableHeaderCheckBox As Boolean

        Public Sub New()
            DataType = GetType(Boolean)
            TextAlignment = ContentAlignment.MiddleCenter
        End Sub

        Public Property EnableHeaderCheckBox As Boolean
            Get
                Return m_enableHeaderCheckBox
            End Get
            Set(value As Boolean)
                m_enableHeaderCheckBox = value
                Changed()
            End Set
        End Property

        ''' <summary>The value new rows start with.</summary>
        Public Property Checked As Telerik.WinControls.Enumerations.ToggleState = Telerik.WinControls.Enumerations.ToggleState.Off
        Public Property EditMode As EditMode = EditMode.OnValueChange

        Friend Overrides Function FormatValue(value As Object) As String
            Return String.Empty
        End Function

        Friend Overrides Function ConvertValue(value As Object) As Object
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return False
            If TypeOf value Is Boolean Then Return value
            Dim result As Boolean
            Return Boolean.TryParse(value.ToString(), result) AndAlso result
        End Function
    End Class

    ''' <summary>A column of numbers between Minimum and Maximum, edited with a spin editor.</summary>
    Public Class GridViewDecimalColumn
        Inherits GridViewDataColumn

        Public Sub New()
            DataType = GetType(Decimal)
        End Sub

        Public Property Minimum As Decimal = Decimal.MinValue
        Public Property Maximum As Decimal = Decimal.MaxValue

        Friend Overrides Function ConvertValue(value As Object) As Object
            Dim number = MyBase.ConvertValue(value)
            If number Is Nothing Then Return Nothing
            Return Math.Min(Maximum, Math.Max(Minimum, CDec(number)))
        End Function
    End Class

    ''' <summary>A column whose cells are edited with a drop-down list.</summary>
    Public Class GridViewComboBoxColumn
        Inherits GridViewDataColumn
    End Class

    Public Class GridViewColumnCollection
        Inherits NotifyCollection(Of GridViewDataColumn)

        Private ReadOnly m_owner As GridViewTemplate

        Friend Sub New(owner As GridViewTemplate)
            m_owner = owner
        End Sub

        ''' <summary>The column of that name (case is ignored), or Nothing.</summary>
        Default Public Overloads ReadOnly Property Item(name As String) As GridViewDataColumn
            Get
                For Each column In Me
                    If String.Equals(column.Name, name, StringComparison.OrdinalIgnoreCase) Then Return column
                Next
                Return Nothing
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As GridViewDataColumn)
            item.OwnerTemplate = m_owner
            MyBase.InsertItem(index, item)
        End Sub

        Protected Overrides Sub OnCollectionChanged(e As NotifyCollectionChangedEventArgs)
            If e.OldItems IsNot Nothing AndAlso e.Action <> NotifyCollectionChangedAction.Move Then
                For Each column As GridViewDataColumn In e.OldItems
                    If Not Contains(column) Then column.OwnerTemplate = Nothing
                Next
            End If
            MyBase.OnCollectionChanged(e)
            m_owner.OnStructureChanged()
        End Sub
    End Class

#End Region

#Region "Cells"

    ''' <summary>The cell of one row in one column: its value and whether it is selected.</summary>
    Public Class GridViewCellInfo
        Private m_value As Object
        Private m_isSelected As Boolean

        Friend Sub New(row As GridViewRowInfo, column As GridViewColumn)
            RowInfo = row
            ColumnInfo = column
        End Sub

        Public ReadOnly Property RowInfo As GridViewRowInfo
        Public ReadOnly Property ColumnInfo As GridViewColumn
        Public Property [ReadOnly] As Boolean

        ''' <summary>Setting a new value on a row of the grid raises its value events.</summary>
        Public Property Value As Object
            Get
                Return m_value
            End Get
            Set(value As Object)
                If Object.Equals(value, m_value) Then Return
                m_value = value
                Dim template = RowInfo.ViewTemplate
                If template IsNot Nothing AndAlso RowInfo.IsAttached Then template.OnCellValueChanged(Me)
            End Set
        End Property

        Public Property IsSelected As Boolean
            Get
                Return m_isSelected
            End Get
            Set(value As Boolean)
                If value = m_isSelected Then Return
                m_isSelected = value
                Dim template = RowInfo.ViewTemplate
                If template IsNot Nothing AndAlso RowInfo.IsAttached Then template.OnCellSelectionChanged(Me)
            End Set
        End Property

        Friend Sub SetSelected(value As Boolean)
            m_isSelected = value
        End Sub

        ''' <summary>True when the cell may be edited: neither it, its column nor its template is read-only.</summary>
        Friend ReadOnly Property IsEditable As Boolean
            Get
                Dim template = RowInfo.ViewTemplate
                Return Not [ReadOnly] AndAlso Not ColumnInfo.ReadOnly AndAlso (template Is Nothing OrElse template.AllowEditRow)
            End Get
        End Property
    End Class

    ''' <summary>The cells of a row, one per column of its template, in column order.</summary>
    Public Class GridViewCellInfoCollection
        Implements IEnumerable(Of GridViewCellInfo)

        Private ReadOnly m_row As GridViewRowInfo
        Private ReadOnly m_cells As New Dictionary(Of GridViewColumn, GridViewCellInfo)

        Friend Sub New(row As GridViewRowInfo)
            m_row = row
        End Sub

        Private ReadOnly Property Columns As GridViewColumnCollection
            Get
                Return m_row.ViewTemplate.Columns
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Columns.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As GridViewCellInfo
            Get
                Return Item(Columns(index))
            End Get
        End Property

        ''' <summary>The cell in the column of that name; case is ignored.</summary>
        Default Public ReadOnly Property Item(name As String) As GridViewCellInfo
            Get
                Dim column = Columns(name)
                If column Is Nothing Then Throw New ArgumentException("There is no column named '" & name & "'.", NameOf(name))
                Return Item(column)
            End Get
        End Property

        Default Public ReadOnly Property Item(column As GridViewColumn) As GridViewCellInfo
            Get
                Dim cell As GridViewCellInfo = Nothing
                If Not m_cells.TryGetValue(column, cell) Then
                    cell = New GridViewCellInfo(m_row, column)
                    m_cells.Add(column, cell)
                End If
                Return cell
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of GridViewCellInfo) Implements IEnumerable(Of GridViewCellInfo).GetEnumerator
            Return Columns.Select(Function(c) Item(c)).ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function

        ''' <summary>The cells already made, without making the others.</summary>
        Friend ReadOnly Property Existing As IEnumerable(Of GridViewCellInfo)
            Get
                Return m_cells.Values
            End Get
        End Property
    End Class

#End Region

#Region "Rows"

    ''' <summary>A row that has rows under it (a view, a group).</summary>
    Public Interface IHierarchicalRow
        ReadOnly Property ChildRows As GridViewChildRowCollection
    End Interface

    ''' <summary>The rows the grid shows under a view or a group, in the order shown.</summary>
    Public Class GridViewChildRowCollection
        Inherits ReadOnlyCollection(Of GridViewRowInfo)

        Friend Sub New(rows As IList(Of GridViewRowInfo))
            MyBase.New(rows)
        End Sub
    End Class

    ''' <summary>A row of a grid: its cells and its state (current, selected, visible).</summary>
    Public Class GridViewRowInfo
        Implements IHierarchicalRow

        Private m_cells As GridViewCellInfoCollection
        Private m_isSelected As Boolean
        Private m_isVisible As Boolean = True
        Private m_minHeight As Integer
        Friend m_index As Integer = -1
        Friend m_element As GridRowElement

        Public Sub New(viewInfo As GridViewInfo)
            Me.ViewInfo = viewInfo
        End Sub

        Public ReadOnly Property ViewInfo As GridViewInfo

        Public ReadOnly Property ViewTemplate As GridViewTemplate
            Get
                Return If(ViewInfo Is Nothing, Nothing, ViewInfo.ViewTemplate)
            End Get
        End Property

        Public ReadOnly Property Cells As GridViewCellInfoCollection
            Get
                If m_cells Is Nothing Then m_cells = New GridViewCellInfoCollection(Me)
                Return m_cells
            End Get
        End Property

        ''' <summary>The position in the template's Rows; -1 for rows outside it (new row, summary, group).</summary>
        Public ReadOnly Property Index As Integer
            Get
                Return m_index
            End Get
        End Property

        ''' <summary>True while the row belongs to the rows of a grid.</summary>
        Friend Overridable ReadOnly Property IsAttached As Boolean
            Get
                Return m_index >= 0
            End Get
        End Property

        ''' <summary>False when hidden, or when the template's filters leave the row out.</summary>
        Public Property IsVisible As Boolean
            Get
                Return m_isVisible AndAlso (Not IsAttached OrElse ViewTemplate.PassesFilters(Me))
            End Get
            Set(value As Boolean)
                If value = m_isVisible Then Return
                m_isVisible = value
                If IsAttached Then ViewTemplate.OnStructureChanged()
            End Set
        End Property

        Public Property IsSelected As Boolean
            Get
                Return m_isSelected
            End Get
            Set(value As Boolean)
                If value = m_isSelected Then Return
                m_isSelected = value
                If IsAttached Then ViewTemplate.OnRowSelectionChanged(Me)
            End Set
        End Property

        Friend Sub SetSelected(value As Boolean)
            m_isSelected = value
        End Sub

        Public Property IsCurrent As Boolean
            Get
                Return ViewTemplate IsNot Nothing AndAlso ViewTemplate.CurrentRow Is Me
            End Get
            Set(value As Boolean)
                If ViewTemplate Is Nothing Then Return
                If value Then
                    ViewTemplate.SetCurrent(Me, ViewTemplate.CurrentColumn)
                ElseIf IsCurrent Then
                    ViewTemplate.SetCurrent(Nothing, ViewTemplate.CurrentColumn)
                End If
            End Set
        End Property

        ''' <summary>The least height on screen; the grid's row height when larger.</summary>
        Public Property MinHeight As Integer
            Get
                Return m_minHeight
            End Get
            Set(value As Integer)
                If value = m_minHeight Then Return
                m_minHeight = value
                If ViewTemplate IsNot Nothing Then ViewTemplate.OnRowHeightChanged(Me)
            End Set
        End Property

        Public Overridable ReadOnly Property ChildRows As GridViewChildRowCollection Implements IHierarchicalRow.ChildRows
            Get
                Return New GridViewChildRowCollection(New List(Of GridViewRowInfo)())
            End Get
        End Property

        ''' <summary>Scrolls the grid until the row shows, opening its group if closed.</summary>
        Public Sub EnsureVisible()
            If ViewTemplate IsNot Nothing AndAlso ViewTemplate.Owner IsNot Nothing Then ViewTemplate.Owner.EnsureRowVisible(Me)
        End Sub
    End Class

    Public Class GridViewDataRowInfo
        Inherits GridViewRowInfo

        Public Sub New(viewInfo As GridViewInfo)
            MyBase.New(viewInfo)
        End Sub
    End Class

    ''' <summary>The row at the bottom of the grid where the user adds rows.</summary>
    Public Class GridViewNewRowInfo
        Inherits GridViewRowInfo

        Public Sub New(viewInfo As GridViewInfo)
            MyBase.New(viewInfo)
        End Sub

        Friend Overrides ReadOnly Property IsAttached As Boolean
            Get
                Return True
            End Get
        End Property
    End Class

    ''' <summary>The heading row of a group, which opens and closes the rows under it.</summary>
    Public Class GridViewGroupRowInfo
        Inherits GridViewRowInfo

        Private ReadOnly m_children As New List(Of GridViewRowInfo)

        Friend Sub New(viewInfo As GridViewInfo, key As String, headerText As String, level As Integer)
            MyBase.New(viewInfo)
            Me.Key = key
            Me.HeaderText = headerText
            Me.Level = level
        End Sub

        Friend ReadOnly Property Key As String
        Public ReadOnly Property HeaderText As String
        Public ReadOnly Property Level As Integer

        Friend ReadOnly Property Children As List(Of GridViewRowInfo)
            Get
                Return m_children
            End Get
        End Property

        Public Property IsExpanded As Boolean
            Get
                Return ViewTemplate.IsGroupExpanded(Key)
            End Get
            Set(value As Boolean)
                ViewTemplate.SetGroupExpanded(Key, value)
            End Set
        End Property

        Public Overrides ReadOnly Property ChildRows As GridViewChildRowCollection
            Get
                Return New GridViewChildRowCollection(m_children)
            End Get
        End Property

        ''' <summary>The data rows under this group, at any depth.</summary>
        Friend Function DataRows() As IEnumerable(Of GridViewRowInfo)
            Return m_children.SelectMany(Function(r) If(TypeOf r Is GridViewGroupRowInfo, DirectCast(r, GridViewGroupRowInfo).DataRows(), {r}))
        End Function
    End Class

    ''' <summary>A row that shows the totals of a summary row item.</summary>
    Public Class GridViewSummaryRowInfo
        Inherits GridViewRowInfo

        Friend Sub New(viewInfo As GridViewInfo, item As GridViewSummaryRowItem)
            MyBase.New(viewInfo)
            SummaryRowItem = item
        End Sub

        Public ReadOnly Property SummaryRowItem As GridViewSummaryRowItem
        Public Property PinPosition As PinnedRowPosition = PinnedRowPosition.Top
    End Class

    ''' <summary>The search row: what the user looks for; matching cells are marked.</summary>
    Public Class GridViewSearchRowInfo
        Inherits GridViewRowInfo

        Private m_criteria As String = String.Empty

        Friend Sub New(viewInfo As GridViewInfo)
            MyBase.New(viewInfo)
        End Sub

        Public Property ShowCloseButton As Boolean = True
        Public Property CloseOnEscape As Boolean = True
        Public Property AutomaticallySelectFirstResult As Boolean = True

        Friend ReadOnly Property SearchCriteria As String
            Get
                Return m_criteria
            End Get
        End Property

        ''' <summary>Looks for the text (Nothing or empty ends the search).</summary>
        Public Sub Search(criteria As String)
            m_criteria = If(criteria, String.Empty)
            If ViewTemplate.Owner IsNot Nothing Then ViewTemplate.Owner.OnSearchChanged()
        End Sub

        ''' <summary>True when the cell's shown text holds the search text.</summary>
        Friend Function IsMatch(cell As GridViewCellInfo) As Boolean
            If m_criteria.Length = 0 OrElse Not cell.ColumnInfo.AllowSearching Then Return False
            Dim column = TryCast(cell.ColumnInfo, GridViewDataColumn)
            If column Is Nothing OrElse TypeOf column Is GridViewCheckBoxColumn Then Return False
            Return column.FormatValue(cell.Value).IndexOf(m_criteria, StringComparison.CurrentCultureIgnoreCase) >= 0
        End Function
    End Class

    ''' <summary>The rows of a template; adding, removing and moving raise the grid's row events.</summary>
    Public Class GridViewRowCollection
        Inherits Collection(Of GridViewRowInfo)

        Private ReadOnly m_owner As GridViewTemplate

        Friend Sub New(owner As GridViewTemplate)
            m_owner = owner
        End Sub

        Private Function Changing(action As NotifyCollectionChangedAction, newItem As Object, oldItem As Object, index As Integer) As Boolean
            Dim args As New GridViewCollectionChangingEventArgs(m_owner, action, newItem, oldItem, index)
            If m_owner.Owner IsNot Nothing Then m_owner.Owner.OnRowsChanging(args)
            Return Not args.Cancel
        End Function

        Private Sub Changed(action As NotifyCollectionChangedAction, newItem As Object, oldItem As Object, index As Integer)
            m_owner.OnStructureChanged()
            If m_owner.Owner IsNot Nothing Then m_owner.Owner.OnRowsChanged(New GridViewCollectionChangedEventArgs(m_owner, action, newItem, oldItem, index))
        End Sub

        Private Sub Renumber(fromIndex As Integer)
            For i = Math.Max(0, fromIndex) To Count - 1
                Items(i).m_index = i
            Next
        End Sub

        Private Sub Detach(row As GridViewRowInfo)
            row.m_index = -1
            m_owner.OnRowDetached(row)
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As GridViewRowInfo)
            If Not Changing(NotifyCollectionChangedAction.Add, item, Nothing, index) Then Return
            MyBase.InsertItem(index, item)
            Renumber(index)
            If item.IsSelected Then m_owner.OnRowSelectionChanged(item)
            Changed(NotifyCollectionChangedAction.Add, item, Nothing, index)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim row = Items(index)
            If Not Changing(NotifyCollectionChangedAction.Remove, Nothing, row, index) Then Return
            MyBase.RemoveItem(index)
            Detach(row)
            Renumber(index)
            Changed(NotifyCollectionChangedAction.Remove, Nothing, row, index)
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As GridViewRowInfo)
            Dim row = Items(index)
            If Not Changing(NotifyCollectionChangedAction.Replace, item, row, index) Then Return
            MyBase.SetItem(index, item)
            Detach(row)
            item.m_index = index
            Changed(NotifyCollectionChangedAction.Replace, item, row, index)
        End Sub

        Protected Overrides Sub ClearItems()
            Dim old = Items.ToArray()
            If Not Changing(NotifyCollectionChangedAction.Reset, Nothing, old, 0) Then Return
            MyBase.ClearItems()
            For Each row In old
                Detach(row)
            Next
            Changed(NotifyCollectionChangedAction.Reset, Nothing, old, 0)
        End Sub

    End Class

#End Region

#Region "Summaries"

    ''' <summary>
    ''' One total of a summary row: the aggregate of the column named Name over the rows, shown
    ''' through FormatString. Evaluate may be overridden to compute another total.
    ''' </summary>
    Public Class GridViewSummaryItem
        Public Sub New()
        End Sub

        Public Sub New(name As String, formatString As String, aggregate As GridAggregateFunction)
            Me.Name = name
            Me.FormatString = formatString
            Me.Aggregate = aggregate
        End Sub

        Public Property Name As String = String.Empty
        Public Property FormatString As String = "{0}"
        Public Property Aggregate As GridAggregateFunction = GridAggregateFunction.None
        ''' <summary>
        ''' Nothing reads this property: Evaluate below works only from Aggregate. In Telerik, a set
        ''' AggregateExpression such as "(Sum(Freight) - Min(Freight))/Count(Freight)" is evaluated
        ''' over the rows instead.
        ''' </summary>
        Public Property AggregateExpression As String

        Public Overridable Function Evaluate(row As IHierarchicalRow) As Object
            Dim rows = row.ChildRows.Where(Function(r) Not TypeOf r Is GridViewGroupRowInfo)
            If Aggregate = GridAggregateFunction.Count Then Return rows.Count()
            If Aggregate = GridAggregateFunction.None Then Return Nothing
            Dim values = rows.Select(Function(r) r.Cells(Name).Value).Where(Function(v) v IsNot Nothing AndAlso Not TypeOf v Is DBNull).ToList()
            Select Case Aggregate
                Case GridAggregateFunction.First : Return values.FirstOrDefault()
                Case GridAggregateFunction.Last : Return values.LastOrDefault()
            End Select
            Dim numbers As New List(Of Decimal)
            For Each v In values
                Dim d As Decimal
                If Decimal.TryParse(Convert.ToString(v, Globalization.CultureInfo.CurrentCulture), d) Then numbers.Add(d)
            Next
            If numbers.Count = 0 Then Return Nothing
            Select Case Aggregate
                Case GridAggregateFunction.Sum : Return numbers.Sum()
                Case GridAggregateFunction.Avg : Return numbers.Average()
                Case GridAggregateFunction.Min : Return numbers.Min()
                Case GridAggregateFunction.Max : Return numbers.Max()
            End Select
            Return Nothing
        End Function

        ''' <summary>The text this total shows for the rows.</summary>
        Friend Function GetSummaryText(row As IHierarchicalRow) As String
            Return String.Format(If(String.IsNullOrEmpty(FormatString), "{0}", FormatString), Evaluate(row))
        End Function
    End Class

    ''' <summary>The totals one summary row shows, one or more per column.</summary>
    Public Class GridViewSummaryRowItem
        Inherits Collection(Of GridViewSummaryItem)

        Public Sub New()
        End Sub

        Public Sub New(items As GridViewSummaryItem())
            For Each one In items
                Add(one)
            Next
        End Sub
    End Class

    Public Class GridViewSummaryRowItemCollection
        Inherits Collection(Of GridViewSummaryRowItem)

        Private ReadOnly m_owner As GridViewTemplate

        Friend Sub New(owner As GridViewTemplate)
            m_owner = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As GridViewSummaryRowItem)
            MyBase.InsertItem(index, item)
            m_owner.OnStructureChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            m_owner.OnStructureChanged()
        End Sub
    End Class

    ''' <summary>The rows that totals are taken over: every data row the grid shows.</summary>
    Friend Class SummaryScope
        Implements IHierarchicalRow

        Private ReadOnly m_rows As GridViewChildRowCollection

        Public Sub New(rows As IList(Of GridViewRowInfo))
            m_rows = New GridViewChildRowCollection(rows)
        End Sub

        Public ReadOnly Property ChildRows As GridViewChildRowCollection Implements IHierarchicalRow.ChildRows
            Get
                Return m_rows
            End Get
        End Property
    End Class

#End Region

#Region "Template and view"

    ''' <summary>The view of a template on screen: its shown rows, search row and summary rows.</summary>
    Public Class GridViewInfo
        Implements IHierarchicalRow

        Private ReadOnly m_summaryRows As New Dictionary(Of GridViewSummaryRowItem, GridViewSummaryRowInfo)

        Friend Sub New(template As GridViewTemplate)
            ViewTemplate = template
            TableSearchRow = New GridViewSearchRowInfo(Me)
            NewRow = New GridViewNewRowInfo(Me)
        End Sub

        Public ReadOnly Property ViewTemplate As GridViewTemplate
        Public ReadOnly Property TableSearchRow As GridViewSearchRowInfo
        Friend ReadOnly Property NewRow As GridViewNewRowInfo

        Public ReadOnly Property ChildRows As GridViewChildRowCollection Implements IHierarchicalRow.ChildRows
            Get
                Return ViewTemplate.ChildRows
            End Get
        End Property

        ''' <summary>One row per summary row item of the template, in the same order.</summary>
        Public ReadOnly Property SummaryRows As IList(Of GridViewSummaryRowInfo)
            Get
                Dim result As New List(Of GridViewSummaryRowInfo)
                For Each item In ViewTemplate.SummaryRowsTop
                    Dim row As GridViewSummaryRowInfo = Nothing
                    If Not m_summaryRows.TryGetValue(item, row) Then
                        row = New GridViewSummaryRowInfo(Me, item)
                        m_summaryRows.Add(item, row)
                    End If
                    result.Add(row)
                Next
                Return result
            End Get
        End Property
    End Class

    ''' <summary>
    ''' What the grid shows and how: columns, rows, descriptors, summaries and the settings of
    ''' what the user may do. Keeps the selection and the current row and column.
    ''' </summary>
    Public Class GridViewTemplate
        Implements ISupportInitialize

        Private m_childRows As GridViewChildRowCollection
        Private m_dataRows As List(Of GridViewRowInfo)
        Private ReadOnly m_collapsed As New HashSet(Of String)
        Private ReadOnly m_selectedCells As New List(Of GridViewCellInfo)
        Private ReadOnly m_selectedRows As New List(Of GridViewRowInfo)
        Private m_currentRow As GridViewRowInfo
        Private m_currentColumn As GridViewColumn

        Public Sub New()
            Columns = New GridViewColumnCollection(Me)
            Rows = New GridViewRowCollection(Me)
            SummaryRowsTop = New GridViewSummaryRowItemCollection(Me)
            MasterView = New GridViewInfo(Me)
            AddHandler SortDescriptors.CollectionChanged, Sub(s, e) DescriptorsChanged()
            AddHandler FilterDescriptors.CollectionChanged, Sub(s, e) DescriptorsChanged()
            AddHandler GroupDescriptors.CollectionChanged, Sub(s, e)
                                                              DescriptorsChanged()
                                                              If Owner IsNot Nothing Then Owner.OnGroupByChanged(New GridViewCollectionChangedEventArgs(Me, e.Action, e.NewItems, e.OldItems, e.NewStartingIndex))
                                                          End Sub
        End Sub

        Friend Property Owner As RadGridView
        Friend ReadOnly Property MasterView As GridViewInfo

        Public ReadOnly Property Columns As GridViewColumnCollection
        Public ReadOnly Property Rows As GridViewRowCollection
        Public ReadOnly Property SortDescriptors As New SortDescriptorCollection
        Public ReadOnly Property FilterDescriptors As New FilterDescriptorCollection
        Public ReadOnly Property GroupDescriptors As New GroupDescriptorCollection
        Public ReadOnly Property SummaryRowsTop As GridViewSummaryRowItemCollection
        Public Property ViewDefinition As TableViewDefinition = New TableViewDefinition()

        Public Property AllowAddNewRow As Boolean = True
        Public Property AllowDeleteRow As Boolean = True
        Public Property AllowEditRow As Boolean = True
        Public Property AllowRowResize As Boolean = True
        Public Property AllowCellContextMenu As Boolean = True
        Public Property AllowColumnHeaderContextMenu As Boolean = True
        Public Property AllowRowHeaderContextMenu As Boolean = True
        Public Property AllowColumnChooser As Boolean = True
        Public Property AllowColumnReorder As Boolean = True
        Public Property AllowColumnResize As Boolean = True
        Public Property AllowDragToGroup As Boolean = True
        Public Property AllowSearchRow As Boolean
        Public Property EnableGrouping As Boolean = True
        Public Property EnableSorting As Boolean = True
        Public Property EnableFiltering As Boolean
        Public Property EnableCustomSorting As Boolean
        Public Property MultiSelect As Boolean
        Public Property SelectionMode As GridViewSelectionMode = GridViewSelectionMode.FullRowSelect
        Public Property ShowColumnHeaders As Boolean = True
        Public Property ShowRowHeaderColumn As Boolean = True
        Public Property ShowFilteringRow As Boolean = True
        Public Property ShowHeaderCellButtons As Boolean
        Public Property AutoSizeColumnsMode As GridViewAutoSizeColumnsMode = GridViewAutoSizeColumnsMode.None

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>The designer's settings are in: the grid shows them.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If Owner IsNot Nothing Then Owner.OnSettingsChanged()
        End Sub

#Region "Shown rows"

        ''' <summary>The rows shown at the top level, filtered and sorted; group rows when grouped.</summary>
        Public ReadOnly Property ChildRows As GridViewChildRowCollection
            Get
                If m_childRows Is Nothing Then Build()
                Return m_childRows
            End Get
        End Property

        ''' <summary>Every data row shown, filtered and sorted, in the order shown (groups flattened).</summary>
        Friend ReadOnly Property DataRows As List(Of GridViewRowInfo)
            Get
                If m_childRows Is Nothing Then Build()
                Return m_dataRows
            End Get
        End Property

        Friend ReadOnly Property Groups As IList(Of GridViewGroupRowInfo)
            Get
                Return ChildRows.OfType(Of GridViewGroupRowInfo)().ToList()
            End Get
        End Property

        ''' <summary>True when the row passes the filters (those of exceptColumn left out).</summary>
        Friend Function PassesFilters(row As GridViewRowInfo, Optional exceptColumn As String = Nothing) As Boolean
            If FilterDescriptors.Count = 0 Then Return True
            Return FilterDescriptors.Passes(Function(name)
                                                Dim column = Columns(name)
                                                If column Is Nothing OrElse String.Equals(name, exceptColumn, StringComparison.OrdinalIgnoreCase) Then Return Nothing
                                                Return row.Cells(column).Value
                                            End Function, exceptColumn)
        End Function

        Private Sub Build()
            Dim rows As IEnumerable(Of GridViewRowInfo) = Me.Rows.Where(Function(r) r.IsVisible)
            Dim sorts = SortDescriptors.Where(Function(s) Columns(s.PropertyName) IsNot Nothing).ToList()
            If sorts.Count > 0 Then rows = rows.OrderBy(Function(r) r, New RowComparer(Me, sorts))
            Dim list = rows.ToList()
            Dim groups = If(EnableGrouping, GroupDescriptors.SelectMany(Function(g) g.GroupNames).Where(Function(s) Columns(s.PropertyName) IsNot Nothing).ToList(), New List(Of SortDescriptor))
            If groups.Count = 0 Then
                m_dataRows = list
                m_childRows = New GridViewChildRowCollection(list)
            Else
                Dim top = GroupRows(list, groups, 0, String.Empty)
                m_dataRows = top.SelectMany(Function(g) g.DataRows()).ToList()
                m_childRows = New GridViewChildRowCollection(top.Cast(Of GridViewRowInfo)().ToList())
            End If
        End Sub

        Private Function GroupRows(rows As List(Of GridViewRowInfo), groups As List(Of SortDescriptor), level As Integer, parentKey As String) As List(Of GridViewGroupRowInfo)
            Dim descriptor = groups(level)
            Dim column = Columns(descriptor.PropertyName)
            Dim keyed = rows.GroupBy(Function(r) column.FormatValue(r.Cells(column).Value))
            Dim ordered = If(descriptor.Direction = ListSortDirection.Ascending,
                             keyed.OrderBy(Function(g) g.Key, StringComparer.CurrentCultureIgnoreCase),
                             keyed.OrderByDescending(Function(g) g.Key, StringComparer.CurrentCultureIgnoreCase))
            Dim result As New List(Of GridViewGroupRowInfo)
            For Each g In ordered
                Dim key = parentKey & ChrW(1) & column.Name & ChrW(2) & g.Key
                Dim groupRow As New GridViewGroupRowInfo(MasterView, key, column.HeaderText & ": " & g.Key, level)
                If level + 1 < groups.Count Then
                    groupRow.Children.AddRange(GroupRows(g.ToList(), groups, level + 1, key))
                Else
                    groupRow.Children.AddRange(g)
                End If
                result.Add(groupRow)
            Next
            Return result
        End Function

        Friend Function IsGroupExpanded(key As String) As Boolean
            Return Not m_collapsed.Contains(key)
        End Function

        Friend Sub SetGroupExpanded(key As String, value As Boolean)
            If value Then m_collapsed.Remove(key) Else m_collapsed.Add(key)
            If Owner IsNot Nothing Then Owner.OnStructureChanged()
        End Sub

        Public Sub CollapseAllGroups()
            For Each g In ChildRows.OfType(Of GridViewGroupRowInfo)()
                Collapse(g)
            Next
            If Owner IsNot Nothing Then Owner.OnStructureChanged()
        End Sub

        Private Sub Collapse(groupRow As GridViewGroupRowInfo)
            m_collapsed.Add(groupRow.Key)
            For Each g In groupRow.Children.OfType(Of GridViewGroupRowInfo)()
                Collapse(g)
            Next
        End Sub

        ''' <summary>Orders rows by the sort descriptors, or as the grid's CustomSorting says.</summary>
        Private Class RowComparer
            Implements IComparer(Of GridViewRowInfo)

            Private ReadOnly m_template As GridViewTemplate
            Private ReadOnly m_sorts As List(Of SortDescriptor)

            Public Sub New(template As GridViewTemplate, sorts As List(Of SortDescriptor))
                m_template = template
                m_sorts = sorts
            End Sub

            Public Function Compare(x As GridViewRowInfo, y As GridViewRowInfo) As Integer Implements IComparer(Of GridViewRowInfo).Compare
                If m_template.EnableCustomSorting AndAlso m_template.Owner IsNot Nothing Then
                    Dim args As New GridViewCustomSortingEventArgs(m_template, x, y)
                    m_template.Owner.OnCustomSorting(args)
                    If args.Handled Then Return args.SortResult
                End If
                For Each sort In m_sorts
                    Dim column = m_template.Columns(sort.PropertyName)
                    Dim result = CompareValues(x.Cells(column).Value, y.Cells(column).Value)
                    If result <> 0 Then Return If(sort.Direction = ListSortDirection.Ascending, result, -result)
                Next
                Return 0
            End Function

            ''' <summary>Empty values first; numbers by size; anything else as text.</summary>
            Friend Shared Function CompareValues(a As Object, b As Object) As Integer
                Dim aEmpty = a Is Nothing OrElse TypeOf a Is DBNull
                Dim bEmpty = b Is Nothing OrElse TypeOf b Is DBNull
                If aEmpty OrElse bEmpty Then Return If(aEmpty, 0, 1) - If(bEmpty, 0, 1)
                Dim da, db As Decimal
                If IsNumber(a) AndAlso IsNumber(b) Then Return Convert.ToDecimal(a).CompareTo(Convert.ToDecimal(b))
                If a.GetType() Is b.GetType() AndAlso TypeOf a Is IComparable AndAlso Not TypeOf a Is String Then Return DirectCast(a, IComparable).CompareTo(b)
                If Decimal.TryParse(a.ToString(), da) AndAlso Decimal.TryParse(b.ToString(), db) Then Return da.CompareTo(db)
                Return String.Compare(a.ToString(), b.ToString(), StringComparison.CurrentCultureIgnoreCase)
            End Function

            Private Shared Function IsNumber(value As Object) As Boolean
                Return TypeOf value Is Integer OrElse TypeOf value Is Decimal OrElse TypeOf value Is Double OrElse TypeOf value Is Long OrElse
                       TypeOf value Is Single OrElse TypeOf value Is Short OrElse TypeOf value Is Byte
            End Function
        End Class

#End Region

#Region "Selection and current cell"

        Public ReadOnly Property CurrentRow As GridViewRowInfo
            Get
                Return m_currentRow
            End Get
        End Property

        Public ReadOnly Property CurrentColumn As GridViewColumn
            Get
                Return m_currentColumn
            End Get
        End Property

        Friend ReadOnly Property SelectedCells As List(Of GridViewCellInfo)
            Get
                Return m_selectedCells
            End Get
        End Property

        Friend ReadOnly Property SelectedRows As List(Of GridViewRowInfo)
            Get
                Return m_selectedRows
            End Get
        End Property

        ''' <summary>Makes the row and column current, raising the grid's current-row events. False when cancelled.</summary>
        Friend Function SetCurrent(row As GridViewRowInfo, column As GridViewColumn) As Boolean
            If row IsNot Nothing AndAlso column Is Nothing Then column = Columns.FirstOrDefault(Function(c) c.IsVisible)
            If row Is m_currentRow AndAlso column Is m_currentColumn Then Return True
            Dim oldRow = m_currentRow
            Dim oldColumn = m_currentColumn
            Dim oldCell = If(oldRow IsNot Nothing AndAlso oldColumn IsNot Nothing, oldRow.Cells(oldColumn), Nothing)
            If row IsNot oldRow AndAlso Owner IsNot Nothing Then
                Dim changing As New CurrentRowChangingEventArgs(oldRow, row)
                Owner.OnCurrentRowChanging(changing)
                If changing.Cancel Then Return False
            End If
            m_currentRow = row
            m_currentColumn = column
            If Owner Is Nothing Then Return True
            Owner.OnCurrentChanged()
            If row IsNot oldRow Then Owner.OnCurrentRowChanged(New CurrentRowChangedEventArgs(oldRow, row))
            If column IsNot oldColumn Then Owner.OnCurrentColumnChanged(New CurrentColumnChangedEventArgs(oldColumn, column))
            Dim newCell = If(row IsNot Nothing AndAlso column IsNot Nothing, row.Cells(column), Nothing)
            Owner.OnCurrentCellChanged(New CurrentCellChangedEventArgs(oldCell, newCell))
            Return True
        End Function

        Friend Sub OnCellSelectionChanged(cell As GridViewCellInfo)
            m_selectedCells.Remove(cell)
            If cell.IsSelected Then m_selectedCells.Add(cell)
            If Owner IsNot Nothing Then Owner.OnSelectionChangedByCode()
        End Sub

        Friend Sub OnRowSelectionChanged(row As GridViewRowInfo)
            m_selectedRows.Remove(row)
            If row.IsSelected Then m_selectedRows.Add(row)
            If Owner IsNot Nothing Then Owner.OnSelectionChangedByCode()
        End Sub

        ''' <summary>Replaces the selection (from the screen) without the per-item events.</summary>
        Friend Sub SetSelection(rows As IEnumerable(Of GridViewRowInfo), cells As IEnumerable(Of GridViewCellInfo))
            Dim newRows = rows.ToList()
            Dim newCells = cells.ToList()
            For Each r In m_selectedRows.Except(newRows).ToList()
                r.SetSelected(False)
                m_selectedRows.Remove(r)
            Next
            For Each c In m_selectedCells.Except(newCells).ToList()
                c.SetSelected(False)
                m_selectedCells.Remove(c)
            Next
            For Each r In newRows.Where(Function(x) Not x.IsSelected)
                r.SetSelected(True)
                m_selectedRows.Add(r)
            Next
            For Each c In newCells.Where(Function(x) Not x.IsSelected)
                c.SetSelected(True)
                m_selectedCells.Add(c)
            Next
        End Sub

        Friend Sub ClearSelection()
            SetSelection(New GridViewRowInfo() {}, New GridViewCellInfo() {})
        End Sub

        Friend Sub OnRowDetached(row As GridViewRowInfo)
            If row.IsSelected Then
                row.SetSelected(False)
                m_selectedRows.Remove(row)
            End If
            For Each cell In row.Cells.Existing.Where(Function(c) c.IsSelected)
                cell.SetSelected(False)
                m_selectedCells.Remove(cell)
            Next
            If row Is m_currentRow Then m_currentRow = Nothing
        End Sub

#End Region

#Region "Changes"

        ''' <summary>Rows, columns or descriptors changed: the shown rows are built again.</summary>
        Friend Sub OnStructureChanged()
            m_childRows = Nothing
            m_dataRows = Nothing
            If Owner IsNot Nothing Then Owner.OnStructureChanged()
        End Sub

        Private Sub DescriptorsChanged()
            OnStructureChanged()
        End Sub

        Friend Sub OnColumnChanged(column As GridViewColumn)
            If Owner IsNot Nothing Then Owner.OnColumnChanged(column)
        End Sub

        Friend Sub OnRowHeightChanged(row As GridViewRowInfo)
            If Owner IsNot Nothing Then Owner.OnRowHeightChanged(row)
        End Sub

        Friend Sub OnCellValueChanged(cell As GridViewCellInfo)
            If SortDescriptors.Count > 0 OrElse FilterDescriptors.Count > 0 OrElse GroupDescriptors.Count > 0 Then
                OnStructureChanged()
            End If
            If Owner IsNot Nothing Then Owner.OnCellValueChanged(cell)
        End Sub

#End Region

    End Class

#End Region

End Namespace
