' Builds the solution layout for an ordering question, in which every order item becomes a
' labelled SolutionOrderElement. The constructor measures a shared numbering width and the widest
' item text, numbers all items in data order, and optionally reorders them for column layout. It
' then adds the element height and an answer-line allowance to Height. SetLocation places the
' question, then the elements in rows, then the notes, and finally adds the answer-line gap below,
' passing along the page column returned at each step.
Imports System.Collections.Generic

Public Class SolutionOrder
Inherits SolutionItem

    Private m_elementsHeight As Decimal
    Private m_subColumnWidth As Decimal                                                 'The overall width of each element sub column

#Region " Constructors "
    Friend Sub New(ByVal objDataItem As TestItem, ByVal properties As SolutionProperties, ByVal columnWidth As Decimal, ByVal columnHeight As Decimal, ByVal numberingSpacing As Decimal)
        MyBase.New()
        MyType = "Order"
        IsQuestion = True
        Me.NumberingSpacing = numberingSpacing
        ' The global ORColumns setting plus one gives the column count; unlike multiple choice,
        ' there is no per-item override.
        NumberOfElementsColumns = properties.MyQuestionItems.ORColumns + 1
        ElementsLayout = properties.MyQuestionItems.ORElementsLayout

        Dim objOrderDataItem As ItemOrder = DirectCast(objDataItem, ItemOrder)
        SetupNewQuestion(objOrderDataItem, properties, columnWidth, columnHeight)

        ' Measured once and passed to every element, so all labels reserve the same numbering
        ' width.
        Dim subElementNumberingWidth As Decimal = GetElementNumberingWidth(26, properties.SolutionLayout.ElementNumberingStyle, properties.SolutionLayout.ElementNumberingFormat, properties.SolutionLayout.ElementNumberingFont)

        'Get the width of each element answer line 
        m_subColumnWidth = InnerColumnWidth / NumberOfElementsColumns

        Dim longestNonBufferedAnswerLineWidth As Decimal
        Dim nonBufferedAnswerLineWidth As Decimal
        ' Each item's text is measured in the element numbering font, and the widest result is
        ' kept. With no items, the width stays 0.
        For ii As Integer = 0 To objOrderDataItem.OrderItems.Count - 1
            nonBufferedAnswerLineWidth = StringUtilities.GetNonBufferedStringWidth(objOrderDataItem.OrderItems(ii).TextString, properties.SolutionLayout.ElementNumberingFont)
            If nonBufferedAnswerLineWidth > longestNonBufferedAnswerLineWidth Then longestNonBufferedAnswerLineWidth = nonBufferedAnswerLineWidth
        Next

        'Give it 50% padding so text doesn't touch answer lines.
        longestNonBufferedAnswerLineWidth = CInt(longestNonBufferedAnswerLineWidth * 1.5)

        Dim objOrderedItems As List(Of ItemIndexProperties) = New List(Of ItemIndexProperties)()
        Dim objOrderItemsIndex As ItemIndexProperties = Nothing
        Dim kountActiveItems As Integer
        ' Unlike multiple choice, no item is skipped, so the Number values always run from 1 to
        ' the item count.
        For ii As Integer = 0 To objOrderDataItem.OrderItems.Count - 1
            kountActiveItems += 1
            objOrderItemsIndex = New ItemIndexProperties(ii, kountActiveItems)
            objOrderedItems.Add(objOrderItemsIndex)
        Next

        Dim objReorderedItems As List(Of ItemIndexProperties) = Nothing
        ' In column layout, each entry keeps its Index and Number, so labels follow their items to
        ' their new positions.
        If properties.MyQuestionItems.ORElementsLayout = Enumerations.ElementsLayoutEnumeration.Column Then
            objReorderedItems = Utilities.GetReorderedItemIndexesForColumns(objOrderedItems, NumberOfElementsColumns)
        Else
            objReorderedItems = objOrderedItems
        End If

        Dim strDisplayLabel As String = String.Empty
        Dim intOrderedKey As Integer
        Dim sequenceNumber As Integer
        Dim solutionElementOR As SolutionElement
        For jj As Integer = 0 To objReorderedItems.Count - 1
            intOrderedKey = objReorderedItems(jj).Index
            sequenceNumber = objReorderedItems(jj).Number

            strDisplayLabel = StringUtilities.GetElementLetteringFromNumber(sequenceNumber, properties.SolutionLayout.ElementNumberingStyle, properties.SolutionLayout.ElementNumberingFormat)
            ' The answer text comes from OrderItems and the list text and image come from
            ' ListItems at the same index, so ListItems needs an entry at every OrderItems index.
            solutionElementOR = New SolutionOrderElement(properties, strDisplayLabel, objOrderDataItem.OrderItems(intOrderedKey).TextString, objOrderDataItem.ListItems(intOrderedKey).TextRtf, objOrderDataItem.ListItems(intOrderedKey).TextString, m_subColumnWidth, longestNonBufferedAnswerLineWidth, objOrderDataItem.ListItems(intOrderedKey).Image, subElementNumberingWidth, IsEvaluationItem)
            Elements.Add(solutionElementOR)
        Next

        '***************************************************************************************
        'This must come at the end of the constructor using the elements list.
        'This gets the height which is the sum of the elements
        m_elementsHeight = GetElementsHeightForLayoutByRow(VerticalElementSpacing, NumberOfElementsColumns)
        Height += m_elementsHeight

        'now add the answer line height. 
        Dim answerLineHeight As Decimal = GetAnswerLinePadding(properties.SolutionLayout.AnswerLinesVisible)
        'but only if it needs it.
        If MarksNumberingHeight > (Height + answerLineHeight) Then
            Height = MarksNumberingHeight
        Else
            Height += answerLineHeight
        End If

    End Sub

#End Region

    Friend Overrides Function SetLocation(ByVal column As PageColumn, ByVal newColumnDelegate As DelegateNewDocumentColumn, ByVal previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
        column = MyBase.SetLocation(column, newColumnDelegate, previousColumnDelegate)
        ' Each step may move to a new column, so the returned column is used by the next step.
        column = LayoutByRow(column, newColumnDelegate, m_subColumnWidth, Nothing)

        column = SetNotesLocation(column, newColumnDelegate)

        'Add the bottom answer line gap. (margins)
        'but only if we use answer lines.
        column.CurrentYPosition += AnswerLinePadding

        Return column
    End Function

End Class
