' Stand-in for Telerik UI for WinForms: the grid's column header menu and its list filter popup.
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.UI.Localization

Namespace Telerik.WinControls.UI

    Public Class ContextMenuOpeningEventArgs
        Inherits CancelEventArgs

        Public Sub New(contextMenuProvider As Object, contextMenu As RadDropDownMenu)
            Me.ContextMenuProvider = contextMenuProvider
            Me.ContextMenu = contextMenu
        End Sub

        ''' <summary>The element the menu is for (a column header cell).</summary>
        Public ReadOnly Property ContextMenuProvider As Object
        Public Property ContextMenu As RadDropDownMenu
    End Class

    Public Class FilterPopupInitializedEventArgs
        Inherits EventArgs

        Public Sub New(column As GridViewColumn, filterPopup As RadDropDownMenu)
            Me.Column = column
            Me.FilterPopup = filterPopup
        End Sub

        Public ReadOnly Property Column As GridViewColumn
        Public ReadOnly Property FilterPopup As RadDropDownMenu
    End Class

    ''' <summary>
    ''' The filter popup of a column header: (0) Clear Filter, (1) Available Filters (is empty, is
    ''' not empty), then the column's values with check boxes and OK / Cancel. OK keeps the rows
    ''' whose value is checked.
    ''' </summary>
    Public Class RadListFilterPopup
        Inherits RadDropDownMenu

        Private ReadOnly m_template As GridViewTemplate
        Private ReadOnly m_column As GridViewDataColumn
        Private ReadOnly m_values As New List(Of Object)

        Friend Sub New(template As GridViewTemplate, column As GridViewDataColumn)
            m_template = template
            m_column = column
            Dim clearItem As New RadMenuItem(RadGridLocalizationProvider.Text(RadGridStringId.FilterMenuClearFilters))
            AddHandler clearItem.Click, Sub(s, e) Apply(Nothing)
            Dim available As New RadMenuItem(RadGridLocalizationProvider.Text(RadGridStringId.FilterMenuAvailableFilters))
            Dim isNull As New RadMenuItem(RadGridLocalizationProvider.Text(RadGridStringId.FilterFunctionIsNull))
            AddHandler isNull.Click, Sub(s, e) Apply({New FilterDescriptor(column.Name, FilterOperator.IsNull, Nothing)})
            Dim notNull As New RadMenuItem(RadGridLocalizationProvider.Text(RadGridStringId.FilterFunctionNotIsNull))
            AddHandler notNull.Click, Sub(s, e) Apply({New FilterDescriptor(column.Name, FilterOperator.IsNotNull, Nothing)})
            available.Items.AddRange(isNull, notNull)
            Items.AddRange(clearItem, available)
            Dim seen As New HashSet(Of String)
            For Each row In template.Rows.Where(Function(r) template.PassesFilters(r, column.Name))
                Dim value = row.Cells(column).Value
                If IsBlank(value) Then value = Nothing
                If seen.Add(If(value Is Nothing, String.Empty, value.ToString())) Then m_values.Add(value)
            Next
            m_values.Sort(Function(a, b) If(a Is Nothing, If(b Is Nothing, 0, -1), If(b Is Nothing, 1, String.Compare(a.ToString(), b.ToString(), StringComparison.CurrentCultureIgnoreCase))))
        End Sub

        Private Shared Function IsBlank(value As Object) As Boolean
            Return value Is Nothing OrElse TypeOf value Is DBNull OrElse value.ToString().Length = 0
        End Function

        Private Function TextOf(value As Object) As String
            If value Is Nothing Then Return RadGridLocalizationProvider.Text(RadGridStringId.FilterMenuBlanks)
            If TypeOf m_column Is GridViewCheckBoxColumn Then
                Return RadGridLocalizationProvider.Text(If(CBool(value), RadGridStringId.FilterMenuSelectionTrue, RadGridStringId.FilterMenuSelectionFalse))
            End If
            Return m_column.FormatValue(value)
        End Function

        ''' <summary>True when the column's filters let the value through (no filter lets all through).</summary>
        Private Function IsShown(value As Object) As Boolean
            Dim own = m_template.FilterDescriptors.Where(Function(f) String.Equals(f.PropertyName, m_column.Name, StringComparison.OrdinalIgnoreCase)).ToList()
            Return own.Count = 0 OrElse own.Any(Function(f) f.Evaluate(value))
        End Function

        ''' <summary>Replaces the column's filters with these (Nothing clears them).</summary>
        Private Sub Apply(descriptors As IEnumerable(Of FilterDescriptor))
            Dim filters = m_template.FilterDescriptors
            For i = filters.Count - 1 To 0 Step -1
                If String.Equals(filters(i).PropertyName, m_column.Name, StringComparison.OrdinalIgnoreCase) Then filters.RemoveAt(i)
            Next
            If descriptors IsNot Nothing Then
                For Each descriptor In descriptors
                    filters.Add(descriptor)
                Next
            End If
        End Sub

        ''' <summary>Shows the items, the checked list of values and the OK and Cancel buttons.</summary>
        Friend Sub ShowPopup(control As Control, location As Point)
            ' This stub shows the popup as a WinForms ContextMenuStrip with a CheckedListBox
            ' instead of showing the RadDropDownMenu itself. The OK and Cancel captions are fixed
            ' English text, whereas Telerik takes them from the grid's localization provider.
            Dim strip As New ContextMenuStrip()
            AddItems(strip.Items, Items)
            strip.Items.Add(New ToolStripSeparator())
            Dim list As New CheckedListBox() With {.CheckOnClick = True, .IntegralHeight = False, .BorderStyle = BorderStyle.FixedSingle, .Width = 200}
            For Each value In m_values
                list.Items.Add(TextOf(value), IsShown(value))
            Next
            list.Height = Math.Min(240, Math.Max(3, m_values.Count) * (list.ItemHeight + 2) + 6)
            strip.Items.Add(New ToolStripControlHost(list) With {.AutoSize = False, .Size = list.Size})
            Dim buttons As New FlowLayoutPanel() With {.FlowDirection = FlowDirection.RightToLeft, .Width = list.Width, .Height = 30}
            Dim cancel As New Button() With {.Text = "Cancel", .AutoSize = True}
            Dim ok As New Button() With {.Text = "OK", .AutoSize = True}
            buttons.Controls.AddRange({cancel, ok})
            strip.Items.Add(New ToolStripControlHost(buttons) With {.AutoSize = False, .Size = buttons.Size})
            AddHandler cancel.Click, Sub(s, e) strip.Close()
            AddHandler ok.Click, Sub(s, e)
                                     Dim checkedValues = Enumerable.Range(0, m_values.Count).Where(Function(i) list.GetItemChecked(i)).Select(Function(i) m_values(i)).ToList()
                                     strip.Close()
                                     If checkedValues.Count = m_values.Count Then
                                         Apply(Nothing)
                                     ElseIf checkedValues.Count > 0 Then
                                         Apply(checkedValues.Select(Function(v) If(v Is Nothing, New FilterDescriptor(m_column.Name, FilterOperator.IsNull, Nothing), New FilterDescriptor(m_column.Name, FilterOperator.IsEqualTo, v))))
                                     End If
                                 End Sub
            strip.Show(control, location)
        End Sub
    End Class

    Partial Public Class RadGridView

        Public Event ContextMenuOpening As EventHandler(Of ContextMenuOpeningEventArgs)
        Public Event FilterPopupInitialized As EventHandler(Of FilterPopupInitializedEventArgs)

        ''' <summary>A right click on a column header shows its menu: sorting, grouping, best fit.</summary>
        Private Sub ShowContextMenu(displayIndex As Integer, gridColumnIndex As Integer, location As Point)
            Dim column = ColumnAt(gridColumnIndex)
            ' Only a column header gets a menu here: displayIndex must be -1 and a column must be
            ' found. The menu holds only sorting, grouping and best fit. In Telerik, data cells
            ' get a context menu too, and the header menu has further items such as hiding the
            ' column and the column chooser.
            If displayIndex <> -1 OrElse column Is Nothing OrElse Not m_template.AllowColumnHeaderContextMenu Then Return
            Dim menu As New RadContextMenu()
            If m_template.EnableSorting Then
                menu.Items.Add(MenuItem(RadGridStringId.SortAscendingMenuItem, Sub() SortBy(column, RadSortOrder.Ascending)))
                menu.Items.Add(MenuItem(RadGridStringId.SortDescendingMenuItem, Sub() SortBy(column, RadSortOrder.Descending)))
                menu.Items.Add(MenuItem(RadGridStringId.ClearSortingMenuItem, Sub() column.SortOrder = RadSortOrder.None))
            End If
            If m_template.EnableGrouping AndAlso column.AllowGroup Then
                menu.Items.Add(MenuItem(RadGridStringId.GroupByThisColumnMenuItem, Sub()
                                                                                     If Not GroupDescriptors.Any(Function(g) g.GroupNames.Contains(column.Name)) Then GroupDescriptors.Add(New GroupDescriptor(column.Name))
                                                                                 End Sub))
            End If
            menu.Items.Add(MenuItem(RadGridStringId.BestFitMenuItem, Sub()
                                                                         Dim c = GridColumnOf(column)
                                                                         If c IsNot Nothing Then column.Width = c.GetPreferredWidth(DataGridViewAutoSizeColumnMode.AllCells, True) + 8
                                                                     End Sub))
            Dim args As New ContextMenuOpeningEventArgs(CellElementAt(-1, gridColumnIndex), menu)
            RaiseEvent ContextMenuOpening(Me, args)
            If args.Cancel OrElse args.ContextMenu Is Nothing Then Return
            args.ContextMenu.Show(m_grid, location)
        End Sub

        Private Shared Function MenuItem(id As String, action As Action) As RadMenuItem
            Dim item As New RadMenuItem(RadGridLocalizationProvider.Text(id))
            AddHandler item.Click, Sub(s, e) action()
            Return item
        End Function

        Private Sub SortBy(column As GridViewColumn, order As RadSortOrder)
            SortDescriptors.Clear()
            column.SortOrder = order
        End Sub

        ''' <summary>Builds the column's filter popup, lets the program adjust it, and shows it under the header.</summary>
        Private Sub ShowFilterPopup(column As GridViewDataColumn, element As GridCellElement, header As Rectangle)
            Dim popup As New RadListFilterPopup(m_template, column)
            RaiseEvent FilterPopupInitialized(element, New FilterPopupInitializedEventArgs(column, popup))
            popup.ShowPopup(m_grid, New Point(header.Right - 200, header.Bottom))
        End Sub

    End Class

End Namespace
