' Builds the solution layout for a list-with-prompts question. Each prompt is paired with its list
' entry in a lettered SolutionListPromptElement, and the item height is totalled. SetupNewQuestion
' runs first so InnerColumnWidth is available. The derived sub-column width is kept for
' SetLocation, which lays out the elements row by row.
Imports ZallaLor.RalleFen.Enumerations


Public Class SolutionListWithPrompts
	Inherits SolutionItem

	Private m_elementsHeight As Decimal
	Private m_subColumnWidth As Decimal

	Friend Sub New(objDataItem As TestItem, properties As SolutionProperties, columnWidth As Decimal, columnHeight As Decimal, numberingSpacing As Decimal)
		MyBase.New()

		MyType = "List with Prompts"
		IsQuestion = True

		Me.NumberingSpacing = numberingSpacing

		NumberOfElementsColumns = properties.MyQuestionItems.LPColumns + 1
		ElementsLayout = properties.MyQuestionItems.LPElementsLayout

		Me.SetupNewQuestion(CType(objDataItem, ItemListWithPrompts), properties, columnWidth, columnHeight)

		' A column count of one or less uses the full inner width instead of dividing.
		If NumberOfElementsColumns > 1 Then
			m_subColumnWidth = InnerColumnWidth / NumberOfElementsColumns
		Else
			m_subColumnWidth = InnerColumnWidth
		End If

		' prevent failure if one list is longer than the other
		Dim minCount As Integer
		With CType(objDataItem, ItemListWithPrompts)
			' Rows stop at the shorter list: with 5 list items and 3 prompts, only indexes 0 to 2
			' are read, and the extra list items are never shown.
			If .ListItems.Count < .PromptItems.Count Then
				minCount = .ListItems.Count
			Else
				minCount = .PromptItems.Count
			End If

			Dim indexPropertiesList As New List(Of ItemIndexProperties)
			Dim indexProperties As ItemIndexProperties = Nothing

			Dim valueCounter As Integer

			For idx = 0 To minCount - 1
				' Blank list and prompt items are no longer removed, which matches the behavior when solutions are not enabled.
				If .ListItems(idx).TextString <> String.Empty OrElse .PromptItems(idx).TextString <> String.Empty Then
					valueCounter += 1
					indexProperties = New ItemIndexProperties(idx, valueCounter)
					indexPropertiesList.Add(indexProperties)
				End If
			Next

			Dim orderedIndexes As List(Of ItemIndexProperties) = Nothing

			If properties.MyQuestionItems.LPElementsLayout = ElementsLayoutEnumeration.Column Then
				orderedIndexes = Utilities.GetReorderedItemIndexesForColumns(indexPropertiesList, NumberOfElementsColumns)
			Else
				orderedIndexes = indexPropertiesList
			End If

			Dim tempIndex As Integer
			Dim tempValue As Integer
			Dim elementLettering = String.Empty
			Dim solutionListWithPromptsElement As SolutionElement
			For idx = 0 To orderedIndexes.Count - 1
				tempIndex = orderedIndexes(idx).Index
				tempValue = orderedIndexes(idx).Number
				elementLettering = StringUtilities.GetElementLetteringFromNumber(tempValue, properties.SolutionLayout.ElementNumberingStyle, properties.SolutionLayout.ElementNumberingFormat)

				solutionListWithPromptsElement = New SolutionListPromptElement(properties, elementLettering, .PromptItems(tempIndex).TextRtf, .PromptItems(tempIndex).TextString, .ListItems(tempIndex).TextRtf, .ListItems(tempIndex).TextString, m_subColumnWidth, IsEvaluationItem)
				Elements.Add(solutionListWithPromptsElement)
			Next

			m_elementsHeight = GetElementsHeightForLayoutByRow(VerticalElementSpacing, NumberOfElementsColumns)
			Height += m_elementsHeight

			Dim linePadding As Decimal = GetAnswerLinePadding(properties.SolutionLayout.AnswerLinesVisible)
			' Marks numbering height is a minimum; the padding is added only when content plus
			' padding already exceeds it.
			If MarksNumberingHeight > Height + linePadding Then
				Height = MarksNumberingHeight
			Else
				Height += linePadding
			End If

		End With

	End Sub

	Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
		column = MyBase.SetLocation(column, newColumnDelegate, previousColumnDelegate)

		' Each call can switch to a new column through the delegate, so the returned column
		' replaces the local one before notes are placed and the Y position advances.
		column = Me.LayoutByRow(column, newColumnDelegate, m_subColumnWidth, Nothing)

		column = SetNotesLocation(column, newColumnDelegate)
		column.CurrentYPosition += AnswerLinePadding

		Return column
	End Function

End Class
