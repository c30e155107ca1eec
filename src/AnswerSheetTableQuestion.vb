''' <summary>
''' Builds the answer-sheet block for a table question the same way as a list: choices with text
''' become numbered AnswerSheetListElement entries sharing one measured width, and the block height
''' is totalled in the constructor. A table with more than six rows is allowed to split across
''' columns. SetLocation hands the stored width to SetElementsLocation and adds the answer-line
''' padding.
''' </summary>
Public Class AnswerSheetTableQuestion
    Inherits AnswerSheetItem

    Private m_elementNumberingWidth As Decimal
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
        Dim asItem As ItemTableQuestion = DirectCast(objDataItem.Clone, ItemTableQuestion)
        SetupNewQuestion(asItem, properties, columnWidth)

        ' More than six list items, counting empty ones that are skipped later, forces
        ' KeepTogether off through KeepTogetherOverride, so a long table may be split across
        ' columns instead of moved whole.
        If asItem.ListItems.Count > 6 Then
            KeepTogetherOverride = True
            KeepTogether = False
        End If

        m_elementNumberingWidth = GetElementNumberingWidth(26, properties.AnswerSheetLayout.ElementNumberingStyle, properties.AnswerSheetLayout.ElementNumberingFormat, properties.AnswerSheetLayout.ElementNumberingFont)

        Dim itemWidth As Int32 = 0
        For Each item As ChoiceItem In asItem.ListItems
            Dim itemTempWidth = RichTextUtilities.GetTextWidth(item.TextRtf, item.TextString)
            If itemTempWidth > itemWidth Then itemWidth = itemTempWidth
        Next
        ' Widens the widest choice text by half before scaling: a widest width of 40 becomes 60.
        itemWidth = CInt(itemWidth * 1.5)
        itemWidth = ScalingUtilities.ScaleDrawingValue(itemWidth)

        Dim columns As Decimal = m_indent + m_elementNumberingWidth + itemWidth + ElementSpacing
        ' InnerWidth 500 and a per-element width of 200 give Floor(2.5) = 2, so elements are 200
        ' wide. A per-element width of 300 gives 1, so each element takes the full 500.
        Dim fitColumns As Int32 = Convert.ToInt32(Math.Floor(InnerWidth / columns))
        If fitColumns > 1 Then
            m_elementWidth = columns
        Else
            m_elementWidth = InnerWidth
        End If

        Dim elementCount As Int32 = 0
        Dim eleNumberingString As String = String.Empty
        Dim answer As AnswerSheetListElement
        For i = 0 To asItem.ListItems.Count - 1
            ' Empty choices are skipped and don't advance elementCount, so lettering stays
            ' consecutive.
            If asItem.ListItems.Item(i).TextString <> String.Empty Then
                elementCount += 1
                eleNumberingString = StringUtilities.GetElementLetteringFromNumber(elementCount, properties.AnswerSheetLayout.ElementNumberingStyle, properties.AnswerSheetLayout.ElementNumberingFormat)
                answer = New AnswerSheetListElement(properties, eleNumberingString, asItem.ListItems.Item(i).TextRtf, asItem.ListItems.Item(i).TextString, m_elementWidth, m_elementNumberingWidth, properties.AnswerSheetLayout.ElementNumberingFont, properties.AnswerSheetLayout.ElementNumberingColor)
                Elements.Add(answer)
            End If
        Next
        Height = GetElementsHeight(VerticalElementSpacing, HorizontalElementSpacing, InnerWidth, m_elementWidth)

        ' The block height becomes the larger of MarksNumberingHeight and elements plus this
        ' padding.
        Dim baseHeight As Decimal
        baseHeight = GetAnswerLinePadding(properties.AnswerSheetLayout.AnswerLinesVisible)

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
