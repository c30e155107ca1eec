' Builds the printed layout for a matching question. The constructor sets up the shared question
' parts through SetupNewQuestion and measures the label widths. It then creates one
' DocMatchElement for each right match item and adds their row-based height to Height. The
' visiting order can be rearranged so the items read down columns. SetLocation must run after the
' constructor: it places the question through the base class and then lays the elements out row by
' row, using the sub-column width the constructor stored.
Option Strict On
Option Explicit On
Option Compare Binary

Imports ZallaLor.RalleFen.Enumerations

Public Class DocumentMatching
    Inherits DocumentItem

    Private m_elementsHeight As Decimal
    Private m_subColumnWidth As Decimal
    ''' <summary>
    ''' Scaled lower bound for the element numbering width, applied below when the measured width is
    ''' narrower.
    ''' </summary>
    Private m_minimumItemWidth As Decimal = CDec(ScalingUtilities.ScaleDrawingValue(30))

    Friend Sub New(objDataItem As TestItem, properties As DocumentProperties, columnWidth As Decimal, columnHeight As Decimal, numberingSpacing As Decimal)

        MyType = "Matching"
        IsQuestion = True

        Me.NumberingSpacing = numberingSpacing

        ' The setting is offset by one, so a setting of 0 gives a single column of elements.
        NumberOfElementsColumns = CInt(properties.MyQuestionItems.MAColumns + 1)
        ElementsLayout = CInt(properties.MyQuestionItems.MAElementsLayout)

        Dim item As ItemMatching = CType(objDataItem, ItemMatching)

        SetupNewQuestion(item, properties, columnWidth, columnHeight)

        ' Both widths are measured over 26 labels, one with the primary numbering style and one
        ' with the secondary style used for the left-side and key labels.
        Dim MAElementWidth As Decimal = GetElementNumberingWidth(26, properties.DocumentLayout.ElementNumberingStyle,
                                                                 properties.DocumentLayout.ElementNumberingFormat, properties.DocumentLayout.ElementNumberingFont)
        Dim MAElementWidthDMA As Decimal = GetElementNumberingWidth(26, properties.MyQuestionItems.MASecondaryNumberingStyleDMA,
                                                                 properties.DocumentLayout.ElementNumberingFormat, properties.DocumentLayout.ElementNumberingFont)
        Dim localElementNumberingWidth As Decimal
        ' Applies the floor. For example, a measured width of 20 against a scaled minimum of 30
        ' gives 30, while a measured width of 45 stays 45.
        If MAElementWidth < m_minimumItemWidth Then
            localElementNumberingWidth = m_minimumItemWidth
        Else
            localElementNumberingWidth = MAElementWidth
        End If

        ' Each element column gets an equal share of the inner width. For example, an inner width
        ' of 600 with a setting of 2 gives 3 columns of 200.
        m_subColumnWidth = CDec(CDec(InnerColumnWidth / NumberOfElementsColumns))

        ' All three label arrays are indexed by an item's original position, so each label stays
        ' with its item when the display order changes.
        Dim RightLetterArray As ArrayList = StringUtilities.GetElementLetteringArray(item.RightMatchItems.Count, properties.DocumentLayout.ElementNumberingStyle, properties.DocumentLayout.ElementNumberingFormat)
        Dim LeftNumberArray As ArrayList = StringUtilities.GetElementLetteringArray(item.ItemIndexes.Count, properties.MyQuestionItems.MASecondaryNumberingStyleDMA, properties.DocumentLayout.ElementNumberingFormat)
        Dim RightSelectedKeyArray As ArrayList
        ' Key labels come from MatchIndexes, as numbers when the secondary style is numeric and
        ' otherwise in the secondary lettering style with no format.
        If properties.MyQuestionItems.MASecondaryNumberingStyleDMA = NumberingStyleEnumeration.Numeric Then
            RightSelectedKeyArray = StringUtilities.GetElementNumericArrayFromMatchIndexes(item.MatchIndexes)
        Else
            RightSelectedKeyArray = StringUtilities.GetElementLetteringArrayFromMatchIndexes(item.MatchIndexes, properties.MyQuestionItems.MASecondaryNumberingStyleDMA, NumberingFormatEnumeration.None)
        End If

        Dim indexesList As New List(Of ItemIndexProperties)
        Dim matchIndex As ItemIndexProperties = Nothing
        Dim number As Integer
        Dim reorderedIndexesList As List(Of ItemIndexProperties)
        Dim indexOfRightAnswer As Integer
        Dim reorderedNumber As Integer
        Dim elementLetter As String
        Dim elementNumber As String
        Dim rightSelectedKey As String

        'create a list of indexes and index numbers
        For i = 0 To item.RightMatchItems.Count() - 1
            ' Numbers are 1-based. Three right items give the pairs (0,1), (1,2) and (2,3).
            number += 1
            matchIndex = New ItemIndexProperties(i, number)
            indexesList.Add(matchIndex)
        Next

        reorderedIndexesList = Nothing
        ' In column layout the pairs are reordered so that reading goes down each column; in row
        ' layout the original order is kept.
        If properties.MyQuestionItems.MAElementsLayout = ElementsLayoutEnumeration.Column Then
            'reorder the index and index number pairs list
            reorderedIndexesList = Utilities.GetReorderedItemIndexesForColumns(indexesList, NumberOfElementsColumns)
        Else
            reorderedIndexesList = indexesList
        End If

        elementLetter = String.Empty
        elementNumber = String.Empty
        rightSelectedKey = String.Empty
        For j = 0 To reorderedIndexesList.Count() - 1
            ' Index is the item's original position and is used for every lookup below. Only the
            ' visiting order comes from the reordered list.
            indexOfRightAnswer = reorderedIndexesList(j).Index
            reorderedNumber = reorderedIndexesList(j).Number
            Try
                elementLetter = CStr(RightLetterArray(indexOfRightAnswer))
                elementNumber = CStr(LeftNumberArray(indexOfRightAnswer))
                rightSelectedKey = CStr(RightSelectedKeyArray(indexOfRightAnswer))

                Dim matchElement As New DocMatchElement(properties, elementLetter, rightSelectedKey,
                                                        item.LeftMatchItems(indexOfRightAnswer).TextRtf, item.LeftMatchItems(indexOfRightAnswer).TextString,
                                                        elementNumber, item.RightMatchItems(indexOfRightAnswer).TextRtf, item.RightMatchItems(indexOfRightAnswer).TextString,
                                                        m_subColumnWidth, item.RightMatchItems(indexOfRightAnswer).Image, MAElementWidth,
                                                        localElementNumberingWidth, MAElementWidthDMA, VerticalElementSpacing, IsEvaluationItem)
                ' If any array or list lacks an entry at this index, the exception is caught, this
                ' element is left out, and the loop goes on with the next pair.
                Elements.Add(matchElement)
            Catch ex As System.ArgumentOutOfRangeException
            End Try
        Next

        m_elementsHeight = GetElementsHeightForLayoutByRow(VerticalElementSpacing, NumberOfElementsColumns)
        Height += m_elementsHeight

        Dim answerLinePadding = GetAnswerLinePadding(properties.DocumentLayout.AnswerLinesVisible)


        ' Height is raised to at least the marks numbering height. For example, marks of 120
        ' against 80 plus 10 of padding gives 120, while marks of 60 gives 80 + 10 = 90.
        If MarksNumberingHeight > Height + answerLinePadding Then
            Height = MarksNumberingHeight
        Else
            Height += answerLinePadding
        End If

    End Sub

    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn

        ' The base class places the shared question parts first, and the elements are laid out
        ' from the position it returns.
        column = MyBase.SetLocation(column, newColumnDelegate, previousColumnDelegate)
        column = LayoutByRow(column, newColumnDelegate, m_subColumnWidth, Nothing)
        ' Leaves room for answer lines below the elements before the next item is placed.
        column.CurrentYPosition += AnswerLinePadding

        Return column

    End Function

End Class
