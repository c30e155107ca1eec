''' <summary>
''' A solution element class corresponding to an order element.
''' </summary>
Public Class SolutionOrderElement
  Inherits SolutionElement

#Region "Private variables"

  ''' <summary>
  ''' A single line object is reused: each SetLocation call overwrites its endpoints, and the line
  ''' is added to the column only when answer lines are visible.
  ''' </summary>
  Private m_answerLine As New MyLine
  Private m_numberWidth As Decimal
  Private m_orderIndexWidth As Decimal
  Private m_imagePadding As Decimal = ScalingUtilities.ScaleDrawingValue(5)
  Private m_answerLinesVisible As Boolean
  ''' <summary>
  ''' This is the element number label height minus the first text line height, set at the end of
  ''' the constructor. SetLocation uses it to bottom-align the number with the first line of text.
  ''' </summary>
  Private m_numberingTopOffset As Decimal
  ''' <summary>
  ''' This is the floor for the order-index slot width. The constructor raises any smaller passed
  ''' width up to this value.
  ''' </summary>
  Private m_minimumItemWidth As Decimal = ScalingUtilities.ScaleDrawingValue(30)
  ''' <summary>
  ''' Per the Select Case in SetLocation, 0 puts the picture left of the text, 1 above it and 2
  ''' below it.
  ''' </summary>
  Private m_imageAlignment As Integer
  Private m_elementColumnWidth As Decimal

#End Region

#Region "Constructors"

  ''' <summary>
  ''' Constructor
  ''' </summary>
  ''' <param name="properties"></param>
  ''' <param name="number"></param>
  ''' <param name="orderIndex"></param>
  ''' <param name="rtfString"></param>
  ''' <param name="textString"></param>
  ''' <param name="width"></param>
  ''' <param name="orderIndexWidth"></param>
  ''' <param name="image"></param>
  ''' <param name="elementNumberingWidth"></param>
  ''' <param name="isEval"></param>
  Friend Sub New(properties As SolutionProperties, number As String, orderIndex As String, rtfString As String, textString As String, width As Decimal, orderIndexWidth As Decimal,
                 image As System.Drawing.Image, elementNumberingWidth As Decimal, isEval As Boolean)

    MyBase.New(properties)

    IsEvaluationItem = isEval

    m_elementColumnWidth = width
    m_answerLinesVisible = properties.SolutionLayout.AnswerLinesVisible
    m_imageAlignment = properties.MyQuestionItems.ORElementImageAlignment

    If Not image Is Nothing Then
      Me.Picture.Image = ImageUtilities.GetClonedImage(image)
      Me.Picture.SetImageDisplayDimensions()
    End If

    ElementNumberLabel = New MyLabel(number, properties.SolutionLayout.ElementNumberingFont, properties.SolutionLayout.ElementNumberingColor)
    m_numberWidth = elementNumberingWidth
    m_orderIndexWidth = orderIndexWidth
    ' For example, a passed index width of 20 against a scaled minimum of 30 becomes 30, so both
    ' the answer line and the text offset use 30.
    If m_orderIndexWidth < m_minimumItemWidth Then m_orderIndexWidth = m_minimumItemWidth

    m_answerLine.Color = properties.SolutionLayout.AnswerLineColor

    'Build the answer key label
    Dim maxImageHeight As Decimal
    Dim orderIndexLabel As MyLabel = Nothing
    orderIndexLabel = New MyLabel(orderIndex, properties.SolutionLayout.ElementNumberingFont, properties.SolutionLayout.KeyTextColor)
    ' The label is flagged as answer-key text and stored under the key "orderIndex", which
    ' SetLocation looks up by the same key.
    orderIndexLabel.IsAnswerKey = True
    Labels.Add(orderIndexLabel, "orderIndex")


    ' The text gets what remains after the number column, indent, index slot and spacing. For
    ' example, width 400, number 20, SubIndent 10, index 30 and spacing 10 leave 330.
    Dim RichTextWidth As Decimal = width - m_numberWidth - SubIndent - m_orderIndexWidth - ElementSpacing

    If Not Me.Picture.Image Is Nothing Then

      ' The picture limit subtracts SubIndent twice plus the image padding. A wider picture is
      ' scaled down to fit this limit.
      If Me.Picture.DisplayWidth > (width - m_numberWidth - SubIndent - m_orderIndexWidth - SubIndent - m_imagePadding) Then
        Me.Picture.AdjustDisplayDimensionsForWidth(width - m_numberWidth - SubIndent - m_orderIndexWidth - SubIndent - m_imagePadding)
      End If

      ' This stays 0 when there is no image, so the left-alignment height test then falls back to
      ' the text height.
      maxImageHeight = Me.Picture.DisplayHeight
      ' Only left alignment shares a row with the picture, so only then is the text narrowed by
      ' the picture width plus padding.
      If m_imageAlignment = 0 Then RichTextWidth = RichTextWidth - Me.Picture.DisplayWidth - m_imagePadding
    End If

    Dim rtl As New RichTextLabel(rtfString, textString, RichTextWidth, , , LineSpacing, , , properties.SolutionLayout.KeyTextColor, False, properties.SolutionLayout.AnswerLineColor, True, properties.HiddenTextColor, IsEvaluationItem, properties.HiddenTextLeader, properties.SolutionLayout.AllowTrailingLineReturns)
    RichLabels.Add(rtl, "item")

    ' With left alignment the height is the taller of picture and text. Otherwise the picture and
    ' text are stacked with padding between them.
    If m_imageAlignment = 0 Then
      If maxImageHeight > RichLabels("item").Height Then
        Me.Height = Me.Picture.DisplayHeight
      Else
        Me.Height = RichLabels("item").Height
      End If
    Else
      Me.Height = Me.Picture.DisplayHeight + RichLabels("item").Height + m_imagePadding
    End If

    ' The element is never shorter than its number label.
    If ElementNumberLabel.Height > Me.Height Then Me.Height = ElementNumberLabel.Height

    'Align numbering with first line of text
    Dim firstLineHeight As Integer = rtl.AcquireFirstLineHeightSansSpacing
    ' The offset is positive when the number label is taller than the first line and negative when
    ' the line is taller.
    m_numberingTopOffset = ElementNumberLabel.Height - firstLineHeight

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

    Dim xPosition = column.CurrentXPosition

    ' With a negative offset, the number drops below the line top. For example, a number height of
    ' 14 and a first line of 18 give -4, so the number is drawn 4 lower. Adding the offset back
    ' later returns the text to the original top, so both bottoms meet.
    If m_numberingTopOffset < 0 Then
      ' YPosition is the current line top
      column.CurrentYPosition -= m_numberingTopOffset
    End If

    ' Right-to-left positions are measured back from the sub-column's padded right edge rather
    ' than from the current x.
    If IsRightToLeft Then

      'Set and add the element's label
      ElementNumberLabel.Left = column.SubColumnPaddedRight - column.RightNumberIndent - m_numberWidth + ElementNumberLabel.Width
      ElementNumberLabel.Top = column.CurrentYPosition
      column.Particles.Add(ElementNumberLabel)

      'Set and add the answer line
      m_answerLine.X1 = column.SubColumnPaddedRight - column.RightNumberIndent - m_numberWidth - SubIndent - m_orderIndexWidth - ScalingUtilities.ScaleDrawingValue(2)
      m_answerLine.X2 = m_answerLine.X1 + m_orderIndexWidth
      ' The line lies at the number label's bottom, so the index label drawn at the same top sits
      ' on it.
      m_answerLine.Y1 = column.CurrentYPosition + ElementNumberLabel.Height
      m_answerLine.Y2 = column.CurrentYPosition + ElementNumberLabel.Height
      If m_answerLinesVisible Then column.Particles.Add(m_answerLine)

      'Create the position for and add the orderIndex
      Labels("orderIndex").Left = m_answerLine.X1 + (m_answerLine.X2 - m_answerLine.X1) / 2 + Labels("orderIndex").Width / 2 + ScalingUtilities.ScaleDrawingValue(2)
      Labels("orderIndex").Top = column.CurrentYPosition
      column.Particles.Add(Labels("orderIndex"))

      'Set up for the remaining rich text
      column.CurrentXPosition += ElementSpacing
      column.CurrentYPosition += m_numberingTopOffset

    Else

      'Set and add the element's label
      ElementNumberLabel.Left = column.CurrentXPosition + m_numberWidth / 2 - ElementNumberLabel.Width / 2
      ElementNumberLabel.Top = column.CurrentYPosition
      column.Particles.Add(ElementNumberLabel)

      ' In left-to-right layout, x advances past the number column and indent so the answer line
      ' starts there.
      column.CurrentXPosition += m_numberWidth + SubIndent

      'Set and add the answer line
      m_answerLine.X1 = column.CurrentXPosition
      m_answerLine.X2 = column.CurrentXPosition + m_orderIndexWidth
      m_answerLine.Y1 = column.CurrentYPosition + ElementNumberLabel.Height
      m_answerLine.Y2 = column.CurrentYPosition + ElementNumberLabel.Height
      If m_answerLinesVisible Then column.Particles.Add(m_answerLine)

      'Create the position for and add the answer key
      Labels("orderIndex").Left = m_answerLine.X1 + (m_answerLine.X2 - m_answerLine.X1) / 2 - Labels("orderIndex").Width / 2 - ScalingUtilities.ScaleDrawingValue(2)
      Labels("orderIndex").Top = column.CurrentYPosition
      column.Particles.Add(Labels("orderIndex"))

      'Set up for the remaining rich text
      column.CurrentXPosition += m_orderIndexWidth + ElementSpacing
      ' With a positive offset the text starts lower than the number. Either way, the number and
      ' first line end at the same bottom.
      column.CurrentYPosition += m_numberingTopOffset

    End If

    'Set the picture location
    If Not Me.Picture.Image Is Nothing Then
      Me.Picture.Left = column.CurrentXPosition
      'Adjust column current y-position based on layout
      Select Case m_imageAlignment
        Case 0 'Left
          ' Y is saved so the text starts beside the picture at the same top. Y then advances by
          ' the taller of picture and text.
          Dim tmpYPosition As Decimal = column.CurrentYPosition
          Me.Picture.Top = column.CurrentYPosition
          column.Particles.Add(Me.Picture)
          column.CurrentXPosition += (Me.Picture.DisplayWidth + m_imagePadding)
          column.CurrentYPosition = tmpYPosition
          RichLabels("item").SetLocation(column)
          column.CurrentYPosition = tmpYPosition
          If Me.Picture.DisplayHeight > RichLabels("item").Height Then
            column.CurrentYPosition += Me.Picture.DisplayHeight
          Else
            column.CurrentYPosition += RichLabels("item").Height
          End If
        ' The picture goes first, then the padding, then the text below it.
        Case 1 'Top
          Me.Picture.Top = column.CurrentYPosition
          column.Particles.Add(Me.Picture)
          column.CurrentYPosition += (Me.Picture.DisplayHeight + m_imagePadding)
          RichLabels("item").SetLocation(column)
        ' The text goes first, then the padding, then the picture below it.
        Case 2 'Bottom
          RichLabels("item").SetLocation(column)
          column.CurrentYPosition += m_imagePadding
          Me.Picture.Top = column.CurrentYPosition
          column.Particles.Add(Me.Picture)
          column.CurrentYPosition += Me.Picture.DisplayHeight
      End Select
    Else
      RichLabels("item").SetLocation(column)
    End If

    'Reset the x-position of the column
    column.CurrentXPosition = xPosition

    ' Before returning, x has been restored to its entry value so the next element starts at the
    ' same origin, while y stays below this element.
    Return column

  End Function

#End Region

#End Region

End Class
