''' <summary>
''' Builds the answer-sheet block for a matching question: one answer element for each left-hand
''' item, labelled with that item's letter and its match index. The constructor works out a fixed
''' element width and the block's total height. SetLocation later places the elements with that same
''' width, so the height reserved here and the layout done there stay in step. Answer-line padding
''' is included in the height, and SetLocation advances the column past it.
''' </summary>
Public Class AnswerSheetMatching
    Inherits AnswerSheetItem

    Dim m_elementWidth As Decimal
    ''' <summary>
    ''' Floor for the per-element item width, so short numbering never produces a box narrower than
    ''' this scaled value.
    ''' </summary>
    Dim m_minimumItemWidth As Decimal = ScalingUtilities.ScaleDrawingValue(30)
    Dim m_indent As Decimal

    Friend Sub New(objDataItem As TestItem, properties As AnswerSheetProperties, columnWidth As Decimal, numberingSpacing As Decimal)
        MyBase.New()
        MyType = "Matching"
        Me.NumberingSpacing = numberingSpacing
        m_indent = ScalingUtilities.ScaleDrawingValue(properties.AnswerSheetLayout.SubIndent)

        Dim objItemMatching As ItemMatching = CType(objDataItem.Clone, ItemMatching)
        SetupNewQuestion(objItemMatching, properties, columnWidth)

        Dim elementNumberingWidth As Decimal = GetElementNumberingWidth(objItemMatching.LeftMatchItems.Count, properties.AnswerSheetLayout.ElementNumberingStyle, properties.AnswerSheetLayout.ElementNumberingFormat, properties.AnswerSheetLayout.ElementNumberingFont)

        Dim itemWidth As Decimal
        ' The item width is the larger of the numbering width and the minimum. For example, a
        ' numbering width of 12 against a minimum of 30 gives an item width of 30.
        If elementNumberingWidth < m_minimumItemWidth Then
            itemWidth = m_minimumItemWidth
        Else
            itemWidth = elementNumberingWidth
        End If

        ' One element's full horizontal footprint. GetElementsHeight and SetElementsLocation both
        ' use it, so wrapping into rows happens the same way in both.
        m_elementWidth = elementNumberingWidth + m_indent + itemWidth + ElementSpacing

        Dim objAnswerSheetMatchElement As AnswerSheetMatchElement
        Dim entryArray As ArrayList
        ' Letters are made for the left-hand item count, which the loop below runs over.
        entryArray = StringUtilities.GetElementLetteringArray(objItemMatching.LeftMatchItems.Count, properties.AnswerSheetLayout.ElementNumberingStyle, properties.AnswerSheetLayout.ElementNumberingFormat)
        Dim matchIndexes As ArrayList
        ' The secondary numbering style picks whether match indexes appear as numbers or letters.
        ' The lettered form is built with no numbering format.
        If properties.QuestionItems.Matching.SecondaryElementNumberingStyle = Enumerations.NumberingStyleEnumeration.Numeric Then
            matchIndexes = StringUtilities.GetElementNumericArrayFromMatchIndexes(objItemMatching.MatchIndexes)
        Else
            matchIndexes = StringUtilities.GetElementLetteringArrayFromMatchIndexes(objItemMatching.MatchIndexes, properties.QuestionItems.Matching.SecondaryElementNumberingStyle, Enumerations.NumberingFormatEnumeration.None)
        End If

        Dim entry As String = String.Empty
        Dim matchIndex As String = String.Empty
        For i = 0 To objItemMatching.LeftMatchItems.Count - 1
            ' A left item past the end of the match indexes raises
            ' ArgumentOutOfRangeException and gets no element. Left items with empty text are
            ' skipped as well.
            Try
                If objItemMatching.LeftMatchItems.Item(i).TextString <> String.Empty Then
                    ' Entries are read by position i, not by a running count. If the second of
                    ' three left items has empty text, the elements carry the first and third
                    ' letters.
                    entry = CStr(entryArray.Item(i))
                    matchIndex = CStr(matchIndexes.Item(i))
                    objAnswerSheetMatchElement = New AnswerSheetMatchElement(properties, entry, matchIndex, elementNumberingWidth, itemWidth)
                    Me.Elements.Add(objAnswerSheetMatchElement)
                End If
            Catch ex As ArgumentOutOfRangeException
            End Try
        Next

        ' The height comes from how many elements of m_elementWidth fit across InnerWidth, with
        ' vertical and horizontal spacing between them.
        Me.Height = GetElementsHeight(Me.VerticalElementSpacing, Me.HorizontalElementSpacing, Me.InnerWidth, m_elementWidth)

        Dim answerLinePadding As Decimal = GetAnswerLinePadding(properties.AnswerSheetLayout.AnswerLinesVisible)

        ' When the marks numbering is taller than the elements plus padding, its height alone is
        ' used. For example, marks 40, elements 25 and padding 10 give 40; marks 30 with the same
        ' elements give 35.
        If Me.MarksNumberingHeight > Me.Height + answerLinePadding Then
            Me.Height = Me.MarksNumberingHeight
        Else
            Me.Height += answerLinePadding
        End If
    End Sub

    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewAnswerSheetColumn) As PageColumn
        column = SetElementsLocation(column, newColumnDelegate, m_elementWidth)
        ' Moves the column down by the answer-line padding after the elements are placed, so the
        ' next item starts below it.
        column.CurrentYPosition += Me.AnswerLinePadding
        Return column
    End Function

End Class 'AnswerSheetMatching
