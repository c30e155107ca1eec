''' <summary>
''' Lays out a statements question as a grid of lettered statement elements under a row of column
''' headers. The constructor measures the question, builds one header per element column and one
''' element per statement, reorders them when the column layout is chosen, and sums their heights.
''' SetLocation then places the question through the base class and the elements by row, passing the
''' headers only when labels are not in bubbles.
''' </summary>
Public Class SolutionStatements
	Inherits SolutionItem
	Private m_elementsHeight As Decimal
	Private m_subColumnWidth As Decimal
	''' <summary>
	''' Header elements are left out of placement when labels sit in bubbles.
	''' </summary>
	Private m_labelsInBubbles As Boolean

	Private m_headerElements As New SolutionElementsCollection

	Friend Sub New(ByVal objDataItem As TestItem, ByVal properties As SolutionProperties, ByVal columnWidth As Decimal, ByVal columnHeight As Decimal, ByVal itemNumberingSpacing As Decimal)
		MyType = "Statements"
		IsQuestion = True
		NumberingSpacing = itemNumberingSpacing

		' One more column than STColumns; for example, STColumns 2 gives 3 columns, so an inner
		' width of 450 gives sub-columns 150 wide.
		NumberOfElementsColumns = properties.MyQuestionItems.STColumns + 1
		ElementsLayout = properties.MyQuestionItems.STElementsLayout
		m_labelsInBubbles = properties.SolutionLayout.LabelsInBubbles
		Dim item As ItemStatements = objDataItem
		SetupNewQuestion(item, properties, columnWidth, columnHeight)
		m_subColumnWidth = InnerColumnWidth / NumberOfElementsColumns

		' The width of "26." in the numbering font becomes the numbering gutter shared by every
		' header and element.
		Dim elementNumberingSpacing = StringUtilities.GetNonBufferedStringWidth("26.", properties.SolutionLayout.ElementNumberingFont)
		Dim dElementBubbleSize = StringUtilities.GetEllipseDiameter(properties.SolutionLayout.BubbleSize, properties.SolutionLayout.BubbleLabelFont, properties.SolutionLayout.LabelsInBubbles)

		' ***** Create the header elements *****
		Dim headerElement As SolutionStatementHeaderElement = Nothing
		Dim hcw As Decimal
		' Every header gets the same arguments, so the last one supplies the header column width
		' and the single header row height added to the item.
		For i As Integer = 0 To NumberOfElementsColumns - 1
			headerElement = New SolutionStatementHeaderElement(properties, elementNumberingSpacing, dElementBubbleSize, m_subColumnWidth)
			m_headerElements.Add(headerElement)
		Next
		If Not headerElement Is Nothing Then
			hcw = headerElement.HeaderColumnWidth
			Me.Height += headerElement.Height + VerticalElementSpacing
		End If

		Dim tempElements As New List(Of ItemIndexProperties)
		Dim iip As ItemIndexProperties = Nothing
		Dim currentNumber As Integer
		' Statements are numbered from 1 in source order; Index keeps the position in
		' StatementItems, while Number drives the letter.
		For i As Integer = 0 To item.StatementItems.Count - 1
			currentNumber += 1
			iip = New ItemIndexProperties(i, currentNumber)
			tempElements.Add(iip)
		Next

		Dim orderedElements As List(Of ItemIndexProperties) = Nothing
		' The column layout reorders the index/number pairs for the column count, and the row
		' layout keeps source order.
		If properties.MyQuestionItems.STElementsLayout = Enumerations.ElementsLayoutEnumeration.Column Then
			orderedElements = Utilities.GetReorderedItemIndexesForColumns(tempElements, NumberOfElementsColumns)
		Else
			orderedElements = tempElements
		End If

		Dim elementLetter As String = String.Empty
		Dim index As Integer
		Dim number As Integer
		For i As Integer = 0 To orderedElements.Count - 1
			index = orderedElements(i).Index
			number = orderedElements(i).Number
			elementLetter = StringUtilities.GetElementLetteringFromNumber(number, properties.SolutionLayout.ElementNumberingStyle, properties.SolutionLayout.ElementNumberingFormat)

			Dim element As New SolutionStatementElement(properties, elementLetter, item.StatementItems(index).TextRtf, item.StatementItems(index).TextString, m_subColumnWidth, item.StatementItems(index).IsFalse, elementNumberingSpacing, dElementBubbleSize, hcw, IsEvaluationItem)
			Elements.Add(element)
		Next

		' The height is measured with the row-layout routine for either layout, after all elements
		' exist.
		m_elementsHeight = GetElementsHeightForLayoutByRow(VerticalElementSpacing, NumberOfElementsColumns)
		Me.Height += m_elementsHeight
	End Sub

	Friend Overrides Function SetLocation(ByVal column As PageColumn, ByVal newColumnDelegate As DelegateNewDocumentColumn, ByVal previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
		column = MyBase.SetLocation(column, newColumnDelegate, previousColumnDelegate)

		' ***** Set the elements' locations *****
		If Not m_labelsInBubbles Then
			' Elements are always placed by row here, in the order the constructor stored them.
			column = LayoutByRow(column, newColumnDelegate, m_subColumnWidth, m_headerElements)
		Else
			column = LayoutByRow(column, newColumnDelegate, m_subColumnWidth, Nothing)
		End If

		Return column
	End Function

	Friend Overrides Function LayoutByColumn(ByVal column As PageColumn, ByVal newColumnDelegate As DelegateNewDocumentColumn, ByVal elementsColumnWidth As Decimal, ByVal numberOfColumns As Integer, ByVal elementsHeight As Decimal) As PageColumn
		' Outside bubble mode, only the first header is placed before the base column layout.
		If Not m_labelsInBubbles Then
			If Not m_headerElements Is Nothing Then
				column = m_headerElements(0).SetLocation(column)
			End If
		End If
		column = MyBase.LayoutByColumn(column, newColumnDelegate, elementsColumnWidth, numberOfColumns, elementsHeight)

		Return column
	End Function
End Class
