' Stand-in for Telerik UI for WinForms: the data layer of the grid (sort, filter and group
' descriptors, collections that announce their changes) and the grid's localization provider.
Imports System.Collections.ObjectModel

Namespace Telerik.WinControls

    Public Enum RadGridViewBeginEditMode
        BeginEditOnKeystrokeOrF2
        BeginEditOnKeystroke
        BeginEditOnF2
        BeginEditProgrammatically
    End Enum

End Namespace

Namespace Telerik.WinControls.Data

    Public Enum NotifyCollectionChangedAction
        Add
        Remove
        Replace
        Move
        Reset
    End Enum

    Public Class NotifyCollectionChangedEventArgs
        Inherits EventArgs

        Public Sub New(action As NotifyCollectionChangedAction, newItems As IList, oldItems As IList, newStartingIndex As Integer, oldStartingIndex As Integer)
            Me.Action = action
            Me.NewItems = newItems
            Me.OldItems = oldItems
            Me.NewStartingIndex = newStartingIndex
            Me.OldStartingIndex = oldStartingIndex
        End Sub

        Public ReadOnly Property Action As NotifyCollectionChangedAction
        Public ReadOnly Property NewItems As IList
        Public ReadOnly Property OldItems As IList
        Public ReadOnly Property NewStartingIndex As Integer
        Public ReadOnly Property OldStartingIndex As Integer
    End Class

    Public Class NotifyCollectionChangingEventArgs
        Inherits CancelEventArgs

        Public Sub New(action As NotifyCollectionChangedAction, newItems As IList, oldItems As IList, newStartingIndex As Integer, oldStartingIndex As Integer)
            Me.Action = action
            Me.NewItems = newItems
            Me.OldItems = oldItems
            Me.NewStartingIndex = newStartingIndex
            Me.OldStartingIndex = oldStartingIndex
        End Sub

        Public ReadOnly Property Action As NotifyCollectionChangedAction
        Public ReadOnly Property NewItems As IList
        Public ReadOnly Property OldItems As IList
        Public ReadOnly Property NewStartingIndex As Integer
        Public ReadOnly Property OldStartingIndex As Integer
    End Class

    Public Delegate Sub NotifyCollectionChangedEventHandler(sender As Object, e As NotifyCollectionChangedEventArgs)
    Public Delegate Sub NotifyCollectionChangingEventHandler(sender As Object, e As NotifyCollectionChangingEventArgs)

    ''' <summary>
    ''' A list that raises CollectionChanging (which may cancel) before and CollectionChanged after
    ''' every add, remove, replace, move and clear.
    ''' </summary>
    Public Class NotifyCollection(Of T)
        Inherits Collection(Of T)

        Public Event CollectionChanging As NotifyCollectionChangingEventHandler
        Public Event CollectionChanged As NotifyCollectionChangedEventHandler

        Private Function Changing(action As NotifyCollectionChangedAction, newItem As Object, oldItem As Object, newIndex As Integer, oldIndex As Integer) As Boolean
            Dim args As New NotifyCollectionChangingEventArgs(action, ListOf(newItem), ListOf(oldItem), newIndex, oldIndex)
            RaiseEvent CollectionChanging(Me, args)
            Return Not args.Cancel
        End Function

        Private Sub Changed(action As NotifyCollectionChangedAction, newItem As Object, oldItem As Object, newIndex As Integer, oldIndex As Integer)
            OnCollectionChanged(New NotifyCollectionChangedEventArgs(action, ListOf(newItem), ListOf(oldItem), newIndex, oldIndex))
        End Sub

        Private Shared Function ListOf(item As Object) As IList
            If item Is Nothing Then Return New Object() {}
            Dim list = TryCast(item, IList)
            If list IsNot Nothing Then Return list
            Return New Object() {item}
        End Function

        Protected Overridable Sub OnCollectionChanged(e As NotifyCollectionChangedEventArgs)
            RaiseEvent CollectionChanged(Me, e)
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            If Not Changing(NotifyCollectionChangedAction.Add, item, Nothing, index, -1) Then Return
            MyBase.InsertItem(index, item)
            Changed(NotifyCollectionChangedAction.Add, item, Nothing, index, -1)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim item = Me(index)
            If Not Changing(NotifyCollectionChangedAction.Remove, Nothing, item, -1, index) Then Return
            MyBase.RemoveItem(index)
            Changed(NotifyCollectionChangedAction.Remove, Nothing, item, -1, index)
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As T)
            Dim old = Me(index)
            If Not Changing(NotifyCollectionChangedAction.Replace, item, old, index, index) Then Return
            MyBase.SetItem(index, item)
            Changed(NotifyCollectionChangedAction.Replace, item, old, index, index)
        End Sub

        Protected Overrides Sub ClearItems()
            If Count = 0 Then Return
            Dim old As IList = Me.ToArray()
            If Not Changing(NotifyCollectionChangedAction.Reset, Nothing, old, -1, 0) Then Return
            MyBase.ClearItems()
            Changed(NotifyCollectionChangedAction.Reset, Nothing, old, -1, 0)
        End Sub

        Public Sub AddRange(ParamArray items As T())
            For Each one In items
                Add(one)
            Next
        End Sub

        Public Sub Move(oldIndex As Integer, newIndex As Integer)
            If oldIndex = newIndex Then Return
            Dim item = Me(oldIndex)
            If Not Changing(NotifyCollectionChangedAction.Move, item, item, newIndex, oldIndex) Then Return
            Items.RemoveAt(oldIndex)
            Items.Insert(newIndex, item)
            Changed(NotifyCollectionChangedAction.Move, item, item, newIndex, oldIndex)
        End Sub
    End Class

    ''' <summary>Orders the rows by the values of one column.</summary>
    Public Class SortDescriptor
        Public Sub New(propertyName As String, direction As ListSortDirection)
            Me.PropertyName = propertyName
            Me.Direction = direction
        End Sub

        Public Property PropertyName As String
        Public Property Direction As ListSortDirection
    End Class

    Public Class SortDescriptorCollection
        Inherits NotifyCollection(Of SortDescriptor)

        Friend Overloads Function Contains(propertyName As String) As Boolean
            Return IndexOf(propertyName) >= 0
        End Function

        Friend Overloads Function IndexOf(propertyName As String) As Integer
            For i = 0 To Count - 1
                If String.Equals(Me(i).PropertyName, propertyName, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

    End Class

    ''' <summary>
    ''' This stub has only five operators, whereas the FilterOperator of Telerik UI for WinForms
    ''' also has comparison and text operators such as IsLessThan, IsGreaterThan, IsLike,
    ''' StartsWith, EndsWith and Contains.
    ''' </summary>
    Public Enum FilterOperator
        None
        IsEqualTo
        IsNotEqualTo
        IsNull
        IsNotNull
    End Enum

    ''' <summary>
    ''' Keeps the rows whose value in one column passes the operator. Descriptors on the same column
    ''' are joined with Or, descriptors on different columns with And.
    ''' </summary>
    Public Class FilterDescriptor
        Public Sub New(propertyName As String, [operator] As FilterOperator, value As Object)
            Me.PropertyName = propertyName
            Me.Operator = [operator]
            Me.Value = value
        End Sub

        Public Property PropertyName As String
        Public Property [Operator] As FilterOperator
        Public Property Value As Object

        Friend Function Evaluate(cellValue As Object) As Boolean
            Dim isNull = cellValue Is Nothing OrElse TypeOf cellValue Is DBNull OrElse cellValue.ToString() = String.Empty
            Select Case [Operator]
                Case FilterOperator.IsNull : Return isNull
                Case FilterOperator.IsNotNull : Return Not isNull
                Case FilterOperator.IsEqualTo : Return AreEqual(cellValue, Value)
                Case FilterOperator.IsNotEqualTo : Return Not AreEqual(cellValue, Value)
            End Select
            Return True
        End Function

        Private Shared Function AreEqual(a As Object, b As Object) As Boolean
            Return String.Equals(If(a Is Nothing, String.Empty, a.ToString()), If(b Is Nothing, String.Empty, b.ToString()), StringComparison.CurrentCultureIgnoreCase)
        End Function
    End Class

    Public Class FilterDescriptorCollection
        Inherits NotifyCollection(Of FilterDescriptor)

        ''' <summary>True when the values pass every column's descriptors.</summary>
        Friend Function Passes(valueOf As Func(Of String, Object), Optional exceptProperty As String = Nothing) As Boolean
            For Each group In Me.Where(Function(f) Not String.Equals(f.PropertyName, exceptProperty, StringComparison.OrdinalIgnoreCase)).GroupBy(Function(f) f.PropertyName, StringComparer.OrdinalIgnoreCase)
                Dim value = valueOf(group.Key)
                If Not group.Any(Function(f) f.Evaluate(value)) Then Return False
            Next
            Return True
        End Function
    End Class

    ''' <summary>Groups the rows by the values of the columns its GroupNames name.</summary>
    Public Class GroupDescriptor
        Public Sub New(propertyName As String)
            GroupNames.Add(New SortDescriptor(propertyName, ListSortDirection.Ascending))
        End Sub

        Public ReadOnly Property GroupNames As New SortDescriptorCollection
    End Class

    Public Class GroupDescriptorCollection
        Inherits NotifyCollection(Of GroupDescriptor)
    End Class

End Namespace

Namespace Telerik.WinControls.Localization

    ''' <summary>Holds the provider whose strings the controls of one kind show.</summary>
    Public Class LocalizationProvider(Of T As New)
        Private Shared s_current As T

        Public Shared Property CurrentProvider As T
            Get
                If s_current Is Nothing Then s_current = New T()
                Return s_current
            End Get
            Set(value As T)
                s_current = value
            End Set
        End Property
    End Class

End Namespace

Namespace Telerik.WinControls.UI.Localization

    Public Class RadGridStringId
        Public Const AddNewRowString As String = "AddNewRowString"
        Public Const SearchRowText As String = "SearchRowText"
        Public Const GroupingPanelDefaultMessage As String = "GroupingPanelDefaultMessage"
        Public Const SortAscendingMenuItem As String = "SortAscendingMenuItem"
        Public Const SortDescendingMenuItem As String = "SortDescendingMenuItem"
        Public Const ClearSortingMenuItem As String = "ClearSortingMenuItem"
        Public Const GroupByThisColumnMenuItem As String = "GroupByThisColumnMenuItem"
        Public Const BestFitMenuItem As String = "BestFitMenuItem"
        Public Const FilterMenuClearFilters As String = "FilterMenuClearFilters"
        Public Const FilterMenuAvailableFilters As String = "FilterMenuAvailableFilters"
        Public Const FilterFunctionIsNull As String = "FilterFunctionIsNull"
        Public Const FilterFunctionNotIsNull As String = "FilterFunctionNotIsNull"
        Public Const FilterMenuBlanks As String = "FilterMenuBlanks"
        Public Const FilterMenuSelectionTrue As String = "FilterMenuSelectionTrue"
        Public Const FilterMenuSelectionFalse As String = "FilterMenuSelectionFalse"
    End Class

    ''' <summary>The strings the grid shows; a subclass overrides GetLocalizedString to change them.</summary>
    Public Class RadGridLocalizationProvider

        Public Overridable Function GetLocalizedString(id As String) As String
            Select Case id
                Case RadGridStringId.AddNewRowString : Return "Click here to add a new row"
                Case RadGridStringId.SearchRowText : Return "Search"
                Case RadGridStringId.GroupingPanelDefaultMessage : Return "Drag a column here to group by this column."
                Case RadGridStringId.SortAscendingMenuItem : Return "Sort Ascending"
                Case RadGridStringId.SortDescendingMenuItem : Return "Sort Descending"
                Case RadGridStringId.ClearSortingMenuItem : Return "Clear Sorting"
                Case RadGridStringId.GroupByThisColumnMenuItem : Return "Group by this column"
                Case RadGridStringId.BestFitMenuItem : Return "Best Fit"
                Case RadGridStringId.FilterMenuClearFilters : Return "Clear Filter"
                Case RadGridStringId.FilterMenuAvailableFilters : Return "Available Filters"
                Case RadGridStringId.FilterFunctionIsNull : Return "Is empty"
                Case RadGridStringId.FilterFunctionNotIsNull : Return "Is not empty"
                Case RadGridStringId.FilterMenuBlanks : Return "(Blanks)"
                Case RadGridStringId.FilterMenuSelectionTrue : Return "Checked"
                Case RadGridStringId.FilterMenuSelectionFalse : Return "Unchecked"
            End Select
            Return String.Empty
        End Function

        ''' <summary>The string of the provider the grids use now.</summary>
        Friend Shared Function Text(id As String) As String
            Return Telerik.WinControls.Localization.LocalizationProvider(Of RadGridLocalizationProvider).CurrentProvider.GetLocalizedString(id)
        End Function
    End Class

End Namespace
