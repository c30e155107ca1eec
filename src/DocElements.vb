''' <summary>
''' One choice of a multiple-choice question: a bubble (filled on the answer key when the choice is
''' the answer), its letter beside or inside it, the text and an optional picture beside or above
''' the text.
''' </summary>
Public Class DocMultipleChoiceElement
    Inherits DocElement

    Private m_ellipse As MyEllipse
    Private m_labelsInBubbles As Boolean
    Private m_imageAlignment As Integer
    Private m_textIndent As Decimal

    ''' <summary>
    ''' The caller passes the column width, the bubble diameter and whether this choice is the
    ''' answer, so that every choice of one question can share one size. The element's height is
    ''' fixed here, before SetLocation places it.
    ''' </summary>
    Friend Sub New(properties As DocumentProperties, number As String, rtfString As String, textString As String, columnWidth As Decimal,
                   answer As Boolean, image As Image, ellipseDiameter As Decimal, isEval As Boolean)
        MyBase.New(properties)
        Dim layout As DocumentLayoutProperties = properties.DocumentLayout
        IsEvaluationItem = isEval
        m_labelsInBubbles = layout.LabelsInBubbles
        m_imageAlignment = properties.MyQuestionItems.MCElementImageAlignment
        ' The bubble takes the answer flag so that only the answer's bubble is filled with the key
        ' colour on the answer key.
        m_ellipse = New MyEllipse(ellipseDiameter, layout.BubbleColor, layout.KeyBubbleColor, layout.BubblesVisible, answer)
        If m_labelsInBubbles Then
            ' With letters inside, the label is a diameter-square rectangle centred both ways, so
            ' placing it at the bubble's own top-left centres the letter in the bubble.
            ElementNumberLabel = New MyLabel(number, ellipseDiameter, ellipseDiameter, layout.BubbleLabelFont, layout.BubbleLabelColor) With
                {.DrawInRectangle = True, .Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
        Else
            ElementNumberLabel = New MyLabel(number, layout.BubbleLabelFont, layout.BubbleLabelColor)
        End If
        ' TextIndent is shared with DocTrueFalseChoiceElement. The text width here and the x
        ' offset in SetLocation both come from this one value, so the two always agree.
        m_textIndent = TextIndent(layout, ellipseDiameter)
        Dim textWidth As Decimal = columnWidth - m_textIndent
        If image IsNot Nothing Then
            Picture.Image = ImageUtilities.GetClonedImage(image)
            Picture.SetImageDisplayDimensions()
            ' A picture wider than the text room less one spacing is scaled down to that width.
            ' Narrower pictures keep their own display size.
            If Picture.DisplayWidth > textWidth - ElementSpacing Then Picture.AdjustDisplayDimensionsForWidth(textWidth - ElementSpacing)
            ' Only alignment 0 takes the picture's width and a spacing out of the text width. With
            ' any other value the text keeps the full width, which fits a picture set above it
            ' rather than beside it.
            If m_imageAlignment = 0 Then textWidth -= Picture.DisplayWidth + ElementSpacing
        End If
        RichLabels.Add(NewTextLabel(layout, rtfString, textString, textWidth), "item")
        ' The height is never below the bubble diameter. A one-line choice in a small font still
        ' reserves the whole bubble, and the next element cannot overlap it.
        Height = Math.Max(TextAndPictureHeight(RichLabels("item"), m_imageAlignment), ellipseDiameter)
    End Sub

    ''' <summary>
    ''' The room a choice takes before its text: the bubble, the element spacing, the letter beside
    ''' the bubble unless the letters are inside (measured on "M.") and the sub-indent.
    ''' </summary>
    Friend Shared Function TextIndent(layout As DocumentLayoutProperties, ellipseDiameter As Decimal) As Decimal
        ' The scaled 5 and the scaled sub-indent are fixed parts of the indent; only the letter
        ' width below depends on the letter setting. For example, diameter 20, gap 5, sub-indent
        ' 10 and an "M." width of 12 give 47 when the letters sit beside the bubble, and 35 when
        ' they are inside it.
        Dim result As Decimal = ellipseDiameter + ScalingUtilities.ScaleDrawingValue(5) + ScalingUtilities.ScaleDrawingValue(layout.SubIndent)
        ' The width is measured on "M." rather than on the actual letter, so every choice gets the
        ' same indent whatever its letter is.
        If Not layout.LabelsInBubbles Then result += StringUtilities.GetNonBufferedStringWidth("M.", layout.BubbleLabelFont)
        Return result
    End Function

    ''' <summary>
    ''' The bubble is placed at the column's current point. The letter goes inside it or beside it,
    ''' and the text and picture start m_textIndent to the right.
    ''' </summary>
    Friend Overrides Function SetLocation(column As PageColumn) As PageColumn
        Dim x As Decimal = column.CurrentXPosition
        Dim top As Decimal = column.CurrentYPosition
        m_ellipse.SetLocation(x, top)
        column.Particles.Add(m_ellipse)
        If m_labelsInBubbles Then
            ElementNumberLabel.Left = x
            ElementNumberLabel.Top = top
        Else
            ElementNumberLabel.Left = x + m_ellipse.Diameter + ElementSpacing
            ' The letter beside the bubble is centred vertically on it. For example, diameter 20
            ' and a label 14 high put the label 3 below the top.
            ElementNumberLabel.Top = top + (m_ellipse.Diameter - ElementNumberLabel.Height) / 2
        End If
        column.Particles.Add(ElementNumberLabel)
        column.CurrentXPosition = x + m_textIndent
        PlaceTextAndPicture(column, RichLabels("item"), m_imageAlignment)
        ' The x is restored and y set to top plus the height fixed in the constructor, so the next
        ' element starts under this one wherever the text placement left the cursor.
        column.CurrentXPosition = x
        column.CurrentYPosition = top + Height
        Return column
    End Function

End Class

''' <summary>
''' One choice of a true/false question: a choice bubble whose text is no wider than the widest
''' choice text (maxTextWidth), so both choices line up.
''' </summary>
Public Class DocTrueFalseChoiceElement
    Inherits DocMultipleChoiceElement

    ''' <summary>
    ''' innerColumnWidth is the question's text width; the choice itself keeps to columnWidth.
    ''' </summary>
    Friend Sub New(properties As DocumentProperties, number As String, rtfString As String, textString As String, columnWidth As Decimal,
                   answer As Boolean, maxTextWidth As Decimal, innerColumnWidth As Decimal, isEval As Boolean)
        ' The width passed on is capped at the widest choice text plus the indent, so both choices
        ' get the same narrow text box. For example, a column of 400, maxTextWidth 120 and indent
        ' 30 give 150, so the text is 120 wide. Both the indent and the base bubble use the same
        ' Diameter, so they stay in step.
        MyBase.New(properties, number, rtfString, textString, Math.Min(columnWidth, maxTextWidth + TextIndent(properties.DocumentLayout, Diameter(properties.DocumentLayout))),
                   answer, Nothing, Diameter(properties.DocumentLayout), isEval)
    End Sub

    ''' <summary>
    ''' The diameter comes from the bubble size, the letter font and whether letters sit inside. A
    ''' derived class can work it out before calling the base constructor.
    ''' </summary>
    Friend Shared Function Diameter(layout As DocumentLayoutProperties) As Decimal
        Return StringUtilities.GetEllipseDiameter(layout.BubbleSize, layout.BubbleLabelFont, layout.LabelsInBubbles)
    End Function

End Class

''' <summary>
''' One checklist entry: its number, a short answer line that carries a tick on the answer key
''' when the entry is checked, and the text.
''' </summary>
Public Class DocChecklistElement
    Inherits DocElement

    ''' <summary>
    ''' The answer line is the slot the tick sits on. It is drawn only when answer lines are
    ''' visible.
    ''' </summary>
    Private m_answerLine As New MyLine
    ''' <summary>
    ''' This is marked as answer-key content, so the tick shows only on the key. It gets an image
    ''' only when the entry is checked.
    ''' </summary>
    Private m_checkImage As New Picture With {.IsAnswerKey = True}
    Private m_numberingWidth As Decimal
    ''' <summary>
    ''' This scaled width of 30 is the length of the answer line and the room reserved for it, both
    ''' in the text width and in SetLocation.
    ''' </summary>
    Private m_imageWidth As Decimal = ScalingUtilities.ScaleDrawingValue(30)
    Private m_answerLinesVisible As Boolean

    Friend Sub New(properties As DocumentProperties, rtf As String, textString As String, innerColumnWidth As Decimal, numberingWidth As Decimal,
                   number As String, isChecked As Boolean, isEval As Boolean)
        MyBase.New(properties)
        Dim layout As DocumentLayoutProperties = properties.DocumentLayout
        IsEvaluationItem = isEval
        m_answerLinesVisible = layout.AnswerLinesVisible
        m_numberingWidth = numberingWidth
        m_answerLine.Color = layout.AnswerLineColor
        ElementNumberLabel = New MyLabel(number, layout.ElementNumberingFont, layout.ElementNumberingColor)
        If isChecked Then
            m_checkImage.Image = ScaledImages.GetScaledImage("TickRed", 16)
            ' The tick is a scaled square of 16. That same 16 sets the answer line's y offset and
            ' the least height of the entry.
            m_checkImage.DisplayWidth = ScalingUtilities.ScaleDrawingValue(16)
            m_checkImage.DisplayHeight = m_checkImage.DisplayWidth
        End If
        ' The text width takes away, in order, the numbering, a sub-indent, the answer-line slot
        ' and a spacing. These are the same offsets SetLocation steps through before placing the
        ' text, so the text ends at the inner column's edge.
        RichLabels.Add(NewTextLabel(layout, rtf, textString, innerColumnWidth - numberingWidth - SubIndent - m_imageWidth - ElementSpacing), "item")
        ' The height is the tallest of the number, the text and the 16-unit tick, so the tick and
        ' the line under it always fit.
        Height = Math.Max(Math.Max(ElementNumberLabel.Height, RichLabels("item").Height), ScalingUtilities.ScaleDrawingValue(16))
    End Sub

    Friend Overrides Function SetLocation(column As PageColumn) As PageColumn
        Dim x As Decimal = column.CurrentXPosition
        Dim top As Decimal = column.CurrentYPosition
        ' The number is centred in the numbering width. Entries with different number widths
        ' therefore share one column.
        ElementNumberLabel.Left = x + (m_numberingWidth - ElementNumberLabel.Width) / 2
        ElementNumberLabel.Top = top
        column.Particles.Add(ElementNumberLabel)
        m_answerLine.X1 = x + m_numberingWidth + SubIndent
        m_answerLine.X2 = m_answerLine.X1 + m_imageWidth
        ' The line is drawn 16 scaled units under the top, which is the bottom edge of the tick
        ' placed at top.
        m_answerLine.Y1 = top + ScalingUtilities.ScaleDrawingValue(16)
        m_answerLine.Y2 = m_answerLine.Y1
        If m_answerLinesVisible Then column.Particles.Add(m_answerLine)
        If m_checkImage.Image IsNot Nothing Then
            m_checkImage.Left = m_answerLine.X1 + (m_imageWidth - m_checkImage.DisplayWidth) / 2
            m_checkImage.Top = top
            column.Particles.Add(m_checkImage)
        End If
        ' The text starts one spacing past the end of the answer line, whether or not that line is
        ' drawn.
        column.CurrentXPosition = m_answerLine.X2 + ElementSpacing
        RichLabels("item").SetLocation(column)
        column.CurrentXPosition = x
        column.CurrentYPosition = top + Height
        Return column
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        ' m_checkImage always exists because it is created with the field, so it is disposed
        ' without a null check even when no tick was set.
        If disposing Then m_checkImage.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class

''' <summary>
''' One entry of a list question: its number and an answer line holding the answer, which only the
''' answer key shows.
''' </summary>
Public Class DocListElement
    Inherits DocElement

    Friend Sub New(properties As DocumentProperties, number As String, rtf As String, text As String, columnWidth As Decimal, numberingWidth As Decimal,
                   textWidth As Decimal, isEval As Boolean)
        MyBase.New(properties)
        IsEvaluationItem = isEval
        ' The number, text and answer line are set up by the shared list-entry helper from the
        ' given widths. This class only adds the evaluation flag.
        SetupListEntry(properties.DocumentLayout, number, rtf, text, numberingWidth, textWidth, False, properties.DocumentLayout.HiddenTextColor, String.Empty)
    End Sub

    Friend Overrides Function SetLocation(column As PageColumn) As PageColumn
        ' Placement is left to the shared list-entry helper, which uses the state set by
        ' SetupListEntry in the constructor.
        Return PlaceListEntry(column)
    End Function

End Class

''' <summary>
''' One row of a list-with-prompts question: its number and two text columns, the prompt and the
''' answer; the prompt order decides which comes first. The answer shows only on the answer key.
''' </summary>
Public Class DocListPromptElement
    Inherits DocElement

    Private m_numberWidth As Decimal
    Private m_leftColumnWidth As Decimal

    Friend Sub New(properties As DocumentProperties, number As String, promptRtf As String, promptText As String, answerRtf As String, answerText As String,
                   elementWidth As Decimal, isEval As Boolean)
        MyBase.New(properties)
        Dim layout As DocumentLayoutProperties = properties.DocumentLayout
        IsEvaluationItem = isEval
        Dim promptFirst As Boolean = properties.MyQuestionItems.LPPromptOrder = PromptOrderEnumeration.Prompt
        ElementNumberLabel = New MyLabel(number, layout.ElementNumberingFont, layout.ElementNumberingColor)
        ' The number column is measured on "10." rather than on this row's number, so every row of
        ' the question gets the same number width.
        m_numberWidth = StringUtilities.GetNonBufferedStringWidth("10.", ElementNumberLabel.MyFont)
        ' For example, an element width of 400, a number width of 20 and a sub-indent of 10 give
        ' 360 for the two text columns.
        Dim columnWidth As Decimal = elementWidth - m_numberWidth - SubIndent * 2
        ' LPColumnWidth is a percentage, rounded to a whole number by CInt. For example, 40
        ' percent of 360 gives 144 for the left column.
        m_leftColumnWidth = CInt(columnWidth * properties.MyQuestionItems.LPColumnWidth / 100)
        ' The right column gets what is left after two more sub-indents. Continuing the example,
        ' 360 − 144 − 20 gives 196.
        Dim widths() As Decimal = {m_leftColumnWidth, columnWidth - m_leftColumnWidth - SubIndent * 2}
        Dim rtfs() As String = If(promptFirst, {promptRtf, answerRtf}, {answerRtf, promptRtf})
        Dim texts() As String = If(promptFirst, {promptText, answerText}, {answerText, promptText})
        Dim keys() As String = {"leftcolumn", "rightcolumn"}
        For i As Integer = 0 To 1
            'the answer column is the key text, on an answer line
            Dim isAnswer As Boolean = (i = 1) = promptFirst
            ' Only the answer column is passed as key text, and only it gets an answer line, and
            ' only when answer lines are visible.
            RichLabels.Add(New RichTextLabel(rtfs(i), texts(i), widths(i), isAnswer, False, LineSpacing, 0, 0, layout.KeyTextColor, isAnswer AndAlso layout.AnswerLinesVisible,
                                             layout.AnswerLineColor, False, layout.HiddenTextColor, IsEvaluationItem, String.Empty, layout.AllowTrailingLineReturns), keys(i))
        Next
        ' The row height is the tallest of the two columns and the number. The next row therefore
        ' clears whichever column wraps more.
        Height = Math.Max(Math.Max(RichLabels("leftcolumn").Height, RichLabels("rightcolumn").Height), ElementNumberLabel.Height)
    End Sub

    Friend Overrides Function SetLocation(column As PageColumn) As PageColumn
        Dim x As Decimal = column.CurrentXPosition
        Dim top As Decimal = column.CurrentYPosition
        ElementNumberLabel.Left = x + (m_numberWidth - ElementNumberLabel.Width) / 2
        ElementNumberLabel.Top = top
        column.Particles.Add(ElementNumberLabel)
        column.CurrentXPosition = x + m_numberWidth + SubIndent
        RichLabels("leftcolumn").SetLocation(column)
        ' The cursor moves past the left column and a sub-indent.
        column.CurrentXPosition += m_leftColumnWidth + SubIndent
        ' y is reset to the row top, so the right column starts level with the left column rather
        ' than under it.
        column.CurrentYPosition = top
        RichLabels("rightcolumn").SetLocation(column)
        column.CurrentXPosition = x
        column.CurrentYPosition = top + Height
        Return column
    End Function

End Class

''' <summary>
''' One row of a matching question: its number, a match blank holding the answer (shown only on
''' the answer key), the left text, the letter of the right entry, the right text and an optional
''' picture beside, above or below the right text.
''' </summary>
Public Class DocMatchElement
    Inherits DocElement

    Private m_matchLine As New MyLine
    Private m_numberWidth As Decimal
    Private m_matchWidth As Decimal
    Private m_leftTextWidth As Decimal
    Private m_answerLinesVisible As Boolean
    Private m_imageAlignment As Integer

    Friend Sub New(properties As DocumentProperties, number As String, match As String, leftColumnRtf As String, leftColumnText As String, index As String,
                   rightColumnRtf As String, rightColumnText As String, elementWidth As Decimal, image As Image, elementNumberingWidth As Decimal,
                   matchWidth As Decimal, matchNumberingWidth As Decimal, verticalElementSpacing As Decimal, isEval As Boolean)
        MyBase.New(properties)
        Dim layout As DocumentLayoutProperties = properties.DocumentLayout
        IsEvaluationItem = isEval
        m_answerLinesVisible = layout.AnswerLinesVisible
        m_imageAlignment = properties.MyQuestionItems.MAElementImageAlignment
        m_numberWidth = elementNumberingWidth
        m_matchWidth = matchWidth
        m_matchLine.Color = layout.AnswerLineColor
        ' MAColumnWidth is a percentage of the element width, rounded by CInt. For example, 50
        ' percent of 500 gives 250.
        Dim leftColumnWidth As Decimal = CInt(elementWidth * properties.MyQuestionItems.MAColumnWidth / 100)
        ' The left text is what remains of the left column after the number, a sub-indent, the
        ' match blank and a spacing. Continuing with a number width of 20, sub-indent 10, match 30
        ' and spacing 5, that gives 185.
        m_leftTextWidth = leftColumnWidth - m_numberWidth - SubIndent - m_matchWidth - ElementSpacing
        ' The right side keeps the rest of the element less the index letter's column and a
        ' sub-indent. In the example, 500 − 250 − 20 − 10 gives 220.
        Dim rightTextWidth As Decimal = elementWidth - leftColumnWidth - m_numberWidth - SubIndent
        ElementNumberLabel = New MyLabel(number, layout.ElementNumberingFont, layout.ElementNumberingColor)
        ' The match letter is flagged as answer key, so only the key shows which right entry
        ' matches.
        Labels.Add(New MyLabel(match, layout.ElementNumberingFont, layout.KeyTextColor) With {.IsAnswerKey = True}, "match")
        Labels.Add(New MyLabel(index, layout.ElementNumberingFont, layout.ElementNumberingColor), "index")
        RichLabels.Add(NewTextLabel(layout, leftColumnRtf, leftColumnText, m_leftTextWidth), "leftcolumn")
        If image IsNot Nothing Then
            Picture.Image = ImageUtilities.GetClonedImage(image)
            Picture.SetImageDisplayDimensions()
            If Picture.DisplayWidth > rightTextWidth - m_numberWidth - ElementSpacing Then Picture.AdjustDisplayDimensionsForWidth(rightTextWidth - m_numberWidth - ElementSpacing)
            ' Only Left alignment takes the picture's width and a spacing out of the right text.
            ' Other alignments keep the full width for the text.
            If m_imageAlignment = MAElementImageAlignmentEnumeration.Left Then rightTextWidth -= Picture.DisplayWidth + ElementSpacing
        End If
        RichLabels.Add(NewTextLabel(layout, rightColumnRtf, rightColumnText, rightTextWidth), "rightcolumn")
        ' The row height covers the left text, the right text with its picture, and the number,
        ' whichever is tallest.
        Height = Math.Max(Math.Max(RichLabels("leftcolumn").Height, TextAndPictureHeight(RichLabels("rightcolumn"), m_imageAlignment)), ElementNumberLabel.Height)
    End Sub

    Friend Overrides Function SetLocation(column As PageColumn) As PageColumn
        Dim x As Decimal = column.CurrentXPosition
        Dim top As Decimal = column.CurrentYPosition
        ElementNumberLabel.Left = x + (m_numberWidth - ElementNumberLabel.Width) / 2
        ElementNumberLabel.Top = top
        column.Particles.Add(ElementNumberLabel)
        column.CurrentXPosition = x + m_numberWidth + SubIndent
        ' The match letter is centred in the match-blank width, and the line drawn under it spans
        ' that same width.
        Labels("match").Left = column.CurrentXPosition + (m_matchWidth - Labels("match").Width) / 2
        Labels("match").Top = top
        column.Particles.Add(Labels("match"))
        m_matchLine.X1 = column.CurrentXPosition
        m_matchLine.X2 = column.CurrentXPosition + m_matchWidth
        ' The blank's line sits at the bottom of the match label. It is added only when answer
        ' lines are visible, but the label is placed either way.
        m_matchLine.Y1 = top + Labels("match").Height
        m_matchLine.Y2 = m_matchLine.Y1
        If m_answerLinesVisible Then column.Particles.Add(m_matchLine)
        column.CurrentXPosition += m_matchWidth + ElementSpacing
        RichLabels("leftcolumn").SetLocation(column)
        ' This lands on x plus the left column width, since the left text began after the number,
        ' sub-indent, blank and spacing. The index letter starts the right column there.
        column.CurrentXPosition += m_leftTextWidth
        ' y is reset to the row top, so the right side starts level with the left text.
        column.CurrentYPosition = top
        Labels("index").Left = column.CurrentXPosition + (m_numberWidth - Labels("index").Width) / 2
        Labels("index").Top = top
        column.Particles.Add(Labels("index"))
        column.CurrentXPosition += m_numberWidth + SubIndent
        PlaceTextAndPicture(column, RichLabels("rightcolumn"), m_imageAlignment)
        column.CurrentXPosition = x
        column.CurrentYPosition = top + Height
        Return column
    End Function

End Class

''' <summary>
''' The header row above the statements of one sub column: the two statement headers ("True",
''' "False"), each centred over its bubble column.
''' </summary>
Public Class DocStatementHeaderElement
    Inherits DocElement

    Private m_numberingWidth As Decimal
    Private m_header1 As MyLabel
    Private m_header2 As MyLabel

    ''' <summary>The width of each bubble column: the wider header plus the header spacing, and
    ''' never less than a bubble plus that spacing.</summary>
    Public Property HeaderColumnWidth As Decimal

    Friend Sub New(properties As DocumentProperties, numberingWidth As Decimal, ellipseDiameter As Decimal, subColumnWidth As Decimal)
        MyBase.New(properties)
        Dim layout As DocumentLayoutProperties = properties.DocumentLayout
        m_numberingWidth = numberingWidth
        Dim spacing As Decimal = ScalingUtilities.ScaleDrawingValue(properties.MyQuestionItems.STHeaderSpacing)
        m_header1 = New MyLabel(properties.MyQuestionItems.STHeader1, layout.ElementNumberingFont, layout.ElementNumberingColor)
        m_header2 = New MyLabel(properties.MyQuestionItems.STHeader2, layout.ElementNumberingFont, layout.ElementNumberingColor)
        Labels.Add(m_header1)
        Labels.Add(m_header2)
        ' Both columns get this one width. For example, headers 30 and 36 wide, a bubble of 20 and
        ' a spacing of 8 give 44.
        HeaderColumnWidth = Math.Max(Math.Max(m_header1.Width, m_header2.Width), ellipseDiameter) + spacing
        Height = Math.Max(m_header1.Height, m_header2.Height)
    End Sub

    Friend Overrides Function SetLocation(column As PageColumn) As PageColumn
        ' The offset of numbering width plus a scaled 4 matches the one DocStatementElement uses
        ' before its bubbles, so each header sits over its bubble column.
        Dim x As Decimal = column.CurrentXPosition + m_numberingWidth + ScalingUtilities.ScaleDrawingValue(4)
        m_header1.Left = x + (HeaderColumnWidth - m_header1.Width) / 2
        ' The second header is centred in the column that follows the first, one HeaderColumnWidth
        ' further right.
        m_header2.Left = x + HeaderColumnWidth + (HeaderColumnWidth - m_header2.Width) / 2
        m_header1.Top = column.CurrentYPosition
        m_header2.Top = column.CurrentYPosition
        column.Particles.Add(m_header1)
        column.Particles.Add(m_header2)
        ' Only y advances, so the statements start under the headers at the same x.
        column.CurrentYPosition += Height
        Return column
    End Function

End Class

''' <summary>
''' One statement of a true/false statements question: its number, a true and a false bubble (the
''' right one filled on the answer key), lettered inside or set under the headers, and the text.
''' </summary>
Public Class DocStatementElement
    Inherits DocElement

    Private m_numberingWidth As Decimal
    ''' <summary>
    ''' This must be the HeaderColumnWidth of the DocStatementHeaderElement above, or the bubbles
    ''' will not line up under the headers.
    ''' </summary>
    Private m_headerColumnWidth As Decimal
    Private m_answersInCircles As Boolean
    Private m_ellipses(1) As MyEllipse
    Private m_letters(1) As MyLabel

    Friend Sub New(properties As DocumentProperties, number As String, rtfString As String, textString As String, columnWidth As Decimal,
                   isFalse As Boolean, numberingWidth As Decimal, ellipseDiameter As Decimal, headerColumnWidth As Decimal, isEval As Boolean)
        MyBase.New(properties)
        Dim layout As DocumentLayoutProperties = properties.DocumentLayout
        IsEvaluationItem = isEval
        m_answersInCircles = layout.LabelsInBubbles
        m_numberingWidth = numberingWidth
        m_headerColumnWidth = headerColumnWidth
        ElementNumberLabel = New MyLabel(number, layout.ElementNumberingFont, layout.ElementNumberingColor)
        Dim headers() As String = {properties.MyQuestionItems.STHeader1, properties.MyQuestionItems.STHeader2}
        ' The text width starts as the column less the numbering, the scaled 4 and a sub-indent.
        ' The loop then takes away the room each of the two bubbles needs.
        Dim textWidth As Decimal = columnWidth - m_numberingWidth - ScalingUtilities.ScaleDrawingValue(4) - SubIndent
        For i As Integer = 0 To 1
            'the first bubble is the "true" answer and the second the "false" one
            m_ellipses(i) = New MyEllipse(ellipseDiameter, layout.BubbleColor, layout.KeyBubbleColor, layout.BubblesVisible, (i = 1) = isFalse)
            If m_answersInCircles Then
                ' A numeric style letters the bubbles "1" and "2". Otherwise each takes the first
                ' character of its trimmed header.
                Dim letter As String = If(layout.BubbleLabelStyle = NumberingStyleEnumeration.Numeric, CStr(i + 1), Left(headers(i).Trim, 1))
                ' Any style other than lowercase gives an upper-case letter. For example, the
                ' header "True" becomes "t" with lowercase and "T" otherwise.
                letter = If(layout.BubbleLabelStyle = NumberingStyleEnumeration.Lowercase, letter.ToLower, letter.ToUpper)
                m_letters(i) = New MyLabel(letter, ellipseDiameter, ellipseDiameter, layout.BubbleLabelFont, layout.BubbleLabelColor) With
                    {.DrawInRectangle = True, .Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                Labels.Add(m_letters(i))
                ' A lettered bubble takes a diameter plus item spacing. This is the same step
                ' SetLocation moves across for each bubble.
                textWidth -= ellipseDiameter + ItemSpacing
            Else
                ' Without letters inside, each bubble takes a whole header column, so the text
                ' starts after both columns, as the headers do.
                textWidth -= m_headerColumnWidth
            End If
        Next
        RichLabels.Add(NewTextLabel(layout, rtfString, textString, textWidth), "item")
        ' The height is at least one bubble diameter, so the bubbles of short statements don't
        ' overlap the next row.
        Height = Math.Max(Math.Max(ElementNumberLabel.Height, RichLabels("item").Height), ellipseDiameter)
    End Sub

    Friend Overrides Function SetLocation(column As PageColumn) As PageColumn
        Dim x As Decimal = column.CurrentXPosition
        Dim top As Decimal = column.CurrentYPosition
        ElementNumberLabel.Left = x + (m_numberingWidth - ElementNumberLabel.Width) / 2
        ElementNumberLabel.Top = top
        column.Particles.Add(ElementNumberLabel)
        column.CurrentXPosition += m_numberingWidth + ScalingUtilities.ScaleDrawingValue(4)
        For i As Integer = 0 To 1
            If m_answersInCircles Then
                m_ellipses(i).SetLocation(column.CurrentXPosition, top)
                m_letters(i).Left = column.CurrentXPosition
                m_letters(i).Top = top
                column.Particles.Add(m_ellipses(i))
                column.Particles.Add(m_letters(i))
                column.CurrentXPosition += m_ellipses(i).Diameter + ItemSpacing
            Else
                ' The bubble is centred in its header column. For example, a column of 44 and a
                ' diameter of 20 give an offset of 12.
                m_ellipses(i).SetLocation(column.CurrentXPosition + (m_headerColumnWidth - m_ellipses(i).Diameter) / 2, top)
                column.Particles.Add(m_ellipses(i))
                column.CurrentXPosition += m_headerColumnWidth
            End If
        Next
        ' After both bubbles, a sub-indent separates them from the text, which matches the
        ' sub-indent taken out of the text width.
        column.CurrentXPosition += SubIndent
        RichLabels("item").SetLocation(column)
        column.CurrentXPosition = x
        column.CurrentYPosition = top + Height
        Return column
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
            For Each ellipse As MyEllipse In m_ellipses
                ellipse.Dispose()
            Next
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
