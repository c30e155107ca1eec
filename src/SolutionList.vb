' Builds the solution layout for a list question. It sizes the sub-columns and response blanks,
' turns each list item that has text into a lettered SolutionListElement, and totals the item
' height. SetupNewQuestion runs first so that InnerColumnWidth can be read. The sub-column width
' is kept so SetLocation can place the elements row by row in the same width.
Imports ZallaLor.RalleFen.Enumerations

Public Class SolutionList
	Inherits SolutionItem

	Private m_elementsHeight As Decimal
	''' <summary>
	''' Width of one element column. The constructor builds the elements with it, and SetLocation
	''' lays them out with it.
	''' </summary>
	Private m_subColumnWidth As Decimal

	Friend Sub New(objDataItem As TestItem, properties As SolutionProperties, columnWidth As Decimal, columnHeight As Decimal, numberingSpacing As Decimal)
		MyBase.New()

		MyType = "List"
		IsQuestion = True

		Me.NumberingSpacing = numberingSpacing

		NumberOfElementsColumns = properties.MyQuestionItems.LIColumns + 1
		ElementsLayout = properties.MyQuestionItems.LIElementsLayout

		Me.SetupNewQuestion(CType(objDataItem, ItemList), properties, columnWidth, columnHeight)

		Dim elementLetteringWidth = Me.GetElementNumberingWidth(26, properties.SolutionLayout.ElementNumberingStyle, properties.SolutionLayout.ElementNumberingFormat, properties.SolutionLayout.ElementNumberingFont)
		Dim subIndent = ScalingUtilities.ScaleDrawingValue(properties.SolutionLayout.SubIndent)

		' For example, an inner width of 400 with LIColumns 1 gives 2 columns of 200; with
		' lettering 20 and indent 10, the response area is 170.
		m_subColumnWidth = InnerColumnWidth / NumberOfElementsColumns
		Dim responseWidth As Decimal
		responseWidth = m_subColumnWidth - (elementLetteringWidth + subIndent)

		' Get the width of the widest element
		Dim maxWidth As Integer = 0, elementWidth As Integer
		Dim tmpList = DirectCast(objDataItem, ItemList)

		For idx = 0 To tmpList.ListItems.Count - 1
			If tmpList.ListItems(idx).TextRtf <> String.Empty Then
				elementWidth = RichTextUtilities.GetTextWidth(tmpList.ListItems(idx).TextRtf, tmpList.ListItems(idx).TextString)
				If elementWidth > maxWidth Then
					maxWidth = elementWidth
				End If
			End If
		Next

		' Keep MC response blanks at least 1.1 times wider than widest response
		Dim blankWidth As Decimal = responseWidth
		' Unless LIExtendLines is set, the blank shrinks to 1.1 times the widest item when that is
		' narrower: a widest item of 100 gives a blank of 110 instead of 170.
		If Not properties.MyQuestionItems.LIExtendLines Then
			If CInt(maxWidth * 1.1) < responseWidth Then
				blankWidth = CInt(maxWidth * 1.1)
			End If
		End If

		Dim indexPropertiesList As New List(Of ItemIndexProperties)
		Dim indexProperties As ItemIndexProperties = Nothing

		Dim valueCounter As Integer

		' Only items with text are numbered, so lettering skips blanks: items "A", "", "C" get
		' numbers 1 and 2 at source positions 0 and 2.
		For idx = 0 To tmpList.ListItems.Count - 1
			If tmpList.ListItems(idx).TextString <> String.Empty Then
				valueCounter += 1
				indexProperties = New ItemIndexProperties(idx, valueCounter)
				indexPropertiesList.Add(indexProperties)
			End If
		Next

		Dim orderedIndexes As List(Of ItemIndexProperties) = Nothing

		' Column layout passes the entries and the column count to the reordering helper; row
		' layout keeps source order.
		If properties.MyQuestionItems.LIElementsLayout = ElementsLayoutEnumeration.Column Then
			orderedIndexes = Utilities.GetReorderedItemIndexesForColumns(indexPropertiesList, NumberOfElementsColumns)
		Else
			orderedIndexes = indexPropertiesList
		End If

		Dim tempIndex As Integer
		Dim tempValue As Integer
		Dim elementLettering = String.Empty
		Dim solutionListElement As SolutionElement
		For idx = 0 To orderedIndexes.Count - 1
			tempIndex = orderedIndexes(idx).Index
			tempValue = orderedIndexes(idx).Number
			elementLettering = StringUtilities.GetElementLetteringFromNumber(tempValue, properties.SolutionLayout.ElementNumberingStyle, properties.SolutionLayout.ElementNumberingFormat)
			solutionListElement = New SolutionListElement(properties, elementLettering, tmpList.ListItems(tempIndex).TextRtf, tmpList.ListItems(tempIndex).TextString, m_subColumnWidth, elementLetteringWidth, blankWidth, IsEvaluationItem)
			Elements.Add(solutionListElement)
		Next

		m_elementsHeight = GetElementsHeightForLayoutByRow(VerticalElementSpacing, NumberOfElementsColumns)
		Height += m_elementsHeight

		Dim linePadding As Decimal = GetAnswerLinePadding(properties.SolutionLayout.AnswerLinesVisible)

		' Marks numbering height is a floor: with marks 50, height 30 and padding 10, the item
		' becomes 50 and the padding is not added.
		If MarksNumberingHeight > Height + linePadding Then
			Height = MarksNumberingHeight
		Else
			Height += linePadding
		End If

	End Sub

	Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
		column = MyBase.SetLocation(column, newColumnDelegate, previousColumnDelegate)

		' Each step may move to a new column through the delegate, so the returned column must
		' replace the local one before the next step uses it.
		column = Me.LayoutByRow(column, newColumnDelegate, m_subColumnWidth, Nothing)

		column = SetNotesLocation(column, newColumnDelegate)
		column.CurrentYPosition += AnswerLinePadding

		Return column
	End Function

End Class
