''' <summary>
''' Draws one true/false statement in the answer key as an element number, two answer bubbles and
''' the statement text. The constructor works out the bubble letters, how much width is left for the
''' text, and the element height. Ellipse1 is given Not isFalse and Ellipse2 is given isFalse, so
''' the flag goes to exactly one of the two bubbles. SetLocation adds the number, the bubbles, any
''' bubble letters and the text to the column's particles, left to right or mirrored from the right
''' edge. It puts X back where it started so the next element begins at the same left edge.
''' </summary>
Public Class SolutionStatementElement
    Inherits SolutionElement

    Private m_numberingWidth As Decimal
    Private m_headerColumnWidth As Decimal
    Private m_numberingTopOffset As Decimal
    Private m_answersInCircles As Boolean
    Private m_elementColumnWidth As Decimal

    Public Property Ellipse1 As MyEllipse
    Public Property Ellipse2 As MyEllipse
    Public Property RichTextLabel As RichTextLabel
    Public Property Label1 As MyLabel
    Public Property Label2 As MyLabel

    'Note: The values used to calculate the ellipse diameter in the solution statement element and item
    'are determined completely by those values in the test statement element and item.
    Friend Sub New(properties As SolutionProperties, number As String, rtfString As String, textString As String, columnWidth As Decimal, _
                   isFalse As Boolean, numberingWidth As Decimal, ellipseDiameter As Decimal, headerColumnWidth As Decimal, isEval As Boolean)
        MyBase.New(properties)

        Me.IsEvaluationItem = isEval
        m_elementColumnWidth = columnWidth
        m_answersInCircles = properties.SolutionLayout.LabelsInBubbles
        m_headerColumnWidth = headerColumnWidth
        Dim fullWidth As Decimal = columnWidth

        If number <> String.Empty Then
            Me.ElementNumberLabel = New MyLabel(number, properties.SolutionLayout.ElementNumberingFont, properties.SolutionLayout.ElementNumberingColor)
        End If
        m_numberingWidth = numberingWidth
        ' The text width loses the numbering width and the sub-indent. For example, a column of
        ' 200 with numbering 20 and sub-indent 10 leaves 170.
        fullWidth = fullWidth - (m_numberingWidth + Me.SubIndent)

        Dim letter1 As String = String.Empty
        Dim letter2 As String = String.Empty
        ' Numeric style labels the bubbles "1" and "2". Any other style takes the first character
        ' of each trimmed header, so an empty header gives an empty letter. Lowercase style lowers
        ' the letters and every other style uppercases them.
        If properties.SolutionLayout.BubbleLabelStyle = ZallaLor.RalleFen.Enumerations.NumberingStyleEnumeration.Numeric Then
            letter1 = "1"
            letter2 = "2"
        Else
            If properties.MyQuestionItems.STHeader1.Trim.Length > 0 Then
                letter1 = properties.MyQuestionItems.STHeader1.Trim.Substring(0, 1)
            End If
            If properties.MyQuestionItems.STHeader2.Trim.Length > 0 Then
                letter2 = properties.MyQuestionItems.STHeader2.Trim.Substring(0, 1)
            End If

            If properties.SolutionLayout.BubbleLabelStyle = ZallaLor.RalleFen.Enumerations.NumberingStyleEnumeration.Lowercase Then
                letter1 = letter1.ToLower()
                letter2 = letter2.ToLower()
            Else
                letter1 = letter1.ToUpper()
                letter2 = letter2.ToUpper()
            End If
        End If

        Dim richTextWidth As Decimal = fullWidth
        ' With letters in bubbles, the text gives up two diameters and two spacings, so 170 −
        ' (12+4+12+4) leaves 138. Without them, it gives up two header column widths and one
        ' spacing, matching the two columns SolutionStatementHeaderElement steps through.
        If m_answersInCircles Then
            ' Each label is a box exactly one diameter square with centred alignment, so its
            ' letter is centred inside the bubble it is drawn over.
            Label1 = New MyLabel(letter1, ellipseDiameter, ellipseDiameter, properties.SolutionLayout.BubbleLabelFont, properties.SolutionLayout.BubbleLabelColor)
            Label1.DrawInRectangle = True
            Label1.Alignment = StringAlignment.Center
            Label1.LineAlignment = StringAlignment.Center
            Label2 = New MyLabel(letter2, ellipseDiameter, ellipseDiameter, properties.SolutionLayout.BubbleLabelFont, properties.SolutionLayout.BubbleLabelColor)
            Label2.DrawInRectangle = True
            Label2.Alignment = StringAlignment.Center
            Label2.LineAlignment = StringAlignment.Center
            richTextWidth -= (ellipseDiameter + Me.ElementSpacing + ellipseDiameter + Me.ElementSpacing)
        Else
            richTextWidth -= (m_headerColumnWidth + m_headerColumnWidth + Me.ElementSpacing)
        End If

        Ellipse1 = New MyEllipse(ellipseDiameter, properties.SolutionLayout.BubbleColor, properties.SolutionLayout.KeyBubbleColor, properties.SolutionLayout.BubblesVisible, Not isFalse)
        Ellipse2 = New MyEllipse(ellipseDiameter, properties.SolutionLayout.BubbleColor, properties.SolutionLayout.KeyBubbleColor, properties.SolutionLayout.BubblesVisible, isFalse)

        Me.RichTextLabel = New RichTextLabel(rtfString, textString, richTextWidth, False, False, Me.LineSpacing, 0, 0, _
                                             properties.SolutionLayout.KeyTextColor, False, _
                                             properties.SolutionLayout.AnswerLineColor, True, properties.HiddenTextColor, _
                                             IsEvaluationItem, properties.HiddenTextLeader, _
                                             properties.SolutionLayout.AllowTrailingLineReturns)


        ' A number label taller than the text replaces the height. Otherwise the text height is
        ' added to the height already held. The bubble diameter then acts as a minimum height.
        If ElementNumberLabel.Height > Me.RichTextLabel.Height Then
            Height = ElementNumberLabel.Height
        Else
            Height += Me.RichTextLabel.Height
        End If
        If ellipseDiameter > Height Then
            Height = ellipseDiameter
        End If

        'SetTopOffset
        Dim firstLineHeight As Integer = Me.RichTextLabel.AcquireFirstLineHeightSansSpacing
        m_numberingTopOffset = Ellipse1.Diameter - firstLineHeight

    End Sub


    Friend Overrides Function SetLocation(column As PageColumn) As PageColumn

        Dim startingPosition As Decimal = column.CurrentXPosition
        Dim ellipseOffset As Decimal
        'If the number label is taller than the ellipse then sink the ellipse by half of the difference
        If ElementNumberLabel.Height > Ellipse1.Diameter Then
            ellipseOffset = (ElementNumberLabel.Height - Ellipse1.Diameter) / 2
        End If
        If IsRightToLeft Then
            ElementNumberLabel.Left = (column.SubColumnPaddedRight - column.RightNumberIndent - m_numberingWidth) + ElementNumberLabel.Width
        Else
            ' Centres the number within the numbering width: X 50, width 20 and a label of 8 give
            ' a left of 56.
            ElementNumberLabel.Left = column.CurrentXPosition + m_numberingWidth / 2 - ElementNumberLabel.Width / 2
        End If
        ElementNumberLabel.Top = column.CurrentYPosition
        column.Particles.Add(ElementNumberLabel)

        Dim baseSeparation As Integer = ScalingUtilities.ScaleDrawingValue(5)
        ' Right-to-left placement measures every position back from SubColumnPaddedRight, so X
        ' moves only by ElementSpacing before the text is placed. Lettered bubbles put Ellipse2
        ' one diameter plus ItemSpacing left of Ellipse1. Header-column bubbles are each centred
        ' in their own header column, with the second column further left.
        If IsRightToLeft Then
            If m_answersInCircles Then
                Ellipse1.Left = column.SubColumnPaddedRight - column.RightNumberIndent - m_numberingWidth - Me.SubIndent - Ellipse1.Diameter - baseSeparation - ScalingUtilities.ScaleDrawingValue(2)
                Ellipse1.Top = column.CurrentYPosition
                column.Particles.Add(Ellipse1)
                Label1.Left = column.SubColumnPaddedRight - column.RightNumberIndent - m_numberingWidth - Me.SubIndent - Ellipse1.Diameter - baseSeparation - ScalingUtilities.ScaleDrawingValue(2)
                Label1.Top = column.CurrentYPosition
                column.Particles.Add(Label1)
            Else
                Ellipse1.Left = column.SubColumnPaddedRight - column.RightNumberIndent - m_numberingWidth - Me.SubIndent - m_headerColumnWidth / 2 - Ellipse1.Diameter / 2 - ScalingUtilities.ScaleDrawingValue(2)
                Ellipse1.Top = column.CurrentYPosition + ellipseOffset
                column.Particles.Add(Ellipse1)
            End If
            If m_answersInCircles Then
                Ellipse2.Left = Ellipse1.Left - Ellipse1.Diameter - ItemSpacing
                Ellipse2.Top = column.CurrentYPosition
                column.Particles.Add(Ellipse2)
                Label2.Left = Ellipse1.Left - Ellipse1.Diameter - ItemSpacing
                Label2.Top = column.CurrentYPosition
                column.Particles.Add(Label2)
            Else
                Ellipse2.Left = column.SubColumnPaddedRight - column.RightNumberIndent - m_numberingWidth - Me.SubIndent - m_headerColumnWidth - m_headerColumnWidth / 2 - Ellipse1.Diameter / 2
                Ellipse2.Top = column.CurrentYPosition + ellipseOffset
                column.Particles.Add(Ellipse2)
            End If
            column.CurrentXPosition += ElementSpacing

        Else
            ' Skips the numbering width plus a scaled gap of 4, the same step the header element
            ' takes, so the bubbles line up under the headers.
            column.CurrentXPosition += m_numberingWidth + ScalingUtilities.ScaleDrawingValue(4)
            ' A lettered bubble and its label share the same left edge, and the label sits one
            ' scaled unit lower. X then moves past the diameter and ItemSpacing.
            If m_answersInCircles Then
                Ellipse1.Left = column.CurrentXPosition
                Ellipse1.Top = column.CurrentYPosition
                column.Particles.Add(Ellipse1)
                Label1.Left = column.CurrentXPosition
                Label1.Top = column.CurrentYPosition + ScalingUtilities.ScaleDrawingValue(1)
                column.Particles.Add(Label1)
                column.CurrentXPosition += Ellipse1.Diameter
                column.CurrentXPosition += ItemSpacing
            Else
                ' Centres the bubble in its header column: X 74, a column of 30 and a diameter of
                ' 12 give a left of 83. X then moves the full column width.
                Ellipse1.Left = column.CurrentXPosition + m_headerColumnWidth / 2 - Ellipse1.Diameter / 2
                Ellipse1.Top = column.CurrentYPosition + ellipseOffset
                column.Particles.Add(Ellipse1)
                column.CurrentXPosition += m_headerColumnWidth

            End If
            If m_answersInCircles Then
                Ellipse2.Left = column.CurrentXPosition
                Ellipse2.Top = column.CurrentYPosition
                column.Particles.Add(Ellipse2)
                Label2.Left = column.CurrentXPosition
                Label2.Top = column.CurrentYPosition + ScalingUtilities.ScaleDrawingValue(1)
                column.Particles.Add(Label2)
                column.CurrentXPosition += Ellipse2.Diameter
                column.CurrentXPosition += ItemSpacing
            Else
                Ellipse2.Left = column.CurrentXPosition + m_headerColumnWidth / 2 - Ellipse1.Diameter / 2
                Ellipse2.Top = column.CurrentYPosition + ellipseOffset
                column.Particles.Add(Ellipse2)
                column.CurrentXPosition += m_headerColumnWidth
                column.CurrentXPosition += ScalingUtilities.ScaleDrawingValue(2)
            End If
        End If
        ' Adds back the sub-indent that the constructor subtracted from the text width.
        column.CurrentXPosition += Me.SubIndent

        column = RichTextLabel.SetLocation(column)

        ' X is restored here, and any vertical advance is left to RichTextLabel.SetLocation.
        column.CurrentXPosition = startingPosition
        Return column
    End Function

End Class
