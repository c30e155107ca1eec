''' <summary>
''' Solution element corresponding to the answer bubble portion of a multiple choice element.
''' </summary>
Public Class SolutionMultipleChoiceElement
  Inherits SolutionElement

#Region "Properties"

#Region "Public Properties"

  Public Property Ellipse As MyEllipse

  Public Property RichTextLabel As RichTextLabel

#End Region

#Region "Private instance variables"

  ''' <summary>
  ''' When True, the element number is drawn centered inside the bubble; when False, it sits beside
  ''' the bubble and reserves its own width.
  ''' </summary>
  Private m_answersInCircles As Boolean
  Private m_imagePadding As Integer = ScalingUtilities.ScaleDrawingValue(5)
  Private m_imageAlignment As Integer
  Private m_elementColumnWidth As Decimal
  Private m_numberingWidth As Decimal

#End Region

#End Region

#Region "Constructors"

  ''' <summary>
  ''' Constructor.
  ''' </summary>
  ''' <param name="properties"></param>
  ''' <param name="number"></param>
  ''' <param name="rtfString"></param>
  ''' <param name="textString"></param>
  ''' <param name="columnWidth"></param>
  ''' <param name="answer"></param>
  ''' <param name="image"></param>
  ''' <param name="ellipseDiameter"></param>
  ''' <param name="IsEval"></param>
  Friend Sub New(properties As SolutionProperties, number As String, rtfString As String, textString As String, columnWidth As Decimal,
                 answer As Boolean, image As System.Drawing.Image, ellipseDiameter As Decimal, isEval As Boolean)

    MyBase.New(properties)

    IsEvaluationItem = isEval

    m_elementColumnWidth = columnWidth
    m_answersInCircles = properties.SolutionLayout.LabelsInBubbles
    m_imageAlignment = properties.MyQuestionItems.MCElementImageAlignment

    If Not image Is Nothing Then
      ' The caller's image goes through GetClonedImage rather than being held directly; Picture is
      ' disposed along with this element.
      Me.Picture.Image = ImageUtilities.GetClonedImage(image)
      Me.Picture.SetImageDisplayDimensions()
    End If

    'Set the ellipse
    Ellipse = New MyEllipse(ellipseDiameter, properties.SolutionLayout.BubbleColor, properties.SolutionLayout.KeyBubbleColor, properties.SolutionLayout.BubblesVisible, answer)

    'Set the rich text

    Dim RichTextWidth As Decimal = columnWidth
    ' The numbering width is measured from the fixed text "M." in the bubble label font, not from
    ' number, so every element reserves the same width whatever its own label.
    Dim numberLabel As New MyLabel("M.", properties.SolutionLayout.BubbleLabelFont, properties.SolutionLayout.BubbleLabelColor)
    m_numberingWidth = numberLabel.Width

    'Create the element label
    If number <> String.Empty Then
      ' Only include labels if answers aren't in circles
      If Not m_answersInCircles Then
        ElementNumberLabel = New MyLabel(number, properties.SolutionLayout.BubbleLabelFont, properties.SolutionLayout.BubbleLabelColor)
        ' Beside the bubble, the text loses the numbering width, indent, bubble and spacing.
        ' Inside the bubble, it loses only the bubble, indent and spacing. Example: column 300,
        ' diameter 16, indent 10 and spacing 8 leave 266 for text in circles.
        RichTextWidth -= (m_numberingWidth + SubIndent + Ellipse.Diameter + ElementSpacing)
      Else
        ' The label box is diameter by diameter, so the centered number lands in the middle of the
        ' bubble.
        ElementNumberLabel = New MyLabel(number, ellipseDiameter, ellipseDiameter, properties.SolutionLayout.BubbleLabelFont, properties.SolutionLayout.BubbleLabelColor)
        ElementNumberLabel.DrawInRectangle = True
        ElementNumberLabel.Alignment = StringAlignment.Center
        ElementNumberLabel.LineAlignment = StringAlignment.Center
        RichTextWidth -= (Ellipse.Diameter + SubIndent + ElementSpacing)
      End If
    End If
    'Create the text label
    If Not Me.Picture.Image Is Nothing Then
      ' The picture is shrunk first, so the width taken off the text below is its final display
      ' width.
      If Me.Picture.DisplayWidth > (RichTextWidth - m_imagePadding) Then Me.Picture.AdjustDisplayDimensionsForWidth(RichTextWidth - m_imagePadding)
      ' Alignment 0 puts the picture beside the text, so the text narrows by the picture width and
      ' padding; 1 and 2 stack it above or below at full width.
      If m_imageAlignment = 0 Then
        RichTextWidth = RichTextWidth - Me.Picture.DisplayWidth - m_imagePadding
      End If
      Me.RichTextLabel = New RichTextLabel(rtfString, textString, RichTextWidth, , , LineSpacing, , , properties.SolutionLayout.KeyTextColor, False, properties.SolutionLayout.AnswerLineColor, True, properties.HiddenTextColor, IsEvaluationItem, properties.HiddenTextLeader, properties.SolutionLayout.AllowTrailingLineReturns)
      If m_imageAlignment = 0 Then
        ' Side by side, the height is the taller of text and picture; stacked, it is their sum
        ' plus padding.
        If Me.RichTextLabel.Height > Me.Picture.DisplayHeight Then
          Me.Height = Me.RichTextLabel.Height
        Else
          Me.Height = Me.Picture.DisplayHeight
        End If
      Else
        Me.Height = Me.Picture.DisplayHeight + Me.RichTextLabel.Height + m_imagePadding
      End If
    Else 'No image
      Me.RichTextLabel = New RichTextLabel(rtfString, textString, RichTextWidth, , , LineSpacing, , , properties.SolutionLayout.KeyTextColor, False, properties.SolutionLayout.AnswerLineColor, True, properties.HiddenTextColor, IsEvaluationItem, properties.HiddenTextLeader, properties.SolutionLayout.AllowTrailingLineReturns)
      Me.Height = Me.RichTextLabel.Height
    End If

    ' The element is never shorter than its bubble, so a one-line answer still fits it.
    If Ellipse.Diameter > Me.Height Then Me.Height = Ellipse.Diameter

  End Sub

#End Region

#Region "Methods"

#Region "Public Methods"

  ''' <summary>
  ''' Sets the location of the element in the spcified column
  ''' </summary>
  ''' <param name="column"></param>
  ''' <returns></returns>
  Friend Overrides Function SetLocation(column As PageColumn) As PageColumn

    ' Saved so x can be restored at the end and the next element starts at the column's original
    ' x.
    Dim xPosition = column.CurrentXPosition
    Dim yPosition = column.CurrentYPosition

    If IsRightToLeft Then

      If Not m_answersInCircles Then
        'Set and add the ellipse
        Ellipse.Left = column.SubColumnPaddedRight - column.RightNumberIndent - m_numberingWidth
        Ellipse.Top = column.CurrentYPosition
        column.Particles.Add(Ellipse)
        'Adjust column current y-position for label
        column.CurrentYPosition += Ellipse.Diameter / 2 - ElementNumberLabel.Height / 2
        'Set and add the label
        ElementNumberLabel.Left = column.SubColumnPaddedRight - column.RightNumberIndent - m_numberingWidth - ScalingUtilities.ScaleDrawingValue(4)
        ' The label top was moved by half the difference in heights to center it on the bubble;
        ' diameter 20 and label 12 move it down 4.
        ElementNumberLabel.Top = column.CurrentYPosition
        column.Particles.Add(ElementNumberLabel)
        'Reset the column current y-position after the label
        column.CurrentXPosition += ScalingUtilities.ScaleDrawingValue(4)
        column.CurrentYPosition = ElementNumberLabel.Top
      Else
        'Set and add the ellipse
        Ellipse.Left = column.SubColumnPaddedRight - column.RightNumberIndent - Ellipse.Diameter
        Ellipse.Top = column.CurrentYPosition
        column.Particles.Add(Ellipse)
        'Adjust column current y-position for label
        column.CurrentYPosition += ScalingUtilities.ScaleDrawingValue(2)
        'Set and add the label
        ElementNumberLabel.Left = Ellipse.Left
        ElementNumberLabel.Top = column.CurrentYPosition
        column.Particles.Add(ElementNumberLabel)
        'Reset the column current y-position after the label
        column.CurrentXPosition += ScalingUtilities.ScaleDrawingValue(6)
        column.CurrentYPosition = ElementNumberLabel.Top
      End If

    Else

      If Not m_answersInCircles Then
        'Set and add the ellipse
        Ellipse.Left = column.CurrentXPosition
        Ellipse.Top = column.CurrentYPosition
        column.Particles.Add(Ellipse)
        'Adjust column current y-position for label
        column.CurrentXPosition += Ellipse.Diameter + ScalingUtilities.ScaleDrawingValue(4)
        column.CurrentYPosition += (Ellipse.Diameter / 2 - ElementNumberLabel.Height / 2)
        'Set and add the label
        ElementNumberLabel.Left = column.CurrentXPosition
        ElementNumberLabel.Top = column.CurrentYPosition
        column.Particles.Add(ElementNumberLabel)
        'Reset the column current y-position after the label
        column.CurrentXPosition += (m_numberingWidth + SubIndent)
        column.CurrentYPosition = ElementNumberLabel.Top
      Else
        'Set and add the ellipse
        Ellipse.Left = column.CurrentXPosition
        Ellipse.Top = column.CurrentYPosition
        column.Particles.Add(Ellipse)
        'Adjust column current y-position for label
        column.CurrentYPosition += ScalingUtilities.ScaleDrawingValue(2)
        'Set and add the label
        ElementNumberLabel.Left = column.CurrentXPosition
        ElementNumberLabel.Top = column.CurrentYPosition
        column.Particles.Add(ElementNumberLabel)
        'Reset the column current y-position after the label
        If Me.RichTextLabel.RichTextLines.Count > 0 Then
          Dim tmpHeight As Decimal = Me.RichTextLabel.RichTextLines(0).Height
          If tmpHeight < ElementNumberLabel.Height Then
            column.CurrentYPosition = ElementNumberLabel.Top + ElementNumberLabel.Height / 2 - tmpHeight / 2
          Else
            column.CurrentYPosition += ScalingUtilities.ScaleDrawingValue(2)
          End If
        Else
          column.CurrentYPosition += ScalingUtilities.ScaleDrawingValue(2)
        End If
        'Prepare for rich text
        column.CurrentXPosition += (Ellipse.Diameter + SubIndent + ScalingUtilities.ScaleDrawingValue(4))
      End If

    End If

    'Set the picture location
    If Not Me.Picture.Image Is Nothing Then
      Me.Picture.Left = column.CurrentXPosition
      'Adjust column current y-position based on layout
      Select Case m_imageAlignment
        Case 0 'Left
          ' Picture and text start at the same top; afterwards y advances by whichever of the two
          ' is taller.
          Dim tmpYPosition As Decimal = column.CurrentYPosition
          Me.Picture.Top = tmpYPosition
          column.Particles.Add(Me.Picture)
          column.CurrentXPosition += (Me.Picture.DisplayWidth + m_imagePadding)
          column.CurrentYPosition = tmpYPosition
          Me.RichTextLabel.SetLocation(column)
          column.CurrentYPosition = tmpYPosition
          If Me.Picture.DisplayHeight > Me.RichTextLabel.Height Then
            column.CurrentYPosition += Me.Picture.DisplayHeight
          Else
            column.CurrentYPosition += Me.RichTextLabel.Height
          End If
        Case 1 'Top
          Me.Picture.Top = column.CurrentYPosition
          column.Particles.Add(Me.Picture)
          column.CurrentYPosition += (Me.Picture.DisplayHeight + m_imagePadding)
          Me.RichTextLabel.SetLocation(column)
        Case 2 'Bottom
          ' Bottom alignment places the text first, and the picture goes below wherever the text
          ' ended.
          Me.RichTextLabel.SetLocation(column)
          column.CurrentYPosition += m_imagePadding
          Me.Picture.Top = column.CurrentYPosition
          column.Particles.Add(Me.Picture)
          column.CurrentYPosition += Me.Picture.DisplayHeight
      End Select
    Else
      Me.RichTextLabel.SetLocation(column)
    End If

    ' If the bubble is taller than the text, y advances by the difference so the next element
    ' starts below the bubble.
    If Ellipse.Diameter > Me.RichTextLabel.Height Then
      column.CurrentYPosition += Ellipse.Diameter - Me.RichTextLabel.Height
    End If

    'Reset current x location to its origin
    column.CurrentXPosition = xPosition

    ' The same column is returned, with its positions and particles changed.
    Return column

  End Function

#End Region

#Region "Protected Methods"

#Region "IDisposable Support"

  Private disposedValue As Boolean ' To detect redundant calls

  ''' <summary>
  ''' IDisposable
  ''' </summary>
  ''' <param name="disposing"></param>
  Protected Overrides Sub Dispose(disposing As Boolean)
    ' Base cleanup runs on every call; the flag only keeps this class's members from being
    ' disposed twice.
    MyBase.Dispose(disposing)
    If Not Me.disposedValue Then
      If disposing Then
        If Ellipse IsNot Nothing Then Ellipse.Dispose()
        If Me.Picture IsNot Nothing Then Me.Picture.Dispose()
        If Me.RichTextLabel IsNot Nothing Then Me.RichTextLabel.Dispose()
      End If
    End If

    Me.disposedValue = True
  End Sub

#End Region

#End Region

#End Region

End Class
