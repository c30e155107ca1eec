' Lays out two kinds of answer-key elements that put numbered text in side-by-side columns: a
' prompt/answer list item, and a matching item with a match blank, an index label and an optional
' picture. Each constructor measures widths, builds its labels and computes Height. SetLocation
' must be called afterwards because it reads the widths and number offset the constructor stored.
' It positions the labels against the PageColumn cursor and adds the number label and other pieces
' it draws to column.Particles. It mirrors the layout when MyGlobalVariables.IsRightToLeft is set,
' and it leaves the cursor at its starting X and below the lower column.
Imports ZallaLor.RalleFen.Enumerations

''' <summary>
''' A numbered item that shows a prompt and its answer in two columns. LPPromptOrder chooses which
''' column holds which, and an answer line can be drawn under the answer column.
''' </summary>
Public Class SolutionListPromptElement : Inherits SolutionElement

    ''' <summary>
    ''' Width reserved for the element number, measured from the sample text "10." in the numbering
    ''' font, so every item reserves the same slot whatever its own number is.
    ''' </summary>
    Private m_numberWidth As Decimal
    ''' <summary>
    ''' Width of the left text column after the number slot and indents are removed; SetLocation
    ''' uses it to find where the right column starts.
    ''' </summary>
    Private m_leftColumnWidth As Decimal
    ''' <summary>
    ''' Number label height minus the left column's first-line height. SetLocation uses it to
    ''' bottom-align the number with that first line, lowering whichever of the two is shorter.
    ''' </summary>
    Private m_numberingTopOffset As Decimal
    Private m_elementColumnWidth As Decimal

    Friend Sub New(ByVal properties As SolutionProperties,
                   ByVal number As String,
                   ByVal promptRtf As String,
                   ByVal promptText As String,
                   ByVal answerRtf As String,
                   ByVal answerText As String,
                   ByVal elementWidth As Decimal,
                   ByVal isEval As Boolean)
        MyBase.New(properties)
        Dim rtf1 As String = String.Empty
        Dim text1 As String = String.Empty
        Dim rtf2 As String = String.Empty
        Dim text2 As String = String.Empty

        m_elementColumnWidth = elementWidth
        Dim columnWidth As Decimal = elementWidth
        Dim leftColumnAlign, rightColumnAlign As Boolean

        Me.IsEvaluationItem = isEval

        ' In Prompt order the prompt goes in the left column and the answer in the right; any
        ' other order swaps them. The alignment flag passed to each label is True only for the
        ' column that holds the answer.
        If properties.MyQuestionItems.LPPromptOrder = PromptOrderEnumeration.Prompt Then
            rtf1 = promptRtf
            text1 = promptText
            rtf2 = answerRtf
            text2 = answerText
            leftColumnAlign = False
            rightColumnAlign = True
        Else
            rtf1 = answerRtf
            text1 = answerText
            rtf2 = promptRtf
            text2 = promptText
            leftColumnAlign = True
            rightColumnAlign = False
        End If

        Me.ElementNumberLabel = New MyLabel(number,
                                            properties.SolutionLayout.ElementNumberingFont,
                                            properties.SolutionLayout.ElementNumberingColor)

        m_numberWidth = StringUtilities.GetNonBufferedStringWidth("10.", ElementNumberLabel.MyFont)

        ' The columns share what remains after the number slot and two sub-indents; for example,
        ' elementWidth 500 with a number width of 20 and SubIndent 10 leaves 460.
        columnWidth -= (m_numberWidth + SubIndent + SubIndent)

        ' LPColumnWidth is a percentage of the remaining width, rounded by CInt; at 40 percent,
        ' 460 gives a left column of 184.
        m_leftColumnWidth = CInt(columnWidth * (properties.MyQuestionItems.LPColumnWidth / 100))
        ' The right column gets the rest less two more sub-indents, so 460 - 184 - 20 = 256 in the
        ' same example.
        Dim rightColumnWidth As Decimal = columnWidth - m_leftColumnWidth - SubIndent - SubIndent
        Dim leftColumnTextWidth As Decimal = m_leftColumnWidth
        Dim showAnswerLine As Boolean
        Dim showPromptLine As Boolean

        ' An answer line is requested only when the layout shows answer lines, and then only for
        ' the column holding the answer: the right one in Prompt order, the left one otherwise.
        ' When lines are hidden, both flags stay False.
        If properties.SolutionLayout.AnswerLinesVisible Then
            If properties.MyQuestionItems.LPPromptOrder = PromptOrderEnumeration.Prompt Then
                showPromptLine = False
                showAnswerLine = True
            Else
                showPromptLine = True
                showAnswerLine = False
            End If
        End If

        Dim label As RichTextLabel

        label = New RichTextLabel(rtf1,
                                  text1,
                                  leftColumnTextWidth,
                                  leftColumnAlign,
                                  False,
                                  Me.LineSpacing,
                                  0,
                                  0,
                                  properties.SolutionLayout.KeyTextColor,
                                  showPromptLine,
                                  properties.SolutionLayout.AnswerLineColor,
                                  True,
                                  properties.HiddenTextColor,
                                  Me.IsEvaluationItem,
                                  properties.HiddenTextLeader,
                                  properties.SolutionLayout.AllowTrailingLineReturns)

        ' Stored under fixed keys; SetLocation and the height checks look the labels up by these
        ' names.
        Me.RichLabels.Add(label, "leftcolumn")

        label = New RichTextLabel(rtf2,
                                  text2,
                                  rightColumnWidth,
                                  rightColumnAlign,
                                  False,
                                  Me.LineSpacing,
                                  0,
                                  0,
                                  properties.SolutionLayout.KeyTextColor,
                                  showAnswerLine,
                                  properties.SolutionLayout.AnswerLineColor,
                                  True,
                                  properties.HiddenTextColor,
                                  Me.IsEvaluationItem,
                                  properties.HiddenTextLeader,
                                  properties.SolutionLayout.AllowTrailingLineReturns)

        Me.RichLabels.Add(label, "rightcolumn")

        ' The element is as tall as its taller column, and never shorter than the number label.
        If Me.RichLabels("leftcolumn").Height > Me.RichLabels("rightcolumn").Height Then
            Me.Height = Me.RichLabels("leftcolumn").Height
        Else
            Me.Height = Me.RichLabels("rightcolumn").Height
        End If

        If Me.ElementNumberLabel.Height > Me.Height Then
            Me.Height = Me.ElementNumberLabel.Height
        End If

        Dim subfirstLineHeight As Integer = Me.RichLabels("leftcolumn").AcquireFirstLineHeightSansSpacing()

        m_numberingTopOffset = ElementNumberLabel.Height - subfirstLineHeight

    End Sub

    ''' <summary>
    ''' Places the number, then the left column, then rewinds Y to place the right column beside it.
    ''' Returns the same column with X back at its start and Y below the lower of the two columns.
    ''' </summary>
    Friend Overrides Function SetLocation(column As PageColumn) As PageColumn
        Dim initialX As Decimal = column.CurrentXPosition
        Dim initialY As Decimal = column.CurrentYPosition
        Dim yAxis1 As Decimal
        Dim yAxis2 As Decimal

        ' A negative offset moves the cursor down before the number is drawn. Adding the same
        ' negative offset afterwards brings the text back to the original top, so only the number
        ' is lowered.
        If m_numberingTopOffset < 0 Then
            column.CurrentYPosition -= m_numberingTopOffset
        End If

        ' Right-to-left mirrors the layout: the number sits against the padded right edge and the
        ' left column's text is placed to its left. The right column starts from the element's
        ' original X plus ElementSpacing.
        If MyGlobalVariables.IsRightToLeft Then
            Me.ElementNumberLabel.Left = column.SubColumnPaddedRight - column.RightNumberIndent - m_numberWidth + Me.ElementNumberLabel.Width
            Me.ElementNumberLabel.Top = column.CurrentYPosition
            column.Particles.Add(Me.ElementNumberLabel)

            column.CurrentYPosition += m_numberingTopOffset

            ' The left column's right edge ends half a number slot, one sub-indent and two scaled
            ' units left of the number label's Left.
            column.CurrentXPosition = Me.ElementNumberLabel.Left - (m_numberWidth / 2) - Me.SubIndent - Me.RichLabels("leftcolumn").Width - ScalingUtilities.ScaleDrawingValue(2)
            column = Me.RichLabels("leftcolumn").SetLocation(column)
            yAxis1 = column.CurrentYPosition
            ' Y is rewound to initialY, which is before the number offset is applied, so the right
            ' column's top is the element's top rather than the shifted text start.
            column.CurrentYPosition = initialY
            column.CurrentXPosition = initialX
            column.CurrentXPosition += Me.ElementSpacing

            Me.RichLabels("rightcolumn").SetLocation(column)
            column.CurrentXPosition = initialX
        Else

            ' Centres the number label in its slot: with X at 50, a slot of 20 and a label 12
            ' wide, Left is 54.
            Me.ElementNumberLabel.Left = column.CurrentXPosition + m_numberWidth / 2 - Me.ElementNumberLabel.Width / 2
            Me.ElementNumberLabel.Top = column.CurrentYPosition
            column.Particles.Add(Me.ElementNumberLabel)

            column.CurrentYPosition += m_numberingTopOffset

            ' Text starts after the number slot and one sub-indent.
            column.CurrentXPosition += m_numberWidth + Me.SubIndent

            Dim x1 As Decimal = column.CurrentXPosition
            column = Me.RichLabels("leftcolumn").SetLocation(column)
            yAxis1 = column.CurrentYPosition
            column.CurrentYPosition = initialY
            column.CurrentXPosition = x1

            ' As in the right-to-left branch, the right column starts at initialY; its X is x1
            ' plus the left column width plus SubIndent.
            column.CurrentXPosition += m_leftColumnWidth
            column.CurrentXPosition += Me.SubIndent

            Me.RichLabels("rightcolumn").SetLocation(column)
        End If

        ' yAxis2 is read from the cursor after the right column's SetLocation call, whose return
        ' value is not kept.
        yAxis2 = column.CurrentYPosition

        ' The cursor moves to whichever column ended lower, so the next element starts below both.
        If yAxis1 > yAxis2 Then
            column.CurrentYPosition = yAxis1
        Else
            column.CurrentYPosition = yAxis2
        End If

        column.CurrentXPosition = initialX

        Return column

    End Function

End Class

''' <summary>
''' A numbered matching item: a blank for the match answer with an optional underline, left-column
''' text, an index label, and right-column text that may carry a picture to its left, above or
''' below.
''' </summary>
Public Class SolutionMatchElement : Inherits SolutionElement

    ''' <summary>
    ''' Underline for the match blank; the constructor gives it the answer-line colour.
    ''' </summary>
    Private MatchLine As New MyLine
    Private m_elementNumberWidth As Decimal
    Private m_matchWidth As Decimal
    Private m_leftColumnTextWidth As Decimal
    ''' <summary>
    ''' Right text width; the constructor narrows it by the picture width plus padding when the
    ''' picture is Left-aligned.
    ''' </summary>
    Private m_rightColumnTextWidth As Decimal
    Private m_rightColumnMargin As Decimal
    ''' <summary>
    ''' Index slot width, set equal to the element number width.
    ''' </summary>
    Private m_indexWidth As Decimal
    ''' <summary>
    ''' Gap between the picture and the text, scaled like the other drawing values.
    ''' </summary>
    Private m_imagePadding As Decimal = ScalingUtilities.ScaleDrawingValue(5)
    Private m_answerLinesVisible As Boolean
    Private m_numberingTopOffset As Decimal
    Private m_imageAlignment As Integer
    Private m_elementColumnWidth As Decimal

    Friend Sub New(ByVal properties As SolutionProperties,
                   ByVal number As String,
                   ByVal match As String,
                   ByVal leftColumnRtf As String,
                   ByVal leftColumnText As String,
                   ByVal index As String,
                   ByVal rightColumnRtf As String,
                   ByVal rightColumnText As String,
                   ByVal elementWidth As Decimal,
                   ByVal image As System.Drawing.Image,
                   ByVal elementNumberingWidth As Decimal,
                   ByVal matchWidth As Decimal,
                   ByVal matchNumberingWidth As Decimal,
                   ByVal verticalElementSpacing As Integer,
                   ByVal isEval As Boolean)

        MyBase.New(properties)

        Me.IsEvaluationItem = isEval
        Dim imageHeight As Decimal

        m_elementColumnWidth = elementWidth
        m_answerLinesVisible = properties.SolutionLayout.AnswerLinesVisible
        ' Stored as an Integer and compared with MAElementImageAlignmentEnumeration members in
        ' both methods.
        m_imageAlignment = CInt(properties.MyQuestionItems.MAElementImageAlignment)

        If Not image Is Nothing Then
            ' Display dimensions are set here because the width check and the height sums below
            ' read them.
            Me.Picture.Image = ImageUtilities.GetClonedImage(image)
            Me.Picture.SetImageDisplayDimensions()
        End If

        ' MAColumnWidth is a percentage of the whole element width, rounded by CInt; at 50
        ' percent, an element 600 wide splits into 300 and 300.
        Dim leftColumnWidth As Decimal = CInt(elementWidth * (properties.MyQuestionItems.MAColumnWidth / 100))
        Dim rightColumnWidth As Decimal = elementWidth - leftColumnWidth

        Me.ElementNumberLabel = New MyLabel(number,
                                            properties.SolutionLayout.ElementNumberingFont,
                                            properties.SolutionLayout.ElementNumberingColor)


        m_elementNumberWidth = elementNumberingWidth
        m_indexWidth = elementNumberingWidth
        m_matchWidth = matchWidth
        ' Left text width removes the number slot, a sub-indent, the match blank and
        ' ElementSpacing. With a number slot of 20, SubIndent 10, a match blank of 40 and spacing
        ' 15, 300 leaves 215.
        m_leftColumnTextWidth = leftColumnWidth - m_elementNumberWidth - Me.SubIndent - m_matchWidth - Me.ElementSpacing
        ' Right text width removes the index slot and a sub-indent: 300 - 20 - 10 = 270.
        m_rightColumnTextWidth = rightColumnWidth - m_indexWidth - Me.SubIndent
        m_rightColumnMargin = m_rightColumnTextWidth

        MatchLine.Color = properties.SolutionLayout.AnswerLineColor

        Dim mylabel As MyLabel
        Dim label As RichTextLabel

        mylabel = New MyLabel(match,
                              properties.SolutionLayout.ElementNumberingFont,
                              properties.SolutionLayout.KeyTextColor)

        ' Marked as answer-key text; SetLocation places it over the match blank.
        mylabel.IsAnswerKey = True
        Me.Labels.Add(mylabel, "match")

        label = New RichTextLabel(leftColumnRtf,
                                  leftColumnText,
                                  m_leftColumnTextWidth,
                                  False,
                                  False,
                                  LineSpacing,
                                  0,
                                  0,
                                  properties.SolutionLayout.KeyTextColor,
                                  False,
                                  properties.SolutionLayout.AnswerLineColor,
                                  True,
                                  properties.HiddenTextColor,
                                  Me.IsEvaluationItem,
                                  properties.HiddenTextLeader,
                                  properties.SolutionLayout.AllowTrailingLineReturns)

        Me.RichLabels.Add(label, "leftcolumn")

        mylabel = New MyLabel(index,
                              properties.SolutionLayout.ElementNumberingFont,
                              properties.SolutionLayout.ElementNumberingColor)

        Me.Labels.Add(mylabel, "index")

        If Not Me.Picture.Image Is Nothing Then
            ' The picture may be at most the right text width less an index width and the padding,
            ' 270 - 20 - 5 = 245 in the example; a wider picture is shrunk to that width.
            If Me.Picture.DisplayWidth > m_rightColumnTextWidth - m_indexWidth - m_imagePadding Then
                Me.Picture.AdjustDisplayDimensionsForWidth(m_rightColumnTextWidth - m_indexWidth - m_imagePadding)
            End If

            ' A Left-aligned picture shares the row with the text, so the text narrows by the
            ' picture width plus padding: a picture 100 wide leaves 270 - 105 = 165.
            If m_imageAlignment = MAElementImageAlignmentEnumeration.Left Then
                m_rightColumnTextWidth -= (Me.Picture.DisplayWidth + m_imagePadding)
            End If

            ' imageHeight stays zero when there is no image, so the Left-alignment height check
            ' below then changes nothing.
            imageHeight = Me.Picture.DisplayHeight
        End If

        label = New RichTextLabel(rightColumnRtf,
                                  rightColumnText,
                                  m_rightColumnTextWidth,
                                  False,
                                  False,
                                  LineSpacing,
                                  0,
                                  0,
                                  properties.SolutionLayout.KeyTextColor,
                                  False,
                                  properties.SolutionLayout.AnswerLineColor,
                                  True,
                                  properties.HiddenTextColor,
                                  Me.IsEvaluationItem,
                                  properties.HiddenTextLeader,
                                  properties.SolutionLayout.AllowTrailingLineReturns)


        Me.RichLabels.Add(label, "rightcolumn")

        ' Height is the taller column plus the caller's vertical spacing.
        If Me.RichLabels("leftcolumn").Height > Me.RichLabels("rightcolumn").Height Then
            Me.Height = Me.RichLabels("leftcolumn").Height
        Else
            Me.Height = Me.RichLabels("rightcolumn").Height
        End If

        Me.Height += verticalElementSpacing

        ' A Left-aligned picture sits beside the text, so it only raises Height when it is taller.
        ' Other alignments stack the picture above or below the text, adding its height and the
        ' padding.
        If m_imageAlignment = MAElementImageAlignmentEnumeration.Left Then
            If imageHeight > Me.Height Then
                Me.Height = imageHeight
            End If
        Else
            Me.Height += (Me.Picture.DisplayHeight + m_imagePadding)
        End If

        If Me.ElementNumberLabel.Height > Me.Height Then
            Me.Height = Me.ElementNumberLabel.Height
        End If

        ' Same bottom alignment of the number and the first left-column line as in the list prompt
        ' element.
        Dim subfirstLineHeight As Integer = Me.RichLabels("leftcolumn").AcquireFirstLineHeightSansSpacing()
        m_numberingTopOffset = ElementNumberLabel.Height - subfirstLineHeight

    End Sub

    ''' <summary>
    ''' Places the number, the match blank and its label, the left text and the index label, then
    ''' the right text and any picture. The right text starts at the same offset Y as the left text.
    ''' The returned column has X at its start and Y below the lower of the left text and the right
    ''' side.
    ''' </summary>
    Friend Overrides Function SetLocation(column As PageColumn) As PageColumn
        Dim initialX As Decimal = column.CurrentXPosition
        Dim initialY As Decimal = column.CurrentYPosition
        Dim yAxis1, yAxis3, y1, y2 As Decimal

        ' A negative offset lowers only the number; y1 records this top, which the index label
        ' later uses.
        If m_numberingTopOffset < 0 Then
            column.CurrentYPosition -= m_numberingTopOffset
        End If

        y1 = column.CurrentYPosition

        If MyGlobalVariables.IsRightToLeft Then
            ' The number label is placed from the padded right edge. The match blank then spans
            ' matchWidth and ends one number width and one sub-indent left of the label's Left.
            Me.ElementNumberLabel.Left = column.SubColumnPaddedRight - column.RightNumberIndent - m_elementNumberWidth + Me.ElementNumberLabel.Width
            Me.ElementNumberLabel.Top = column.CurrentYPosition
            column.Particles.Add(Me.ElementNumberLabel)

            Me.MatchLine.X1 = Me.ElementNumberLabel.Left - m_elementNumberWidth - Me.SubIndent - m_matchWidth
            Me.MatchLine.X2 = Me.ElementNumberLabel.Left - m_elementNumberWidth - Me.SubIndent
            ' The underline sits at the bottom of the number label. Its coordinates are set even
            ' when answer lines are hidden, but it is added only when they are shown.
            Me.MatchLine.Y1 = column.CurrentYPosition + Me.ElementNumberLabel.Height
            Me.MatchLine.Y2 = column.CurrentYPosition + Me.ElementNumberLabel.Height
            If m_answerLinesVisible Then
                column.Particles.Add(Me.MatchLine)
            End If

            ' Places the match label from the middle of the blank, shifted right by half its own
            ' width and two scaled units.
            Me.Labels("match").Left = Me.MatchLine.X1 + (Me.MatchLine.X2 - Me.MatchLine.X1) / 2 + Me.Labels("match").Width / 2 + ScalingUtilities.ScaleDrawingValue(2)
            Me.Labels("match").Top = column.CurrentYPosition
            column.Particles.Add(Me.Labels("match"))

            Dim x As Decimal = column.CurrentXPosition
            ' The left text ends where the match blank begins.
            column.CurrentXPosition = Me.MatchLine.X1 - m_leftColumnTextWidth

            column.CurrentYPosition += m_numberingTopOffset

            y2 = column.CurrentYPosition
            ' The return value is not kept; yAxis1 is read from the cursor afterwards.
            Me.RichLabels("leftcolumn").SetLocation(column)
            yAxis1 = column.CurrentYPosition
            column.CurrentYPosition = y1
            column.CurrentXPosition = x

            ' The index label goes at the original X plus the right text width, two scaled units
            ' and its own width, level with y1. A Left-aligned picture has already narrowed the
            ' right text width, so the index moves with it.
            Me.Labels("index").Left = column.CurrentXPosition + m_rightColumnTextWidth + ScalingUtilities.ScaleDrawingValue(2) + Me.Labels("index").Width
            Me.Labels("index").Top = column.CurrentYPosition
            column.Particles.Add(Me.Labels("index"))

            ' The right text then starts at the original X and at the offset text top y2.
            column.CurrentYPosition = y2
            column.CurrentXPosition = x
        Else

            ' Centres the number in its slot, as the list prompt element does.
            Me.ElementNumberLabel.Left = column.CurrentXPosition + m_elementNumberWidth / 2 - Me.ElementNumberLabel.Width / 2
            Me.ElementNumberLabel.Top = column.CurrentYPosition
            column.Particles.Add(Me.ElementNumberLabel)

            column.CurrentXPosition += m_elementNumberWidth + Me.SubIndent

            ' The match label is centred over the blank and nudged left two scaled units. The
            ' underline, added only when answer lines are shown, runs the full width of the blank
            ' at the bottom of the match label.
            Me.Labels("match").Left = (column.CurrentXPosition + m_matchWidth / 2) - (Me.Labels("match").Width / 2) - ScalingUtilities.ScaleDrawingValue(2)
            Me.Labels("match").Top = column.CurrentYPosition
            column.Particles.Add(Me.Labels("match"))

            If m_answerLinesVisible Then
                Me.MatchLine.X1 = column.CurrentXPosition
                Me.MatchLine.X2 = column.CurrentXPosition + m_matchWidth
                Me.MatchLine.Y1 = column.CurrentYPosition + Me.Labels("match").Height
                Me.MatchLine.Y2 = column.CurrentYPosition + Me.Labels("match").Height
                column.Particles.Add(Me.MatchLine)
            End If

            ' ElementSpacing separates the blank from the left text.
            column.CurrentXPosition += m_matchWidth + Me.ElementSpacing

            Dim x1 As Decimal = column.CurrentXPosition
            ' y2 is where both text columns start; y1, taken before the offset, places the index
            ' label.
            column.CurrentYPosition += m_numberingTopOffset
            y2 = column.CurrentYPosition
            Me.RichLabels("leftcolumn").SetLocation(column)
            yAxis1 = column.CurrentYPosition
            column.CurrentXPosition = x1
            column.CurrentYPosition = y1

            ' The index slot begins right after the left text width. The index label is centred in
            ' it, and the right text starts after the slot and a sub-indent.
            column.CurrentXPosition += m_leftColumnTextWidth

            Me.Labels("index").Left = column.CurrentXPosition + m_indexWidth / 2 - Me.Labels("index").Width / 2
            Me.Labels("index").Top = column.CurrentYPosition
            column.Particles.Add(Me.Labels("index"))

            column.CurrentXPosition += m_indexWidth + Me.SubIndent
            ' The right text starts level with the left text.
            column.CurrentYPosition = y2
        End If

        If Not Me.Picture.Image Is Nothing Then
            ' Picture.Left is the right text start in every alignment; with Left alignment the
            ' text then moves right by the picture width plus the padding.
            Me.Picture.Left = column.CurrentXPosition

            Select Case m_imageAlignment
                Case MAElementImageAlignmentEnumeration.Left
                    Dim y As Decimal = column.CurrentYPosition
                    Me.Picture.Top = column.CurrentYPosition
                    column.Particles.Add(Me.Picture)
                    column.CurrentXPosition += Me.Picture.DisplayWidth + m_imagePadding
                    column.CurrentYPosition = y
                    Me.RichLabels("rightcolumn").SetLocation(column)

                    ' When the image is taller than the text, the bottom is measured from the
                    ' image's own top, the offset text start.
                    If Me.Picture.DisplayHeight > Me.RichLabels("rightcolumn").Height Then
                        ' Example: text starting at y 100 beside a picture 80 high, with only 50
                        ' of text, gives a bottom of 180.
                        yAxis3 = y + Me.Picture.DisplayHeight
                    Else
                        yAxis3 = column.CurrentYPosition
                    End If
                ' Top: picture, padding, then text, so the bottom is where the text ends.
                Case MAElementImageAlignmentEnumeration.Top
                    Me.Picture.Top = column.CurrentYPosition
                    column.Particles.Add(Me.Picture)
                    column.CurrentYPosition += Me.Picture.DisplayHeight + m_imagePadding
                    Me.RichLabels("rightcolumn").SetLocation(column)
                    yAxis3 = column.CurrentYPosition
                ' Bottom: text, padding, then picture, so the bottom is the picture's lower edge.
                Case MAElementImageAlignmentEnumeration.Bottom
                    Me.RichLabels("rightcolumn").SetLocation(column)
                    column.CurrentYPosition += m_imagePadding
                    Me.Picture.Top = column.CurrentYPosition
                    column.Particles.Add(Me.Picture)
                    column.CurrentYPosition += Me.Picture.DisplayHeight
                    yAxis3 = column.CurrentYPosition
            End Select
        Else
            Me.RichLabels("rightcolumn").SetLocation(column)
            yAxis3 = column.CurrentYPosition
        End If

        column.CurrentXPosition = initialX

        ' Y moves to whichever side ended lower; yAxis3 covers the right text and any picture.
        If yAxis1 > yAxis3 Then
            column.CurrentYPosition = yAxis1
        Else
            column.CurrentYPosition = yAxis3
        End If

        Return column

    End Function

End Class
