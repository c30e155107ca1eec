Imports ZallaLor.RalleFen.MyCollections

''' <summary>
''' Table item editor. The table's content lives in DataColumns, DataRows and DataCells, and the
''' on-screen cells live in ArrayTableCells. Both cell lists are kept in row-major order, and a
''' title row holds only one cell. Several methods pair the two lists by position, so every method
''' that builds cells must keep this ordering.
''' </summary>
Public Class UItemTableDesign
    Inherits UTextItem

    ''' <summary>
    ''' Cell text boxes get tab indexes from 30 upward in row-major order. AddTableCells resets this
    ''' counter before each rebuild.
    ''' </summary>
    Private m_currentTabIndex As Integer = 30
    Private m_addDefaultColumns As Boolean  'When creating a new table, set to create data for 2 columns
    Friend WithEvents MyRichTextBox As New MyAytRichTextBox
    ''' <summary>
    ''' Set by MyRichTextBox_ContentsResized in counter-scaled units, and reset to 0 before each
    ''' measurement.
    ''' </summary>
    Private m_myRichTextBoxHeight As Integer 'Tracks the size of the myRichTextBox automatically sized rows
    Friend Property ArrayTableCells As New TCollection(Of MyTableCell)        'Holds the table cells
    Friend Property DataColumns As New TCollection(Of TableDataColumn)        'Holds the column data
    Friend Property DataRows As New TCollection(Of TableDataRow)              'Holds the row data
    Friend Property DataCells As New TCollection(Of TableDataCell)            'Holds the cell data

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        'SCR 8277 and 8584 set value of ItemName
        ItemName = "Table Design"
        'SCR 7225 set label for this item (name changes depending on whether this is test, sol or EO)
        RadLabelItemTitle.Text = "Table (Design)"
        'SCR 7605 -  showing disabled areas, use solid grey rather than dotted box
        TableLayoutPanelTable.MinRowHeight = 30

        ' Runs after InitializeComponent so that the designer controls are already present when
        ' the tab order is assigned.
        Dim manager As TabOrderManager
        manager = New TabOrderManager(Me)
        manager.SetTabOrder(TabOrderManager.TabScheme.AcrossFirst)
    End Sub
    Public Overrides Sub PreLoad()
        ' Sizes the table to the panel's display width less a scaled 32 px, before PostLoad builds
        ' columns from that width.
        MyBase.PreLoad()
        'SCR 7245 Set width of Table by adjusting the width of the RadPanelBase.DisplayRectangle.Width
        TableLayoutPanelTable.Width = RadPanelBase.DisplayRectangle.Width - ScalingUtilities.ScaleInterfaceValue(32)
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub

    Public Overrides Sub PostLoad()
        MyBase.PostLoad()

        'SCR 7071
        TableLayoutPanelTable.SuspendLayout()

        'First, remove any previously created cells, columns and Rows.
        RemoveTableCells()
        ' Cells must be removed before the counts are cleared, because RemoveTableCells finds
        ' cells through RowCount and ColumnCount positions.
        RemoveTableLayoutColumns()
        RemoveTableLayoutRows()

        'Create Rows
        AddTableLayoutRows()
        'Create Columns
        If m_addDefaultColumns Then
            ' Set only by SetValues when the item had no columns, so a new table starts with two
            ' equal columns.
            AddDefaultTableLayoutColumns()
        Else
            AddTableLayoutColumns()
        End If
        'Add cells
        AddTableCells()
        ' This must follow AddTableCells, because it walks ArrayTableCells and pairs each cell
        ' with DataCells by index.
        ApplyCellData()
        AddTextBoxesToRapidSpell()
        TableLayoutPanelTable.ResumeLayout()
        'SCR 7245 - After column size change, update the table 
        TableLayoutPanelTable.UpdateTable()
        'Add event handlers 
        AddHandler TableLayoutPanelTable.ColSizeChanged, AddressOf TableColumn_SizeChanged 'SCR 8267
        ' Handlers are attached only after the table is built, so building it does not report the
        ' item as changed.
        AddHandler TableLayoutPanelTable.RowSizeChanged, AddressOf TableRow_SizeChanged 'SCR 16568

        ' Cleared last because the designer starts the table with this flag set, which keeps
        ' SizeChanged from raising EventItemChanged during the build above.
        TableLayoutPanelTable.BlockResizeEvent = False
    End Sub

    Friend Overrides Sub SetValues(objDataItem As TestItem)
        MyBase.SetValues(objDataItem)
        Dim item = DirectCast(objDataItem, ItemTableDesign)
        DataColumns = item.Columns
        DataRows = item.Rows
        DataCells = item.Cells
        ' Fills blank identifiers before defaults are added. UpdateCellData later matches old
        ' cells to new ones by these identifiers.
        EnsureColumnRowIdentifiers()
        'SCR 8015 
        'If this table has no columns, if so add 2 columns and 2 rows -plus all cells for the 2 rows
        If DataColumns.Count = 0 Then
            m_addDefaultColumns = True
            ' Columns and rows must exist before AddDefaultDataCells runs, because it copies their
            ' identifiers into each cell. The result is 2 columns, 2 rows and 4 cells.
            AddDefaultDataColumns()
            AddDefaultDataRows()
            AddDefaultDataCells()
        End If
    End Sub

    ''' <summary>
    ''' Gives every column and row a GUID if its identifier is blank, then copies those identifiers
    ''' into cells whose own identifiers are blank. Identifiers that are already set are never
    ''' changed.
    ''' </summary>
    Private Sub EnsureColumnRowIdentifiers()
        Dim tempDataCell As TableDataCell
        Dim celldatacount As Integer
        Dim i As Integer
        For i = 0 To DataColumns.Count - 1
            If DataColumns(i).Identifier.Trim = String.Empty Then
                DataColumns(i).Identifier = Guid.NewGuid.ToString
            End If
        Next
        For i = 0 To DataRows.Count - 1
            If DataRows(i).Identifier.Trim = String.Empty Then
                DataRows(i).Identifier = Guid.NewGuid.ToString
            End If
        Next

        ' Cells are read in row-major order, so DataCells must hold at least one cell per title
        ' row plus one per column for every other row. With 3 columns and rows (title, normal,
        ' normal), that is 1 + 3 + 3 = 7 cells.
        For i = 0 To DataRows.Count - 1
            For j As Integer = 0 To DataColumns.Count - 1
                tempDataCell = DataCells(celldatacount)
                If tempDataCell.RowIdentifier.Trim = String.Empty Then
                    tempDataCell.RowIdentifier = DataRows(i).Identifier
                End If
                If tempDataCell.ColumnIdentifier.Trim = String.Empty Then
                    tempDataCell.ColumnIdentifier = DataColumns(j).Identifier
                End If
                celldatacount += 1
                If j = 0 AndAlso DataRows(i).IsTitleRow Then Exit For 'If the row is a title row, then exit
            Next
        Next


    End Sub

    Private Sub ButtonEditTable_Click(sender As Object, e As EventArgs) Handles ButtonEditTable.Click
        ' The dialog works on clones, so Cancel leaves the item's data unchanged.
        Using myDialog = New FormTableEdit(False)
            'First, save the existing data 
            CaptureCellData()
            ' Captured first so that the clones handed to the dialog carry the current widths,
            ' heights and text rather than the values from the last load.
            CaptureColumnData()
            CaptureRowData()
            'Next, clone the existing dataColumns and DataRows and send it to the dialog form.   
            myDialog.Columns = DirectCast(DataColumns.Clone, TCollection(Of TableDataColumn))
            myDialog.Rows = DirectCast(DataRows.Clone, TCollection(Of TableDataRow))
            Dim DialogResult = myDialog.ShowDialog()

            If DialogResult = DialogResult.Ok Then
                'Remove all the cells and columns and Rows to recreate when OK is pressed
                'SCR 7245 3/24/17
                TableLayoutPanelTable.BlockResizeEvent = True
                ' Resize events are blocked and the panel is hidden while the table is torn down
                ' and rebuilt.
                RadPanelBase.Visible = False
                RemoveTableCells()
                RemoveTableLayoutColumns()
                RemoveTableLayoutRows()
                TableLayoutPanelTable.UpdateTable()
                'Replace existing data with cloned data returned from dialog form
                DataColumns = DirectCast(myDialog.Columns.Clone, TCollection(Of TableDataColumn))
                ' This must happen before UpdateCellData, which builds the new cell list from
                ' these columns and rows.
                DataRows = DirectCast(myDialog.Rows.Clone, TCollection(Of TableDataRow))

                'Redesign the table with the revised column and row data.

                'Create Rows
                AddTableLayoutRows()

                'Create Columns
                AddTableLayoutColumns()

                'Pas the column width percentages into an array to be passed to UpdateTableAfterEdit
                Dim PercentWidths As New List(Of Integer)
                For i As Integer = 0 To DataColumns.Count - 1
                    PercentWidths.Add(DataColumns(i).PercentWidth)
                Next

                'SCR 7385   --- 
                'Keeping the same column width percent-wise, size the columns based on new number of columns.
                TableLayoutPanelTable.UpdateTableAfterEdit(PercentWidths)

                'Apply existing cell data
                UpdateCellData()
                ' Cells are created only after the rows and columns exist, and data is applied
                ' only after the cells exist.
                AddTableCells()
                ApplyCellData()

                RadPanelBase.Visible = True
                'SCR 7245 Done changing Columns and rows 
                TableLayoutPanelTable.BlockResizeEvent = False
                'SCR 7283 5/2/17
                AddTextBoxesToRapidSpell()
                ' Raised once for the whole edit rather than for each resize during the rebuild.
                EventItemChanged()
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Creates table with two columns
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddDefaultTableLayoutColumns()
        ' Every column except the last is half the table width in pixels, and the last is a 100%
        ' percent column that fills the remainder. With a width of 462, the first column is 231
        ' px.
        Dim tempPixelColumnWidth As Single
        'Create Columns
        For i As Integer = 0 To DataColumns.Count - 1
            TableLayoutPanelTable.ColumnCount += 1
            If i = DataColumns.Count - 1 Then
                TableLayoutPanelTable.ColumnStyles.Add(New Windows.Forms.ColumnStyle(SizeType.Percent, 100))
            Else
                'SCR 7071 =Keeping the same column width percent-wise, size the columns
                tempPixelColumnWidth = TableLayoutPanelTable.Width / 2
                TableLayoutPanelTable.ColumnStyles.Add(New Windows.Forms.ColumnStyle(SizeType.Absolute, (tempPixelColumnWidth)))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Builds columns from the stored percentages. Every column except the last becomes absolute
    ''' pixels, and the last is a 100% percent column that takes whatever is left, so the stored
    ''' percents need not sum exactly to 100.
    ''' </summary>
    Private Sub AddTableLayoutColumns()
        'Add columns from data
        Dim tempColumnWidth As Single
        For i As Integer = 0 To DataColumns.Count - 1
            TableLayoutPanelTable.ColumnCount += 1
            If i = DataColumns.Count - 1 Then
                TableLayoutPanelTable.ColumnStyles.Add(New Windows.Forms.ColumnStyle(SizeType.Percent, 100))
            Else
                'SCR 7071 =Keeping the same column width percent-wise, size the columns
                tempColumnWidth = TableLayoutPanelTable.Width * (DataColumns(i).PercentWidth * 0.01)
                TableLayoutPanelTable.ColumnStyles.Add(New Windows.Forms.ColumnStyle(SizeType.Absolute, (tempColumnWidth)))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Each row style is the scaled stored height plus a scaled 5 px margin. CaptureRowData
    ''' subtracts the same margin, so the two round-trip. At 100% scale, a stored height of 30 gives
    ''' a 35 px row.
    ''' </summary>
    Private Sub AddTableLayoutRows()
        'SCR 7245 5/3/17 Reuse this code to add the rows.
        Dim totalTableHeight As Integer
        'Create Rows
        For i As Integer = 0 To DataRows.Count - 1
            TableLayoutPanelTable.RowCount += 1
            'SCR 7245
            Dim tempRowHeight = ScalingUtilities.ScaleInterfaceValue(DataRows(i).Height) + ScalingUtilities.ScaleInterfaceValue(5) 'SCR 14489
            TableLayoutPanelTable.RowStyles.Add(New Windows.Forms.RowStyle(SizeType.Absolute, tempRowHeight))
            totalTableHeight += tempRowHeight
        Next
        TableLayoutPanelTable.Height = totalTableHeight
    End Sub
    ''' <summary>
    ''' Creates new table if none exists
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddDefaultDataColumns()
        'SCR 8014
        Dim newColumn = New TableDataColumn
        For i As Integer = 0 To 1
            newColumn = New TableDataColumn
            newColumn.Name = "Column " & (i + 1)
            newColumn.PercentWidth = 50
            newColumn.Index = i
            newColumn.Identifier = Guid.NewGuid.ToString
            DataColumns.Add(newColumn)
        Next
    End Sub
    ''' <summary>
    ''' Creates new table if none exists
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddDefaultDataRows()
        'SCR 8014
        Dim newRow = New TableDataRow
        For i As Integer = 0 To 1
            newRow = New TableDataRow
            newRow.Name = "Row " & (i + 1)
            newRow.Height = 30
            newRow.Index = i
            newRow.Identifier = Guid.NewGuid.ToString
            DataRows.Add(newRow)
        Next
    End Sub
    ''' <summary>
    ''' Creates new table default cells, for when the Table is first created
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddDefaultDataCells()
        'SCR 8014
        Dim newCell As TableDataCell
        Dim CellIndex As Integer
        For row As Integer = 0 To DataRows.Count - 1
            For column As Integer = 0 To DataColumns.Count - 1
                newCell = New TableDataCell
                newCell.ColumnIndex = column
                newCell.RowIndex = row
                newCell.Index = CellIndex
                newCell.Height = DataRows(row).Height
                newCell.RowIdentifier = DataRows(row).Identifier
                newCell.ColumnIdentifier = DataColumns(column).Identifier
                DataCells.Add(newCell)
                CellIndex += 1
                If column = 0 AndAlso DataRows(row).IsTitleRow Then Exit For 'If the row is a title row, then exit
            Next
        Next
    End Sub
    'SCR 16714
    Private Sub UpdateCellData()
        ' Rebuilds the cell list for the edited rows and columns, using the same row-major,
        ' one-cell-per-title-row order. Text is carried over only where an old cell has the same
        ' row and column identifiers. Cells in deleted rows or columns are dropped, and new cells
        ' start empty.
        Dim updatedCells = New TCollection(Of TableDataCell)
        Dim newCell As TableDataCell
        Dim CellIndex As Integer
        'Step 1 - populate updatedCells with all cells for existing rows and columns
        For row As Integer = 0 To DataRows.Count - 1
            For column As Integer = 0 To DataColumns.Count - 1
                newCell = New TableDataCell
                newCell.ColumnIndex = column
                newCell.RowIndex = row
                newCell.Index = CellIndex
                newCell.Height = DataRows(row).Height
                newCell.RowIdentifier = DataRows(row).Identifier
                newCell.ColumnIdentifier = DataColumns(column).Identifier
                'Add the new cell into the UpdatedCells collection
                updatedCells.Add(newCell)
                CellIndex += 1
                If column = 0 AndAlso DataRows(row).IsTitleRow Then
                    newCell.IsTitleRowCell = True
                    Exit For 'If the row is a title row, then exit
                End If
            Next
        Next
        'We now have updated cells.  Now we need to copy the text from the existing data, if text exists, 
        '(the row/column may be deleted).
        Dim tempRowIdentifier = String.Empty
        Dim tempColumnIdentifier = String.Empty

        'Loop through the old cell data and update the new cell data that has the same row and column identifiers
        For Each tempDataCell As TableDataCell In DataCells
            tempRowIdentifier = tempDataCell.RowIdentifier
            tempColumnIdentifier = tempDataCell.ColumnIdentifier
            For row As Integer = 0 To updatedCells.Count - 1
                If updatedCells(row).ColumnIdentifier = tempColumnIdentifier AndAlso updatedCells(row).RowIdentifier = tempRowIdentifier Then
                    updatedCells(row).Text = tempDataCell.Text
                    ' If the stored RTF is rejected, the cell keeps its plain text and no RTF.
                    Try
                        updatedCells(row).Rtf = tempDataCell.Rtf
                    Catch ex As ArgumentException
                    End Try
                    Exit For
                End If
            Next
        Next
        'Done copying text, assign datacells to updatedCells
        DataCells = DirectCast(updatedCells.Clone, TCollection(Of TableDataCell))
        ' Colours, alignment and heights are re-derived from the new columns and rows, and these
        ' calls rely on the cell indexes set just above.
        UpdateCellBackgroundColors()  'SCR 8339
        UpdateDataCellSettings() 'SCR 8359  If there are changes to the cell width, row height and alignment, update these settings
    End Sub
    'SCR 8339
    Private Sub UpdateCellBackgroundColors()
        ' Column colour is applied first. Row colours then overwrite it in the second pass.
        For i As Integer = 0 To DataColumns.Count - 1
            For j As Integer = 0 To DataCells.Count - 1
                If DataCells(j).ColumnIndex = i Then
                    DataCells(j).BackgroundColor = DataColumns(i).BackgroundColor
                End If
            Next
        Next
        For i As Integer = 0 To DataRows.Count - 1
            ' White means no row colour. For non-white rows, the row colour wins unless the column
            ' has a non-white colour and OverrideRowSettings set. For example, a blue column with
            ' the override and a yellow row gives blue, and without the override it gives yellow.
            If DataRows(i).BackgroundColor = Color.White Then Continue For 'Skip white rows because we'll use the column color
            For j As Integer = 0 To DataCells.Count - 1
                If DataCells(j).RowIndex = i Then
                    ' The ColumnIndex of every cell must be a valid index into DataColumns.
                    If DataColumns(DataCells(j).ColumnIndex).BackgroundColor = Color.White Then
                        DataCells(j).BackgroundColor = DataRows(i).BackgroundColor
                    ElseIf Not DataColumns(DataCells(j).ColumnIndex).OverrideRowSettings Then
                        DataCells(j).BackgroundColor = DataRows(i).BackgroundColor
                    End If
                End If
            Next
        Next
    End Sub
    'SCR 8359
    Private Sub UpdateDataCellSettings()
        ' Uses the same precedence as the background colours, except that a row's alignment always
        ' applies unless the column overrides it, and the cell height always comes from the row.
        For i As Integer = 0 To DataColumns.Count - 1
            For j As Integer = 0 To DataCells.Count - 1
                If DataCells(j).ColumnIndex = i Then
                    DataCells(j).TextAlignment = DataColumns(i).TextAlignment
                End If
            Next
        Next
        For i As Integer = 0 To DataRows.Count - 1
            For j As Integer = 0 To DataCells.Count - 1
                If DataCells(j).RowIndex = i Then
                    If Not DataColumns(DataCells(j).ColumnIndex).OverrideRowSettings Then
                        DataCells(j).TextAlignment = DataRows(i).TextAlignment
                    End If
                    DataCells(j).Height = DataRows(i).Height
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Apply each datacell to the Text and Atlignment to the instantiated table cell
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ApplyCellData()
        Dim TableCellLayout As MyTableCell = Nothing
        'SCR 7071  9/27/16
        'Apply datacell data to the instantiated table cell
        For i As Integer = 0 To ArrayTableCells.Count - 1 'SCR 8964, 9859
            ' Cells beyond the number of data cells are left untouched.
            If i < (DataCells.Count) Then 'SCR 8964
                TableCellLayout = ArrayTableCells(i)
                TableCellLayout.CellIndex = i
                TableCellLayout.RowIndex = DataCells(i).RowIndex

                'Wrap this in an error trap since changes to the spreadsheet can lead to formatting errors (to be repaired)
                Try
                    Application.DoEvents()
                    ' If the RTF is rejected, the plain text is used instead, so the cell still
                    ' shows its content and can be reformatted.
                    TableCellLayout.TextBox1.Rtf = DataCells(i).Rtf
                Catch ex As ArgumentException
                    'SCR 8170 QA request - Enter text as a fallback if rtf is not valid.  The user will then be able to re-enter RTF formatting.  Some RTF text may cause an error here.
                    TableCellLayout.TextBox1.Text = DataCells(i).Text
                End Try

                ' Alignment is applied to all of the text, and then the selection is collapsed so
                ' that nothing is left highlighted.
                TableCellLayout.TextBox1.SelectAll()
                TableCellLayout.TextBox1.SelectionAlignment = StringUtilities.GetSystemTextAlignmentFromEnumeration(DataCells(i).TextAlignment)
                TableCellLayout.TextBox1.BackColor = DataCells(i).BackgroundColor 'SCR 8339
                TableCellLayout.TextBox1.SelectionLength = 0
            End If
        Next
    End Sub
    ''' <summary>
    ''' Captures celldata into Datacell Structure
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CaptureCellData()
        Dim TableCellLayout As MyTableCell = Nothing
        'SCR 7071  9/27/16
        For i As Integer = 0 To ArrayTableCells.Count - 1 'SCR 8964, 9859
            Try
                ' This is the reverse of ApplyCellData, and it pairs UI cells with data cells by
                ' index. Out-of-range indexes are skipped, one cell at a time.
                If i < DataCells.Count Then 'SCR 8964
                    TableCellLayout = ArrayTableCells(i)
                    DataCells(i).TextAlignment = StringUtilities.GetTableAlignmentEnumerationFromSystemAlignment(TableCellLayout.TextBox1.SelectionAlignment)
                    DataCells(i).Text = TableCellLayout.TextBox1.Text
                    DataCells(i).Rtf = TableCellLayout.TextBox1.Rtf
                    DataCells(i).IsAnswer = TableCellLayout.TextBox1.IsAnswer
                End If
            Catch ex As ArgumentOutOfRangeException 'SCR 8964
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Captures row data into RowDataStructure
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CaptureRowData()
        'SCR 7174
        Dim RowHeightForUserDecimal As Decimal  'SCR 7879
        Dim RowHeightIncludingMarginDecimal As Decimal 'SCR 7879
        Dim RowHeight As Integer
        'The margin 
        For i As Integer = 0 To TableLayoutPanelTable.RowStyles.Count - 1
            Try
                ' Stored height = counter-scaled (row style height − scaled 5 px margin). At 100%
                ' scale, a 35 px row stores 30.
                If i < DataRows.Count Then
                    'This is the raw value obtained from the user
                    'SCR 7879
                    RowHeightForUserDecimal = ScalingUtilities.ScaleInterfaceValue(5) 'SCR 14489
                    'This is the raw value with the margin added
                    RowHeightIncludingMarginDecimal = TableLayoutPanelTable.RowStyles(i).Height - RowHeightForUserDecimal
                    'Convert to scaled int
                    RowHeight = ScalingUtilities.CounterScaleInterfaceValue(RowHeightIncludingMarginDecimal)
                    'The raw row height is stored into the DataRow collection
                    DataRows(i).Height = RowHeight
                End If
                'Catching this error helps prevent a crash elsewhere in the program.
            Catch ex As ArgumentOutOfRangeException
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Capture column data and store into DataColumns
    ''' </summary>
    ''' <remarks>
    ''' Capture column data into ColumnDataStructure
    ''' </remarks>
    Public Sub CaptureColumnData()
        Dim ColumnWidth As Single
        Dim ColumnPercentWidth As Integer
        ' Columns are processed in order, so the last (percent) column reads the already-updated
        ' percentages of the columns before it.
        For i As Integer = 0 To TableLayoutPanelTable.ColumnStyles.Count - 1
            Try
                If i < DataColumns.Count Then
                    'SCR 7071
                    'Preserve the percentage (not die Width) in ColumnSyle.Width
                    'Give the programmer the option to make all the cells absolute pixel width or leave one as a percent (like the last one)
                    If TableLayoutPanelTable.ColumnStyles(i).SizeType = Windows.Forms.SizeType.Absolute Then
                        'This part codes Absolute column width
                        'This is the raw value obtained from the user
                        ColumnWidth = TableLayoutPanelTable.ColumnStyles(i).Width
                        'First, change the pixel width to a percent
                        ColumnPercentWidth = ColumnWidth / TableLayoutPanelTable.Width * 100
                        ' The Single value is converted to Integer by rounding. For example, 138.6
                        ' / 462 × 100 gives 30.
                        DataColumns(i).PercentWidth = ColumnPercentWidth
                    Else 'Percent
                        'This part codes last percent column
                        ColumnPercentWidth = GetPercentWidthForLastColumn()
                        'Get the usable width of the table
                        ColumnWidth = TableLayoutPanelTable.Width * ColumnPercentWidth * 0.01
                        'The percent column width is stored into the DataColumn collection
                        DataColumns(i).PercentWidth = ColumnPercentWidth
                    End If
                End If
            Catch ex As ArgumentOutOfRangeException
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Returns 100 minus the sum of every percentage except the last. For example, 30 + 30 leaves
    ''' 40. The result is zero or negative if the others already reach 100.
    ''' </summary>
    Private Function GetPercentWidthForLastColumn() As Integer
        Dim TotalPercent As Integer
        For i As Integer = 0 To DataColumns.Count - 1 - 1
            TotalPercent += DataColumns(i).PercentWidth
        Next
        Return 100 - TotalPercent
    End Function
    ''' <summary>
    ''' Adds the predefined number of table cells into the TableLayoutPanel
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddTableCells()
        'Add table cells for all columns and rows
        Dim TableCellLayout As MyTableCell = Nothing
        Dim CellIndex As Integer = 0
        m_currentTabIndex = 30
        ' DataRows must have at least RowCount entries, because each row's IsTitleRow is read
        ' here.
        For current_row As Integer = 0 To TableLayoutPanelTable.RowCount - 1
            For current_column As Integer = 0 To TableLayoutPanelTable.ColumnCount - 1
                TableCellLayout = New MyTableCell
                TableCellLayout.Dock = DockStyle.Fill
                TableCellLayout.TextBox1.Font = TextFont.Clone
                TableCellLayout.TextBox1.ForeColor = TextColor
                ' The Tag holds the cell's position in row-major order, counting a title row as
                ' one cell.
                TableCellLayout.TextBox1.Tag = CellIndex
                TableCellLayout.TextBox1.TabIndex = m_currentTabIndex
                AddHandler TableCellLayout.TextBox1.GotFocus, AddressOf RichTextBoxGotFocus
                'Scr 7245
                'Add cell to the collection
                ArrayTableCells.Add(TableCellLayout)
                TableLayoutPanelTable.Controls.Add(TableCellLayout, current_column, current_row)
                m_currentTabIndex += 1
                CellIndex += 1

                If current_column = 0 AndAlso DataRows(current_row).IsTitleRow Then
                    ' The first cell of a title row spans every column, and the rest of that row
                    ' is skipped. This keeps the UI cell count equal to the data cell count.
                    TableLayoutPanelTable.SetColumnSpan(TableCellLayout, TableLayoutPanelTable.ColumnCount)
                    Exit For 'SCR 7237 If this is a title row, 
                End If
            Next
        Next

        TableLayoutPanelTable.Height += 1


    End Sub
    'SCR 7283 5/2/17 - this code was moved to new helper method, AddTextBoxesToRapidSpell. 
    ' This addresses spell checking and also a "not visible" error in table cells when starting the table view.
    Private Sub AddTextBoxesToRapidSpell()
        'Add a reference for rapid spell
        For Each tableCellLayout As MyTableCell In ArrayTableCells
            AddTextBoxToRapidSpell(tableCellLayout.TextBox1)
        Next
    End Sub
    ''' <summary>
    ''' A spanning title-row cell is found at column 0. The GotFocus handler is removed so that
    ''' discarded cells no longer call back into this item.
    ''' </summary>
    Private Sub RemoveTableCells()
        Dim TableCellLayout As MyTableCell = Nothing
        For current_row As Integer = 0 To TableLayoutPanelTable.RowCount - 1
            For current_column As Integer = 0 To TableLayoutPanelTable.ColumnCount - 1
                TableCellLayout = DirectCast(TableLayoutPanelTable.GetControlFromPosition(current_column, current_row), MyTableCell)
                If TableCellLayout IsNot Nothing Then
                    RemoveHandler TableCellLayout.TextBox1.GotFocus, AddressOf RichTextBoxGotFocus
                    ArrayTableCells.Remove(TableCellLayout)
                    TableLayoutPanelTable.Controls.Remove(TableCellLayout)
                    TableCellLayout.Dispose()
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Removes all the columns temporarily
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RemoveTableLayoutColumns()
        'Remove all the columns
        TableLayoutPanelTable.ColumnStyles.Clear()
        TableLayoutPanelTable.ColumnCount = 0
    End Sub
    ''' <summary>
    ''' Removes all the Rows temporarily
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RemoveTableLayoutRows()
        'Remove all the Rows
        TableLayoutPanelTable.RowStyles.Clear()
        TableLayoutPanelTable.RowCount = 0
        ' Height starts from zero, so AddTableLayoutRows builds the height up from nothing.
        TableLayoutPanelTable.Height = 0

    End Sub
    ''' <summary>
    ''' Get the collection of text boxes for the doument tab of the text properties dialog 
    ''' </summary>
    ''' <returns>TCollection of MyAytRichTextBox for text properties</returns>
    Friend Overrides Function GetAllTextBoxes() As TCollection(Of MyAytRichTextBox)

        Dim allTextBoxes = New TCollection(Of MyAytRichTextBox)
        ' Returned in ArrayTableCells order, which is the row-major cell order.
        For row As Integer = 0 To ArrayTableCells.Count - 1
            allTextBoxes.Add(ArrayTableCells(row).TextBox1)
        Next
        Return allTextBoxes
    End Function

    Private Sub MyRadButtonAutoSizeCols_Click(sender As Object, e As EventArgs) Handles MyRadButtonAutoSizeCols.Click
        'SCR -7438
        TableLayoutPanelTable.AutoSizeColumns()
        'Update the table
        EventItemChanged()
    End Sub
    ''' <summary>
    ''' 9/8/17  Row size needs to be big enough to fit text into the text box.
    ''' Scr 7233 - SImplify
    ''' </summary>
    ''' <remarks>This AND keep the ArrayDataItem.Height with he same dat, so it keeps it umbrella system UP TO DATE
    ''' Button that calculates individual cell row Heights
    ''' </remarks>
    Private Sub MyRadButtonAutoSizeRows_Click(sender As Object, e As EventArgs) Handles MyRadButtonAutoSizeRows.Click
        'SCR 7237
        MyRichTextBox.ScrollBars = RichTextBoxScrollBars.None
        ' With no scrollbars or margin and with word wrap on, the measured height reflects text
        ' wrapped at the cell's width.
        MyRichTextBox.ShowSelectionMargin = False
        MyRichTextBox.WordWrap = True

        'Temp variables
        Dim tempRowHeight As Integer
        Dim tempRowHeightRaw As Integer
        Dim TotalHeight As Integer
        Dim rowMargin As Integer 'SCR 8193, 8120, 8044

        'For each row
        For row As Integer = 0 To DataRows.Count - 1
            'Set new height for each cell
            tempRowHeight = 0
            ' Uses the RowIndex set in ApplyCellData. The row's height is the tallest cell
            ' measured in that row.
            For i As Integer = 0 To ArrayTableCells.Count - 1

                If ArrayTableCells(i).RowIndex = row Then
                    'SCR 8193, 8120, 8044
                    'Setting the Oversized label to the height of 0 breaks the auto sizing function.  Setting the oversized label 
                    'Temporarily set height to 0.  Don't let this value get used.
                    m_myRichTextBoxHeight = 0
                    'Set the Scroll rich textbox width = width of the target rich textbox
                    'Temporarily, give it a width of 10 to prevent crashes due to  MyRichTextBox.Width > 65536.
                    MyRichTextBox.Width = 10
                    'Get row of text
                    rowMargin = 0 'SCR 8193, 8120, 8044
                    ' When the text box is wider than its client area, a scaled 12 px is
                    ' subtracted so that the measuring box wraps at the same width as the visible
                    ' text.
                    If ArrayTableCells(i).TextBox1.Width > ArrayTableCells(i).TextBox1.ClientSize.Width Then 'SCR 8193, 8120, 8044
                        'scale is (TB width - client width) * 8 / 214  but client width is smaller than width.  When the client width = 0, the 
                        ' value of rowmargin is apx 12 (800 scale factor = 100%).  The rowMargin value will need to change for scale factors other
                        'than 100%.  For now, testing seems to indicate that a value of 0.6 of the height of the button close controls 
                        '(Bold, Italic, etc.) controls works ok - even if the variables like font style and size change.
                        rowMargin = ScalingUtilities.ScaleInterfaceValue(12) 'SCR 14489
                    End If
                    MyRichTextBox.Width = ArrayTableCells(i).TextBox1.Width - rowMargin
                    ' Assigning RTF raises ContentsResized, which sets m_myRichTextBoxHeight. A
                    ' cell that raises no event contributes 0.
                    MyRichTextBox.Rtf = ArrayTableCells(i).TextBox1.Rtf
                    If m_myRichTextBoxHeight > tempRowHeight Then
                        tempRowHeight = m_myRichTextBoxHeight
                    End If
                End If
            Next
            tempRowHeightRaw = ScalingUtilities.CounterScaleInterfaceValue(tempRowHeight)
            Const DP_BOTTOM_MARGIN = 20 'SCR 9468.  Also changed WizardMetaData.RowHeightsAndCellHeights
            ' An almost empty row falls back to a height of 30. Otherwise the bottom margin is
            ' added, so content measuring 48 is stored as 68, and at 100% scale its row style is
            ' 68 + 5 = 73.
            If tempRowHeightRaw < 10 Then 'SCR 9034
                tempRowHeightRaw = 30
            Else
                tempRowHeightRaw += DP_BOTTOM_MARGIN
            End If
            DataRows(row).Height = tempRowHeightRaw
            'SCR 7237 This updates the actual displayable screen table
            Dim tempRowspacing = ScalingUtilities.ScaleInterfaceValue(tempRowHeightRaw) + ScalingUtilities.ScaleInterfaceValue(5) 'SCR 14489
            ' The row style uses the same scaled height plus 5 px margin as AddTableLayoutRows, so
            ' CaptureRowData reads back the value stored here.
            TableLayoutPanelTable.RowStyles(row) = New Windows.Forms.RowStyle(SizeType.Absolute, tempRowspacing)
            TotalHeight += tempRowspacing
        Next
        TableLayoutPanelTable.Height = TotalHeight
        EventItemChanged()
    End Sub

    Private Sub UpdateTableCells()
        Dim TableCellLayout As MyTableCell = Nothing
        Dim CellWith As Integer
        For i As Integer = 0 To TableLayoutPanelTable.RowCount - 1
            For j As Integer = 0 To TableLayoutPanelTable.ColumnCount - 1
                TableCellLayout = DirectCast(TableLayoutPanelTable.GetControlFromPosition(j, i), MyTableCell)
                If TableCellLayout IsNot Nothing Then
                    CellWith = TableCellLayout.Width
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' The height is counter-scaled so that stored row heights do not depend on the display scale
    ''' factor.
    ''' </summary>
    Private Sub MyRichTextBox_ContentsResized(sender As Object, e As ContentsResizedEventArgs) Handles MyRichTextBox.ContentsResized
        'Account for scaling
        'SCR 8193, 8120, 8044
        m_myRichTextBoxHeight = ScalingUtilities.CounterScaleDrawingValue(e.NewRectangle.Height)
    End Sub

    Private Sub TableLayoutPanelTable_SizeChanged(sender As Object, e As EventArgs) Handles TableLayoutPanelTable.SizeChanged
        'SCR 7973
        If TableLayoutPanelTable.BlockResizeEvent Then Exit Sub
        EventItemChanged()
    End Sub

    Private Sub TableColumn_SizeChanged(sender As Object, e As EventArgs)
        'SCR 8267  (Setting the size event can set Item changed event when the table changes during conversion.)
        EventItemChanged()
    End Sub
    'SCR 16568
    Private Sub TableRow_SizeChanged(sender As Object, e As EventArgs)
        EventItemChanged()
    End Sub
End Class
