' Lays out answer-sheet items: a short answer with an optional answer-key picture, a list with
' prompts that places numbered elements in rows, a single choice bubble with its label, and a
' disposable collection of elements. Each item's constructor measures its content and sets Height.
' Later, SetLocation places the item's particles into a PageColumn, advances CurrentYPosition and
' may move to a new column through the delegate. Right-to-left layout is read from
' MyGlobalVariables.IsRightToLeft and changes how horizontal positions are computed. The
' short-answer item and the choice element put CurrentXPosition back where they found it.
Imports System.Collections.ObjectModel


Public Class AnswerSheetShortAnswer
  Inherits AnswerSheetItem


  ''' <summary>
  ''' Holds the answer-key image. Its Image stays Nothing when there is no image or loading failed,
  ''' and SetLocation tests that to choose the picture path.
  ''' </summary>
  Dim m_answerPicture As New Picture
  ''' <summary>
  ''' Set only for the "Left of Text" and "Right of Text" alignments, where the picture and the
  ''' answer text share the same rows instead of being stacked.
  ''' </summary>
  Dim m_isAnswerPictureTextAligned As Boolean
  ''' <summary>
  ''' Width the answer label is laid out in. It is computed during measuring and reused when placing
  ''' side-aligned text, so both steps agree on line breaks.
  ''' </summary>
  Dim m_answerTextWidth As Decimal
  Friend Sub New(ByVal objDataItem As TestItem, properties As AnswerSheetProperties, columnWidth As Decimal, numberingSpacing As Decimal)
    MyType = "Short Answer"
    Me.NumberingSpacing = numberingSpacing
    ' The CType cast throws if the clone is not an ItemShortAnswer.
    Dim item As ItemShortAnswer = CType(objDataItem.Clone, ItemShortAnswer)
    SetupNewQuestion(item, properties, columnWidth)
    ' Runs after SetupNewQuestion and adds the answer's height to Height. The answer is laid out
    ' in InnerWidth rather than the full column width.
    SetupAnswer(item, properties, Me.InnerWidth)
    Dim answerLinePadding As Decimal = GetAnswerLinePadding(properties.AnswerSheetLayout.AnswerLinesVisible)
    ' The taller of the marks numbering block and the padded content wins. For example, marks 60,
    ' Height 40 and padding 10 give 60, with no padding added; Height 55 gives 65.
    If MarksNumberingHeight > Me.Height + answerLinePadding Then
      Me.Height = MarksNumberingHeight
    Else
      Me.Height += answerLinePadding
    End If
  End Sub


  Private Sub SetupAnswer(item As ItemShortAnswer, properties As AnswerSheetProperties, columnWidth As Decimal)
    ' A positive display height selects the picture layout. No image, a failed load or a zero
    ' height falls back to the text-only layout.
    If AddAnswerPicture(item.AnswerPictureImage, item.AnswerPictureAlignment) > 0 Then
      AnswerLayoutWithPicture(item, properties, columnWidth)
    Else
      AnswerLayoutWithoutPicture(item, properties, columnWidth)
    End If
  End Sub

  Private Sub AnswerLayoutWithoutPicture(item As ItemShortAnswer, properties As AnswerSheetProperties, columnWidth As Decimal)
    m_answerTextWidth = columnWidth
    RichAnswerLabel = New RichTextLabel(item.TextRtf2, item.TextString2, m_answerTextWidth, True, False, properties.AnswerSheetLayout.LineSpacing, 0, item.ExtraLines, properties.AnswerSheetLayout.KeyTextColor, properties.AnswerSheetLayout.AnswerLinesVisible, properties.AnswerSheetLayout.AnswerLineColor, False, properties.AnswerSheetLayout.HiddenTextColor, Me.IsEvaluationItem, String.Empty, properties.AnswerSheetLayout.AllowTrailingLineReturns)
    Me.Height += RichAnswerLabel.Height
  End Sub

  Private Sub AnswerLayoutWithPicture(item As ItemShortAnswer, properties As AnswerSheetProperties, columnWidth As Decimal)
    If m_answerPicture.Image IsNot Nothing Then
      ' Only pictures wider than the available width are scaled down; narrower ones keep their
      ' display size.
      If m_answerPicture.DisplayWidth > columnWidth Then
        m_answerPicture.AdjustDisplayDimensionsForWidth(columnWidth)
      End If
    End If
    If m_isAnswerPictureTextAligned Then
      ' For example, width 400, picture 150 and ImagePadding 10 leave 240 for the text.
      m_answerTextWidth = columnWidth - m_answerPicture.DisplayWidth - ImagePadding
    Else
      m_answerTextWidth = columnWidth
    End If
    RichAnswerLabel = New RichTextLabel(item.TextRtf2, item.TextString2, m_answerTextWidth, True, False, properties.AnswerSheetLayout.LineSpacing, 0, item.ExtraLines, properties.AnswerSheetLayout.KeyTextColor, properties.AnswerSheetLayout.AnswerLinesVisible, properties.AnswerSheetLayout.AnswerLineColor, False, properties.AnswerSheetLayout.HiddenTextColor, Me.IsEvaluationItem, String.Empty, properties.AnswerSheetLayout.AllowTrailingLineReturns)

    ' Stacked picture and text: Height grows by both heights.
    If Not m_isAnswerPictureTextAligned Then
      Me.Height += RichAnswerLabel.Height
      Me.Height += m_answerPicture.DisplayHeight
    End If

    ' Side by side: Height grows only by the taller of the text and the picture.
    If m_isAnswerPictureTextAligned Then
      If RichAnswerLabel.Height > m_answerPicture.DisplayHeight Then
        Me.Height += RichAnswerLabel.Height
      Else
        Me.Height += m_answerPicture.DisplayHeight
      End If

    End If

  End Sub
  ''' <summary>
  ''' Loads a copy of the image, sets its display size and alignment, and marks it as answer-key
  ''' content. It returns the display height, or 0 when there is no image or the image could not be
  ''' used.
  ''' </summary>
  Private Function AddAnswerPicture(itemAnswerImage As Drawing.Image, alignment As String) As Decimal
    If itemAnswerImage IsNot Nothing Then
      Try
        m_answerPicture.Image = ImageUtilities.GetClonedImage(itemAnswerImage)
        m_answerPicture.SetImageDisplayDimensions()
        m_answerPicture.Alignment = alignment
        m_answerPicture.IsAnswerKey = True
        If alignment = "Left of Text" Or alignment = "Right of Text" Then
          m_isAnswerPictureTextAligned = True
        End If
        Return m_answerPicture.DisplayHeight
      Catch ex As ArgumentException
        'bad image format
      Catch ex As NullReferenceException
        ' Invalid image
      End Try
      ' Reached only after one of the caught exceptions. Clearing Image makes SetLocation treat
      ' the item as having no picture.
      m_answerPicture.Image = Nothing
    End If
    Return 0
  End Function

  Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewAnswerSheetColumn) As PageColumn
    ' Measured before the marks numbering is placed. That call may return a different column,
    ' which the rest of the method then uses.
    Dim firstLineHeight As Integer = RichAnswerLabel.AcquireFirstLineHeight
    column = SetMarksNumberingLocation(column, newColumnDelegate, firstLineHeight)
    ' Saved so the X position can be restored at the end; the next item then starts at the same X
    ' whatever the text placement changed.
    Dim xPosition As Decimal = column.CurrentXPosition
    If MyGlobalVariables.IsRightToLeft = True Then
      ' Right-to-left placement starts InnerWidth to the left of the current X. Both directions
      ' then take the same picture or text-only path.
      column.CurrentXPosition -= Me.InnerWidth
      If m_answerPicture.Image IsNot Nothing Then
        column = SetLocationWithAnswerPicture(column, newColumnDelegate)
      Else
        column = SetLocationWithoutAnswerPicture(column, newColumnDelegate)
      End If
    Else
      If m_answerPicture.Image IsNot Nothing Then
        column = SetLocationWithAnswerPicture(column, newColumnDelegate)
      Else
        column = SetLocationWithoutAnswerPicture(column, newColumnDelegate)
      End If
    End If
    ' Matches the answer-line padding counted into Height in the constructor.
    column.CurrentYPosition += Me.AnswerLinePadding
    column.CurrentXPosition = xPosition
    Return column
  End Function

  Private Function SetLocationWithoutAnswerPicture(column As PageColumn, newColumnDelegate As DelegateNewAnswerSheetColumn) As PageColumn
    column = RichAnswerLabel.SetLocation(column, newColumnDelegate, Me.KeepTogether, Me.InnerWidth)
    Return column
  End Function

  ''' <summary>
  ''' Stacked top alignments place picture, padding, then text. Stacked bottom alignments place
  ''' text, padding, then picture. Side alignments start the picture and the text at the same Y and
  ''' end at the lower of the two.
  ''' </summary>
  Private Function SetLocationWithAnswerPicture(column As PageColumn, newColumnDelegate As DelegateNewAnswerSheetColumn) As PageColumn
    If Not m_isAnswerPictureTextAligned Then
      If m_answerPicture.Alignment = "Top Left" Or m_answerPicture.Alignment = "Top Center" Or m_answerPicture.Alignment = "Top Right" Then
        ' With KeepTogether set, no column break is made here before the picture.
        If Not KeepTogether Then
          ' For example, a picture 120 high with 100 remaining moves to a new column before
          ' anything is placed.
          If m_answerPicture.DisplayHeight > column.SpaceRemaining Then
            column = GetNewColumn(column, newColumnDelegate)
          End If
        End If
        AlignPicture(column, m_answerPicture, InnerWidth)
        m_answerPicture.Top = column.CurrentYPosition
        column.CurrentYPosition += m_answerPicture.DisplayHeight
        column.Particles.Add(m_answerPicture)
        column.CurrentYPosition += ImagePadding
        column = RichAnswerLabel.SetLocation(column, newColumnDelegate, KeepTogether, InnerWidth)
      ElseIf m_answerPicture.Alignment = "Bottom Left" Or m_answerPicture.Alignment = "Bottom Center" Or m_answerPicture.Alignment = "Bottom Right" Then
        column = RichAnswerLabel.SetLocation(column, newColumnDelegate, KeepTogether, InnerWidth)
        If Not KeepTogether Then
          ' The check includes ImagePadding because the padding is added above the picture.
          If m_answerPicture.DisplayHeight + ImagePadding > column.SpaceRemaining Then
            column = GetNewColumn(column, newColumnDelegate)
          End If
        End If
        column.CurrentYPosition += ImagePadding
        AlignPicture(column, m_answerPicture, InnerWidth)
        m_answerPicture.Top = column.CurrentYPosition
        column.CurrentYPosition += m_answerPicture.DisplayHeight
        column.Particles.Add(m_answerPicture)
      End If
    Else
      If Not KeepTogether Then
        If m_answerPicture.DisplayHeight > column.SpaceRemaining Then
          column = GetNewColumn(column, newColumnDelegate)
        End If
      End If
      ' Kept so the code can tell afterwards whether the text flowed into another column.
      Dim pictureColumn As PageColumn = column
      ' Computed after any column break, so it refers to the column the picture is actually in.
      Dim pictureBottom As Decimal = column.CurrentYPosition + m_answerPicture.DisplayHeight
      Dim textXPosition As Decimal = column.CurrentXPosition
      AlignPicture(column, m_answerPicture, InnerWidth)
      m_answerPicture.Top = column.CurrentYPosition
      column.Particles.Add(m_answerPicture)
      If m_answerPicture.Alignment = "Left of Text" Then
        ' For "Left of Text", the text starts right of the picture. For "Right of Text", X is
        ' unchanged and the narrowed text width keeps the text clear of the picture.
        column.CurrentXPosition += m_answerPicture.DisplayWidth + ImagePadding
      End If
      column = RichAnswerLabel.SetLocation(column, newColumnDelegate, KeepTogether, m_answerTextWidth)
      column.CurrentXPosition = textXPosition
      ' If the text stayed in the picture's column and ended higher, Y is pushed down past the
      ' picture. For example, Y 100 and picture height 80 give 180; text ending at 150 moves Y to
      ' 180. If the text moved to another column, the old bottom is ignored.
      If column Is pictureColumn AndAlso column.CurrentYPosition < pictureBottom Then
        column.CurrentYPosition = pictureBottom
      End If
    End If
    Return column
  End Function

  ''' <summary>
  ''' Sets only picture.Left from the alignment string and returns the same column; pictures without
  ''' an image are left untouched.
  ''' </summary>
  Private Shared Function AlignPicture(column As PageColumn, picture As Picture, innerColumnWidth As Decimal) As PageColumn
    If picture.Image IsNot Nothing Then
      If MyGlobalVariables.IsRightToLeft = True Then
        Select Case picture.Alignment
          Case "Left", "Top Left", "Bottom Left", "Left of Text"
            ' In right-to-left layout, left-side pictures sit at the padded left edge plus the
            ' marks left indent.
            picture.Left = column.PaddedLeft + column.MarksLeftIndent
          Case "Center", "Top Center", "Bottom Center"
            ' In right-to-left layout SetLocation has already moved CurrentXPosition left by the
            ' inner width, so it is the left edge of the inner area here too.
            picture.Left = column.CurrentXPosition + innerColumnWidth / 2 - picture.DisplayWidth / 2
          Case "Right", "Top Right", "Bottom Right", "Right of Text"
            ' Right-side pictures end at the padded right edge less column.Indent.
            picture.Left = column.PaddedRight - column.Indent - picture.DisplayWidth
        End Select
      Else
        Select Case picture.Alignment
          Case "Left", "Top Left", "Bottom Left", "Left of Text"
            picture.Left = column.CurrentXPosition
          Case "Center", "Top Center", "Bottom Center"
            ' For example, X 50, inner width 400 and picture 100 give Left = 50 + 200 - 50 = 200.
            picture.Left = column.CurrentXPosition + innerColumnWidth / 2 - picture.DisplayWidth / 2
          Case "Right", "Top Right", "Bottom Right", "Right of Text"
            ' Left-to-right right-side pictures end at the padded right edge less MarksPadding.
            picture.Left = column.PaddedRight - column.MarksPadding - picture.DisplayWidth
        End Select
      End If
    End If
    Return column
  End Function


End Class

Public Class AnswerSheetListWithPrompts
  Inherits AnswerSheetItem

  ''' <summary>
  ''' Width of the widest element numbering for the configured style, format and font.
  ''' </summary>
  Dim m_elementNumberingWidth As Decimal
  ''' <summary>
  ''' Width given to each element: a fixed measured width when several fit on a row, otherwise the
  ''' whole inner width.
  ''' </summary>
  Dim m_elementWidth As Decimal
  Dim m_indent As Decimal

  Friend Sub New(ByVal objDataItem As TestItem, properties As AnswerSheetProperties, columnWidth As Decimal, numberingSpacing As Decimal)
    MyType = "List with Prompts"
    Me.NumberingSpacing = numberingSpacing
    ' Sub-indent scaled to drawing units, included in each element's width.
    m_indent = ScalingUtilities.ScaleDrawingValue(properties.AnswerSheetLayout.SubIndent)
    Dim item As ItemListWithPrompts = CType(objDataItem.Clone, ItemListWithPrompts)
    SetupNewQuestion(item, properties, columnWidth)
    m_elementNumberingWidth = GetElementNumberingWidth(26, properties.AnswerSheetLayout.ElementNumberingStyle, properties.AnswerSheetLayout.ElementNumberingFormat, properties.AnswerSheetLayout.ElementNumberingFont)
    Dim textWidth As Integer
    Dim maxTextWidth As Integer
    ' Finds the widest prompt text. Items with empty text are measured too, though they are
    ' skipped below.
    For Each listItem As ChoiceItem In item.ListItems
      textWidth = RichTextUtilities.GetTextWidth(listItem.TextRtf, listItem.TextString)
      If textWidth > maxTextWidth Then
        maxTextWidth = textWidth
      End If
    Next
    ' maxTextWidth is an Integer, so the result is rounded back to a whole number. For example,
    ' 101 becomes 152 (151.5 rounded to even).
    maxTextWidth *= 1.5
    maxTextWidth = ScalingUtilities.ScaleDrawingValue(maxTextWidth)
    Dim maxElementWidth As Decimal = m_indent + m_elementNumberingWidth + maxTextWidth + ElementSpacing
    ' For example, inner width 500 and element width 200 give 2 per row; an element width of 300
    ' gives 1.
    Dim numberOfElementsPerRow As Integer = Math.Floor(Me.InnerWidth / maxElementWidth)
    If numberOfElementsPerRow > 1 Then
      m_elementWidth = maxElementWidth
    Else
      m_elementWidth = Me.InnerWidth
    End If
    Dim elementNumber As Integer
    Dim element As AnswerSheetListElement
    Dim elementNumbering As String = String.Empty
    For i As Integer = 0 To item.ListItems.Count - 1
      ' Items with empty text are skipped and use no number, so numbering stays consecutive. For
      ' items "x", "", "y", the elements get numbers 1 and 2.
      If item.ListItems(i).TextString <> String.Empty Then
        elementNumber += 1
        elementNumbering = StringUtilities.GetElementLetteringFromNumber(elementNumber, properties.AnswerSheetLayout.ElementNumberingStyle, properties.AnswerSheetLayout.ElementNumberingFormat)
        element = New AnswerSheetListElement(properties, elementNumbering, item.ListItems(i).TextRtf, item.ListItems(i).TextString, m_elementWidth, m_elementNumberingWidth, properties.AnswerSheetLayout.ElementNumberingFont, properties.AnswerSheetLayout.ElementNumberingColor)
        Me.Elements.Add(element)
      End If

    Next
    ' Height is replaced by the measured height of the element grid, using the same element width
    ' the placement uses.
    Me.Height = GetElementsHeight(Me.VerticalElementSpacing, Me.HorizontalElementSpacing, Me.InnerWidth, m_elementWidth)
    Dim answerLinePadding As Decimal = GetAnswerLinePadding(properties.AnswerSheetLayout.AnswerLinesVisible)
    If MarksNumberingHeight > Me.Height + answerLinePadding Then
      Me.Height = MarksNumberingHeight
    Else
      Me.Height += answerLinePadding
    End If
  End Sub

  Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewAnswerSheetColumn) As PageColumn
    ' Places the elements with the same m_elementWidth that was used for measuring.
    column = MyBase.SetElementsLocation(column, newColumnDelegate, m_elementWidth)
    column.CurrentYPosition += Me.AnswerLinePadding
    Return column
  End Function

End Class


Public Class AnswerSheetChoiceElement
  Inherits AnswerSheetElement
  ''' <summary>
  ''' Bubble label: either beside the bubble or drawn inside it, depending on LabelsInBubbles.
  ''' </summary>
  Dim m_label As New MyLabel
  Dim m_ellipse As New MyEllipse
  Dim m_answerLine As New MyLine
  Dim m_elementNumberingWidth As Decimal
  ''' <summary>
  ''' Stored but not read by the code here.
  ''' </summary>
  Dim m_ellipseSpacing As Decimal
  Dim m_answersInCircles As Boolean
  Dim m_indent As Decimal

  Friend Sub New(properties As AnswerSheetProperties, number As String, elementNumberingWidth As Decimal, ellipseDiameter As Decimal, isChecked As Boolean, ellipseSpacing As Decimal)
    m_answersInCircles = properties.AnswerSheetLayout.LabelsInBubbles
    m_elementNumberingWidth = elementNumberingWidth
    m_ellipseSpacing = ellipseSpacing
    m_indent = ScalingUtilities.ScaleDrawingValue(properties.AnswerSheetLayout.SubIndent)
    m_ellipse = New MyEllipse()
    m_ellipse.Diameter = ellipseDiameter
    ' When bubbles are hidden, the outline is drawn white.
    If properties.AnswerSheetLayout.BubblesVisible Then
      m_ellipse.Color = properties.AnswerSheetLayout.BubbleColor
    Else
      m_ellipse.Color = Drawing.Color.White
    End If

    ' The key fill color is always set, but the bubble is filled only for checked choices.
    m_ellipse.FillColor = properties.AnswerSheetLayout.KeyBubbleColor
    If isChecked Then
      m_ellipse.Filled = True
    End If
    If Me.m_answersInCircles = False Then
      m_label = New MyLabel(number, properties.AnswerSheetLayout.BubbleLabelFont, properties.AnswerSheetLayout.BubbleLabelColor)
    Else
      ' The label box is the size of the bubble with text centred both ways, so the label overlays
      ' the bubble.
      m_label = New MyLabel(number, ellipseDiameter, ellipseDiameter, properties.AnswerSheetLayout.BubbleLabelFont, properties.AnswerSheetLayout.BubbleLabelColor)
      m_label.DrawInRectangle = True
      m_label.Alignment = Drawing.StringAlignment.Center
      m_label.LineAlignment = Drawing.StringAlignment.Center
    End If


    ' Height is the bubble diameter, whatever the label's height.
    Me.Height = m_ellipse.Diameter
  End Sub


  Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewAnswerSheetColumn) As PageColumn
    ' Restored at the end, so the caller's X is unchanged.
    Dim xPosition As Decimal = column.CurrentXPosition
    If MyGlobalVariables.IsRightToLeft = True Then
      If Me.m_answersInCircles = False Then
        m_label.Left = column.CurrentXPosition
        m_label.Top = column.CurrentYPosition + ScalingUtilities.ScaleDrawingValue(1)
        column.Particles.Add(m_label)
        ' The bubble is placed left of the label by the label width, the diameter, the indent and
        ' 4 scaled units.
        m_ellipse.Left = column.CurrentXPosition - m_label.Width - m_ellipse.Diameter - Me.m_indent - ScalingUtilities.ScaleDrawingValue(4)
        m_ellipse.Top = column.CurrentYPosition
        column.Particles.Add(m_ellipse)
      Else
        ' In bubbles, right-to-left: the bubble ends at the current X and the label starts at the
        ' bubble's left edge.
        m_ellipse.Left = column.CurrentXPosition - m_ellipse.Diameter
        m_ellipse.Top = column.CurrentYPosition
        column.Particles.Add(m_ellipse)
        m_label.Left = column.CurrentXPosition - m_ellipse.Diameter
        m_label.Top = column.CurrentYPosition + ScalingUtilities.ScaleDrawingValue(1)
        column.Particles.Add(m_label)
      End If
    Else

      If Me.m_answersInCircles = False Then
        ' Centres the label within the numbering width. For example, numbering width 30 and label
        ' width 10 shift X by 10.
        column.CurrentXPosition += (m_elementNumberingWidth - m_label.Width) / 2
        m_label.Left = column.CurrentXPosition
        m_label.Top = column.CurrentYPosition + ScalingUtilities.ScaleDrawingValue(1)
        column.Particles.Add(m_label)
        ' The bubble starts after the full numbering width plus 4 scaled units, so bubbles line up
        ' whatever the label width.
        column.CurrentXPosition = xPosition + m_elementNumberingWidth + ScalingUtilities.ScaleDrawingValue(4)
        m_ellipse.Left = column.CurrentXPosition
        ' A bubble shorter than the label is centred on it vertically. For example, label top 101,
        ' height 20 and diameter 12 give a bubble top of 105.
        If m_ellipse.Diameter < m_label.Height Then
          m_ellipse.Top = m_label.Top + m_label.Height / 2 - m_ellipse.Diameter / 2
        Else
          m_ellipse.Top = column.CurrentYPosition
        End If
        column.Particles.Add(m_ellipse)
      Else
        m_ellipse.Left = column.CurrentXPosition
        m_ellipse.Top = column.CurrentYPosition
        column.Particles.Add(m_ellipse)
        m_label.Left = column.CurrentXPosition
        m_label.Top = column.CurrentYPosition + ScalingUtilities.ScaleDrawingValue(1)
        column.Particles.Add(m_label)
      End If


    End If
    column.CurrentXPosition = xPosition
    Return column
  End Function

End Class

Public Class AnswerSheetElementsCollection
  Inherits Collection(Of AnswerSheetElement)
  Implements IDisposable

  ''' <summary>
  ''' Returns the first element's height. For an empty collection, Nothing converts to 0.
  ''' </summary>
  Public Function AcquireFirstElementHeight() As Decimal
    If Items.Count > 0 Then
      Return Items(0).Height
    Else
      Return Nothing
    End If
  End Function

#Region "IDisposable Support"
  Private disposedValue As Boolean ' To detect redundant calls

  ' IDisposable
  Protected Overridable Sub Dispose(disposing As Boolean)
    ' The flag makes a second Dispose call do nothing.
    If Not Me.disposedValue Then
      If disposing Then
        ' Disposes each non-null element and then empties the collection, so it holds no disposed
        ' elements afterwards.
        For Each item As AnswerSheetElement In Me
          If item IsNot Nothing Then
            item.Dispose()
          End If
        Next
        Me.Clear()
      End If

    End If
    Me.disposedValue = True
  End Sub


  ' This code added by Visual Basic to correctly implement the disposable pattern.
  Public Sub Dispose() Implements IDisposable.Dispose
    ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub
#End Region

End Class
