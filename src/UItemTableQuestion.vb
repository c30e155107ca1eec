Imports ZallaLor.RalleFen.MyCollections

''' <summary>
''' Editor for a table question: the question above a table whose answer columns hold the answers.
''' As in the design table editor, the content lives in DataColumns, DataRows and DataCells and the
''' on-screen cells in ArrayTableCells, both in row-major order with a single cell for a title row.
''' A cell is an answer when its column is an answer column; answer cells show in the answer key
''' colour. ItemTableQuestion.Update captures the table and takes the three collections over.
''' </summary>
Public Class UItemTableQuestion

    ''' <summary>
    ''' Off-screen box that measures the text height of each cell for Auto-size Rows.
    ''' </summary>
    Friend WithEvents MyRichTextBox As New MyAytRichTextBox
    Private m_myRichTextBoxHeight As Integer
    Friend Property ArrayTableCells As New TCollection(Of MyTableCell)
    Friend Property DataColumns As New TCollection(Of TableDataColumn)
    Friend Property DataRows As New TCollection(Of TableDataRow)
    Friend Property DataCells As New TCollection(Of TableDataCell)

    Public Sub New()
        InitializeComponent()
        ItemName = "Table Question"
        RadLabelItemTitle.Text = "Table (Question)"
        TableLayoutPanelTable.MinRowHeight = 30
        Dim tabOrder As New TabOrderManager(Me)
        tabOrder.SetTabOrder(TabOrderManager.TabScheme.AcrossFirst)
    End Sub

    Public Overrides Sub PreLoad()
        MyBase.PreLoad()
        TableLayoutPanelTable.Width = RadPanelBase.DisplayRectangle.Width - ScalingUtilities.ScaleInterfaceValue(32)
    End Sub

    ''' <summary>
    ''' The table is built once the editor is in the panel and has its width; the resize handlers
    ''' are attached only afterwards, so building it reports no change.
    ''' </summary>
    Public Overrides Sub PostLoad()
        MyBase.PostLoad()
        BuildTable()
        AddHandler TableLayoutPanelTable.ColSizeChanged, AddressOf TableResized
        AddHandler TableLayoutPanelTable.RowSizeChanged, AddressOf TableResized
        TableLayoutPanelTable.BlockResizeEvent = False
    End Sub

    ''' <summary>
    ''' Works on copies of the item's table, so the item keeps its own until Update hands it the
    ''' edited one. A new item starts with two columns and two rows.
    ''' </summary>
    Friend Overrides Sub SetValues(objDataItem As TestItem)
        MyBase.SetValues(objDataItem)
        Dim item As ItemTableQuestion = DirectCast(objDataItem, ItemTableQuestion)
        DataColumns = CType(item.Columns.Clone, TCollection(Of TableDataColumn))
        DataRows = CType(item.Rows.Clone, TCollection(Of TableDataRow))
        DataCells = CType(item.Cells.Clone, TCollection(Of TableDataCell))
        If DataColumns.Count = 0 Then
            For i As Integer = 0 To 1
                DataColumns.Add(New TableDataColumn With {.Name = "Column " & (i + 1), .PercentWidth = 50, .Index = i, .Identifier = Guid.NewGuid.ToString})
                DataRows.Add(New TableDataRow With {.Name = "Row " & (i + 1), .Height = 30, .Index = i, .Identifier = Guid.NewGuid.ToString})
            Next
            DataCells = NewCells(DataCells)
        End If
        EnsureIdentifiers()
    End Sub

    ''' <summary>
    ''' Fills blank identifiers, which NewCells uses to carry text over an edit: columns and rows get
    ''' new ones, and cells take those of their place.
    ''' </summary>
    Private Sub EnsureIdentifiers()
        For Each column As TableDataColumn In DataColumns
            If column.Identifier.Trim = String.Empty Then column.Identifier = Guid.NewGuid.ToString
        Next
        For Each row As TableDataRow In DataRows
            If row.Identifier.Trim = String.Empty Then row.Identifier = Guid.NewGuid.ToString
        Next
        For Each cell As TableDataCell In DataCells
            If cell.RowIdentifier.Trim = String.Empty AndAlso cell.RowIndex < DataRows.Count Then cell.RowIdentifier = DataRows(cell.RowIndex).Identifier
            If cell.ColumnIdentifier.Trim = String.Empty AndAlso cell.ColumnIndex < DataColumns.Count Then cell.ColumnIdentifier = DataColumns(cell.ColumnIndex).Identifier
        Next
    End Sub

    ''' <summary>
    ''' The cells for the current rows and columns, in row-major order with one cell per title row.
    ''' Text comes from the old cell with the same row and column identifiers; colour and alignment
    ''' come from the row unless the column overrides it (a white row colour counts as none).
    ''' </summary>
    Private Function NewCells(oldCells As TCollection(Of TableDataCell)) As TCollection(Of TableDataCell)
        Dim cells As New TCollection(Of TableDataCell)
        For r As Integer = 0 To DataRows.Count - 1
            Dim row As TableDataRow = DataRows(r)
            For c As Integer = 0 To DataColumns.Count - 1
                Dim column As TableDataColumn = DataColumns(c)
                Dim cell As New TableDataCell With {.Index = cells.Count, .RowIndex = r, .ColumnIndex = c, .Height = row.Height,
                    .RowIdentifier = row.Identifier, .ColumnIdentifier = column.Identifier, .IsTitleRowCell = row.IsTitleRow,
                    .IsAnswer = column.IsAnswerColumn AndAlso Not row.IsTitleRow}
                Dim rowHasColor As Boolean = row.BackgroundColor.ToArgb <> Color.White.ToArgb
                Dim columnWins As Boolean = column.OverrideRowSettings AndAlso column.BackgroundColor.ToArgb <> Color.White.ToArgb
                cell.BackgroundColor = If(rowHasColor AndAlso Not columnWins, row.BackgroundColor, column.BackgroundColor)
                cell.TextAlignment = If(column.OverrideRowSettings, column.TextAlignment, row.TextAlignment)
                Dim oldCell As TableDataCell = oldCells.FirstOrDefault(Function(o) o.RowIdentifier = cell.RowIdentifier AndAlso o.ColumnIdentifier = cell.ColumnIdentifier)
                If oldCell IsNot Nothing Then
                    cell.Text = oldCell.Text
                    cell.Rtf = oldCell.Rtf
                End If
                cells.Add(cell)
                If row.IsTitleRow Then Exit For
            Next
        Next
        Return cells
    End Function

    ''' <summary>
    ''' Rebuilds the on-screen table from DataColumns, DataRows and DataCells. Every column but the
    ''' last gets its share of the width; the last, a percent column, takes the rest.
    ''' </summary>
    Private Sub BuildTable()
        Dim table As MyTableLayoutPanel = TableLayoutPanelTable
        table.SuspendLayout()
        For Each cell As MyTableCell In ArrayTableCells
            RemoveHandler cell.TextBox1.GotFocus, AddressOf RichTextBoxGotFocus
            RemoveTextBoxFromRapidSpell(cell.TextBox1)
            table.Controls.Remove(cell)
            cell.Dispose()
        Next
        ArrayTableCells.Clear()

        table.ColumnStyles.Clear()
        table.RowStyles.Clear()
        table.ColumnCount = DataColumns.Count
        table.RowCount = DataRows.Count
        For i As Integer = 0 To DataColumns.Count - 1
            table.ColumnStyles.Add(If(i = DataColumns.Count - 1, New ColumnStyle(SizeType.Percent, 100), New ColumnStyle(SizeType.Absolute, 0)))
        Next
        For Each row As TableDataRow In DataRows
            ' The scaled 5 pixels are the margin CaptureRowData takes off again.
            table.RowStyles.Add(New RowStyle(SizeType.Absolute, ScalingUtilities.ScaleInterfaceValue(row.Height) + ScalingUtilities.ScaleInterfaceValue(5)))
        Next

        For r As Integer = 0 To DataRows.Count - 1
            For c As Integer = 0 To DataColumns.Count - 1
                Dim cell As New MyTableCell
                cell.Dock = DockStyle.Fill
                cell.TabIndex = ArrayTableCells.Count
                cell.TextBox1.Font = CType(TextFont.Clone, Font)
                cell.TextBox1.ForeColor = TextColor
                ' Tag: the place in GetAllTextBoxes, after the question box. TabIndex tells the
                ' boxes apart in RichTextBoxGotFocus.
                cell.TextBox1.Tag = ArrayTableCells.Count + 1
                cell.TextBox1.TabIndex = 100 + ArrayTableCells.Count
                AddHandler cell.TextBox1.GotFocus, AddressOf RichTextBoxGotFocus
                ArrayTableCells.Add(cell)
                table.Controls.Add(cell, c, r)
                If DataRows(r).IsTitleRow Then
                    table.SetColumnSpan(cell, DataColumns.Count)
                    Exit For
                End If
            Next
        Next
        ApplyCellData()
        For Each cell As MyTableCell In ArrayTableCells
            AddTextBoxToRapidSpell(cell.TextBox1)
        Next
        table.ResumeLayout()
        table.UpdateTableAfterEdit(DataColumns.Select(Function(column) column.PercentWidth).ToList)
    End Sub

    ''' <summary>
    ''' Shows each data cell in the on-screen cell at the same place.
    ''' </summary>
    Private Sub ApplyCellData()
        For i As Integer = 0 To Math.Min(ArrayTableCells.Count, DataCells.Count) - 1
            Dim cell As MyTableCell = ArrayTableCells(i)
            cell.CellIndex = i
            cell.RowIndex = DataCells(i).RowIndex
            UQuestionItemRows.LoadText(cell.TextBox1, DataCells(i).Rtf, DataCells(i).Text)
            cell.TextBox1.SelectAll()
            cell.TextBox1.SelectionAlignment = StringUtilities.GetSystemTextAlignmentFromEnumeration(DataCells(i).TextAlignment)
            cell.TextBox1.SelectionLength = 0
            cell.TextBox1.BackColor = DataCells(i).BackgroundColor
            cell.TextBox1.IsAnswer = DataCells(i).IsAnswer
            cell.TextBox1.DrawTextBoxBorder()
        Next
    End Sub

    Public Sub CaptureCellData()
        For i As Integer = 0 To Math.Min(ArrayTableCells.Count, DataCells.Count) - 1
            Dim box As MyAytRichTextBox = ArrayTableCells(i).TextBox1
            DataCells(i).TextAlignment = StringUtilities.GetTableAlignmentEnumerationFromSystemAlignment(box.SelectionAlignment)
            DataCells(i).Text = box.Text
            DataCells(i).Rtf = box.Rtf
            DataCells(i).IsAnswer = box.IsAnswer
        Next
    End Sub

    ''' <summary>
    ''' Stores each column's width as a percent of the table; the last column gets what the others
    ''' leave of 100.
    ''' </summary>
    Public Sub CaptureColumnData()
        Dim styles As TableLayoutColumnStyleCollection = TableLayoutPanelTable.ColumnStyles
        For i As Integer = 0 To Math.Min(styles.Count, DataColumns.Count) - 1
            If i = DataColumns.Count - 1 Then
                DataColumns(i).PercentWidth = 100 - DataColumns.Take(i).Sum(Function(column) column.PercentWidth)
            ElseIf styles(i).SizeType = SizeType.Absolute Then
                DataColumns(i).PercentWidth = CInt(styles(i).Width / TableLayoutPanelTable.Width * 100)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Stores each row's height without the 5 pixel margin, counter-scaled, so 35 pixels at 100%
    ''' store 30.
    ''' </summary>
    Public Sub CaptureRowData()
        Dim styles As TableLayoutRowStyleCollection = TableLayoutPanelTable.RowStyles
        For i As Integer = 0 To Math.Min(styles.Count, DataRows.Count) - 1
            DataRows(i).Height = ScalingUtilities.CounterScaleInterfaceValue(CInt(styles(i).Height) - ScalingUtilities.ScaleInterfaceValue(5))
        Next
    End Sub

    ''' <summary>
    ''' The dialog works on copies, so Cancel leaves the table as it was. On OK the cells are rebuilt
    ''' for the edited columns and rows, keeping the text of cells that still exist.
    ''' </summary>
    Private Sub ButtonEditTable_Click(sender As Object, e As EventArgs) Handles ButtonEditTable.Click
        Using dialog As New FormTableEdit(True)
            CaptureCellData()
            CaptureColumnData()
            CaptureRowData()
            dialog.Columns = CType(DataColumns.Clone, TCollection(Of TableDataColumn))
            dialog.Rows = CType(DataRows.Clone, TCollection(Of TableDataRow))
            If dialog.ShowDialog() = DialogResult.OK Then
                TableLayoutPanelTable.BlockResizeEvent = True
                DataColumns = CType(dialog.Columns.Clone, TCollection(Of TableDataColumn))
                DataRows = CType(dialog.Rows.Clone, TCollection(Of TableDataRow))
                DataCells = NewCells(DataCells)
                BuildTable()
                TableLayoutPanelTable.BlockResizeEvent = False
                EventItemChanged()
            End If
        End Using
    End Sub

    Private Sub MyRadButtonAutoSizeCols_Click(sender As Object, e As EventArgs) Handles MyRadButtonAutoSizeCols.Click
        TableLayoutPanelTable.AutoSizeColumns()
        EventItemChanged()
    End Sub

    ''' <summary>
    ''' Sizes each row to its tallest cell text plus a bottom margin of 20; a row with almost no text
    ''' gets 30.
    ''' </summary>
    Private Sub MyRadButtonAutoSizeRows_Click(sender As Object, e As EventArgs) Handles MyRadButtonAutoSizeRows.Click
        MyRichTextBox.ScrollBars = RichTextBoxScrollBars.None
        MyRichTextBox.ShowSelectionMargin = False
        MyRichTextBox.WordWrap = True
        For r As Integer = 0 To DataRows.Count - 1
            Dim tallest As Integer = 0
            For Each cell As MyTableCell In ArrayTableCells.Where(Function(tableCell) tableCell.RowIndex = r)
                ' Assigning the RTF raises ContentsResized, which measures the text at the cell's width.
                m_myRichTextBoxHeight = 0
                MyRichTextBox.Width = cell.TextBox1.ClientSize.Width
                MyRichTextBox.Rtf = cell.TextBox1.Rtf
                tallest = Math.Max(tallest, m_myRichTextBoxHeight)
            Next
            Dim height As Integer = ScalingUtilities.CounterScaleInterfaceValue(tallest)
            DataRows(r).Height = If(height < 10, 30, height + 20)
            TableLayoutPanelTable.RowStyles(r) = New RowStyle(SizeType.Absolute, ScalingUtilities.ScaleInterfaceValue(DataRows(r).Height) + ScalingUtilities.ScaleInterfaceValue(5))
        Next
        TableLayoutPanelTable.UpdateTable()
        EventItemChanged()
    End Sub

    Private Sub MyRichTextBox_ContentsResized(sender As Object, e As ContentsResizedEventArgs) Handles MyRichTextBox.ContentsResized
        m_myRichTextBoxHeight = ScalingUtilities.CounterScaleDrawingValue(e.NewRectangle.Height)
    End Sub

    Private Sub TableLayoutPanelTable_SizeChanged(sender As Object, e As EventArgs) Handles TableLayoutPanelTable.SizeChanged
        If TableLayoutPanelTable.BlockResizeEvent Then Exit Sub
        EventItemChanged()
    End Sub

    Private Sub TableResized(sender As Object, e As EventArgs)
        EventItemChanged()
    End Sub

    ''' <summary>
    ''' The question box, then the cells in cell order: the order of ItemTableQuestion.GetAllTextStrings.
    ''' </summary>
    Friend Overrides Function GetAllTextBoxes() As TCollection(Of MyAytRichTextBox)
        Dim boxes As New TCollection(Of MyAytRichTextBox)
        boxes.Add(TextQuestion)
        For Each cell As MyTableCell In ArrayTableCells
            boxes.Add(cell.TextBox1)
        Next
        Return boxes
    End Function

End Class
