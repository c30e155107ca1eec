''' <summary>
''' Builds a table question from a table item: the column widths come from percentages of the inner
''' column width, the cells are filled with wrapped rich text, and each row's height is settled from
''' its tallest cell and the layout settings. The constructor fills the column, row and cell
''' collections in that order, because cells read their widths and heights from the columns and
''' rows. It then sums the row heights into the table height, which it stores on every column and
''' adds to the item's height. SetLocation places the question, then runs two passes from the same
''' starting point: SetTextLocation places the cells, and SetLinesLocation draws the bottom and
''' right table lines.
''' </summary>
Public Class DocumentTableQuestion
    Inherits DocumentItem

    ''' <summary>
    ''' Gap below the table, added both to Height and to the Y position after placement, so that the
    ''' measured height and the placed height agree.
    ''' </summary>
    Private m_bottomPadding As Decimal = ScalingUtilities.ScaleDrawingValue(1)
    Private m_tableLineColor As Color = Color.DimGray

    ''' <summary>
    ''' Cells refer to these columns and rows by ColumnIndex and RowIndex, so indexes from the data
    ''' item must fall inside these collections.
    ''' </summary>
    Private m_columns As New MyCollections.TCollection(Of DocTableColumn)
    Private m_rows As New MyCollections.TCollection(Of DocTableRow)
    Private m_cells As New MyCollections.TCollection(Of DocTableCell)

    Private m_allowNumbering As Boolean

    ''' <summary>
    ''' Sum of the final row heights, without the question text or bottom padding; SetLocation uses
    ''' it to move the table alone to a new column.
    ''' </summary>
    Private m_tableHeight As Integer

    Public Sub New(ByVal objDataItem As TestItem, ByVal properties As DocumentProperties, ByVal columnWidth As Decimal, ByVal columnHeight As Decimal, ByVal numberingSpacing As Decimal)

        MyBase.New()

        MyType = "Table Question"
        IsQuestion = True

        Me.NumberingSpacing = numberingSpacing


        ' An implicit narrowing conversion, so any item other than an ItemTableQuestion throws an
        ' InvalidCastException here.
        Dim dataItem As ItemTableQuestion = objDataItem

        Me.SetupNewQuestion(dataItem, properties, columnWidth, columnHeight)

        m_allowNumbering = properties.MyQuestionItems.TQAllowNumbering

        m_tableLineColor = properties.MyQuestionItems.TQTableLineColor

        m_columns.Clear()
        Dim ncount As Integer

        For index As Integer = 0 To dataItem.Columns.Count - 1

            Dim newColumn As New DocTableColumn

            newColumn.Height = ScalingUtilities.ScaleDrawingValue(dataItem.Columns(index).Height)
            ' For example, 25 percent of an inner width of 400 gives a column 100 wide; ncount
            ' sums these to give the full table width.
            newColumn.Width = (dataItem.Columns(index).PercentWidth / 100) * Me.InnerColumnWidth

            ncount += newColumn.Width

            m_columns.Add(newColumn)

        Next

        m_rows.Clear()

        For index As Integer = 0 To dataItem.Rows.Count - 1

            Dim newRow As New DocTableRow

            newRow.Height = ScalingUtilities.ScaleDrawingValue(dataItem.Rows(index).Height)
            ' Every row spans the summed column width, which SetLinesLocation uses as the
            ' horizontal extent of the table.
            newRow.Width = ncount

            m_rows.Add(newRow)

        Next

        Dim numberingText As String = String.Empty
        Dim numWidth As Decimal

        If m_allowNumbering Then

            ' The total cell count serves as the sample number, so the indent is sized for a label
            ' with that many digits plus a period.
            numberingText = dataItem.Cells.Count
            numWidth = StringUtilities.GetNonBufferedStringWidth(numberingText & "."c, properties.DocumentLayout.ElementNumberingFont)

        End If

        Dim lines As New RichTextLineCollection

        m_cells.Clear()

        For index As Integer = 0 To dataItem.Cells.Count - 1

            Dim newCell As New DocTableCell

            newCell.IsAnswer = dataItem.Cells(index).IsAnswer

            If newCell.IsAnswer Then

                newCell.AllowNumbering = Me.m_allowNumbering
                newCell.AnswerNumber = dataItem.Cells(index).AnswerNumber
                newCell.AnswerNumberFont = properties.DocumentLayout.ElementNumberingFont.Clone
                newCell.AnswerNumberColor = properties.DocumentLayout.ElementNumberingColor

                newCell.AnswerNumberStyled = StringUtilities.GetElementLetteringFromNumber(newCell.AnswerNumber, properties.DocumentLayout.ElementNumberingStyle, properties.DocumentLayout.ElementNumberingFormat)

                ' With numbering off, numWidth stays 0, so answer cells are indented only by the
                ' scaled gap of 4.
                newCell.AnswerIndent = numWidth + ScalingUtilities.ScaleDrawingValue(4)

            End If

            newCell.Padding = ScalingUtilities.ScaleDrawingValue(properties.MyQuestionItems.TQPadding)
            newCell.TableLineColor = properties.MyQuestionItems.TQTableLineColor

            newCell.BackgroundColor = dataItem.Cells(index).BackgroundColor

            newCell.ColumnIndex = dataItem.Cells(index).ColumnIndex
            newCell.RowIndex = dataItem.Cells(index).RowIndex

            If dataItem.Cells(index).IsTitleRowCell Then

                ' A title row cell spans the whole table instead of taking the width of one
                ' column.
                newCell.Width = ncount

            Else

                newCell.Width = m_columns(newCell.ColumnIndex).Width

            End If

            newCell.Height = m_rows(newCell.RowIndex).Height

            ' Text wraps to the cell width minus the answer indent and padding on both sides; for
            ' example, 100 - 14 - 2*3 gives 80.
            lines = RichTextLineCreation.CreateRichTextLines(dataItem.Cells(index).Rtf, dataItem.Cells(index).Text, newCell.Width - newCell.AnswerIndent - (newCell.Padding * 2), dataItem.Cells(index).IsAnswer, False, 0, 0, 0, properties.DocumentLayout.KeyTextColor, False, properties.DocumentLayout.AnswerLineColor, False, properties.DocumentLayout.HiddenTextColor, IsEvaluationItem, String.Empty, properties.DocumentLayout.AllowTrailingLineReturns)
            newCell.TextHeight = lines.Height
            newCell.LoadRichTextLines(lines)

            m_cells.Add(newCell)

        Next

        Dim tableOutly As Integer

        Dim cellheight As Integer
        Dim tableHeight As Integer

        Dim pad As Integer = ScalingUtilities.ScaleDrawingValue(properties.MyQuestionItems.TQPadding)
        Dim padding As Integer = pad * 2

        ' Each row takes the tallest wrapped text plus top and bottom padding among its cells; for
        ' example, texts 30 and 50 high with pad 3 give 56.
        For rindex As Integer = 0 To m_rows.Count - 1

            cellheight = 0

            For cindex As Integer = 0 To m_cells.Count - 1

                If m_cells(cindex).RowIndex = rindex Then

                    If m_cells(cindex).TextHeight + padding > cellheight Then

                        cellheight = m_cells(cindex).TextHeight + padding

                    End If

                End If

            Next

            For cindex As Integer = 0 To m_cells.Count - 1

                If m_cells(cindex).RowIndex = rindex Then

                    ' Auto-sized rows use the content height exactly; fixed rows keep their set
                    ' height and grow only when the content needs more.
                    If properties.MyQuestionItems.TQAutoSizeRows Then

                        m_cells(cindex).Height = cellheight

                    Else

                        If cellheight > m_rows(rindex).Height Then

                            m_cells(cindex).Height = cellheight

                        Else

                            m_cells(cindex).Height = m_rows(rindex).Height

                        End If

                    End If

                    ' Takes the height of the last cell in this row; the value is not reset per
                    ' row, so a row with no cells adds the previous row's value again.
                    tableOutly = m_cells(cindex).Height

                End If

            Next

            tableHeight += tableOutly

        Next

        For cindex As Integer = 0 To m_columns.Count - 1

            ' Every column gets the whole table height, which SetLinesLocation reads as the offset
            ' of the bottom edge.
            m_columns(cindex).Height = tableHeight

        Next

        m_tableHeight = tableHeight
        ' Adds to the height that SetupNewQuestion already set, rather than replacing it.
        Me.Height += tableHeight
        Me.Height += m_bottomPadding

    End Sub

    Friend Overrides Function SetLocation(ByVal column As PageColumn, ByVal newColumnDelegate As DelegateNewDocumentColumn, ByVal previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn

        If Me.KeepTogether Then

            ' With KeepTogether set, the question text and the table must fit together, or both
            ' move to a new column first.
            If Me.Height > column.SpaceRemaining Then

                column = GetNewColumn(column, newColumnDelegate, False)

            End If

        End If

        column = MyBase.SetLocation(column, newColumnDelegate, previousColumnDelegate)

        ' After the question text is placed, the table alone is checked against the space left in
        ' the column.
        If m_tableHeight > column.SpaceRemaining Then column = GetNewColumn(column, newColumnDelegate, False)

        Dim cX As Decimal = column.CurrentXPosition
        Dim cY As Decimal = column.CurrentYPosition

        SetTextLocation(column)

        ' The Y reached after the cells is saved, because the lines pass must start from the top
        ' of the table again.
        Dim finalY As Decimal = column.CurrentYPosition

        column.CurrentXPosition = cX
        column.CurrentYPosition = cY

        SetLinesLocation(column)

        ' The column is left below the table plus the bottom gap, with X back at the table's
        ' starting X.
        column.CurrentYPosition = finalY

        column.CurrentYPosition += m_bottomPadding

        column.CurrentXPosition = cX

        Return column

    End Function

    Private Function SetTextLocation(ByVal pgColumn As PageColumn) As PageColumn

        Dim xStart As Decimal = pgColumn.CurrentXPosition
        Dim height As Decimal
        Dim lastRow As Integer

        For index As Integer = 0 To m_cells.Count - 1

            ' Cells must be ordered by row. A change of RowIndex moves Y down by the height of the
            ' previous cell and returns X to the left edge; lastRow starts at 0, so the first row
            ' starts without a move.
            If Not m_cells(index).RowIndex = lastRow Then

                pgColumn.CurrentYPosition += height
                pgColumn.CurrentXPosition = xStart

                lastRow = m_cells(index).RowIndex

            End If

            m_cells(index).SetLocation(pgColumn)

            pgColumn.CurrentXPosition += m_cells(index).Width

            If index = m_cells.Count - 1 Then

                ' After the last cell, Y moves past its height, so with rows 56 and 40 high Y ends
                ' 96 below the start.
                pgColumn.CurrentYPosition += m_cells(index).Height

            End If

            height = m_cells(index).Height

        Next

        Return pgColumn

    End Function

    Private Function SetLinesLocation(ByVal column As PageColumn) As PageColumn

        ' Both collections are indexed at 0 below, so an empty table draws nothing.
        If m_rows.Count = 0 OrElse m_columns.Count = 0 Then

            Return column

        End If

        Dim xStart As Decimal = column.CurrentXPosition
        Dim yStart As Decimal = column.CurrentYPosition

        Dim line As New MyLine

        line.Color = m_tableLineColor

        line.X1 = xStart
        line.X2 = xStart + m_rows(0).Width

        ' A horizontal line along the bottom edge of the table, spanning the row width.
        line.Y1 = yStart + m_columns(0).Height
        line.Y2 = yStart + m_columns(0).Height

        column.Particles.Add(line)

        line = New MyLine

        line.Color = m_tableLineColor

        ' A vertical line down the right edge, from the top of the table to its bottom.
        line.X1 = xStart + m_rows(0).Width
        line.X2 = xStart + m_rows(0).Width

        line.Y1 = yStart
        line.Y2 = yStart + m_columns(0).Height

        column.Particles.Add(line)

        Return column

    End Function

End Class
