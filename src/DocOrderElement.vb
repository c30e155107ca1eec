''' <summary>
''' Lays out one sequencing item: its number, an answer line carrying the hidden order index, the
''' item text and an optional picture.
''' </summary>
Public Class DocOrderElement : Inherits DocElement

    'Specific to the instance of a DocOrderElement, the width of the column the element exists within does not include the
    'size of the denoting numeric identifier. As well, the item's order index is moved to the left of the item, out of 
    'the question counter margin.
    Private m_answerLine As MyLine = New MyLine()
    Private m_numberWidth As Decimal
    Private m_orderIndexWidth As Decimal
    Private m_imagePadding As Decimal = CDec(ScalingUtilities.ScaleDrawingValue(5))
    Private m_answerLinesVisible As Boolean
    Private m_numberingTopOffset As Decimal
    ''' <summary>
    ''' This is the lowest width the order index answer line may take. A narrower width passed in is
    ''' raised to it.
    ''' </summary>
    Private m_minimumItemWidth As Decimal = CDec(ScalingUtilities.ScaleDrawingValue(30))
    Private m_imageAlignment As Integer
    Private m_elementColumnWidth As Decimal

    Friend Sub New(properties As DocumentProperties, number As String, orderIndex As String, _
                   rtfString As String, textString As String, width As Decimal, orderIndexWidth As Decimal, _
                   image As Image, elementNumberingWidth As Decimal, isEval As Boolean)

        MyBase.new(properties)

        Me.IsEvaluationItem = isEval
        m_elementColumnWidth = width
        Me.m_answerLinesVisible = properties.DocumentLayout.AnswerLinesVisible

        m_imageAlignment = properties.MyQuestionItems.ORElementImageAlignment

        'Assign the user's image.
        If (Not image Is Nothing) Then
            Me.Picture.Image = ImageUtilities.GetClonedImage(image)
            Me.Picture.SetImageDisplayDimensions()
        End If

        Me.ElementNumberLabel = New MyLabel(number, properties.DocumentLayout.ElementNumberingFont, properties.DocumentLayout.ElementNumberingColor)
        m_numberWidth = elementNumberingWidth
        m_orderIndexWidth = orderIndexWidth

        ' Keeps the answer line wide enough to write on even when the measured index text is very
        ' narrow.
        If m_orderIndexWidth < m_minimumItemWidth Then
            m_orderIndexWidth = m_minimumItemWidth
        End If

        'The sub-item index and answer box are both position independent of the width available for text.
        Me.m_answerLine.Color = properties.DocumentLayout.AnswerLineColor


        Dim itemIndexLeft As Decimal
        Dim orderIndexLabel As MyLabel = Nothing

        'Set the left and top of the sub-item answer ref.
        orderIndexLabel = New MyLabel(orderIndex, properties.DocumentLayout.ElementNumberingFont, properties.DocumentLayout.KeyTextColor)
        orderIndexLabel.IsAnswerKey = True
        Me.Labels.Add(orderIndexLabel, "orderIndex")
        ' This is the room left for the item text after the number, sub-indent, order index and
        ' spacing. For example, width 400, number 30, SubIndent 10, order index 40 and spacing 5
        ' give 315.
        itemIndexLeft = width - Me.m_numberWidth - SubIndent - Me.m_orderIndexWidth - ElementSpacing

        Dim myImageHeight As Decimal
        If Not (Me.Picture.Image Is Nothing) Then

            'When the user supplies an image, and when the width of the rich label is too narrow to accomodate both the 
            'image and text, we will attempt to "more fairly" share the limited space notwithstanding the image left 
            'indent provided when the question item is set to have its associated image displayed in an indentation.
            If Me.Picture.DisplayWidth > width - m_numberWidth - SubIndent - m_orderIndexWidth - SubIndent - m_imagePadding Then
                Me.Picture.AdjustDisplayDimensionsForWidth(width - m_numberWidth - SubIndent - m_orderIndexWidth - SubIndent - m_imagePadding)
            End If

            myImageHeight = Me.Picture.DisplayHeight

            'Reduce the right justified indent for the length of the image's width; we want to wrap any length text 
            'around the image, regardless of the system wide indents for images; this seems to facilitate better 
            'document resuability when the resulting test document is printed by the end user and when candidate
            'is required to write long answers on the left side of the "resulting" item paper altogether absent the image.
            If m_imageAlignment = 0 Then
                ' Only a side picture takes width from the text. A picture above or below takes
                ' height instead.
                itemIndexLeft -= Me.Picture.DisplayWidth + m_imagePadding
            End If
        End If

        'Note the difference in this instantiation of the MyRichTextBoxParticle when compared to similar object instantiations 
        'in the other constructors. As an order item, the answer key entry is placed before the answer index as opposed to 
        'after the item as, for example, with question item entries. Likewise, "item" is slid to the left of the item
        'number, out of the way of any margin denoted information.
        Dim itemLabel As RichTextLabel
        itemLabel = New RichTextLabel(rtfString, textString, itemIndexLeft, _
                                      False, False, LineSpacing, 0, 0, properties.DocumentLayout.KeyTextColor, False, properties.DocumentLayout.AnswerLineColor, _
                                      False, properties.DocumentLayout.HiddenTextColor, IsEvaluationItem, String.Empty, properties.DocumentLayout.AllowTrailingLineReturns)
        Me.RichLabels.Add(itemLabel, "item")

        'Calculate the total element height. Allow for the order index (i.e. answer key) above the dotted answer space.
        'Question answer space height is calculated accounting for question elements such as multiple choice selections with associated images.
        If m_imageAlignment = 0 Then

            If myImageHeight > Me.RichLabels.Item("item").Height Then
                Me.Height = Me.Picture.DisplayHeight
            Else
                Me.Height = Me.RichLabels.Item("item").Height
            End If
        Else
            Me.Height = Me.Picture.DisplayHeight + Me.RichLabels.Item("item").Height + m_imagePadding
        End If

        ' A number taller than the content still sets the element height.
        If Me.ElementNumberLabel.Height > Me.Height Then
            Me.Height = Me.ElementNumberLabel.Height
        End If

        Dim lineHeight As Integer = itemLabel.AcquireFirstLineHeightSansSpacing()
        m_numberingTopOffset = Me.ElementNumberLabel.Height - lineHeight

    End Sub


    Friend Overrides Function SetLocation(column As PageColumn) As PageColumn

        'Register the PageColumn's XPosition.
        Dim xPosition As Decimal = column.CurrentXPosition

        ' When the number is shorter than the first text line, the number is moved down by the
        ' difference.
        If m_numberingTopOffset < 0 Then
            column.CurrentYPosition -= m_numberingTopOffset
        End If

        If MyGlobalVariables.IsRightToLeft Then

            ' Right-to-left positions are measured from the padded right edge of the sub-column,
            ' not from CurrentXPosition.
            Me.ElementNumberLabel.Left = column.SubColumnPaddedRight - column.RightNumberIndent - m_numberWidth + Me.ElementNumberLabel.Width
            Me.ElementNumberLabel.Top = column.CurrentYPosition

            'Add this particular element to the list of column particles.
            column.Particles.Add(Me.ElementNumberLabel)

            'Now the sub-item answer sheet box. On ORS sheets, the "answer box" is for the answer key entry; otherwise
            'the answer box receives the candidate identified answer and the answer line receives the candidate answer.
            m_answerLine.X1 = column.SubColumnPaddedRight - column.RightNumberIndent - m_numberWidth - SubIndent - m_orderIndexWidth - CDec(ScalingUtilities.ScaleDrawingValue(2))
            m_answerLine.X2 = m_answerLine.X1 + m_orderIndexWidth
            ' The answer line sits at the bottom of the number's height, under the order index
            ' label.
            m_answerLine.Y1 = column.CurrentYPosition + Me.ElementNumberLabel.Height()
            m_answerLine.Y2 = column.CurrentYPosition + Me.ElementNumberLabel.Height()
            If m_answerLinesVisible Then
                column.Particles.Add(m_answerLine)
            End If

            ' This mirrors the left-to-right centring: half the label width and the small gap are
            ' added here instead of subtracted.
            Me.Labels.Item("orderIndex").Left = m_answerLine.X1 + ((m_answerLine.X2 - m_answerLine.X1) / 2) + (Me.Labels.Item("orderIndex").Width / 2) + CDec(ScalingUtilities.ScaleDrawingValue(2))
            Me.Labels.Item("orderIndex").Top = column.CurrentYPosition
            column.Particles.Add(Me.Labels.Item("orderIndex"))
            'Reset the column xPosition to the starting x position
            column.CurrentXPosition += Me.ElementSpacing
            column.CurrentYPosition += m_numberingTopOffset

        Else

            Me.ElementNumberLabel.Left = column.CurrentXPosition + (m_numberWidth / 2) - ElementNumberLabel.Width() / 2
            Me.ElementNumberLabel.Top = column.CurrentYPosition

            'Add this particular element to the list of column particles.
            column.Particles.Add(Me.ElementNumberLabel)
            ' Moves past the number so the answer line starts after the sub-indent.
            column.CurrentXPosition += m_numberWidth + Me.SubIndent()

            'Now the sub-item answer sheet box. On ORS sheets, the "answer box" is for the answer key entry; otherwise
            'the answer box receives the candidate identified answer and the answer line receives the candidate written answer.

            m_answerLine.X1 = column.CurrentXPosition
            m_answerLine.X2 = column.CurrentXPosition + m_orderIndexWidth
            m_answerLine.Y1 = column.CurrentYPosition + Me.ElementNumberLabel.Height()
            m_answerLine.Y2 = column.CurrentYPosition + Me.ElementNumberLabel.Height()
            If m_answerLinesVisible Then
                column.Particles.Add(m_answerLine)
            End If

            Me.Labels.Item("orderIndex").Left = m_answerLine.X1 + ((m_answerLine.X2 - m_answerLine.X1) / 2) - (Me.Labels.Item("orderIndex").Width / 2) - CDec(ScalingUtilities.ScaleDrawingValue(2))
            Me.Labels.Item("orderIndex").Top = column.CurrentYPosition
            column.Particles.Add(Me.Labels.Item("orderIndex"))

            ' The picture and text begin to the right of the answer line.
            column.CurrentXPosition += m_orderIndexWidth + Me.ElementSpacing()
            column.CurrentYPosition += m_numberingTopOffset
        End If

        'Set the location of the image if it exists
        'Three types of positioning: beside the item, above the item or below the question item
        If Not (Me.Picture.Image Is Nothing) Then
            Me.Picture.Left = column.CurrentXPosition
            ' Any value other than 0, 1 or 2 places neither the picture nor the item text.
            Select Case m_imageAlignment
                Case 0 'side
                    'Should we allow margins around the image
                    Dim currentY As Decimal = column.CurrentYPosition
                    Me.Picture.Top = column.CurrentYPosition
                    column.Particles.Add(Me.Picture)
                    column.CurrentXPosition += Me.Picture.DisplayWidth + m_imagePadding
                    ' The text starts level with the top of the picture.
                    column.CurrentYPosition = currentY
                    Me.RichLabels.Item("item").SetLocation(column)
                    ' Whatever Y the text left behind is discarded. Y then moves down by the
                    ' taller of the picture and the text.
                    column.CurrentYPosition = currentY
                    If Me.Picture.DisplayHeight > Me.RichLabels.Item("item").Height() Then
                        column.CurrentYPosition += Me.Picture.DisplayHeight
                    Else
                        column.CurrentYPosition += Me.RichLabels.Item("item").Height()
                    End If
                Case 1 'top
                    Me.Picture.Top = column.CurrentYPosition
                    column.Particles.Add(Me.Picture)
                    column.CurrentYPosition += Me.Picture.DisplayHeight + m_imagePadding
                    Me.RichLabels.Item("item").SetLocation(column)
                Case 2 'bottom
                    Me.RichLabels.Item("item").SetLocation(column)
                    column.CurrentYPosition += m_imagePadding 'pad the image
                    Me.Picture.Top = column.CurrentYPosition
                    column.Particles.Add(Me.Picture)
                    column.CurrentYPosition += Me.Picture.DisplayHeight
            End Select
        Else
            Me.RichLabels.Item("item").SetLocation(column)
        End If

        ' Restores X because this method moved it past the number, order index and picture. The
        ' next element then starts at the column's original X.
        column.CurrentXPosition = xPosition

        Return column

    End Function

End Class
