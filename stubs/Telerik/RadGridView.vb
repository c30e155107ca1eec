' Stand-in for Telerik UI for WinForms: RadGridView. The grid keeps its data in a GridViewTemplate
' and shows it through a hosted DataGridView in virtual mode: every cell is made into a cell
' element, passed through the formatting events and painted; clicks, keys, selection and edits
' on screen go back to the model and raise the grid's events.
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.Enumerations
Imports Telerik.WinControls.UI.Localization

Namespace Telerik.WinControls.UI

    Public Class GridViewSelectedRowsCollection
        Inherits System.Collections.ObjectModel.ReadOnlyCollection(Of GridViewRowInfo)

        Friend Sub New(rows As IList(Of GridViewRowInfo))
            MyBase.New(rows)
        End Sub
    End Class

    Public Class GridViewSelectedCellsCollection
        Inherits System.Collections.ObjectModel.ReadOnlyCollection(Of GridViewCellInfo)

        Friend Sub New(cells As IList(Of GridViewCellInfo))
            MyBase.New(cells)
        End Sub
    End Class

    ''' <summary>Moves the current cell and the selection.</summary>
    Public Class GridNavigator
        Private ReadOnly m_grid As RadGridView

        Friend Sub New(grid As RadGridView)
            m_grid = grid
        End Sub

        ''' <summary>Makes the cell current and the only one selected.</summary>
        Public Function [Select](row As GridViewRowInfo, column As GridViewColumn) As Boolean
            If Not m_grid.MasterTemplate.SetCurrent(row, column) Then Return False
            m_grid.SelectOnly(row, column)
            Return True
        End Function
    End Class

    Partial Public Class RadGridView
        Inherits RadControl

        Private ReadOnly m_template As New GridViewTemplate()
        Private ReadOnly m_element As New RadGridViewElement()
        Private ReadOnly m_grid As New GridHost()
        Private ReadOnly m_groupPanel As GroupPanelStrip
        Private ReadOnly m_searchStrip As SearchStrip
        Private ReadOnly m_display As New List(Of GridViewRowInfo)
        Private ReadOnly m_headerRow As New GridRowElement(Nothing)
        Private m_navigator As GridNavigator
        Private m_updateLevel As Integer
        Private m_displayDirty As Boolean = True
        Private m_columnsDirty As Boolean = True
        Private m_selectionDirty As Boolean
        Private m_syncPosted As Boolean
        Private m_heightsPosted As Boolean
        Private m_syncing As Boolean
        Private m_currentFromScreen As Boolean
        Private m_orderPosted As Boolean
        Private ReadOnly m_pinned As New List(Of GridViewSummaryRowInfo)
        Private m_headerHeight As Integer
        Private m_editor As CellEditor

        Public Event CellBeginEdit As EventHandler(Of GridViewCellCancelEventArgs)
        Public Event CellEditorInitialized As EventHandler(Of GridViewCellEventArgs)
        Public Event CellClick As EventHandler(Of GridViewCellEventArgs)
        Public Event CellDoubleClick As EventHandler(Of GridViewCellEventArgs)
        Public Event CommandCellClick As EventHandler(Of GridViewCellEventArgs)
        Public Event CellValueChanged As EventHandler(Of GridViewCellEventArgs)
        Public Event ValueChanged As EventHandler
        Public Event CellFormatting As EventHandler(Of CellFormattingEventArgs)
        Public Event ViewCellFormatting As EventHandler(Of CellFormattingEventArgs)
        Public Event ViewRowFormatting As EventHandler(Of RowFormattingEventArgs)
        Public Event CurrentRowChanging As EventHandler(Of CurrentRowChangingEventArgs)
        Public Event CurrentRowChanged As EventHandler(Of CurrentRowChangedEventArgs)
        Public Event CurrentColumnChanged As EventHandler(Of CurrentColumnChangedEventArgs)
        Public Event CurrentCellChanged As EventHandler(Of CurrentCellChangedEventArgs)
        Public Event SelectionChanging As EventHandler(Of GridViewSelectionCancelEventArgs)
        Public Event SelectionChanged As EventHandler
        Public Event CustomSorting As EventHandler(Of GridViewCustomSortingEventArgs)
        Public Event GroupByChanged As EventHandler(Of GridViewCollectionChangedEventArgs)
        Public Event RowsChanging As EventHandler(Of GridViewCollectionChangingEventArgs)
        Public Event RowsChanged As EventHandler(Of GridViewCollectionChangedEventArgs)
        Public Event DefaultValuesNeeded As EventHandler(Of GridViewRowEventArgs)
        Public Event HeaderCellToggleStateChanged As EventHandler(Of GridViewHeaderCellEventArgs)

        Public Sub New()
            m_template.Owner = Me
            m_element.TableElement.Grid = Me
            RootElement.Children.Add(m_element)
            m_groupPanel = New GroupPanelStrip(Me)
            m_searchStrip = New SearchStrip(Me)
            With m_grid
                .Dock = DockStyle.Fill
                .VirtualMode = True
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToResizeRows = False
                .ShowCellToolTips = False
                .BorderStyle = BorderStyle.None
                .BackgroundColor = SystemColors.Window
                .EditMode = DataGridViewEditMode.EditProgrammatically
                .RowHeadersWidth = m_element.TableElement.RowHeaderColumnWidth
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            End With
            Controls.Add(m_grid)
            Controls.Add(m_searchStrip)
            Controls.Add(m_groupPanel)
            AddHandler m_grid.CellPainting, AddressOf Grid_CellPainting
            AddHandler m_grid.RowPrePaint, AddressOf Grid_RowPrePaint
            AddHandler m_grid.RowPostPaint, AddressOf Grid_RowPostPaint
            AddHandler m_grid.CellValueNeeded, AddressOf Grid_CellValueNeeded
            AddHandler m_grid.RowHeightInfoNeeded, AddressOf Grid_RowHeightInfoNeeded
            AddHandler m_grid.MouseDown, AddressOf Grid_MouseDown
            AddHandler m_grid.MouseClick, AddressOf Grid_MouseClick
            AddHandler m_grid.MouseDoubleClick, AddressOf Grid_MouseDoubleClick
            AddHandler m_grid.MouseMove, AddressOf Grid_MouseMove
            AddHandler m_grid.MouseUp, AddressOf Grid_MouseUp
            AddHandler m_grid.SelectionChanged, AddressOf Grid_SelectionChanged
            AddHandler m_grid.CurrentCellChanged, AddressOf Grid_CurrentCellChanged
            AddHandler m_grid.ColumnWidthChanged, AddressOf Grid_ColumnWidthChanged
            AddHandler m_grid.ColumnDisplayIndexChanged, AddressOf Grid_ColumnDisplayIndexChanged
            AddHandler m_grid.Scroll, Sub(s, e) EndEdit()
            AddHandler m_grid.ClientSizeChanged, Sub(s, e) FillColumns()
            AddHandler m_grid.ScrollBarShown, Sub(s, e) FillColumns()
            AddHandler m_grid.KeyDown, AddressOf Grid_KeyDown
            AddHandler m_grid.KeyPress, AddressOf Grid_KeyPress
            AddHandler m_grid.PreviewKeyDown, Sub(s, e) OnPreviewKeyDown(e)
            AddHandler m_grid.KeyUp, Sub(s, e) OnKeyUp(e)
            AddHandler m_grid.MouseEnter, Sub(s, e) OnMouseEnter(e)
            AddHandler m_grid.MouseLeave, Sub(s, e) OnMouseLeave(e)
            UpdateRowHeight()
        End Sub

#Region "Model"

        Public ReadOnly Property MasterTemplate As GridViewTemplate
            Get
                Return m_template
            End Get
        End Property

        Public ReadOnly Property MasterView As GridViewInfo
            Get
                Return m_template.MasterView
            End Get
        End Property

        Public ReadOnly Property Columns As GridViewColumnCollection
            Get
                Return m_template.Columns
            End Get
        End Property

        Public ReadOnly Property Rows As GridViewRowCollection
            Get
                Return m_template.Rows
            End Get
        End Property

        ''' <summary>The rows shown at the top level, filtered and sorted (group rows when grouped).</summary>
        Public ReadOnly Property ChildRows As GridViewChildRowCollection
            Get
                Return m_template.ChildRows
            End Get
        End Property

        Public ReadOnly Property RowCount As Integer
            Get
                Return m_template.Rows.Count
            End Get
        End Property

        Public ReadOnly Property SortDescriptors As SortDescriptorCollection
            Get
                Return m_template.SortDescriptors
            End Get
        End Property

        Public ReadOnly Property FilterDescriptors As FilterDescriptorCollection
            Get
                Return m_template.FilterDescriptors
            End Get
        End Property

        Public ReadOnly Property GroupDescriptors As GroupDescriptorCollection
            Get
                Return m_template.GroupDescriptors
            End Get
        End Property

        Public ReadOnly Property Groups As IList(Of GridViewGroupRowInfo)
            Get
                Return m_template.Groups
            End Get
        End Property

        Public ReadOnly Property SummaryRowsTop As GridViewSummaryRowItemCollection
            Get
                Return m_template.SummaryRowsTop
            End Get
        End Property

        Public ReadOnly Property SelectedRows As GridViewSelectedRowsCollection
            Get
                Return New GridViewSelectedRowsCollection(m_template.SelectedRows)
            End Get
        End Property

        Public ReadOnly Property SelectedCells As GridViewSelectedCellsCollection
            Get
                Return New GridViewSelectedCellsCollection(m_template.SelectedCells)
            End Get
        End Property

        Public Property CurrentRow As GridViewRowInfo
            Get
                Return m_template.CurrentRow
            End Get
            Set(value As GridViewRowInfo)
                m_template.SetCurrent(value, m_template.CurrentColumn)
            End Set
        End Property

        Friend ReadOnly Property CurrentColumn As GridViewColumn
            Get
                Return m_template.CurrentColumn
            End Get
        End Property

        ''' <summary>The element of the current cell; setting its Value sets the cell's value.</summary>
        Public ReadOnly Property CurrentCell As GridDataCellElement
            Get
                ' Each read builds a new element, so two reads never return the same object, and
                ' an element is returned even when the cell is scrolled out of view; Telerik
                ' returns the element already on screen.
                Dim row = m_template.CurrentRow
                Dim column = m_template.CurrentColumn
                If row Is Nothing OrElse column Is Nothing Then Return Nothing
                Return New GridDataCellElement(column, RowElementOf(row))
            End Get
        End Property

        Public ReadOnly Property GridViewElement As RadGridViewElement
            Get
                Return m_element
            End Get
        End Property

        Public ReadOnly Property TableElement As GridTableElement
            Get
                Return m_element.TableElement
            End Get
        End Property

        Public ReadOnly Property GridNavigator As GridNavigator
            Get
                If m_navigator Is Nothing Then m_navigator = New GridNavigator(Me)
                Return m_navigator
            End Get
        End Property

        Public Property BeginEditMode As RadGridViewBeginEditMode = RadGridViewBeginEditMode.BeginEditOnKeystrokeOrF2
        ''' <summary>
        ''' Here AutoSizeRows only stops the user from resizing rows, and row heights never follow
        ''' the cell text, whereas in Telerik the rows grow to fit their content.
        ''' </summary>
        Public Property AutoSizeRows As Boolean
        ''' <summary>
        ''' Nothing here reads the cut and paste modes, so they have no effect; in Telerik, when
        ''' enabled, they let the user cut and paste cells through the clipboard.
        ''' </summary>
        Public Property ClipboardCutMode As GridViewClipboardCutMode = GridViewClipboardCutMode.Enable
        Public Property ClipboardPasteMode As GridViewClipboardPasteMode = GridViewClipboardPasteMode.Enable

        Public Property ClipboardCopyMode As GridViewClipboardCopyMode
            Get
                Return If(m_grid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable, GridViewClipboardCopyMode.Disable,
                          If(m_grid.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText, GridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText, GridViewClipboardCopyMode.EnableWithoutHeaderText))
            End Get
            Set(value As GridViewClipboardCopyMode)
                m_grid.ClipboardCopyMode = If(value = GridViewClipboardCopyMode.Disable, DataGridViewClipboardCopyMode.Disable,
                                              If(value = GridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText, DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText, DataGridViewClipboardCopyMode.EnableWithoutHeaderText))
            End Set
        End Property

        Public Property AutoSizeColumnsMode As GridViewAutoSizeColumnsMode
            Get
                Return m_template.AutoSizeColumnsMode
            End Get
            Set(value As GridViewAutoSizeColumnsMode)
                m_template.AutoSizeColumnsMode = value
                OnSettingsChanged()
            End Set
        End Property

        Public Property ShowHeaderCellButtons As Boolean
            Get
                Return m_template.ShowHeaderCellButtons
            End Get
            Set(value As Boolean)
                m_template.ShowHeaderCellButtons = value
                m_grid.Invalidate()
            End Set
        End Property

        Public ReadOnly Property IsInEditMode As Boolean
            Get
                Return m_editor IsNot Nothing
            End Get
        End Property

        Public Sub BeginUpdate()
            m_updateLevel += 1
        End Sub

        ''' <summary>Ends a BeginUpdate; the last one shows all the changes at once.</summary>
        Public Sub EndUpdate()
            If m_updateLevel > 0 Then m_updateLevel -= 1
            If m_updateLevel = 0 Then
                If m_displayDirty OrElse m_columnsDirty Then SyncDisplay() Else PushCurrent()
                If m_selectionDirty Then PushSelection()
                m_grid.Invalidate()
            End If
        End Sub

        Public Overrides Sub EndInit()
            MyBase.EndInit()
            OnSettingsChanged()
        End Sub

        Public Sub ClearSelection()
            m_template.ClearSelection()
            PushSelection()
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Selects every shown row (or every shown cell when cells are selected).</summary>
        Public Sub SelectAll()
            If Not m_template.MultiSelect Then Return
            Dim rows = m_template.DataRows
            If m_template.SelectionMode = GridViewSelectionMode.FullRowSelect Then
                m_template.SetSelection(rows, New GridViewCellInfo() {})
            Else
                Dim visible = Columns.Where(Function(c) c.IsVisible).ToList()
                m_template.SetSelection(New GridViewRowInfo() {}, rows.SelectMany(Function(r) visible.Select(Function(c) r.Cells(c))))
            End If
            PushSelection()
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Makes one cell (or its row, when rows are selected) the whole selection.</summary>
        Friend Sub SelectOnly(row As GridViewRowInfo, column As GridViewColumn)
            If m_template.SelectionMode = GridViewSelectionMode.FullRowSelect OrElse column Is Nothing Then
                m_template.SetSelection({row}, New GridViewCellInfo() {})
            Else
                m_template.SetSelection(New GridViewRowInfo() {}, {row.Cells(column)})
            End If
            PushSelection()
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Sizes the shown columns to fit their header and cell texts.</summary>
        Public Sub BestFitColumns(mode As BestFitColumnMode)
            SyncDisplay()
            Dim dgvMode = If(mode = BestFitColumnMode.AllCells, DataGridViewAutoSizeColumnMode.AllCells,
                             If(mode = BestFitColumnMode.HeaderCells, DataGridViewAutoSizeColumnMode.ColumnHeader, DataGridViewAutoSizeColumnMode.DisplayedCells))
            For Each c As DataGridViewColumn In m_grid.Columns
                If c.Visible Then DirectCast(c.Tag, GridViewColumn).Width = c.GetPreferredWidth(dgvMode, True) + 8
            Next
        End Sub

#End Region

#Region "Keeping the screen in step with the model"

        ''' <summary>Rows, columns or descriptors changed: the rows (and if need be the columns) on screen are made again.</summary>
        Friend Sub OnStructureChanged()
            m_displayDirty = True
            m_columnsDirty = m_columnsDirty OrElse m_grid.Columns.Count <> m_template.Columns.Count OrElse
                             Enumerable.Range(0, m_grid.Columns.Count).Any(Function(i) m_grid.Columns(i).Tag IsNot m_template.Columns(i))
            PostSync()
        End Sub

        Private Sub PostSync()
            If m_updateLevel > 0 OrElse m_syncPosted OrElse Not IsHandleCreated Then Return
            m_syncPosted = True
            BeginInvoke(New MethodInvoker(Sub()
                                              m_syncPosted = False
                                              If m_updateLevel = 0 AndAlso (m_displayDirty OrElse m_columnsDirty) Then SyncDisplay()
                                          End Sub))
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            SyncDisplay()
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            UpdateRowHeight()
        End Sub

        ''' <summary>Row and header heights follow the font; pinned summary rows are bands under the column headers.</summary>
        Private Sub UpdateRowHeight()
            m_grid.RowTemplate.Height = Font.Height + 8
            m_headerHeight = Font.Height + 12
            m_grid.ColumnHeadersHeight = m_headerHeight + m_pinned.Count * m_grid.RowTemplate.Height
        End Sub

        ''' <summary>The pinned summary row at a height of the header row, or Nothing (the header itself).</summary>
        Private Function PinnedAt(y As Integer) As GridViewSummaryRowInfo
            If y < m_headerHeight Then Return Nothing
            Dim band = (y - m_headerHeight) \ m_grid.RowTemplate.Height
            Return If(band < m_pinned.Count, m_pinned(band), Nothing)
        End Function

        ''' <summary>The template's settings apply to the table, the group panel and the search row.</summary>
        Friend Sub OnSettingsChanged()
            Dim t = m_template
            m_syncing = True
            Try
                m_grid.ColumnHeadersVisible = t.ShowColumnHeaders
                m_grid.RowHeadersVisible = t.ShowRowHeaderColumn
                m_grid.RowHeadersWidth = Math.Max(4, TableElement.RowHeaderColumnWidth)
                m_grid.RowHeadersWidthSizeMode = If(t.AllowColumnResize, DataGridViewRowHeadersWidthSizeMode.EnableResizing, DataGridViewRowHeadersWidthSizeMode.DisableResizing)
                m_grid.MultiSelect = t.MultiSelect
                Dim mode = If(t.SelectionMode = GridViewSelectionMode.CellSelect, DataGridViewSelectionMode.CellSelect, DataGridViewSelectionMode.FullRowSelect)
                If m_grid.SelectionMode <> mode Then m_grid.SelectionMode = mode
                m_grid.AllowUserToOrderColumns = t.AllowColumnReorder
                m_grid.AllowUserToResizeColumns = t.AllowColumnResize
                m_grid.AllowUserToResizeRows = t.AllowRowResize AndAlso Not AutoSizeRows
                m_groupPanel.Visible = t.EnableGrouping AndAlso t.AllowDragToGroup
                m_searchStrip.Visible = t.AllowSearchRow
            Finally
                m_syncing = False
            End Try
            m_columnsDirty = True
            m_displayDirty = True
            If m_updateLevel = 0 Then SyncDisplay()
        End Sub

        Private Sub SyncColumns()
            m_columnsDirty = False
            m_syncing = True
            Try
                m_grid.Columns.Clear()
                For Each column In m_template.Columns
                    Dim c As New DataGridViewTextBoxColumn() With {.Tag = column, .Name = column.Name, .SortMode = DataGridViewColumnSortMode.NotSortable, .ReadOnly = True}
                    m_grid.Columns.Add(c)
                    ApplyColumn(c, column)
                Next
            Finally
                m_syncing = False
            End Try
            FillColumns()
        End Sub

        Private Shared Function IsFixedWidth(column As GridViewColumn) As Boolean
            Return Not column.AllowResize OrElse (column.MaxWidth > 0 AndAlso column.MaxWidth <= column.MinWidth)
        End Function

        Private Sub ApplyColumn(c As DataGridViewColumn, column As GridViewColumn)
            Dim fixedWidth = IsFixedWidth(column)
            c.HeaderText = column.HeaderText
            c.MinimumWidth = Math.Max(2, column.MinWidth)
            c.Resizable = If(fixedWidth OrElse Not m_template.AllowColumnResize, DataGridViewTriState.False, DataGridViewTriState.True)
            c.Width = Math.Max(c.MinimumWidth, column.Width)
            c.DefaultCellStyle.WrapMode = If(column.WrapText, DataGridViewTriState.True, DataGridViewTriState.False)
            If c.Visible <> column.IsVisible Then
                If Not column.IsVisible AndAlso m_grid.CurrentCell IsNot Nothing AndAlso m_grid.CurrentCell.OwningColumn Is c Then m_grid.CurrentCell = Nothing
                c.Visible = column.IsVisible
            End If
        End Sub

        Friend Sub OnColumnChanged(column As GridViewColumn)
            Dim c = GridColumnOf(column)
            If c Is Nothing OrElse m_filling Then Return
            m_syncing = True
            Try
                ApplyColumn(c, column)
            Finally
                m_syncing = False
            End Try
            FillColumns()
            m_grid.Invalidate()
        End Sub

        Private m_filling As Boolean

        ''' <summary>
        ''' In Fill mode the shown columns share the table's width: fixed columns keep their width,
        ''' the others take the rest in proportion to their widths.
        ''' </summary>
        Private Sub FillColumns()
            If m_template.AutoSizeColumnsMode <> GridViewAutoSizeColumnsMode.Fill OrElse m_filling Then Return
            Dim shown = m_grid.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).ToList()
            Dim flexible = shown.Where(Function(c) Not IsFixedWidth(DirectCast(c.Tag, GridViewColumn))).ToList()
            If flexible.Count = 0 Then Return
            Dim available = m_grid.ClientSize.Width - If(m_grid.RowHeadersVisible, m_grid.RowHeadersWidth, 0) - m_grid.VerticalScrollWidth - 2
            available -= shown.Except(flexible).Sum(Function(c) c.Width)
            Dim total = Math.Max(1, flexible.Sum(Function(c) DirectCast(c.Tag, GridViewColumn).Width))
            m_filling = True
            Try
                Dim used = 0
                For i = 0 To flexible.Count - 1
                    Dim column = DirectCast(flexible(i).Tag, GridViewColumn)
                    Dim width = If(i = flexible.Count - 1, available - used, CInt(CLng(available) * column.Width \ total))
                    If column.MaxWidth > 0 Then width = Math.Min(width, column.MaxWidth)
                    width = Math.Max(flexible(i).MinimumWidth, width)
                    flexible(i).Width = width
                    used += width
                Next
                If used <= available AndAlso m_grid.HorizontalScrollingOffset <> 0 Then m_grid.HorizontalScrollingOffset = 0
            Finally
                m_filling = False
            End Try
        End Sub

        Private Function GridColumnOf(column As GridViewColumn) As DataGridViewColumn
            For Each c As DataGridViewColumn In m_grid.Columns
                If c.Tag Is column Then Return c
            Next
            Return Nothing
        End Function

        Private Function ColumnAt(gridColumnIndex As Integer) As GridViewDataColumn
            If gridColumnIndex < 0 OrElse gridColumnIndex >= m_grid.Columns.Count Then Return Nothing
            Return DirectCast(m_grid.Columns(gridColumnIndex).Tag, GridViewDataColumn)
        End Function

        Private Function RowAt(displayIndex As Integer) As GridViewRowInfo
            If displayIndex < 0 OrElse displayIndex >= m_display.Count Then Return Nothing
            Return m_display(displayIndex)
        End Function

        ''' <summary>A data row of the rows (not the new row, a group or a summary row).</summary>
        Private Shared Function IsDataRow(row As GridViewRowInfo) As Boolean
            Return TypeOf row Is GridViewDataRowInfo
        End Function

        Friend Function RowElementOf(row As GridViewRowInfo) As GridRowElement
            If row.m_element Is Nothing Then
                row.m_element = If(TypeOf row Is GridViewNewRowInfo, New GridNewRowElement(row), New GridRowElement(row))
                row.m_element.Parent = TableElement
            End If
            Return row.m_element
        End Function

        ''' <summary>Builds the list of rows on screen again: pinned summaries, the shown rows, the new row.</summary>
        Private Sub SyncDisplay()
            If m_columnsDirty Then SyncColumns()
            m_displayDirty = False
            If m_grid.Columns.Count = 0 Then Return
            Dim firstShown = m_grid.FirstDisplayedScrollingRowIndex
            Dim top = RowAt(firstShown)
            m_display.Clear()
            Dim summaries = If(m_template.SummaryRowsTop.Count > 0, MasterView.SummaryRows, New List(Of GridViewSummaryRowInfo))
            m_pinned.Clear()
            If m_template.ShowColumnHeaders Then m_pinned.AddRange(summaries.Where(Function(r) r.PinPosition = PinnedRowPosition.Top))
            m_display.AddRange(summaries.Except(m_pinned))
            AddShown(m_template.ChildRows)
            If m_template.AllowAddNewRow Then m_display.Add(MasterView.NewRow)
            UpdateRowHeight()
            m_syncing = True
            Try
                m_grid.RowCount = m_display.Count
                Dim topIndex = If(top Is Nothing, -1, m_display.IndexOf(top))
                If topIndex < 0 Then topIndex = Math.Min(firstShown, m_display.Count - 1)
                If topIndex >= 0 Then m_grid.FirstDisplayedScrollingRowIndex = topIndex
            Catch ex As InvalidOperationException
            Finally
                m_syncing = False
            End Try
            PushCurrent()
            PushSelection()
            FillColumns()
            m_grid.Invalidate()
        End Sub

        Private Sub AddShown(rows As IEnumerable(Of GridViewRowInfo))
            For Each row In rows
                m_display.Add(row)
                Dim group = TryCast(row, GridViewGroupRowInfo)
                If group IsNot Nothing AndAlso group.IsExpanded Then AddShown(group.Children)
            Next
        End Sub

        Private Sub SyncIfDirty()
            If m_updateLevel = 0 AndAlso (m_displayDirty OrElse m_columnsDirty) Then SyncDisplay()
        End Sub

        ''' <summary>Selects on screen what is selected in the model.</summary>
        Private Sub PushSelection()
            If m_updateLevel > 0 Then
                m_selectionDirty = True
                Return
            End If
            m_selectionDirty = False
            If m_grid.RowCount <> m_display.Count Then Return
            m_syncing = True
            Try
                m_grid.ClearSelection()
                Dim fullRow = m_template.SelectionMode = GridViewSelectionMode.FullRowSelect
                For i = 0 To m_display.Count - 1
                    Dim row = m_display(i)
                    If fullRow Then
                        If row.IsSelected Then m_grid.Rows(i).Selected = True
                    Else
                        For Each cell In row.Cells.Existing
                            If cell.IsSelected Then
                                Dim c = GridColumnOf(cell.ColumnInfo)
                                If c IsNot Nothing AndAlso c.Visible Then m_grid(c.Index, i).Selected = True
                            End If
                        Next
                    End If
                Next
            Finally
                m_syncing = False
            End Try
            m_grid.Invalidate()
        End Sub

        ''' <summary>Puts the screen's current cell on the model's current cell.</summary>
        Private Sub PushCurrent()
            If m_currentFromScreen OrElse m_grid.RowCount <> m_display.Count Then Return
            Dim row = m_template.CurrentRow
            Dim c = If(m_template.CurrentColumn Is Nothing, Nothing, GridColumnOf(m_template.CurrentColumn))
            Dim index = If(row Is Nothing, -1, m_display.IndexOf(row))
            m_syncing = True
            Try
                If index < 0 OrElse c Is Nothing OrElse Not c.Visible Then
                    If row Is Nothing Then m_grid.CurrentCell = Nothing
                ElseIf m_grid.CurrentCell Is Nothing OrElse m_grid.CurrentCell.RowIndex <> index OrElse m_grid.CurrentCell.ColumnIndex <> c.Index Then
                    m_grid.CurrentCell = m_grid(c.Index, index)
                End If
            Catch ex As InvalidOperationException
            Finally
                m_syncing = False
            End Try
        End Sub

        Friend Sub OnCurrentChanged()
            If m_editor IsNot Nothing Then EndEdit()
            If m_updateLevel > 0 Then Return
            SyncIfDirty()
            PushCurrent()
            If Not m_currentFromScreen Then PushSelection()
            m_grid.Invalidate()
        End Sub

        ''' <summary>The program changed the selection: the screen follows once the program is done.</summary>
        Friend Sub OnSelectionChangedByCode()
            If m_syncing Then Return
            PostPushSelection()
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub PostPushSelection()
            If m_selectionDirty OrElse Not IsHandleCreated Then Return
            m_selectionDirty = True
            BeginInvoke(New MethodInvoker(Sub()
                                              If m_selectionDirty AndAlso m_updateLevel = 0 Then PushSelection()
                                          End Sub))
        End Sub

        ''' <summary>
        ''' Cell elements live only while painted; a row element's change shows on the table, the
        ''' group panel's on the panel (never while the table paints).
        ''' </summary>
        Protected Friend Overrides Sub OnElementPropertyChanged(element As RadElement, propertyName As String)
            If TypeOf element Is GridCellElement Then Return
            If TypeOf element Is GridRowElement Then
                If Not m_grid.IsPainting Then m_grid.Invalidate()
            ElseIf TypeOf element Is GroupPanelElement Then
                m_groupPanel.Invalidate()
            Else
                MyBase.OnElementPropertyChanged(element, propertyName)
            End If
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            m_grid.Focus()
        End Sub

        Friend Sub OnCellValueChanged(cell As GridViewCellInfo)
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
            RaiseEvent CellValueChanged(New GridDataCellElement(cell.ColumnInfo, RowElementOf(cell.RowInfo)), New GridViewCellEventArgs(cell.RowInfo, cell.ColumnInfo, Nothing))
            If m_updateLevel = 0 Then m_grid.Invalidate()
        End Sub

        Friend Sub OnRowHeightChanged(row As GridViewRowInfo)
            If m_heightsPosted OrElse Not IsHandleCreated Then Return
            m_heightsPosted = True
            BeginInvoke(New MethodInvoker(Sub()
                                              m_heightsPosted = False
                                              For i = 0 To Math.Min(m_display.Count, m_grid.RowCount) - 1
                                                  m_grid.UpdateRowHeightInfo(i, False)
                                              Next
                                          End Sub))
        End Sub

        ''' <summary>Scrolls until the row shows, opening the groups that hold it.</summary>
        Friend Sub EnsureRowVisible(row As GridViewRowInfo)
            For Each g In m_template.ChildRows.OfType(Of GridViewGroupRowInfo)()
                OpenGroupsOf(g, row)
            Next
            SyncIfDirty()
            Dim index = m_display.IndexOf(row)
            If index < 0 OrElse index >= m_grid.RowCount Then Return
            Try
                Dim first = m_grid.FirstDisplayedScrollingRowIndex
                Dim shown = m_grid.DisplayedRowCount(False)
                If index < first OrElse index >= first + shown Then m_grid.FirstDisplayedScrollingRowIndex = Math.Max(0, index - Math.Max(0, shown - 1))
            Catch ex As InvalidOperationException
            End Try
        End Sub

        Private Function OpenGroupsOf(group As GridViewGroupRowInfo, row As GridViewRowInfo) As Boolean
            Dim holds = group.Children.Contains(row) OrElse group.Children.OfType(Of GridViewGroupRowInfo)().Any(Function(g) OpenGroupsOf(g, row))
            If holds AndAlso Not group.IsExpanded Then group.IsExpanded = True
            Return holds
        End Function

        Friend Sub OnSearchChanged()
            Dim criteria = MasterView.TableSearchRow.SearchCriteria
            m_searchStrip.ShowCriteria(criteria)
            If criteria.Length > 0 AndAlso MasterView.TableSearchRow.AutomaticallySelectFirstResult Then FindNext(Nothing)
            m_grid.Invalidate()
        End Sub

        ''' <summary>Makes the next cell that matches the search current, after the given one.</summary>
        Friend Sub FindNext(after As GridViewCellInfo)
            Dim search = MasterView.TableSearchRow
            Dim cells = m_template.DataRows.SelectMany(Function(r) Columns.Where(Function(c) c.IsVisible).Select(Function(c) r.Cells(c))).ToList()
            Dim start = If(after Is Nothing, 0, cells.IndexOf(after) + 1)
            For i = 0 To cells.Count - 1
                Dim cell = cells((start + i) Mod cells.Count)
                If search.IsMatch(cell) Then
                    m_template.SetCurrent(cell.RowInfo, cell.ColumnInfo)
                    EnsureRowVisible(cell.RowInfo)
                    Return
                End If
            Next
        End Sub

        Friend Sub OnRowsChanging(e As GridViewCollectionChangingEventArgs)
            RaiseEvent RowsChanging(Me, e)
        End Sub

        Friend Sub OnRowsChanged(e As GridViewCollectionChangedEventArgs)
            RaiseEvent RowsChanged(Me, e)
        End Sub

        Friend Sub OnGroupByChanged(e As GridViewCollectionChangedEventArgs)
            RaiseEvent GroupByChanged(Me, e)
            m_groupPanel.Invalidate()
        End Sub

        Friend Sub OnCustomSorting(e As GridViewCustomSortingEventArgs)
            RaiseEvent CustomSorting(Me, e)
        End Sub

        Friend Sub OnCurrentRowChanging(e As CurrentRowChangingEventArgs)
            RaiseEvent CurrentRowChanging(Me, e)
        End Sub

        Friend Sub OnCurrentRowChanged(e As CurrentRowChangedEventArgs)
            RaiseEvent CurrentRowChanged(Me, e)
        End Sub

        Friend Sub OnCurrentColumnChanged(e As CurrentColumnChangedEventArgs)
            RaiseEvent CurrentColumnChanged(Me, e)
        End Sub

        Friend Sub OnCurrentCellChanged(e As CurrentCellChangedEventArgs)
            RaiseEvent CurrentCellChanged(Me, e)
        End Sub

#End Region

#Region "Painting"

        ''' <summary>
        ''' The element of a cell on screen (row -1 is the header row, column -1 the row headers),
        ''' with its defaults, after the formatting events. Nothing for group rows.
        ''' </summary>
        Private Function CellElementAt(displayIndex As Integer, gridColumnIndex As Integer, Optional pinnedRow As GridViewRowInfo = Nothing) As GridCellElement
            Dim column = ColumnAt(gridColumnIndex)
            Dim element As GridCellElement
            If displayIndex < 0 AndAlso pinnedRow Is Nothing Then
                Dim check = TryCast(column, GridViewCheckBoxColumn)
                If column Is Nothing Then
                    element = New GridTableHeaderCellElement(m_headerRow)
                ElseIf check IsNot Nothing AndAlso check.EnableHeaderCheckBox Then
                    element = New GridCheckBoxHeaderCellElement(column, m_headerRow, HeaderState(check))
                Else
                    element = New GridHeaderCellElement(column, m_headerRow)
                End If
                element.SetDefaults(SystemColors.Control, Color.Empty)
            Else
                Dim row = If(pinnedRow, RowAt(displayIndex))
                If row Is Nothing OrElse TypeOf row Is GridViewGroupRowInfo Then Return Nothing
                Dim rowElement = RowElementOf(row)
                If column Is Nothing Then
                    element = New GridRowHeaderCellElement(rowElement)
                    element.IsCurrent = row Is CurrentRow
                    element.SetDefaults(SystemColors.Control, Color.Empty)
                ElseIf TypeOf row Is GridViewSummaryRowInfo Then
                    element = New GridSummaryCellElement(column, rowElement)
                    element.Text = SummaryText(DirectCast(row, GridViewSummaryRowInfo), column)
                    element.SetDefaults(SystemColors.ControlLight, Color.Empty)
                Else
                    element = If(TypeOf column Is GridViewCheckBoxColumn AndAlso Not TypeOf row Is GridViewNewRowInfo, New GridCheckBoxCellElement(column, rowElement), New GridDataCellElement(column, rowElement))
                    Dim cell = row.Cells(column)
                    If TypeOf row Is GridViewNewRowInfo Then
                        element.Text = If(column Is Columns.FirstOrDefault(Function(c) c.IsVisible), RadGridLocalizationProvider.Text(RadGridStringId.AddNewRowString), String.Empty)
                    Else
                        element.Text = column.FormatValue(cell.Value)
                    End If
                    element.IsSelected = cell.IsSelected OrElse (row.IsSelected AndAlso m_template.SelectionMode = GridViewSelectionMode.FullRowSelect)
                    element.IsCurrent = row Is CurrentRow AndAlso column Is CurrentColumn
                    If element.IsSelected Then
                        element.SetDefaults(SystemColors.Highlight, SystemColors.HighlightText)
                    ElseIf MasterView.TableSearchRow.IsMatch(cell) Then
                        element.SetDefaults(Color.FromArgb(255, 240, 150), Color.Empty)
                    Else
                        element.SetDefaults(Color.Transparent, Color.Empty)
                    End If
                End If
            End If
            Dim args As New CellFormattingEventArgs(element)
            RaiseEvent ViewCellFormatting(Me, args)
            If TypeOf element Is GridDataCellElement AndAlso Not TypeOf element.RowElement Is GridNewRowElement Then RaiseEvent CellFormatting(Me, args)
            Return element
        End Function

        Private Function SummaryText(row As GridViewSummaryRowInfo, column As GridViewColumn) As String
            Dim scope As New SummaryScope(m_template.DataRows)
            Dim texts = row.SummaryRowItem.Where(Function(s) String.Equals(s.Name, column.Name, StringComparison.OrdinalIgnoreCase)).Select(Function(s) s.GetSummaryText(scope))
            Return String.Join(" ", texts)
        End Function

        ''' <summary>On when every shown row's cell in the column is checked.</summary>
        Private Function HeaderState(column As GridViewCheckBoxColumn) As ToggleState
            Dim rows = m_template.DataRows
            If rows.Count > 0 AndAlso rows.All(Function(r) IsChecked(r.Cells(column).Value)) Then Return ToggleState.On
            Return ToggleState.Off
        End Function

        Private Shared Function IsChecked(value As Object) As Boolean
            Return value IsNot Nothing AndAlso Not TypeOf value Is DBNull AndAlso TypeOf value Is Boolean AndAlso CBool(value)
        End Function

        Private Sub Grid_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs)
            e.Handled = True
            Dim bounds = e.CellBounds
            If e.RowIndex < 0 Then
                bounds.Height = m_headerHeight
                For i = 0 To m_pinned.Count - 1
                    Dim band As New Rectangle(bounds.X, bounds.Bottom + i * m_grid.RowTemplate.Height, bounds.Width, m_grid.RowTemplate.Height)
                    PaintCell(e.Graphics, CellElementAt(-1, e.ColumnIndex, m_pinned(i)), band, SystemColors.ControlLight, Nothing)
                Next
            End If
            Dim back = If(e.RowIndex < 0 OrElse e.ColumnIndex < 0, SystemColors.Control, SystemColors.Window)
            PaintCell(e.Graphics, CellElementAt(e.RowIndex, e.ColumnIndex), bounds, back, If(e.RowIndex < 0, ColumnAt(e.ColumnIndex), Nothing))
        End Sub

        ''' <summary>Paints a cell's background, grid lines and element (and a header's buttons).</summary>
        Private Sub PaintCell(g As Graphics, element As GridCellElement, bounds As Rectangle, back As Color, header As GridViewColumn)
            Using brush As New SolidBrush(If(element Is Nothing, SystemColors.ControlLight, back))
                g.FillRectangle(brush, bounds)
            End Using
            If element IsNot Nothing Then g.DrawLine(SystemPens.ControlDark, bounds.Right - 1, bounds.Top, bounds.Right - 1, bounds.Bottom - 1)
            g.DrawLine(SystemPens.ControlDark, bounds.Left, bounds.Bottom - 1, bounds.Right - 1, bounds.Bottom - 1)
            If element Is Nothing Then Return
            Dim inner As New Rectangle(bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1)
            If header IsNot Nothing Then
                element.PaintElement(g, New Rectangle(inner.X, inner.Y, Math.Max(0, inner.Width - HeaderButtonsWidth(header)), inner.Height))
                PaintHeaderButtons(g, inner, header)
            Else
                element.PaintElement(g, inner)
                If TypeOf element Is GridRowHeaderCellElement AndAlso element.IsCurrent AndAlso element.Visibility = ElementVisibility.Visible AndAlso String.IsNullOrEmpty(element.Text) Then
                    Dim cx = inner.Left + inner.Width \ 2
                    Dim cy = inner.Top + inner.Height \ 2
                    g.FillPolygon(SystemBrushes.ControlDarkDark, {New Point(cx - 3, cy - 5), New Point(cx + 3, cy), New Point(cx - 3, cy + 5)})
                End If
            End If
        End Sub

        Private Function HasFilterButton(column As GridViewColumn) As Boolean
            Return m_template.ShowHeaderCellButtons AndAlso m_template.EnableFiltering AndAlso column.AllowFiltering
        End Function

        Private Function HeaderButtonsWidth(column As GridViewColumn) As Integer
            Return If(HasFilterButton(column), 16, 0) + If(column.SortOrder <> RadSortOrder.None, 12, 0)
        End Function

        ''' <summary>The filter button at the right of a column header.</summary>
        Private Shared Function FilterButtonBounds(header As Rectangle) As Rectangle
            Return New Rectangle(header.Right - 16, header.Top + (header.Height - 14) \ 2, 14, 14)
        End Function

        Private Sub PaintHeaderButtons(g As Graphics, header As Rectangle, column As GridViewColumn)
            Dim right = header.Right
            If HasFilterButton(column) Then
                Dim b = FilterButtonBounds(header)
                Dim filtered = FilterDescriptors.Any(Function(f) String.Equals(f.PropertyName, column.Name, StringComparison.OrdinalIgnoreCase))
                If filtered Then g.FillRectangle(SystemBrushes.ControlLight, b)
                g.DrawRectangle(SystemPens.ControlDark, b)
                Dim cx = b.Left + b.Width \ 2
                Dim cy = b.Top + b.Height \ 2
                g.FillPolygon(If(filtered, SystemBrushes.Highlight, SystemBrushes.ControlText), {New Point(cx - 4, cy - 2), New Point(cx + 4, cy - 2), New Point(cx, cy + 3)})
                right = b.Left - 2
            End If
            If column.SortOrder <> RadSortOrder.None Then
                Dim cx = right - 6
                Dim cy = header.Top + header.Height \ 2
                Dim points = If(column.SortOrder = RadSortOrder.Ascending,
                                {New Point(cx - 4, cy + 2), New Point(cx + 4, cy + 2), New Point(cx, cy - 3)},
                                {New Point(cx - 4, cy - 2), New Point(cx + 4, cy - 2), New Point(cx, cy + 3)})
                g.FillPolygon(SystemBrushes.ControlDark, points)
            End If
        End Sub

        Private Sub Grid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs)
            Dim row = RowAt(e.RowIndex)
            If row Is Nothing OrElse TypeOf row Is GridViewGroupRowInfo Then Return
            Dim args As New RowFormattingEventArgs(RowElementOf(row))
            RaiseEvent ViewRowFormatting(Me, args)
        End Sub

        ''' <summary>A group row is one band across the table: an open/closed sign and the group's text.</summary>
        Private Sub Grid_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs)
            Dim group = TryCast(RowAt(e.RowIndex), GridViewGroupRowInfo)
            If group Is Nothing Then Return
            Dim left = If(m_grid.RowHeadersVisible, m_grid.RowHeadersWidth, 0) + 4 + group.Level * 16
            Dim box As New Rectangle(left, e.RowBounds.Top + (e.RowBounds.Height - 9) \ 2, 9, 9)
            e.Graphics.FillRectangle(SystemBrushes.Window, box)
            e.Graphics.DrawRectangle(SystemPens.ControlDarkDark, box)
            e.Graphics.DrawLine(SystemPens.ControlText, box.Left + 2, box.Top + 4, box.Right - 2, box.Top + 4)
            If Not group.IsExpanded Then e.Graphics.DrawLine(SystemPens.ControlText, box.Left + 4, box.Top + 2, box.Left + 4, box.Bottom - 2)
            Dim text = group.HeaderText & " (" & group.DataRows().Count().ToString() & ")"
            Dim textBounds = Rectangle.FromLTRB(box.Right + 6, e.RowBounds.Top, e.RowBounds.Right, e.RowBounds.Bottom)
            Using bold As New Font(Font, FontStyle.Bold)
                TextRenderer.DrawText(e.Graphics, text, bold, textBounds, SystemColors.ControlText, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            End Using
        End Sub

        Private Sub Grid_CellValueNeeded(sender As Object, e As DataGridViewCellValueEventArgs)
            Dim row = RowAt(e.RowIndex)
            Dim column = ColumnAt(e.ColumnIndex)
            If row Is Nothing OrElse column Is Nothing OrElse TypeOf row Is GridViewGroupRowInfo Then Return
            If TypeOf row Is GridViewSummaryRowInfo Then
                e.Value = SummaryText(DirectCast(row, GridViewSummaryRowInfo), column)
            ElseIf Not TypeOf row Is GridViewNewRowInfo Then
                e.Value = column.FormatValue(row.Cells(column).Value)
            End If
        End Sub

        Private Sub Grid_RowHeightInfoNeeded(sender As Object, e As DataGridViewRowHeightInfoNeededEventArgs)
            Dim row = RowAt(e.RowIndex)
            If row Is Nothing Then Return
            e.Height = Math.Max(m_grid.RowTemplate.Height, row.MinHeight)
        End Sub

#End Region

#Region "Mouse and keys"

        Private m_dragColumn As GridViewDataColumn
        Private m_down As DataGridView.HitTestInfo
        Private m_downWidth As Integer
        Private m_hover As New Point(-2, -2)

        ''' <summary>The cell under a point as (column, row): -1 for the header row or the row header column.</summary>
        Private Shared Function CellAt(hit As DataGridView.HitTestInfo) As Point?
            Select Case hit.Type
                Case DataGridViewHitTestType.Cell : Return New Point(hit.ColumnIndex, hit.RowIndex)
                Case DataGridViewHitTestType.ColumnHeader : Return New Point(hit.ColumnIndex, -1)
                Case DataGridViewHitTestType.RowHeader : Return New Point(-1, hit.RowIndex)
                Case DataGridViewHitTestType.TopLeftHeader : Return New Point(-1, -1)
            End Select
            Return Nothing
        End Function

        Private Sub Grid_MouseDown(sender As Object, e As MouseEventArgs)
            m_down = m_grid.HitTest(e.X, e.Y)
            Dim column = If(m_down.Type = DataGridViewHitTestType.ColumnHeader, ColumnAt(m_down.ColumnIndex), Nothing)
            m_downWidth = If(column Is Nothing, 0, m_grid.Columns(m_down.ColumnIndex).Width)
            m_dragColumn = If(e.Button = MouseButtons.Left, column, Nothing)
        End Sub

        ''' <summary>A column header dropped onto the group panel groups by that column.</summary>
        Private Sub Grid_MouseUp(sender As Object, e As MouseEventArgs)
            Dim column = m_dragColumn
            m_dragColumn = Nothing
            If column Is Nothing OrElse Not m_groupPanel.Visible OrElse Not column.AllowGroup OrElse Not m_template.EnableGrouping Then Return
            Dim onPanel = m_groupPanel.PointToClient(m_grid.PointToScreen(e.Location))
            If Not m_groupPanel.ClientRectangle.Contains(onPanel) Then Return
            If Not GroupDescriptors.Any(Function(g) g.GroupNames.Contains(column.Name)) Then GroupDescriptors.Add(New GroupDescriptor(column.Name))
        End Sub

        ''' <summary>Shows the tip of the cell under the mouse.</summary>
        Private Sub Grid_MouseMove(sender As Object, e As MouseEventArgs)
            Dim cell = CellAt(m_grid.HitTest(e.X, e.Y))
            Dim at = If(cell.HasValue, cell.Value, New Point(-2, -2))
            Dim pinned = If(at.Y = -1, PinnedAt(e.Y), Nothing)
            If pinned IsNot Nothing Then at = New Point(at.X, -2 - m_pinned.IndexOf(pinned))
            If at = m_hover Then Return
            m_hover = at
            Dim element = If(cell.HasValue, CellElementAt(cell.Value.Y, at.X, pinned), Nothing)
            If element IsNot Nothing Then ShowTipFor(element, m_grid)
        End Sub

        Private Sub Grid_MouseClick(sender As Object, e As MouseEventArgs)
            OnMouseClick(e)
            Dim hit = m_grid.HitTest(e.X, e.Y)
            Dim cell = CellAt(hit)
            If Not cell.HasValue OrElse m_down Is Nothing OrElse hit.Type <> m_down.Type OrElse hit.RowIndex <> m_down.RowIndex OrElse hit.ColumnIndex <> m_down.ColumnIndex Then Return
            Dim rowIndex = cell.Value.Y
            Dim columnIndex = cell.Value.X
            If e.Button = MouseButtons.Right Then
                If rowIndex = -1 AndAlso PinnedAt(e.Y) IsNot Nothing Then Return
                ShowContextMenu(rowIndex, columnIndex, e.Location)
                Return
            End If
            If e.Button <> MouseButtons.Left Then Return
            Dim row = RowAt(rowIndex)
            Dim group = TryCast(row, GridViewGroupRowInfo)
            If group IsNot Nothing Then
                group.IsExpanded = Not group.IsExpanded
                Return
            End If
            Dim column = ColumnAt(columnIndex)
            Dim pinned = If(rowIndex = -1, PinnedAt(e.Y), Nothing)
            If pinned IsNot Nothing Then
                RaiseEvent CellClick(CellElementAt(-1, columnIndex, pinned), New GridViewCellEventArgs(Nothing, column, Nothing))
                Return
            End If
            Dim element = CellElementAt(rowIndex, columnIndex)
            If rowIndex = -1 AndAlso column IsNot Nothing Then
                If m_grid.Columns(columnIndex).Width <> m_downWidth Then Return
                Dim header = m_grid.GetCellDisplayRectangle(columnIndex, -1, False)
                header.Height = m_headerHeight
                If HasFilterButton(column) AndAlso FilterButtonBounds(header).Contains(e.Location) Then
                    ShowFilterPopup(column, element, header)
                    Return
                End If
                Dim check = TryCast(column, GridViewCheckBoxColumn)
                If check IsNot Nothing AndAlso check.EnableHeaderCheckBox AndAlso GridCheckBoxHeaderCellElement.BoxBounds(header).Contains(e.Location) Then
                    ToggleHeaderCheckBox(check)
                    Return
                End If
            End If
            RaiseEvent CellClick(element, New GridViewCellEventArgs(If(IsDataRow(row) OrElse TypeOf row Is GridViewNewRowInfo, row, Nothing), column, Nothing))
            If rowIndex = -1 AndAlso column IsNot Nothing Then
                ToggleSort(column)
            ElseIf TypeOf row Is GridViewNewRowInfo AndAlso column IsNot Nothing Then
                AddRowFromNewRow(column, True)
            ElseIf IsDataRow(row) AndAlso TypeOf column Is GridViewCheckBoxColumn Then
                BeginEditCore(True)
            End If
        End Sub

        Private Sub Grid_MouseDoubleClick(sender As Object, e As MouseEventArgs)
            OnMouseDoubleClick(e)
            Dim cell = CellAt(m_grid.HitTest(e.X, e.Y))
            If e.Button <> MouseButtons.Left OrElse Not cell.HasValue Then Return
            Dim row = RowAt(cell.Value.Y)
            If TypeOf row Is GridViewGroupRowInfo OrElse (cell.Value.Y = -1 AndAlso PinnedAt(e.Y) IsNot Nothing) Then Return
            Dim column = ColumnAt(cell.Value.X)
            RaiseEvent CellDoubleClick(CellElementAt(cell.Value.Y, cell.Value.X), New GridViewCellEventArgs(If(IsDataRow(row), row, Nothing), column, Nothing))
            If IsDataRow(row) AndAlso column IsNot Nothing AndAlso Not TypeOf column Is GridViewCheckBoxColumn AndAlso Not IsInEditMode Then BeginEdit()
        End Sub

        Private Sub Grid_KeyDown(sender As Object, e As KeyEventArgs)
            OnKeyDown(e)
            If e.Handled Then Return
            ' This handler reacts only to F2 and Space. Telerik also deletes the selected rows
            ' when Delete is pressed, if row deletion is allowed.
            If e.KeyCode = Keys.F2 AndAlso BeginEditMode <> RadGridViewBeginEditMode.BeginEditOnKeystroke Then
                BeginEdit()
                e.Handled = True
            ElseIf e.KeyCode = Keys.Space AndAlso TypeOf CurrentColumn Is GridViewCheckBoxColumn AndAlso IsDataRow(CurrentRow) Then
                BeginEditCore(True)
                e.Handled = True
            End If
        End Sub

        ''' <summary>Typing begins an edit (or the program begins one in its KeyPress); the key goes into the editor.</summary>
        Private Sub Grid_KeyPress(sender As Object, e As KeyPressEventArgs)
            Dim wasEditing = IsInEditMode
            OnKeyPress(e)
            If e.Handled OrElse wasEditing OrElse Char.IsControl(e.KeyChar) Then Return
            If Not IsInEditMode AndAlso (BeginEditMode = RadGridViewBeginEditMode.BeginEditOnKeystroke OrElse BeginEditMode = RadGridViewBeginEditMode.BeginEditOnKeystrokeOrF2) Then
                If TypeOf CurrentColumn Is GridViewCheckBoxColumn Then Return
                BeginEdit()
            End If
            If IsInEditMode Then
                m_editor.TypeChar(e.KeyChar)
                e.Handled = True
            End If
        End Sub

        ''' <summary>Cycles the column's sort: ascending, descending, none.</summary>
        Private Sub ToggleSort(column As GridViewColumn)
            ' Only the template's EnableSorting is checked here; Telerik also leaves a column
            ' unsorted when that column's own AllowSort is off.
            If Not m_template.EnableSorting Then Return
            Dim order = column.SortOrder
            SortDescriptors.Clear()
            If order = RadSortOrder.None Then
                column.SortOrder = RadSortOrder.Ascending
            ElseIf order = RadSortOrder.Ascending Then
                column.SortOrder = RadSortOrder.Descending
            End If
        End Sub

        ''' <summary>Checks (or, when all are checked, unchecks) the column in every shown row.</summary>
        Private Sub ToggleHeaderCheckBox(column As GridViewCheckBoxColumn)
            If column.ReadOnly OrElse Not m_template.AllowEditRow Then Return
            Dim state = If(HeaderState(column) = ToggleState.On, ToggleState.Off, ToggleState.On)
            BeginUpdate()
            Try
                For Each row In m_template.DataRows.ToList()
                    Dim cell = row.Cells(column)
                    If Not cell.ReadOnly Then cell.Value = (state = ToggleState.On)
                Next
            Finally
                EndUpdate()
            End Try
            RaiseEvent HeaderCellToggleStateChanged(Me, New GridViewHeaderCellEventArgs(column, state))
        End Sub

#End Region

#Region "Screen to model"

        Private m_readPosted As Boolean

        ''' <summary>The user changed the selection on screen; the model takes it once the screen is done.</summary>
        Private Sub Grid_SelectionChanged(sender As Object, e As EventArgs)
            If m_syncing OrElse m_readPosted OrElse Not IsHandleCreated Then Return
            If Not m_grid.InInput Then
                PostPushSelection()
                Return
            End If
            m_readPosted = True
            BeginInvoke(New MethodInvoker(AddressOf ReadSelection))
        End Sub

        Private Sub ReadSelection()
            m_readPosted = False
            If m_grid.RowCount <> m_display.Count Then Return
            Dim rows As New List(Of GridViewRowInfo)
            Dim cells As New List(Of GridViewCellInfo)
            If m_template.SelectionMode = GridViewSelectionMode.FullRowSelect Then
                For Each r As DataGridViewRow In m_grid.SelectedRows
                    Dim row = RowAt(r.Index)
                    If IsDataRow(row) Then rows.Add(row)
                Next
            Else
                For Each c As DataGridViewCell In m_grid.SelectedCells
                    Dim row = RowAt(c.RowIndex)
                    If IsDataRow(row) Then cells.Add(row.Cells(ColumnAt(c.ColumnIndex)))
                Next
            End If
            Dim rowOrder = rows.OrderBy(Function(r) m_display.IndexOf(r)).ToList()
            Dim cellOrder = cells.OrderBy(Function(c) m_display.IndexOf(c.RowInfo)).ThenBy(Function(c) c.ColumnInfo.Index).ToList()
            Dim keptRows = m_template.SelectedRows.Where(Function(r) rowOrder.Contains(r)).ToList()
            Dim keptCells = m_template.SelectedCells.Where(Function(c) cellOrder.Contains(c)).ToList()
            Dim newRows = keptRows.Concat(rowOrder.Except(keptRows)).ToList()
            Dim newCells = keptCells.Concat(cellOrder.Except(keptCells)).ToList()
            If newRows.SequenceEqual(m_template.SelectedRows) AndAlso newCells.SequenceEqual(m_template.SelectedCells) Then
                m_grid.Invalidate()
                Return
            End If
            Dim changing As New GridViewSelectionCancelEventArgs(If(rows.Count > 0, newRows, newCells.Select(Function(c) c.RowInfo).Distinct().ToList()))
            RaiseEvent SelectionChanging(Me, changing)
            If changing.Cancel Then
                PushSelection()
                Return
            End If
            m_template.SetSelection(New GridViewRowInfo() {}, New GridViewCellInfo() {})
            m_template.SetSelection(newRows, newCells)
            m_grid.Invalidate()
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>The user moved the current cell; a move the table made by itself is put back.</summary>
        Private Sub Grid_CurrentCellChanged(sender As Object, e As EventArgs)
            If m_syncing Then Return
            If Not m_grid.InInput Then
                If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf PushCurrent))
                Return
            End If
            If m_grid.CurrentCell Is Nothing Then Return
            Dim row = RowAt(m_grid.CurrentCell.RowIndex)
            If Not IsDataRow(row) AndAlso Not TypeOf row Is GridViewNewRowInfo Then Return
            m_currentFromScreen = True
            Try
                m_template.SetCurrent(row, ColumnAt(m_grid.CurrentCell.ColumnIndex))
            Finally
                m_currentFromScreen = False
            End Try
        End Sub

        Private Sub Grid_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs)
            Dim column = TryCast(e.Column.Tag, GridViewColumn)
            If column IsNot Nothing Then column.SetDisplayWidth(e.Column.Width)
            If Not m_filling AndAlso Not m_syncing AndAlso IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf FillColumns))
        End Sub

        ''' <summary>The user moved a column: the template's columns take the order shown.</summary>
        Private Sub Grid_ColumnDisplayIndexChanged(sender As Object, e As DataGridViewColumnEventArgs)
            If m_syncing OrElse m_orderPosted OrElse Not IsHandleCreated Then Return
            m_orderPosted = True
            BeginInvoke(New MethodInvoker(Sub()
                                              m_orderPosted = False
                                              Dim order = m_grid.Columns.Cast(Of DataGridViewColumn)().OrderBy(Function(c) c.DisplayIndex).Select(Function(c) DirectCast(c.Tag, GridViewDataColumn)).ToList()
                                              m_syncing = True
                                              Try
                                                  For i = 0 To order.Count - 1
                                                      Dim at = Columns.IndexOf(order(i))
                                                      If at <> i Then Columns.Move(at, i)
                                                  Next
                                              Finally
                                                  m_syncing = False
                                              End Try
                                              m_columnsDirty = False
                                              m_grid.Invalidate()
                                          End Sub))
        End Sub

        ''' <summary>A click on the new row adds a row (DefaultValuesNeeded fills it) and edits it.</summary>
        Private Sub AddRowFromNewRow(column As GridViewColumn, edit As Boolean)
            If Not m_template.AllowAddNewRow OrElse Not m_template.AllowEditRow Then Return
            Dim row As New GridViewDataRowInfo(MasterView)
            For Each check In Columns.OfType(Of GridViewCheckBoxColumn)()
                row.Cells(check).Value = (check.Checked = ToggleState.On)
            Next
            RaiseEvent DefaultValuesNeeded(Me, New GridViewRowEventArgs(row))
            ' Here a click on the new row adds a real row to Rows at once, before any value is
            ' typed. In Telerik the new row becomes a data row only after its edit is committed.
            Rows.Add(row)
            SyncIfDirty()
            m_template.SetCurrent(row, column)
            SelectOnly(row, column)
            If edit AndAlso Not TypeOf column Is GridViewCheckBoxColumn Then BeginEdit()
        End Sub

#End Region

#Region "Editing"

        ''' <summary>
        ''' Opens the editor of the current cell after CellBeginEdit (which may cancel). A check box
        ''' cell needs no editor: its value is turned over at once.
        ''' </summary>
        Public Function BeginEdit() As Boolean
            Return BeginEditCore(False)
        End Function

        Private Function BeginEditCore(toggle As Boolean) As Boolean
            If m_editor IsNot Nothing Then Return True
            SyncIfDirty()
            Dim row = CurrentRow
            Dim column = TryCast(CurrentColumn, GridViewDataColumn)
            If row Is Nothing OrElse column Is Nothing Then Return False
            If TypeOf row Is GridViewNewRowInfo Then
                AddRowFromNewRow(column, True)
                Return IsInEditMode
            End If
            Dim cell = row.Cells(column)
            If Not cell.IsEditable Then Return False
            Dim index = m_display.IndexOf(row)
            Dim c = GridColumnOf(column)
            If index < 0 OrElse c Is Nothing OrElse Not c.Visible Then Return False
            ' A plain BeginEdit on a check box cell returns False and opens nothing; Telerik opens
            ' a check box editor for such a cell.
            If TypeOf column Is GridViewCheckBoxColumn AndAlso Not toggle Then Return False
            Dim editor = If(TypeOf column Is GridViewCheckBoxColumn, Nothing, CellEditor.Create(column))
            Dim args As New GridViewCellCancelEventArgs(row, column, If(editor Is Nothing, Nothing, editor.Editor))
            RaiseEvent CellBeginEdit(Me, args)
            If args.Cancel Then Return False
            If editor Is Nothing Then
                cell.Value = Not IsChecked(cell.Value)
                Return True
            End If
            EnsureRowVisible(row)
            editor.Row = row
            m_editor = editor
            editor.Open(m_grid, m_grid.GetCellDisplayRectangle(c.Index, index, False), New GridDataCellElement(column, RowElementOf(row)), cell.Value, AddressOf EditorDone)
            RaiseEvent CellEditorInitialized(Me, New GridViewCellEventArgs(row, column, editor.Editor))
            If m_editor Is editor Then editor.Focus()
            Return True
        End Function

        ''' <summary>Writes the editor's value into the cell and closes the editor.</summary>
        Friend Function EndEdit() As Boolean
            Dim editor = m_editor
            If editor Is Nothing Then Return False
            m_editor = Nothing
            Dim row = editor.Row
            Dim column = TryCast(editor.Column, GridViewDataColumn)
            Dim value = column.ConvertValue(editor.Value)
            editor.Close(True)
            If row IsNot Nothing AndAlso row.IsAttached Then row.Cells(column).Value = value
            m_grid.Focus()
            Return True
        End Function

        ''' <summary>Closes the editor and keeps the cell's value.</summary>
        Private Sub CancelEdit()
            Dim editor = m_editor
            If editor Is Nothing Then Return
            m_editor = Nothing
            editor.Close(False)
            m_grid.Focus()
        End Sub

        Private Sub EditorDone(commit As Boolean)
            If commit Then EndEdit() Else CancelEdit()
        End Sub

#End Region


        ''' <summary>The DataGridView that draws the grid; double buffered.</summary>
        Private Class GridHost
            Inherits DataGridView

            Public Event ScrollBarShown As EventHandler

            Public Sub New()
                DoubleBuffered = True
                AddHandler VerticalScrollBar.VisibleChanged, Sub(s, e) RaiseEvent ScrollBarShown(Me, e)
            End Sub

            Public Property IsPainting As Boolean

            ''' <summary>True while the table handles the user's mouse or keys (its own changes happen outside).</summary>
            Public Property InInput As Boolean

            Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
                InInput = True
                MyBase.OnMouseDown(e)
            End Sub

            Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
                Try
                    MyBase.OnMouseUp(e)
                Finally
                    InInput = False
                End Try
            End Sub

            Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
                InInput = InInput OrElse e.Button <> MouseButtons.None
                MyBase.OnMouseMove(e)
            End Sub

            Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
                InInput = True
                Try
                    MyBase.OnKeyDown(e)
                Finally
                    InInput = False
                End Try
            End Sub

            Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean
                InInput = True
                Try
                    Return MyBase.ProcessDialogKey(keyData)
                Finally
                    InInput = False
                End Try
            End Function

            Protected Overrides Sub OnPaint(e As PaintEventArgs)
                IsPainting = True
                Try
                    MyBase.OnPaint(e)
                Finally
                    IsPainting = False
                End Try
            End Sub

            ''' <summary>The width the vertical scroll bar takes, 0 when hidden.</summary>
            Public ReadOnly Property VerticalScrollWidth As Integer
                Get
                    Return If(VerticalScrollBar.Visible, VerticalScrollBar.Width, 0)
                End Get
            End Property

        End Class

    End Class

    ''' <summary>The strip above the table where columns are dropped to group by them.</summary>
    Friend Class GroupPanelStrip
        Inherits Control

        Private ReadOnly m_grid As RadGridView
        Private ReadOnly m_chips As New List(Of KeyValuePair(Of Rectangle, GroupDescriptor))

        Public Sub New(grid As RadGridView)
            m_grid = grid
            Dock = DockStyle.Top
            Height = 30
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim element = m_grid.GridViewElement.GroupPanelElement
            e.Graphics.Clear(SystemColors.ControlLight)
            m_chips.Clear()
            Dim x = 6
            For Each descriptor In m_grid.GroupDescriptors
                Dim column = m_grid.Columns(descriptor.GroupNames(0).PropertyName)
                Dim text = If(column Is Nothing, descriptor.GroupNames(0).PropertyName, column.HeaderText) & "  ×"
                Dim size = TextRenderer.MeasureText(text, Font)
                Dim chip As New Rectangle(x, 4, size.Width + 10, Height - 9)
                e.Graphics.FillRectangle(SystemBrushes.Window, chip)
                e.Graphics.DrawRectangle(SystemPens.ControlDark, chip)
                TextRenderer.DrawText(e.Graphics, text, Font, chip, SystemColors.ControlText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                m_chips.Add(New KeyValuePair(Of Rectangle, GroupDescriptor)(chip, descriptor))
                x = chip.Right + 6
            Next
            If m_grid.GroupDescriptors.Count = 0 Then
                TextRenderer.DrawText(e.Graphics, element.Text, Font, Rectangle.FromLTRB(6, 0, Width, Height), element.ForeColor, TextFormatFlags.VerticalCenter)
            End If
            e.Graphics.DrawLine(SystemPens.ControlDark, 0, Height - 1, Width, Height - 1)
        End Sub

        ''' <summary>A click on a group's chip ungroups it.</summary>
        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            ' A click anywhere on a chip removes that grouping, while in Telerik only the chip's
            ' close button does.
            MyBase.OnMouseClick(e)
            For Each chip In m_chips
                If chip.Key.Contains(e.Location) Then
                    m_grid.GroupDescriptors.Remove(chip.Value)
                    Invalidate()
                    Return
                End If
            Next
        End Sub

    End Class

    ''' <summary>The search row above the table: a text box whose text is searched for.</summary>
    Friend Class SearchStrip
        Inherits Panel

        Private ReadOnly m_grid As RadGridView
        Private ReadOnly m_box As New TextBox()
        Private m_showing As Boolean

        ''' <summary>
        ''' The search box sits in a strip docked above the table, whereas Telerik's search row is a
        ''' row inside the grid, above the data rows.
        ''' </summary>
        Public Sub New(grid As RadGridView)
            m_grid = grid
            Dock = DockStyle.Top
            Padding = New Padding(4, 3, 4, 3)
            Dim label As New Label() With {.Text = RadGridLocalizationProvider.Text(RadGridStringId.SearchRowText), .AutoSize = True, .Dock = DockStyle.Left, .TextAlign = ContentAlignment.MiddleLeft}
            m_box.Dock = DockStyle.Fill
            Controls.Add(m_box)
            Controls.Add(label)
            Height = m_box.PreferredHeight + 6
            AddHandler m_box.TextChanged, Sub(s, e)
                                              If Not m_showing Then m_grid.MasterView.TableSearchRow.Search(m_box.Text)
                                          End Sub
            AddHandler m_box.KeyDown, AddressOf Box_KeyDown
        End Sub

        Private Sub Box_KeyDown(sender As Object, e As KeyEventArgs)
            Dim search = m_grid.MasterView.TableSearchRow
            If e.KeyCode = Keys.Enter Then
                Dim current = If(m_grid.CurrentRow IsNot Nothing AndAlso m_grid.CurrentColumn IsNot Nothing, m_grid.CurrentRow.Cells(m_grid.CurrentColumn), Nothing)
                m_grid.FindNext(current)
                e.SuppressKeyPress = True
            ElseIf e.KeyCode = Keys.Escape AndAlso search.CloseOnEscape Then
                search.Search(Nothing)
                e.SuppressKeyPress = True
            End If
        End Sub

        Friend Sub ShowCriteria(criteria As String)
            If m_box.Text = criteria Then Return
            m_showing = True
            m_box.Text = criteria
            m_showing = False
        End Sub
    End Class

End Namespace
