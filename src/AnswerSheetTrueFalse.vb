''' <summary>
''' Builds the answer-sheet block for a true/false question as a row of labelled bubbles, one for
''' each choice that has text or an image. The constructor fixes a bubble-element width, creates the
''' elements with consecutive labels and sets the height. SetLocation lays them out with that width
''' and with horizontal spacing suppressed, matching the height calculation.
''' </summary>
Public Class AnswerSheetTrueFalse
    Inherits AnswerSheetItem

    Dim m_elementWidth As Decimal

    Friend Sub New(objDataItem As TestItem, properties As AnswerSheetProperties, columnWidth As Decimal, numberingSpacing As Decimal)
        MyBase.New()
        MyType = "True False"
        Me.NumberingSpacing = numberingSpacing
        Dim objItemTrueFalse As ItemTrueFalse = CType(objDataItem.Clone, ItemTrueFalse)
        SetupNewQuestion(objItemTrueFalse, properties, columnWidth)

        ' The label width is measured for a fixed count of 26, matching the multiple-choice
        ' sizing.
        Dim numberingWidth As Decimal = GetElementNumberingWidth(26, properties.AnswerSheetLayout.BubbleNumberingStyle, properties.AnswerSheetLayout.BubbleNumberingFormat, properties.AnswerSheetLayout.BubbleLabelFont)
        Dim entryWidth As Decimal = StringUtilities.GetEllipseDiameter(properties.AnswerSheetLayout.BubbleSize, properties.AnswerSheetLayout.BubbleLabelFont, properties.AnswerSheetLayout.LabelsInBubbles)

        ' Labels inside bubbles need only the bubble and its spacing. Outside labels add the label
        ' width and a scaled gap of 6.
        If properties.AnswerSheetLayout.LabelsInBubbles Then
            m_elementWidth = entryWidth + BubbleSpacing
        Else
            m_elementWidth = entryWidth + numberingWidth + BubbleSpacing + ScalingUtilities.ScaleDrawingValue(6)
        End If

        Dim answerSheetChoiceElement As AnswerSheetChoiceElement
        Dim index As Integer
        Dim bubbleLabel As String = String.Empty
        Dim choiceCounter As Integer
        For index = 0 To objItemTrueFalse.Choices.Count - 1
            ' A choice gets a bubble when it has text or an image; no active flag is checked.
            ' Labels come from a counter of shown choices, so they stay consecutive.
            If objItemTrueFalse.Choices(index).TextString <> String.Empty OrElse objItemTrueFalse.Choices(index).Image IsNot Nothing Then
                choiceCounter += 1
                ' Labels come straight from the numbering style, with no numbering format when
                ' drawn inside the bubble.
                If properties.AnswerSheetLayout.LabelsInBubbles Then
                    bubbleLabel = StringUtilities.GetElementLetteringFromNumber(choiceCounter, properties.AnswerSheetLayout.BubbleNumberingStyle, Enumerations.NumberingFormatEnumeration.None)
                Else
                    bubbleLabel = StringUtilities.GetElementLetteringFromNumber(choiceCounter, properties.AnswerSheetLayout.BubbleNumberingStyle, properties.AnswerSheetLayout.BubbleNumberingFormat)
                End If
                answerSheetChoiceElement = New AnswerSheetChoiceElement(properties, bubbleLabel, numberingWidth, entryWidth, objItemTrueFalse.Choices(index).SelectedKey, Me.BubbleSpacing)

                Me.Elements.Add(answerSheetChoiceElement)
            End If
        Next

        ' Horizontal spacing is passed as 0 to match the suppressed spacing used in SetLocation.
        Dim elementHeight As Decimal = GetElementsHeight(Me.VerticalElementSpacing, 0, Me.InnerWidth, m_elementWidth)
        If Me.MarksNumberingHeight > elementHeight Then
            Me.Height = Me.MarksNumberingHeight
        Else
            Me.Height = elementHeight
        End If

    End Sub

    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewAnswerSheetColumn) As PageColumn
        ' The flag is set only around the SetElementsLocation call and cleared afterward.
        Me.NoHorizontalElementSpacing = True
        column = SetElementsLocation(column, newColumnDelegate, m_elementWidth)
        Me.NoHorizontalElementSpacing = False
        Return column
    End Function
    
End Class 'AnswerSheetTrueFalse
