' Builds a drawn table from a table design item and places it on a page column as one block. The
' constructor turns percentage widths and scaled heights into column, row and cell sizes. It wraps
' each cell's rich text inside its padded width and grows each row to fit its tallest text. The
' summed row heights give the item height. SetLocation places the cells row by row, then draws the
' bottom and right border lines from the same starting point, and continues below the table with
' the notes.
Imports ZallaLor.RalleFen.MyCollections
Imports ZallaLor.RalleFen.ScalingUtilities

Public Class SolutionTableDesign
	Inherits SolutionItem
	Private m_tableLineColor As Color = Color.DimGray
	Private m_columns As New TCollection(Of SolutionTableColumn)
	Private m_rows As New TCollection(Of SolutionTableRow)
	Private m_cells As New TCollection(Of SolutionTableCell)

	Public Sub New(ByVal objDataItem As TestItem, ByVal properties As SolutionProperties, ByVal columnWidth As Decimal, ByVal columnHeight As Decimal)
		MyType = "Table Design"
		IsQuestion = False

		Dim tableDesignItem As ItemTableDesign = objDataItem
		IsEvaluationItem = tableDesignItem.IsEvaluationItem

		m_tableLineColor = properties.MyDesignItems.TDTableLineColor

		m_columns.Clear()
		' Integer, so each running sum of the Decimal widths is rounded to a whole number; this
		' total becomes the width of rows and title cells.
		Dim totalWidth As Integer
		For i As Integer = 0 To tableDesignItem.Columns.Count - 1
			Dim column As New SolutionTableColumn
			column.Height = ScaleDrawingValue(tableDesignItem.Columns(i).Height)
			' For example, 25 percent of a 480 column gives a column 120 wide.
			column.Width = tableDesignItem.Columns(i).PercentWidth / 100 * columnWidth
			totalWidth += column.Width
			m_columns.Add(column)
		Next

		m_rows.Clear()
		For i As Integer = 0 To tableDesignItem.Rows.Count - 1
			Dim row As New SolutionTableRow
			row.Height = ScaleDrawingValue(tableDesignItem.Rows(i).Height)
			row.Width = totalWidth
			m_rows.Add(row)
		Next

		Dim lines As New RichTextLineCollection
		m_cells.Clear()
		For i As Integer = 0 To tableDesignItem.Cells.Count - 1
			Dim cell As New SolutionTableCell
			cell.IsRightToLeft = MyGlobalVariables.IsRightToLeft
			cell.Padding = ScaleDrawingValue(properties.MyDesignItems.TDPadding)
			cell.TableLineColor = properties.MyDesignItems.TDTableLineColor
			cell.BackgroundColor = tableDesignItem.Cells(i).BackgroundColor
			cell.ColumnIndex = tableDesignItem.Cells(i).ColumnIndex
			cell.RowIndex = tableDesignItem.Cells(i).RowIndex
			' Title row cells span the whole table width instead of one column's width.
			If tableDesignItem.Cells(i).IsTitleRowCell Then
				cell.Width = totalWidth
			Else
				cell.Width = m_columns(cell.ColumnIndex).Width
			End If
			cell.Height = m_rows(cell.RowIndex).Height
			' Text wraps inside the cell width minus padding on both sides; for example, 120 wide
			' with padding 4 leaves 112.
			lines = RichTextLineCreation.CreateRichTextLines(tableDesignItem.Cells(i).Rtf, tableDesignItem.Cells(i).Text, cell.Width - (cell.Padding * 2), tableDesignItem.Cells(i).IsAnswer, False, 0, 0, 0, properties.SolutionLayout.KeyTextColor, False, properties.SolutionLayout.AnswerLineColor, True, properties.SolutionLayout.HiddenTextColor, IsEvaluationItem, properties.HiddenTextLeader, properties.SolutionLayout.AllowTrailingLineReturns)
			cell.TextHeight = lines.Height
			cell.LoadRichTextLines(lines)
			m_cells.Add(cell)
		Next

		Dim padding = ScaleDrawingValue(properties.MyDesignItems.TDPadding)
		Dim paddingXX2 As Integer = padding * 2
		Dim cellHeight As Integer
		Dim tableHeight As Integer
		' Each row takes its tallest cell text plus twice the padding; with TDAutoSizeRows that
		' becomes every cell's height, otherwise the designed row height stays unless the text
		' needs more.
		For i As Integer = 0 To m_rows.Count - 1
			Dim rowHeight As Integer = 0
			For j As Integer = 0 To m_cells.Count - 1
				If m_cells(j).RowIndex = i Then
					If m_cells(j).TextHeight + paddingXX2 > rowHeight Then
						rowHeight = m_cells(j).TextHeight + paddingXX2
					End If
				End If
			Next
			For j As Integer = 0 To m_cells.Count - 1
				If m_cells(j).RowIndex = i Then
					If properties.MyDesignItems.TDAutoSizeRows Then
						m_cells(j).Height = rowHeight
					Else
						If rowHeight > m_rows(i).Height Then
							m_cells(j).Height = rowHeight
						Else
							m_cells(j).Height = m_rows(i).Height
						End If
					End If
					' cellHeight keeps the last matching cell's height, and that one value is
					' added to tableHeight for the row.
					cellHeight = m_cells(j).Height
				End If
			Next
			tableHeight += cellHeight
		Next

		ShowNotes = properties.ShowNotes
		SetupNotes(tableDesignItem.Notes, properties, columnWidth)

		' Every column gets the full table height, which SetLinesLocation reads for the bottom
		' border and the length of the right border.
		For i As Integer = 0 To m_columns.Count - 1
			m_columns(i).Height = tableHeight
		Next

		Me.Height += tableHeight
	End Sub

	Friend Overrides Function SetLocation(ByVal column As PageColumn, ByVal newColumnDelegate As DelegateNewDocumentColumn, ByVal previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
		' The table is never split: if its whole height does not fit, it moves to a new column
		' first.
		If Me.Height > column.SpaceRemaining Then
			column = GetNewColumn(column, newColumnDelegate, False)
		End If

		column.Indent = 0
		column.CurrentXPosition = column.PaddedLeft

		Dim adjustedX = column.CurrentXPosition
		Dim adjustedY = column.CurrentYPosition

		SetTextLocation(column)

		' Cell placement leaves Y at the table bottom; that value is saved, Y goes back to the top
		' for the lines, and then the saved value is restored.
		Dim fingerHeight = column.CurrentYPosition

		column.CurrentXPosition = adjustedX
		column.CurrentYPosition = adjustedY

		SetLinesLocation(column)

		column.CurrentYPosition = fingerHeight
		column.CurrentXPosition = adjustedX

		column = SetNotesLocation(column, newColumnDelegate)

		Return column
	End Function

	Private Function SetTextLocation(ByVal pgColumn As PageColumn) As PageColumn
		Dim adjustedX = pgColumn.CurrentXPosition

		Dim adjustedY As Decimal
		Dim currentRowIndex As Integer
		For i As Integer = 0 To m_cells.Count - 1
			' Cells must be grouped by row in order. Each change of RowIndex moves Y down by the
			' previous cell's height and resets X. For example, rows 30 and 40 high starting at Y
			' 100 begin at 100 and 130, and the last cell ends at 170.
			If Not (m_cells(i).RowIndex = currentRowIndex) Then
				pgColumn.CurrentYPosition += adjustedY
				pgColumn.CurrentXPosition = adjustedX
				currentRowIndex = m_cells(i).RowIndex
			End If

			m_cells(i).SetLocation(pgColumn)

			pgColumn.CurrentXPosition += m_cells(i).Width
			If i = m_cells.Count - 1 Then
				pgColumn.CurrentYPosition += m_cells(i).Height
			End If
			adjustedY = m_cells(i).Height
		Next

		Return pgColumn
	End Function

	Private Function SetLinesLocation(ByVal column As PageColumn) As PageColumn
		' Without rows or columns there is no width or height to draw, so no lines are added.
		If m_rows.Count = 0 OrElse m_columns.Count = 0 Then
			Return column
		End If

		Dim adjustedX = column.CurrentXPosition
		Dim adjustedY = column.CurrentYPosition
		' Only two lines are drawn: one across the table width at its bottom, and one down the
		' right edge from top to bottom.
		Dim line As New MyLine
		line.Color = m_tableLineColor
		line.X1 = adjustedX
		line.X2 = adjustedX + m_rows(0).Width
		line.Y1 = adjustedY + m_columns(0).Height
		line.Y2 = adjustedY + m_columns(0).Height
		column.Particles.Add(line)

		line = New MyLine
		line.Color = m_tableLineColor
		line.X1 = adjustedX + m_rows(0).Width
		line.X2 = adjustedX + m_rows(0).Width
		line.Y1 = adjustedY
		line.Y2 = adjustedY + m_columns(0).Height
		column.Particles.Add(line)

		Return column
	End Function
End Class
