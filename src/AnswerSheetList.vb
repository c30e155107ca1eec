''' <summary>
''' Builds the answer-sheet block for a list question from a cloned ItemList. The constructor
''' measures the widest choice text to pick one shared element width, wraps each choice that has
''' text in a numbered AnswerSheetListElement, and totals the block height. SetLocation later hands
''' that same stored width to SetElementsLocation, so height and placement are both computed from
''' one width.
''' </summary>
Public Class AnswerSheetList
    Inherits AnswerSheetItem

    Private m_elementNumberingWidth As Decimal
    ''' <summary>
    ''' Shared width of every element: the measured per-element width when at least two fit across
    ''' InnerWidth, otherwise the whole InnerWidth.
    ''' </summary>
    Private m_elementWidth As Decimal
    Private m_numberingTopOffset As Decimal
    Private  m_indent As Decimal

#Region " Constructors "

    Friend Sub New(objDataItem As TestItem, properties As AnswerSheetProperties, columnWidth As Decimal, numberingSpacing As Decimal)
        MyBase.New()
        MyType = "List"
        Me.NumberingSpacing = numberingSpacing
        m_indent = ScalingUtilities.ScaleDrawingValue(properties.AnswerSheetLayout.SubIndent)

        'Use clone because we don't want to change the original data item, that will mess up other printing items and subsequent answer sheets.
        Dim asItem As ItemList = DirectCast(objDataItem.Clone, ItemList)
        SetupNewQuestion(asItem, properties, columnWidth)

        m_elementNumberingWidth = GetElementNumberingWidth(26, properties.AnswerSheetLayout.ElementNumberingStyle, properties.AnswerSheetLayout.ElementNumberingFormat, properties.AnswerSheetLayout.ElementNumberingFont)

        Dim itemWidth As Int32 = 0
        For Each item As ChoiceItem In asItem.ListItems
            Dim itemTempWidth = RichTextUtilities.GetTextWidth(item.TextRtf, item.TextString)
            If itemTempWidth > itemWidth Then itemWidth = itemTempWidth
        Next
        ' Widens the widest choice text by half before scaling, so a widest measured width of 40
        ' becomes 60; CInt rounds any fraction.
        itemWidth = CInt(itemWidth * 1.5)
        itemWidth = ScalingUtilities.ScaleDrawingValue(itemWidth)

        Dim columns As Decimal = m_indent + m_elementNumberingWidth + itemWidth + ElementSpacing
        ' Counts how many whole elements fit across the inner width. InnerWidth 500 and a
        ' per-element width of 200 give Floor(2.5) = 2, so elements are 200 wide. A per-element
        ' width of 300 gives 1, so each element takes the full 500.
        Dim fitColumns As Int32 = Convert.ToInt32(Math.Floor(InnerWidth / columns))
        If fitColumns > 1 Then
            m_elementWidth = columns
        Else
            m_elementWidth = InnerWidth
        End If

        Dim elementNumberingString As String = String.Empty

        Dim elementCount As Int32 = 0
        Dim answer As AnswerSheetListElement
        For i = 0 To asItem.ListItems.Count - 1
            ' Choices with empty text are skipped and don't advance elementCount, so lettering
            ' stays consecutive: texts "x", "", "y" become elements numbered 1 and 2.
            If asItem.ListItems.Item(i).TextString <> String.Empty Then
                elementCount += 1
                elementNumberingString = StringUtilities.GetElementLetteringFromNumber(elementCount, properties.AnswerSheetLayout.ElementNumberingStyle, properties.AnswerSheetLayout.ElementNumberingFormat)
                answer = New AnswerSheetListElement(properties, elementNumberingString, asItem.ListItems.Item(i).TextRtf, asItem.ListItems.Item(i).TextString, m_elementWidth, m_elementNumberingWidth, properties.AnswerSheetLayout.ElementNumberingFont, properties.AnswerSheetLayout.ElementNumberingColor)
                Elements.Add(answer)
            End If
        Next
        Height = GetElementsHeight(VerticalElementSpacing, HorizontalElementSpacing, InnerWidth, m_elementWidth)

        ' The final height is the larger of MarksNumberingHeight and elements plus this padding:
        ' elements 80 and padding 10 give 100 when the marks need 100, else 90.
        Dim baseHeight As Decimal = GetAnswerLinePadding(properties.AnswerSheetLayout.AnswerLinesVisible)

        'the height has to take into account the baseline offset...otherwise a one line question wouldn't reach the bottom boundary on the last line of the page.
        If MarksNumberingHeight > Height + baseHeight Then
            Height = MarksNumberingHeight
        Else
            Height = Height + baseHeight
        End If

    End Sub

#End Region

#Region " Methods "
    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewAnswerSheetColumn) As PageColumn

        column = SetElementsLocation(column, newColumnDelegate, m_elementWidth)
        column.CurrentYPosition += AnswerLinePadding
        Return column

    End Function
#End Region

End Class
