''' <summary>
''' Builds a table question from an ItemTableQuestion. The constructor turns percent column widths
''' and row heights into scaled sizes, wraps each cell's rich text to its cell width, and then sets
''' every cell in a row to a shared height, so the table height is known before layout. SetLocation
''' places the question text through the base class and moves to a new column if the table does not
''' fit. It then lays out the cells row by row and draws the right and bottom table lines from the
''' same top-left point. The table height is shared through m_tableHeight and the column heights,
''' which only the constructor's row pass sets.
''' </summary>
Public Class SolutionTableQuestion
    Inherits SolutionItem

    ''' <summary>
    ''' Scaled gap that is added both to the item height in the constructor and to the Y position
    ''' after the table in SetLocation, so the space reserved matches the space used.
    ''' </summary>
    Private m_bottomPadding As Decimal = ScalingUtilities.ScaleDrawingValue(1)
    Private m_tableLineColor As Color = Color.DimGray
    ''' <summary>
    ''' Column widths come from the data item's percentages. After the constructor, every column's
    ''' Height holds the whole table height, and SetLinesLocation reads it as the table's bottom.
    ''' </summary>
    Private m_columns As New RalleFen.MyCollections.TCollection(Of SolutionTableColumn)
    Private m_rows As New RalleFen.MyCollections.TCollection(Of SolutionTableRow)
    ''' <summary>
    ''' Cells are kept in the data item's order. SetTextLocation needs the cells of each row to be
    ''' adjacent, with rows in ascending order.
    ''' </summary>
    Private m_cells As New RalleFen.MyCollections.TCollection(Of SolutionTableCell)
    Private m_allowNumbering As Boolean

    ''' <summary>
    ''' Sum of the final row heights. SetLocation checks it against the space left in the column
    ''' before placing the table.
    ''' </summary>
    Private m_tableHeight As Integer

    Public Sub New(ByVal objDataItem As TestItem, ByVal properties As SolutionProperties, ByVal columnWidth As Decimal, ByVal columnHeight As Decimal, numberingSpacing As Decimal)
        MyBase.New()
        MyType = "Table Question"
        IsQuestion = True
        Me.NumberingSpacing = numberingSpacing

        Dim datItem As ItemTableQuestion
        datItem = DirectCast(objDataItem, ItemTableQuestion)

        'create the base question
        SetupNewQuestion(datItem, properties, columnWidth, columnHeight)
        m_allowNumbering = properties.MyQuestionItems.TQAllowNumbering
        m_tableLineColor = properties.MyQuestionItems.TQTableLineColor

        'create the columns
        m_columns.Clear()
        Dim intTotalColWidth As Integer
        Dim intColWidth As Integer

        For intCol As Integer = 0 To datItem.Columns.Count - 1
            Dim objCol As New SolutionTableColumn
            objCol.Height = ScalingUtilities.ScaleDrawingValue(datItem.Columns(intCol).Height)
            ' Each width is rounded separately by CInt, so 30% of an inner width of 500 gives 150.
            ' The total below adds up the rounded values and can differ slightly from the inner
            ' width.
            intColWidth = CInt((datItem.Columns(intCol).PercentWidth / 100) * InnerColumnWidth)
            objCol.Width = intColWidth
            intTotalColWidth = intTotalColWidth + intColWidth
            m_columns.Add(objCol)
        Next

        'create the rows
        Dim objRow As SolutionTableRow
        m_rows.Clear()
        For intRow As Integer = 0 To datItem.Rows.Count - 1
            objRow = New SolutionTableRow
            objRow.Height = ScalingUtilities.ScaleDrawingValue(datItem.Rows(intRow).Height)
            ' Every row spans the summed column width, and SetLinesLocation uses that width for
            ' the horizontal extent of its lines.
            objRow.Width = intTotalColWidth
            m_rows.Add(objRow)
        Next

        Dim strNumber As String = String.Empty
        Dim intIndent As Decimal
        If m_allowNumbering Then
            ' The cell count, as text, is measured as the widest number; with 12 cells the indent
            ' is the width of "12." in the numbering font. Without numbering the indent stays 0.
            strNumber = datItem.Cells.Count
            intIndent = StringUtilities.GetNonBufferedStringWidth(strNumber & ".", properties.SolutionLayout.ElementNumberingFont)
        End If


        'create the cells
        Dim defaultRichTextLines As New RichTextLineCollection
        m_cells.Clear()

        For controlVar As Integer = 0 To datItem.Cells.Count - 1
            Dim objCell As New SolutionTableCell

            objCell.IsAnswer = datItem.Cells(controlVar).IsAnswer

            If objCell.IsAnswer Then
                objCell.AllowNumbering = m_allowNumbering
                objCell.AnswerNumber = datItem.Cells(controlVar).AnswerNumber
                objCell.AnswerNumberFont = CType(properties.SolutionLayout.ElementNumberingFont.Clone, Font)
                objCell.AnswerNumberColor = properties.SolutionLayout.ElementNumberingColor
                objCell.AnswerNumberStyled = StringUtilities.GetElementLetteringFromNumber(objCell.AnswerNumber, properties.SolutionLayout.ElementNumberingStyle, properties.SolutionLayout.ElementNumberingFormat)
                ' Only answer cells get this indent, which is the number width plus 4 scaled
                ' units. It is subtracted from the text wrap width below.
                objCell.AnswerIndent = intIndent + ScalingUtilities.ScaleDrawingValue(4)
            End If

            objCell.Padding = ScalingUtilities.ScaleDrawingValue(properties.MyQuestionItems.TQPadding)
            objCell.TableLineColor = properties.MyQuestionItems.TQTableLineColor
            objCell.BackgroundColor = datItem.Cells(controlVar).BackgroundColor
            objCell.ColumnIndex = datItem.Cells(controlVar).ColumnIndex
            objCell.RowIndex = datItem.Cells(controlVar).RowIndex
            '		Handles column spanning of title cells
            If datItem.Cells(controlVar).IsTitleRowCell = True Then
                ' Title-row cells span all columns, so they take the total width, and their
                ' ColumnIndex plays no part in sizing.
                objCell.Width = intTotalColWidth
            Else
                ' ColumnIndex and RowIndex must be valid indexes into the column and row lists
                ' built above, or these lookups fail.
                objCell.Width = m_columns(objCell.ColumnIndex).Width
            End If

            objCell.Height = m_rows(objCell.RowIndex).Height

            ' Text wraps to the cell width minus the answer indent and the padding on both sides.
            ' For example, width 150, indent 20 and padding 4 leave 122.
            defaultRichTextLines = RichTextLineCreation.CreateRichTextLines(datItem.Cells(controlVar).Rtf,
                                                                        datItem.Cells(controlVar).Text,
                                                                        objCell.Width - objCell.AnswerIndent - objCell.Padding * 2,
                                                                        datItem.Cells(controlVar).IsAnswer,
                                                                        False,
                                                                        0,
                                                                        0,
                                                                        0,
                                                                        properties.SolutionLayout.KeyTextColor,
                                                                        False,
                                                                        properties.SolutionLayout.AnswerLineColor,
                                                                        True,
                                                                        properties.SolutionLayout.HiddenTextColor,
                                                                        IsEvaluationItem,
                                                                        properties.HiddenTextLeader, properties.SolutionLayout.AllowTrailingLineReturns)

            ' The measured text height drives the row sizing pass below.
            objCell.TextHeight = CInt(defaultRichTextLines.Height)
            objCell.LoadRichTextLines(defaultRichTextLines)
            m_cells.Add(objCell)
        Next

        'now we need to adjust the row heights

        'find the max height of each row
        Dim intMaxHeight As Integer
        Dim intTotalTableHeight As Integer
        Dim intRowHeight As Integer
        Dim intPadding As Integer
        Dim intCellPadding As Integer

        intPadding = ScalingUtilities.ScaleDrawingValue(properties.MyQuestionItems.TQPadding)

        ' The scaled padding counts twice, once above and once below the text, when text height
        ' becomes a minimum cell height.
        intCellPadding = (intPadding * 2)

        For controlVar As Integer = 0 To m_rows.Count - 1
            ' Reset for each row. A row whose tallest text is 40 high, with padding 4, needs 48.
            intMaxHeight = 0

            'determine the minimum row size based on the text
            For countVar As Integer = 0 To m_cells.Count - 1
                If m_cells(countVar).RowIndex = (controlVar) Then
                    If ((m_cells(countVar).TextHeight + intCellPadding) > intMaxHeight) Then
                        intMaxHeight = (m_cells(countVar).TextHeight) + intCellPadding
                    End If
                End If
            Next

            'set the heights of all the cells in the row to the highest height
            For controlVar2 As Integer = 0 To m_cells.Count - 1

                If m_cells(controlVar2).RowIndex = (controlVar) Then
                    'set the cell's height
                    If properties.MyQuestionItems.TQAutoSizeRows Then
                        m_cells(controlVar2).Height = intMaxHeight
                    Else
                        If intMaxHeight > m_rows(controlVar).Height Then
                            m_cells(controlVar2).Height = intMaxHeight
                        Else
                            m_cells(controlVar2).Height = (m_rows(controlVar).Height)
                        End If
                    End If
                    ' Every cell of the row gets the same height, so this value is the row's
                    ' height. The heights stored in m_rows are left unchanged.
                    intRowHeight = m_cells(controlVar2).Height

                End If
            Next
            intTotalTableHeight = (intTotalTableHeight + intRowHeight)

        Next

        'set the height of all the column dividers

        For controlVar As Integer = 0 To m_columns.Count - 1
            ' Each column's height becomes the full table height, which SetLinesLocation reads as
            ' the bottom edge.
            m_columns(controlVar).Height = intTotalTableHeight
        Next

        m_tableHeight = intTotalTableHeight

        ' Adds the table and the bottom padding to the height already set by the base question
        ' setup.
        MyBase.Height = (MyBase.Height + intTotalTableHeight)
        MyBase.Height = MyBase.Height + m_bottomPadding

    End Sub

    Friend Overrides Function SetLocation(ByVal column As PageColumn, ByVal newColumnDelegate As DelegateNewDocumentColumn, ByVal previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
        ' With KeepTogether, the whole item moves to a new column when its total height does not
        ' fit.
        If Me.KeepTogether Then
            If Me.Height > column.SpaceRemaining Then
                column = GetNewColumn(column, newColumnDelegate, False)
            End If
        End If

        column = MyBase.SetLocation(column, newColumnDelegate, previousColumnDelegate)

        'if there's not enough room for the table on the last column of the page
        'then skip to the next page.
        If m_tableHeight > column.SpaceRemaining Then
            column = GetNewColumn(column, newColumnDelegate, False)
        End If

        ' The table's top-left corner is saved so the lines are drawn from the same origin as the
        ' cells.
        Dim intX As Decimal = column.CurrentXPosition
        Dim intY As Decimal = column.CurrentYPosition

        SetTextLocation(column)

        ' After SetTextLocation, Y sits below the last row. That value is kept, the position is
        ' reset for the lines, and then Y is restored with the bottom padding added.
        Dim intY2 As Decimal = column.CurrentYPosition
        column.CurrentXPosition = intX
        column.CurrentYPosition = intY

        SetLinesLocation(column)

        column.CurrentYPosition = intY2
        column.CurrentYPosition += m_bottomPadding

        column.CurrentXPosition = intX

        column = SetNotesLocation(column, newColumnDelegate)

        Return column
    End Function

    ''' <summary>
    ''' Adds two line particles along the table's bottom edge and right edge, measured from the
    ''' saved top-left corner.
    ''' </summary>
    Private Function SetLinesLocation(ByVal column As PageColumn) As PageColumn

        ' Guards the index 0 lookups below when the table has no rows or no columns.
        If (Me.m_rows.Count = 0) OrElse (Me.m_columns.Count = 0) Then
            Return column
        End If

        Dim myLine As MyLine
        Dim intX As Decimal = column.CurrentXPosition
        Dim intY As Decimal = column.CurrentYPosition

        '   draw the horizontal line below the title
        myLine = New MyLine

        myLine.Color = m_tableLineColor
        myLine.X1 = intX
        myLine.X2 = intX + m_rows(0).Width

        ' m_columns(0).Height holds the full table height, so this line lies at the table's bottom
        ' edge.
        myLine.Y1 = intY + m_columns(0).Height
        myLine.Y2 = intY + m_columns(0).Height

        column.Particles.Add(myLine)

        '   draw the vertical line to right of the title
        myLine = New MyLine
        myLine.Color = m_tableLineColor
        ' Runs down the right edge, at the summed column width, from the table's top to its
        ' bottom.
        myLine.X1 = intX + m_rows(0).Width
        myLine.X2 = intX + m_rows(0).Width

        myLine.Y1 = intY
        myLine.Y2 = intY + m_columns(0).Height

        column.Particles.Add(myLine)
        Return column
    End Function

    ''' <summary>
    ''' Walks the cells in stored order, moving right by each cell's width and returning to the
    ''' saved X whenever RowIndex changes.
    ''' </summary>
    Private Function SetTextLocation(ByVal pgColumn As PageColumn) As PageColumn
        Dim xVal As Decimal = pgColumn.CurrentXPosition

        Dim currentRow As Integer
        Dim currentHeight As Decimal

        For cellPointer As Integer = 0 To m_cells.Count - 1
            ' The Y step uses the previous cell's height, which equals its row height after the
            ' constructor's pass. For rows of 30 and 40, row 1 starts at top+30 and the table ends
            ' at top+70. currentRow starts at 0, so a first cell in row 0 does not move Y.
            If Not (m_cells(cellPointer).RowIndex) = currentRow Then
                pgColumn.CurrentYPosition += currentHeight
                pgColumn.CurrentXPosition = xVal
                currentRow = m_cells(cellPointer).RowIndex
            End If
            '        set the location
            m_cells(cellPointer).SetLocation(pgColumn)

            pgColumn.CurrentXPosition += m_cells(cellPointer).Width

            ' After the last cell, Y moves past the final row so the caller gets the position
            ' below the table.
            If cellPointer = m_cells.Count - 1 Then
                pgColumn.CurrentYPosition += m_cells(cellPointer).Height
            End If
            currentHeight = m_cells(cellPointer).Height
        Next
        Return pgColumn
    End Function
End Class
