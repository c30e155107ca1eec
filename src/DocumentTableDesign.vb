''' <summary>
''' Builds a table from a table design item. Column widths are percentages of the column width, and
''' each row is equalized to its tallest cell. SetLocation places the cell text and then the bottom
''' and right outer lines.
''' </summary>
Public Class DocumentTableDesign
    Inherits DocumentItem

    ''' <summary>
    ''' Replaced in the constructor by TDTableLineColor.
    ''' </summary>
    Private m_tableLineColor As Color = Color.DimGray
    Private m_columns As New MyCollections.TCollection(Of DocTableColumn)
    Private m_rows As New MyCollections.TCollection(Of DocTableRow)
    Private m_cells As New MyCollections.TCollection(Of DocTableCell)

    '
    '
    '  Constructor
    '
    '

    Public Sub New(objDataItem As TestItem, ByVal properties As DocumentProperties, ByVal columnWidth As Decimal, columnHeight As Decimal)
        MyType = "Table Design"
        IsQuestion = False

        'cast the data item
        Dim itmObject As ItemTableDesign = CType(objDataItem, ItemTableDesign)
        Me.IsEvaluationItem = itmObject.IsEvaluationItem

        'set some properties from the table design section of the properties object
        m_tableLineColor = properties.MyDesignItems.TDTableLineColor


        '
        '
        '  Create Columns
        '      determines the horizontal widths of the columns
        '

        m_columns.Clear()

        ' Sum of the column widths. It is used as every row's width and as the width of title-row
        ' cells.
        Dim tableWidth As Integer

        For index = 0 To itmObject.Columns.Count - 1
            Dim objTableColumn As New DocTableColumn
            ' Overwritten below with the total table height once the rows are sized.
            objTableColumn.Height = ScalingUtilities.ScaleDrawingValue(itmObject.Columns.Item(index).Height)
            ' PercentWidth is a share of the column width: 25 percent of 400 gives 100.
            ' Percentages that sum below 100 give a table narrower than the column.
            objTableColumn.Width = itmObject.Columns.Item(index).PercentWidth / 100 * columnWidth
            tableWidth += objTableColumn.Width
            Me.m_columns.Add(objTableColumn)
        Next


        '
        '
        '  Create Rows
        '     creates the rows; row height is the standard row height; row width is the sum of the column width
        '

        m_rows.Clear()

        For index = 0 To itmObject.Rows.Count - 1
            Dim objTableRow As New DocTableRow
            ' A starting height only. Cells may grow past it, and with TDAutoSizeRows it is
            ' ignored.
            objTableRow.Height = ScalingUtilities.ScaleDrawingValue(itmObject.Rows.Item(index).Height)
            objTableRow.Width = tableWidth
            Me.m_rows.Add(objTableRow)
        Next


        '
        '
        '  Load Cells
        '      1. create a new cell and set its location properties
        '      2. create the cell's text as a collection of text lines
        '      3. assign the text lines to the cell
        '      4. set the text height of the cell as the total height of the text lines
        '      5. add the cells to the m_cells collection
        '

        Dim objRichTextLines As New RichTextLineCollection

        m_cells.Clear()

        For index = 0 To itmObject.Cells.Count - 1
            'create the new table cell and set some properties
            Dim objCell As New DocTableCell
            objCell.Padding = ScalingUtilities.ScaleDrawingValue(properties.MyDesignItems.TDPadding)
            objCell.TableLineColor = properties.MyDesignItems.TDTableLineColor
            objCell.BackgroundColor = itmObject.Cells.Item(index).BackgroundColor
            ' Both indexes must be valid in m_columns and m_rows, which are looked up below.
            objCell.ColumnIndex = itmObject.Cells.Item(index).ColumnIndex
            objCell.RowIndex = itmObject.Cells.Item(index).RowIndex
            'set the width
            If itmObject.Cells.Item(index).IsTitleRowCell Then 'this is a title row cell
                'the cell width is the table width
                objCell.Width = tableWidth
            Else
                ' Title-row cells span the table width, and other cells take their own column's
                ' width. Text is wrapped to the cell width less padding on both sides: 100 wide
                ' with padding 4 leaves 92.
                objCell.Width = Me.m_columns.Item(objCell.ColumnIndex).Width
            End If
            objCell.Height = Me.m_rows.Item(objCell.RowIndex).Height

            'create the cell's text
            objRichTextLines = RichTextLineCreation.CreateRichTextLines(itmObject.Cells.Item(index).Rtf, itmObject.Cells.Item(index).Text,
                                                                        objCell.Width - objCell.Padding * 2, itmObject.Cells.Item(index).IsAnswer,
                                                                        False,
                                                                        0, 0, 0, 'indentAmount, firstLineIndentAmount, indentationLineCount
                                                                        properties.DocumentLayout.KeyTextColor,
                                                                        False,
                                                                        properties.DocumentLayout.AnswerLineColor,
                                                                        False,'headerLine or not
                                                                        properties.DocumentLayout.HiddenTextColor,
                                                                        Me.IsEvaluationItem,
                                                                        String.Empty,
                                                                       properties.DocumentLayout.AllowTrailingLineReturns)


            'set the cell's text height to the total height of the text lines
            objCell.TextHeight = objRichTextLines.Height
            'load the cell with the text lines
            objCell.LoadRichTextLines(objRichTextLines)

            'add the cell to the m_cells collection
            Me.m_cells.Add(objCell)
        Next


        '
        '
        '  Set Inside Cell Sizes
        '      All cells in a row get the same height.
        '      If the table auto-sizes its rows, the height is the tallest required cell height in the row;
        '        otherwise it is the row height or the tallest required cell height, whichever is higher.
        '      The required height of a cell is the total height of its text lines plus twice the cell padding.
        '      Also, calculates the total height of the table with all the inside cell heights equalized.
        '

        Dim decTableCellHeight As Integer
        Dim decTableHeight As Integer

        Dim decCellPadding As Decimal = ScalingUtilities.ScaleDrawingValue(properties.MyDesignItems.TDPadding)

        'determine the padding at the top of the text and at the bottom of the text
        Dim decDoubleCellPadding As Integer = CInt(decCellPadding * 2)

        'get the height of the taller cell in each row and set all the cells in each row to that height
        For a = 0 To Me.m_rows.Count - 1
            'get the tallest required cell height in the current row
            Dim greatestCellHeight As Integer = 0

            ' Cells are matched by RowIndex, so their order in m_cells does not matter here. Each
            ' row scans every cell.
            For b = 0 To Me.m_cells.Count - 1
                If Me.m_cells.Item(b).RowIndex = a Then 'get the greater of the row height and the minimum cell height
                    ' Required height is text height plus twice the padding, rounded by CInt: text
                    ' 37.4 with padding 3 gives 43.
                    If (Me.m_cells.Item(b).TextHeight + decDoubleCellPadding) > greatestCellHeight Then greatestCellHeight = CInt(Me.m_cells.Item(b).TextHeight + decDoubleCellPadding)
                End If
            Next

            'ensure that all the cells in the row have the same height as the tallest one
            For c = 0 To Me.m_cells.Count - 1
                If Me.m_cells.Item(c).RowIndex = a Then
                    'if the table is set up to autosize rows, get the normal height
                    If properties.MyDesignItems.TDAutoSizeRows Then
                        ' Auto-sized rows take exactly the tallest requirement, even when that is
                        ' less than the row height.
                        Me.m_cells.Item(c).Height = greatestCellHeight
                    Else  'if the table is not set up to auto-size rows,...
                        'if the greatest cell's height is greater than the default height, set all cells' heights to the greatest cell's height
                        If greatestCellHeight > m_rows.Item(a).Height Then
                            ' Otherwise the row height is a minimum: cells grow to the tallest
                            ' requirement but never shrink below the row height.
                            Me.m_cells.Item(c).Height = greatestCellHeight
                        Else  'if the row height is greater than the greatest cell height, set all cell's heights to the row height
                            Me.m_cells.Item(c).Height = m_rows.Item(a).Height
                        End If
                    End If

                    'save the most recent height to pass out of the loop
                    decTableCellHeight = Me.m_cells.Item(c).Height
                End If
            Next

            'finally, add the current row's height to the total height of the table
            decTableHeight += decTableCellHeight
        Next

        'make the column heights match
        For c = 0 To Me.m_columns.Count - 1
            'make the column height equal to the table height
            m_columns.Item(c).Height = decTableHeight
        Next

        ' SetLocation compares this Height with the column's remaining space.
        Me.Height += decTableHeight
    End Sub

    '
    '
    '  Set Location
    '      1. if the table will not fit in the space remaining in the column, move to the next column
    '      2. set the column x and y positions to the top left of the current item
    '      3. set location of cell text
    '      4. set location of lines
    '

    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
        'if the table will not fit in the remaining space, move to the next column
        If Me.Height > column.SpaceRemaining Then
            ' The whole table moves at once and is never split across columns. The check is not
            ' repeated in the new column.
            column = Me.GetNewColumn(column, newColumnDelegate, False)
        End If

        '
        '
        '  Set the Column's X and Y Locations; the column indent is reset to 0
        '

        column.Indent = 0
        ' The indent is cleared so the table starts at the padded left edge, whatever indent the
        ' previous item left.
        column.CurrentXPosition = column.PaddedLeft
        Dim decCurrentX As Decimal = column.CurrentXPosition
        ' The top-left corner is kept so the outer lines are drawn from the same origin as the
        ' text.
        Dim decCurrentY As Decimal = column.CurrentYPosition


        '
        '
        '  Set Location of Text
        '

        SetTextLocation(column)
        ' After the text, the position is the bottom of the table. It is restored at the end so
        ' the next item starts below the table.
        Dim decCurrentYOfText As Decimal = column.CurrentYPosition


        '
        '
        '  Set Location of Lines
        '

        column.CurrentXPosition = decCurrentX
        ' SetTextLocation moved the position, so it is reset to the top-left before the lines are
        ' placed.
        column.CurrentYPosition = decCurrentY
        SetLinesLocation(column)


        '
        '
        '  Clean Up
        '

        column.CurrentYPosition = decCurrentYOfText
        column.CurrentXPosition = decCurrentX

        Return column
    End Function

    ''' <summary>
    ''' Cells are placed in collection order. A new row starts whenever RowIndex differs from the
    ''' previous cell's, moving down by that previous cell's height, so cells must be grouped by row
    ''' and in row order. For rows 0, 0, 1 the third cell drops by the second cell's height.
    ''' </summary>
    Private Function SetTextLocation(ByVal pgColumn As PageColumn) As PageColumn
        'record the x position
        Dim decCurrentX As Decimal = pgColumn.CurrentXPosition
        Dim decCellHeight As Decimal
        ' Starts at 0, so the first cell does not move down when it belongs to row 0.
        Dim previousRowIndex As Integer

        ' The last cell adds its own height, leaving the position at the bottom of the table.
        For a = 0 To Me.m_cells.Count - 1
            'if this cell starts a new row,...
            If Me.m_cells.Item(a).RowIndex <> previousRowIndex Then
                'move down one row and back to the left x position
                pgColumn.CurrentYPosition += decCellHeight
                pgColumn.CurrentXPosition = decCurrentX
                previousRowIndex = Me.m_cells.Item(a).RowIndex
            End If

            'set the location of the cell
            Me.m_cells.Item(a).SetLocation(pgColumn)

            'move to the right x position
            pgColumn.CurrentXPosition += Me.m_cells.Item(a).Width

            'if this is the last cell in the table,...
            If a = Me.m_cells.Count - 1 Then
                'move to the next row
                pgColumn.CurrentYPosition += Me.m_cells.Item(a).Height
            End If

            'get the height of the current cell
            decCellHeight = Me.m_cells.Item(a).Height
        Next

        Return pgColumn
    End Function

    ''' <summary>
    ''' Draws only the bottom and right outer edges of the table. With no rows or columns nothing is
    ''' drawn.
    ''' </summary>
    Private Function SetLinesLocation(ByVal column As PageColumn) As PageColumn
        'exit the routine if there are no table rows or columns
        If (m_rows.Count = 0) OrElse (m_columns.Count = 0) Then Return column

        '
        '
        '  Set up the vertical and horizontal "lookup" positions for creating the lines particles
        '

        'set the horizontal and vertical starting locations for the line particles
        Dim decCurrentX As Decimal = column.CurrentXPosition
        Dim decCurrentY As Decimal = column.CurrentYPosition

        '
        '
        '  Create vertical and horizontal lines particles and add to column
        '

        'set the horizontal and vertical dimension of the lines
        Dim intLineHeight As Integer = Me.m_rows.Item(0).Width
        ' This is column 0's height, which the constructor set to the total table height. The
        ' value above is row 0's width, which is the table width.
        Dim intLineWidth As Integer = Me.m_columns(0).Height


        '
        '  Create horizontal line particles and add to column
        '

        'create the line along the bottom of the table
        Dim itmLine As New MyLine

        itmLine.Color = m_tableLineColor
        ' The bottom edge spans the table width at origin Y plus the table height.
        itmLine.X1 = decCurrentX
        itmLine.X2 = decCurrentX + intLineHeight
        itmLine.Y1 = decCurrentY + intLineWidth
        itmLine.Y2 = decCurrentY + intLineWidth

        column.Particles.Add(itmLine)

        '
        '
        '  Create vertical line particles and add to column
        '

        'create the line along the right side of the table
        itmLine = New MyLine

        itmLine.Color = m_tableLineColor
        ' The right edge stands at origin X plus the table width and runs the full table height.
        itmLine.X1 = decCurrentX + intLineHeight
        itmLine.X2 = decCurrentX + intLineHeight
        itmLine.Y1 = decCurrentY
        itmLine.Y2 = decCurrentY + intLineWidth
        column.Particles.Add(itmLine)


        Return column

    End Function

End Class
