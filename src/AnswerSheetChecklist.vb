''' <summary>
''' Answer-sheet entry for a checklist question: one lettered element per checklist item that has
''' text.
''' </summary>
Public Class AnswerSheetChecklist
    Inherits AnswerSheetItem
    'tasks:
    'assign indent
    'assign required column width
    Friend Sub New(ByVal objDataItem As TestItem, ByVal properties As AnswerSheetProperties, ByVal columnWidth As Decimal, ByVal numberingSpacing As Decimal)

        'set required values
        MyType = "Checklist"
        ' Must be set before SetupNewQuestion, which derives InnerWidth from it.
        Me.NumberingSpacing = numberingSpacing
        m_columnWidth = columnWidth
        m_indent = ScalingUtilities.ScaleDrawingValue(properties.AnswerSheetLayout.SubIndent)

        'copy original item so that we don't change its set of elements
        Dim item As ItemChecklist = objDataItem.Clone

        'set default properties (width, height, numbering, location) for individual answer sheet items
        SetupNewQuestion(item, properties, columnWidth)

        'we need to get the number of answers so that we can get the maximum numbering vertical height so that we can make the initial height of the
        'item comprehensive (i.e. it incorporates not only labels but also numbering)
        Dim checklistQuantity As Integer = item.ChecklistItems.Count

        'get any element numbering width
        Dim elementNumberingWidth As Decimal = GetElementNumberingWidth(checklistQuantity, properties.AnswerSheetLayout.ElementNumberingStyle, properties.AnswerSheetLayout.ElementNumberingFormat, properties.AnswerSheetLayout.ElementNumberingFont)
        'set element width
        m_elementWidth = elementNumberingWidth + m_indent + m_minimumItemWidth + ElementSpacing

        'add elements to the checklist
        Dim elementIndex As Integer
        Dim elementNumberText As String = String.Empty
        ' Items with empty text get no element and do not use up a letter, so the lettering stays
        ' consecutive.
        For j = 0 To item.ChecklistItems.Count - 1
            If item.ChecklistItems(j).TextString <> String.Empty Then
                elementIndex += 1
                elementNumberText = StringUtilities.GetElementLetteringFromNumber(elementIndex, properties.AnswerSheetLayout.ElementNumberingStyle, properties.AnswerSheetLayout.ElementNumberingFormat)
                'create new element in this answer sheet item
                Dim element As New AnswerSheetChecklistElement(properties, elementNumberText, elementNumberingWidth, item.ChecklistItems(j).IsChecked, m_minimumItemWidth, m_elementWidth)
                Elements.Add(element)
            End If
        Next

        'get the height of all the elements in the item (when no answer line is assigned)
        Height = GetElementsHeight(VerticalElementSpacing, HorizontalElementSpacing, InnerWidth, m_elementWidth)

        'get answer line padding so that we can add it to the complete height of the item
        Dim answerLinePadding As Decimal = GetAnswerLinePadding(properties.AnswerSheetLayout.AnswerLinesVisible)

        'if marksnumbering height is greater than maximum element height adjusted for height of another padded answer line, then
        'parent answer sheet element's height equal the marks numberkng height
        If MarksNumberingHeight > (Height + answerLinePadding) Then
            ' Numbering or marks taller than the elements plus padding set the whole height.
            Height = MarksNumberingHeight
            'otherwise it's the height of the elements PLUS one "padded answer line" because this height does not originally
            'account for answer line padding, unlike items, where this value is provided by the rich label objects, which
            'already come complete with the answer line padding
        Else
            Height = Height + answerLinePadding
        End If

    End Sub

    ''' <summary>
    ''' Adds the AnswerLinePadding stored by GetAnswerLinePadding in the constructor, so the gap
    ''' below the entry matches the Height worked out there.
    ''' </summary>
    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewAnswerSheetColumn) As PageColumn
        column = SetElementsLocation(column, newColumnDelegate, m_elementWidth)
        column.CurrentYPosition += AnswerLinePadding
        Return column
    End Function

#Region " Private Properties "

    Private m_elementWidth As Decimal
    Private m_columnWidth As Decimal
    ''' <summary>
    ''' Scaled minimum width of an answer box area, which is part of every element's width.
    ''' </summary>
    Private m_minimumItemWidth As Decimal = ScalingUtilities.ScaleDrawingValue(30)
    Private m_indent As Decimal

#End Region

End Class
