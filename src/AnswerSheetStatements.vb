''' <summary>
''' Builds the answer-sheet block for a statements question: one element for each statement, with a
''' key and a pair of bubbles. The constructor fixes a single element width from the numbering and
''' bubble sizes, creates the elements in order and sets the height. SetLocation only places the
''' elements with that width; no answer-line padding is added.
''' </summary>
Public Class AnswerSheetStatements
    Inherits AnswerSheetItem

#Region " Properties "
    Dim m_elementWidth As Decimal
    Dim m_indent As Decimal
#End Region

    Friend Sub New(objDataItem As TestItem, properties As AnswerSheetProperties, columnWidth As Decimal, numberingSpacing As Decimal)
        MyBase.New()
        MyType = "Statements"
        Me.NumberingSpacing = numberingSpacing
        m_indent = ScalingUtilities.ScaleDrawingValue(properties.AnswerSheetLayout.SubIndent)
        Dim objItemStatements As ItemStatements = CType(objDataItem.Clone, ItemStatements)

        SetupNewQuestion(objItemStatements, properties, columnWidth)

        ' Numbering is measured for a fixed count of 26, so the width does not depend on how many
        ' statements there are.
        Dim elementNumberingWidth As Decimal = GetElementNumberingWidth(26, properties.AnswerSheetLayout.ElementNumberingStyle, properties.AnswerSheetLayout.ElementNumberingFormat, properties.AnswerSheetLayout.ElementNumberingFont)
        Dim bubbleWidth As Decimal = StringUtilities.GetEllipseDiameter(properties.AnswerSheetLayout.BubbleSize, properties.AnswerSheetLayout.BubbleLabelFont, properties.AnswerSheetLayout.LabelsInBubbles)

        ' With labels inside the bubbles, an element holds numbering, indent and two bubbles.
        ' Otherwise it also holds three numbering widths for the key and the two bubble labels,
        ' plus two unscaled gaps of 2.
        If properties.AnswerSheetLayout.LabelsInBubbles Then
            m_elementWidth = elementNumberingWidth + m_indent + bubbleWidth + properties.AnswerSheetLayout.BubbleSpacing + bubbleWidth + ElementSpacing
        Else
            m_elementWidth = elementNumberingWidth + m_indent + bubbleWidth + 2 + elementNumberingWidth + properties.AnswerSheetLayout.BubbleSpacing + bubbleWidth + elementNumberingWidth + 2 + ElementSpacing
        End If

        Dim objAnswerSheetStatementElement As AnswerSheetStatementElement
        Dim selectedIndex As Integer
        Dim statementKey As String = String.Empty

        ' Every statement gets an element with a 1-based key. The statement's IsFalse value goes
        ' to the element along with the column width.
        For i = 0 To objItemStatements.StatementItems.Count - 1
            selectedIndex += 1
            statementKey = StringUtilities.GetElementLetteringFromNumber(selectedIndex, properties.AnswerSheetLayout.ElementNumberingStyle, properties.AnswerSheetLayout.ElementNumberingFormat)
            objAnswerSheetStatementElement = New AnswerSheetStatementElement(properties, statementKey, columnWidth, objItemStatements.StatementItems(i).IsFalse, elementNumberingWidth, bubbleWidth)
            Me.Elements.Add(objAnswerSheetStatementElement)
        Next

        Me.Height = GetElementsHeight(Me.VerticalElementSpacing, Me.HorizontalElementSpacing, Me.InnerWidth, m_elementWidth)

        ' The height is raised to the marks numbering height when that is taller. Unlike matching
        ' and order blocks, no answer-line padding is added.
        If Me.MarksNumberingHeight > Me.Height Then
            Me.Height = Me.MarksNumberingHeight
        End If

    End Sub

    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewAnswerSheetColumn) As PageColumn
        ' Placement uses the same element width as the height calculation, so the rows wrap the
        ' same way in both.
        column = SetElementsLocation(column, newColumnDelegate, m_elementWidth)
        Return column
    End Function

End Class 'AnswerSheetStatements
