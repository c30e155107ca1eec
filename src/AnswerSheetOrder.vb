''' <summary>
''' Builds the answer-sheet block for an ordering question: one element for each order item, showing
''' a key and the item's text. The constructor sizes every element to fit the widest item text,
''' creates the elements with consecutive keys and works out the height, including answer-line
''' padding. SetLocation places the elements with that width, then advances the column past the
''' padding.
''' </summary>
Public Class AnswerSheetOrder
    Inherits AnswerSheetItem

    Dim m_elementWidth As Decimal
    Dim m_indent As Decimal
    Dim m_minimumItemWidth As Decimal = ScalingUtilities.ScaleDrawingValue(30)
    Dim m_elementSpacing As Decimal

    Friend Sub New(objDataItem As TestItem, properties As AnswerSheetProperties, columnWidth As Decimal, numberingSpacing As Decimal)
        MyBase.New()
        MyType = "Order"
        Me.NumberingSpacing = numberingSpacing
        m_indent = ScalingUtilities.ScaleDrawingValue(properties.AnswerSheetLayout.SubIndent)
        Dim objItemOrder As ItemOrder = CType(objDataItem.Clone, ItemOrder)

        SetupNewQuestion(objItemOrder, properties, columnWidth)

        Dim maxItemWidth As Decimal
        Dim itemWidth As Decimal

        ' Measures the text of every order item and keeps the widest, so all elements share one
        ' width.
        For i = 0 To objItemOrder.OrderItems.Count - 1
            itemWidth = StringUtilities.GetNonBufferedStringWidth(objItemOrder.OrderItems(i).TextString, properties.AnswerSheetLayout.ElementNumberingFont)
            If itemWidth > maxItemWidth Then
                maxItemWidth = itemWidth
            End If
        Next

        'add extra for the error fraction
        maxItemWidth = CInt(maxItemWidth * 1.5)
        ' Widths below the scaled minimum of 30 are raised to it. This also covers items whose
        ' text is all empty.
        If maxItemWidth < m_minimumItemWidth Then
            maxItemWidth = m_minimumItemWidth
        End If

        ' Numbering is measured for the actual number of order items, so longer lists can get
        ' wider keys.
        Dim elementNumberingWidth As Decimal = GetElementNumberingWidth(objItemOrder.OrderItems.Count, properties.AnswerSheetLayout.ElementNumberingStyle, properties.AnswerSheetLayout.ElementNumberingFormat, properties.AnswerSheetLayout.ElementNumberingFont)

        m_elementWidth = elementNumberingWidth + m_indent + maxItemWidth + ElementSpacing

        Dim objAnswerSheetOrderElement As AnswerSheetOrderElement
        Dim selectedItemIndex As Integer
        Dim itemKey As String = String.Empty

        ' Every order item gets an element, including items with empty text. Keys come from a
        ' 1-based counter run through the element numbering style.
        For i = 0 To objItemOrder.OrderItems.Count - 1
            selectedItemIndex += 1
            itemKey = StringUtilities.GetElementLetteringFromNumber(selectedItemIndex, properties.AnswerSheetLayout.ElementNumberingStyle, properties.AnswerSheetLayout.ElementNumberingFormat)
            objAnswerSheetOrderElement = New AnswerSheetOrderElement(properties, itemKey, objItemOrder.OrderItems(i).TextString, elementNumberingWidth, maxItemWidth)
            Me.Elements.Add(objAnswerSheetOrderElement)
        Next

        Me.Height = GetElementsHeight(Me.VerticalElementSpacing, Me.HorizontalElementSpacing, Me.InnerWidth, m_elementWidth)

        Dim answerLinePadding As Decimal = GetAnswerLinePadding(properties.AnswerSheetLayout.AnswerLinesVisible)

        ' When the marks numbering is taller than the elements plus padding, its height is used.
        ' Otherwise the padding is added to the elements' height.
        If Me.MarksNumberingHeight > Me.Height + answerLinePadding Then
            Me.Height = Me.MarksNumberingHeight
        Else
            Me.Height += answerLinePadding
        End If

    End Sub

    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewAnswerSheetColumn) As PageColumn
        column = SetElementsLocation(column, newColumnDelegate, m_elementWidth)
        ' Moves down past the answer-line padding reserved in the constructor's height.
        column.CurrentYPosition += Me.AnswerLinePadding
        Return column
    End Function

End Class 'AnswerSheetOrder
