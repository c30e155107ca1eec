' Builds the printed layout for an ordering question. The constructor sets up the shared question
' parts and measures the numbering width and the widest order text. It numbers each order item,
' optionally reorders the items so they read down columns, and creates one DocOrderElement for
' each, pairing OrderItems text with the ListItems entry at the same index. Height grows by the
' element height and then by answer-line padding or up to the marks height. SetLocation places the
' question through the base class, lays the elements out row by row in the stored sub-column
' width, and then adds answer-line padding.
Option Strict On
Option Explicit On
Option Compare Binary

Imports ZallaLor.RalleFen.Enumerations

Public Class DocumentOrder
    Inherits DocumentItem

    Private m_elementsHeight As Decimal
    Private m_subColumnWidth As Decimal

    Friend Sub New(objDataItem As TestItem, properties As DocumentProperties, columnWidth As Decimal, columnHeight As Decimal, numberingSpacing As Decimal)

        MyType = "Order"
        IsQuestion = True

        Me.NumberingSpacing = numberingSpacing

        ' The setting is offset by one, so 0 gives a single column.
        NumberOfElementsColumns = CInt(properties.MyQuestionItems.ORColumns + 1)
        ElementsLayout = CInt(properties.MyQuestionItems.ORElementsLayout)

        Dim item As ItemOrder = CType(objDataItem, ItemOrder)

        SetupNewQuestion(item, properties, columnWidth, columnHeight)

        ' Width of the widest of 26 labels in the element numbering style, font and format, passed
        ' to each element.
        Dim elementNumberingWidth As Decimal = GetElementNumberingWidth(26, properties.DocumentLayout.ElementNumberingStyle,
                                                                        properties.DocumentLayout.ElementNumberingFormat, properties.DocumentLayout.ElementNumberingFont)
        m_subColumnWidth = CDec(CDec(InnerColumnWidth / NumberOfElementsColumns))

        'determine the maximum width of elements for determining subcolumn widths
        Dim maxWidth As Decimal
        Dim elementWidth As Decimal
        ' Finds the widest order text measured in the element numbering font. An empty OrderItems
        ' list leaves maxWidth at 0.
        For i = 0 To item.OrderItems.Count() - 1
            elementWidth = StringUtilities.GetNonBufferedStringWidth(item.OrderItems(i).TextString, properties.DocumentLayout.ElementNumberingFont)
            If elementWidth > maxWidth Then
                maxWidth = elementWidth
            End If
        Next
        ' Adds half again and rounds to a whole number with CInt, which rounds halves to even. For
        ' example, 41 becomes 61.5 and then 62.
        maxWidth = CInt(maxWidth * 1.5)

        Dim indexesList As New List(Of ItemIndexProperties)
        Dim orderIndex As ItemIndexProperties = Nothing
        Dim number As Integer
        Dim reorderedIndexesList As List(Of ItemIndexProperties)
        Dim indexOfOrderItem As Integer
        Dim reorderedNumber As Integer

        'create a list of indexes and index numbers
        For i = 0 To item.OrderItems.Count() - 1
            ' Numbers are 1-based and follow the order of OrderItems.
            number += 1
            orderIndex = New ItemIndexProperties(i, number)
            indexesList.Add(orderIndex)
        Next

        'reorder the index and index number pairs list
        reorderedIndexesList = Nothing
        If properties.MyQuestionItems.ORElementsLayout = ElementsLayoutEnumeration.Column Then
            ' Column layout reorders the pairs so reading goes down each column; row layout keeps
            ' the original order.
            reorderedIndexesList = Utilities.GetReorderedItemIndexesForColumns(indexesList, NumberOfElementsColumns)
        Else
            reorderedIndexesList = indexesList
        End If

        Dim elementLetter = String.Empty
        For j = 0 To reorderedIndexesList.Count() - 1
            indexOfOrderItem = reorderedIndexesList(j).Index
            reorderedNumber = reorderedIndexesList(j).Number

            ' The label comes from the pair's number, so it stays tied to the same order item in
            ' either layout.
            elementLetter = StringUtilities.GetElementLetteringFromNumber(reorderedNumber, properties.DocumentLayout.ElementNumberingStyle, properties.DocumentLayout.ElementNumberingFormat)
            ' ListItems must have an entry at every index that OrderItems has, because both are
            ' read at the same index.
            Dim orderElement As New DocOrderElement(properties, elementLetter, item.OrderItems(indexOfOrderItem).TextString, item.ListItems(indexOfOrderItem).TextRtf,
                                                    item.ListItems(indexOfOrderItem).TextString,
                                                    m_subColumnWidth, maxWidth, item.ListItems(indexOfOrderItem).Image, elementNumberingWidth, IsEvaluationItem)
            Elements.Add(orderElement)
        Next

        m_elementsHeight = GetElementsHeightForLayoutByRow(VerticalElementSpacing, NumberOfElementsColumns)
        Height += m_elementsHeight

        Dim answerLinePadding = GetAnswerLinePadding(properties.DocumentLayout.AnswerLinesVisible)

        ' Keeps Height at least the marks numbering height. Answer-line padding is added only when
        ' the question is taller than the marks.
        If MarksNumberingHeight > Height + answerLinePadding Then
            Height = MarksNumberingHeight
        Else
            Height += answerLinePadding
        End If

    End Sub

    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn

        column = MyBase.SetLocation(column, newColumnDelegate, previousColumnDelegate)
        column = LayoutByRow(column, newColumnDelegate, m_subColumnWidth, Nothing)
        ' Leaves room below the elements for answer lines.
        column.CurrentYPosition += AnswerLinePadding

        Return column

    End Function

End Class
