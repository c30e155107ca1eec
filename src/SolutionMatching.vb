' Builds the solution layout for a matching question. Each right match item yields a
' SolutionMatchElement that combines the left text, the right text and image, and the lettering of
' the correct match. Left and right letterings use separate numbering styles, and the match
' letters come from MatchIndexes in the secondary style. SetupNewQuestion runs first so
' InnerColumnWidth is set, and the resulting sub-column width is kept for the row-by-row layout in
' SetLocation.
Imports ZallaLor.RalleFen.Enumerations


Public Class SolutionMatching
	Inherits SolutionItem

	Private m_elementsHeight As Decimal
	Private m_subColumnWidth As Decimal
	''' <summary>
	''' Lower bound for the first column's width, scaled to drawing units.
	''' </summary>
	Private m_minimumItemWidth As Decimal = ScalingUtilities.ScaleDrawingValue(30)

	Friend Sub New(objDataItem As TestItem, properties As SolutionProperties, columnWidth As Decimal, columnHeight As Decimal, numberingSpacing As Decimal)
		MyBase.New()

		MyType = "Matching"
		IsQuestion = True

		Me.NumberingSpacing = numberingSpacing

		NumberOfElementsColumns = properties.MyQuestionItems.MAColumns + 1
		ElementsLayout = properties.MyQuestionItems.MAElementsLayout

		Me.SetupNewQuestion(CType(objDataItem, ItemMatching), properties, columnWidth, columnHeight)

		Dim leftWidth = Me.GetElementNumberingWidth(26, properties.SolutionLayout.ElementNumberingStyle, properties.SolutionLayout.ElementNumberingFormat, properties.SolutionLayout.ElementNumberingFont)
		Dim rightWidth = Me.GetElementNumberingWidth(26, properties.MyQuestionItems.MASecondaryNumberingStyleDMA, properties.SolutionLayout.ElementNumberingFormat, properties.SolutionLayout.ElementNumberingFont)
		Dim column1Width As Decimal
		' column1Width is the left numbering width raised to at least m_minimumItemWidth; the
		' unraised leftWidth is also passed to each element.
		If leftWidth < m_minimumItemWidth Then
			column1Width = m_minimumItemWidth
		Else
			column1Width = leftWidth
		End If

		m_subColumnWidth = InnerColumnWidth / NumberOfElementsColumns

		Dim leftOrdinals = StringUtilities.GetElementLetteringArray(CType(objDataItem, ItemMatching).RightMatchItems.Count, properties.SolutionLayout.ElementNumberingStyle, properties.SolutionLayout.ElementNumberingFormat)
		Dim rightOrdinals = StringUtilities.GetElementLetteringArray(CType(objDataItem, ItemMatching).ItemIndexes.Count, properties.MyQuestionItems.MASecondaryNumberingStyleDMA, properties.SolutionLayout.ElementNumberingFormat)
		Dim matchArray As ArrayList

		' The numeric secondary style gives numbers for the correct matches; any other style gives
		' lettering in that style, with no numbering format.
		If properties.MyQuestionItems.MASecondaryNumberingStyleDMA = NumberingStyleEnumeration.Numeric Then
			matchArray = StringUtilities.GetElementNumericArrayFromMatchIndexes(CType(objDataItem, ItemMatching).MatchIndexes)
		Else
			matchArray = StringUtilities.GetElementLetteringArrayFromMatchIndexes(CType(objDataItem, ItemMatching).MatchIndexes, properties.MyQuestionItems.MASecondaryNumberingStyleDMA, NumberingFormatEnumeration.None)
		End If

		Dim indexPropertiesList As New List(Of ItemIndexProperties)
		Dim indexProperties As ItemIndexProperties = Nothing

		Dim valueCounter As Integer

		With CType(objDataItem, ItemMatching)
			' Unlike the list solutions, every right match item is numbered, whether blank or not.
			For idx = 0 To .RightMatchItems.Count - 1
				valueCounter += 1
				indexProperties = New ItemIndexProperties(idx, valueCounter)
				indexPropertiesList.Add(indexProperties)
			Next
		End With

		Dim orderedIndexes As List(Of ItemIndexProperties) = Nothing

		If properties.MyQuestionItems.MAElementsLayout = ElementsLayoutEnumeration.Column Then
			orderedIndexes = Utilities.GetReorderedItemIndexesForColumns(indexPropertiesList, NumberOfElementsColumns)
		Else
			orderedIndexes = indexPropertiesList
		End If

		Dim tempIndex As Integer
		Dim tempValue As Integer
		Dim leftElementLettering = String.Empty
		Dim matchElementLettering = String.Empty
		Dim rightElementLettering = String.Empty
		Dim solutionMatchElement As SolutionElement

		For idx = 0 To orderedIndexes.Count - 1
			tempIndex = orderedIndexes(idx).Index
			tempValue = orderedIndexes(idx).Number

			' Every lookup uses the source position tempIndex. If one throws
			' ArgumentOutOfRangeException, for example when matchArray or LeftMatchItems is
			' shorter than RightMatchItems, that row is skipped and the remaining rows are still
			' built.
			Try
				leftElementLettering = CStr(leftOrdinals(tempIndex))
				rightElementLettering = CStr(rightOrdinals(tempIndex))

				matchElementLettering = CStr(matchArray(tempIndex))

				' Pass RightMatchItems so right blanks 
				' can display images that are not solutions.
				solutionMatchElement = New SolutionMatchElement(properties, leftElementLettering, matchElementLettering, CType(objDataItem, ItemMatching).LeftMatchItems(tempIndex).TextRtf, CType(objDataItem, ItemMatching).LeftMatchItems(tempIndex).TextString, rightElementLettering, CType(objDataItem, ItemMatching).RightMatchItems(tempIndex).TextRtf, CType(objDataItem, ItemMatching).RightMatchItems(tempIndex).TextString, m_subColumnWidth, CType(objDataItem, ItemMatching).RightMatchItems(tempIndex).Image, leftWidth, column1Width, rightWidth, VerticalElementSpacing, IsEvaluationItem)

				Elements.Add(solutionMatchElement)

			Catch ex As ArgumentOutOfRangeException
				' do nothing
			End Try
		Next

		m_elementsHeight = GetElementsHeightForLayoutByRow(VerticalElementSpacing, NumberOfElementsColumns)
		Height += m_elementsHeight

		Dim linePadding As Decimal = GetAnswerLinePadding(properties.SolutionLayout.AnswerLinesVisible)
		' Marks numbering height is a floor: when it exceeds content plus padding it becomes the
		' height; otherwise the padding is added.
		If MarksNumberingHeight > Height + linePadding Then
			Height = MarksNumberingHeight
		Else
			Height += linePadding
		End If

	End Sub

	Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
		column = MyBase.SetLocation(column, newColumnDelegate, previousColumnDelegate)

		' The base placement, the row layout and the notes each return the column they end in,
		' possibly a new one from the delegate, so each result must feed the next step.
		column = Me.LayoutByRow(column, newColumnDelegate, m_subColumnWidth, Nothing)

		column = SetNotesLocation(column, newColumnDelegate)
		column.CurrentYPosition += AnswerLinePadding

		Return column
	End Function

End Class
