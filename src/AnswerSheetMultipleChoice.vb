''' <summary>
''' Builds the answer-sheet block for a multiple-choice question as a row of answer bubbles, one for
''' each shown choice. The constructor fixes a single bubble-element width, creates the choice
''' elements and sets the height. SetLocation lays the elements out with that width and with
''' horizontal element spacing turned off. The labelling arguments (maxItems, isEvenNumber,
''' arrayLetters) are passed unchanged to the label helper for each bubble.
''' </summary>
Public Class AnswerSheetMultipleChoice
    Inherits AnswerSheetItem

    Dim m_elementWidth As Decimal

    Friend Sub New(objDataItem As TestItem, properties As AnswerSheetProperties, columnWidth As Decimal, numberingSpacing As Decimal, maxItems As Integer, isEvenNumber As Boolean, arrayLetters As Char())
        MyBase.New()
        MyType = "Multiple Choice"
        Me.NumberingSpacing = numberingSpacing
        Dim objItemMultipleChoice As ItemMultipleChoice = CType(objDataItem.Clone, ItemMultipleChoice)
        SetupNewQuestion(objItemMultipleChoice, properties, columnWidth)

        ' The label width is measured for a fixed count of 26, not this item's choice count. Every
        ' multiple-choice block therefore gets the same label width, however many choices it has.
        Dim numberingWidth As Decimal = GetElementNumberingWidth(26, properties.AnswerSheetLayout.BubbleNumberingStyle, properties.AnswerSheetLayout.BubbleNumberingFormat, properties.AnswerSheetLayout.BubbleLabelFont)
        Dim entryWidth As Decimal = StringUtilities.GetEllipseDiameter(properties.AnswerSheetLayout.BubbleSize, properties.AnswerSheetLayout.BubbleLabelFont, properties.AnswerSheetLayout.LabelsInBubbles)

        ' With labels drawn inside the bubbles, no separate label width is needed. Otherwise the
        ' label width and an extra scaled gap of 6 are added.
        If properties.AnswerSheetLayout.LabelsInBubbles Then
            m_elementWidth = entryWidth + BubbleSpacing
        Else
            m_elementWidth = entryWidth + numberingWidth + BubbleSpacing + ScalingUtilities.ScaleDrawingValue(6)
        End If

        Dim answerSheetChoiceElement As AnswerSheetChoiceElement
        Dim index As Integer
        Dim bubbleLabel As String = String.Empty
        Dim choiceCounter As Integer
        For index = 0 To objItemMultipleChoice.Choices.Count - 1
            ' A bubble is made only for an active choice that has text or an image. choiceCounter
            ' counts only those choices, so labels stay consecutive: if only choices one and three
            ' qualify, they get the first and second labels.
            If objItemMultipleChoice.Choices(index).Active = Enumerations.YesNoEnumeration.Yes Then
                If objItemMultipleChoice.Choices(index).TextString <> String.Empty OrElse objItemMultipleChoice.Choices(index).Image IsNot Nothing Then
                    choiceCounter += 1
                    ' A label drawn inside a bubble uses no numbering format. A label beside the
                    ' bubble uses the layout's bubble numbering format.
                    If properties.AnswerSheetLayout.LabelsInBubbles Then
                        bubbleLabel = StringUtilities.GetMCElementNumbering(choiceCounter, properties.QuestionItems.MultipleChoice.AlternateNumbering, properties.AnswerSheetLayout.BubbleNumberingStyle, maxItems, isEvenNumber, arrayLetters, Enumerations.NumberingFormatEnumeration.None)
                    Else
                        bubbleLabel = StringUtilities.GetMCElementNumbering(choiceCounter, properties.QuestionItems.MultipleChoice.AlternateNumbering, properties.AnswerSheetLayout.BubbleNumberingStyle, maxItems, isEvenNumber, arrayLetters, properties.AnswerSheetLayout.BubbleNumberingFormat)
                    End If
                    answerSheetChoiceElement = New AnswerSheetChoiceElement(properties, bubbleLabel, numberingWidth, entryWidth, objItemMultipleChoice.Choices(index).SelectedKey, Me.BubbleSpacing)
                    Me.Elements.Add(answerSheetChoiceElement)
                End If
            End If
        Next

        ' Horizontal spacing is passed as 0 to match the NoHorizontalElementSpacing placement in
        ' SetLocation. Without this, the height could count rows differently from the layout.
        Dim elementHeight As Decimal = GetElementsHeight(Me.VerticalElementSpacing, 0, Me.InnerWidth, m_elementWidth)
        ' The block's height is the larger of the marks numbering height and the bubble rows'
        ' height.
        If Me.MarksNumberingHeight > elementHeight Then
            Me.Height = Me.MarksNumberingHeight
        Else
            Me.Height = elementHeight
        End If

    End Sub

    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewAnswerSheetColumn) As PageColumn
        ' The flag is on only while SetElementsLocation runs and is reset right after, so other
        ' layout work on this item sees the default spacing.
        Me.NoHorizontalElementSpacing = True
        column = SetElementsLocation(column, newColumnDelegate, m_elementWidth)
        Me.NoHorizontalElementSpacing = False
        Return column
    End Function

End Class 'AnswerSheetMultipleChoice
