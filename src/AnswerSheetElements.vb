''' <summary>
''' A lettered answer line holding the answer, which only the key shows (a list entry). X and Y are
''' left where they were, for the item to step them.
''' </summary>
Public Class AnswerSheetListElement
    Inherits AnswerSheetElement

    ''' <summary>
    ''' This is the width reserved for the centred letter, supplied by the item so that its entries
    ''' line up.
    ''' </summary>
    Private m_numberingWidth As Decimal
    Private m_indent As Decimal
    ''' <summary>
    ''' The answer text is laid out on lines and drawn in KeyTextColor.
    ''' </summary>
    Private m_answer As RichTextLabel

    Friend Sub New(properties As AnswerSheetProperties, number As String, rtf As String, text As String, elementWidth As Decimal, numberingWidth As Decimal,
                   numberingFont As Font, numberingColor As Color)
        Dim layout As AnswerSheetLayoutProperties = properties.AnswerSheetLayout
        m_numberingWidth = numberingWidth
        m_indent = ScalingUtilities.ScaleDrawingValue(layout.SubIndent)
        Width = elementWidth
        AnswerLinesVisible = layout.AnswerLinesVisible
        ElementNumberLabel = New MyLabel(number, numberingFont, numberingColor)
        ' The text width is the element width less the numbering width, the indent and 10 scaled
        ' units. Unscaled, an element of 300 with a numbering width of 20 and an indent of 5
        ' leaves 265.
        m_answer = New RichTextLabel(rtf, text, elementWidth - numberingWidth - m_indent - ScalingUtilities.ScaleDrawingValue(10), True, False, layout.LineSpacing, 0, 0, layout.KeyTextColor,
                                     layout.AnswerLinesVisible, layout.AnswerLineColor, False, layout.HiddenTextColor, IsEvaluationItem, String.Empty, layout.AllowTrailingLineReturns)
        ' The element is as tall as the taller of its letter and its answer.
        Height = Math.Max(ElementNumberLabel.Height, m_answer.Height)
    End Sub

    ''' <summary>
    ''' The caller compares this with the space left in the column to decide whether a split entry
    ''' can start there.
    ''' </summary>
    Friend Overrides Function GetFirstLineHeight() As Decimal
        Return Math.Max(ElementNumberLabel.Height, m_answer.AcquireFirstLineHeight)
    End Function

    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewAnswerSheetColumn) As PageColumn
        Dim x As Decimal = column.CurrentXPosition
        Dim y As Decimal = column.CurrentYPosition
        ' The letter is centred in the numbering width. With a numbering width of 20 and a letter
        ' 8 wide, the offset is 6: left to right the letter starts at x+6, right to left at x-6-8.
        ElementNumberLabel.Left = AnswerSheetMatchElement.PartLeft(x, (m_numberingWidth - ElementNumberLabel.Width) / 2, ElementNumberLabel.Width)
        ElementNumberLabel.Top = y
        column.Particles.Add(ElementNumberLabel)
        ' The answer starts past the numbering and the indent. In right-to-left layout, PartLeft
        ' puts its right edge that distance left of x.
        column.CurrentXPosition = AnswerSheetMatchElement.PartLeft(x, m_numberingWidth + m_indent, m_answer.Width)
        ' The answer is placed in the given column only, since no new-column delegate is passed.
        m_answer.SetLocationForAnswerSheet(column)
        ' X and Y are put back so that the owning item steps past the element itself.
        column.CurrentXPosition = x
        column.CurrentYPosition = y
        Return column
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        ' The answer label is released when disposing is True, before the base class.
        If disposing Then m_answer.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class

''' <summary>
''' The answer line of one blank of a fill-in-the-blanks question, laid out as a list entry.
''' </summary>
Public Class AnswerSheetWordElement
    Inherits AnswerSheetListElement

    Friend Sub New(properties As AnswerSheetProperties, number As String, rtf As String, text As String, elementWidth As Decimal, numberingWidth As Decimal,
                   numberingFont As Font, numberingColor As Color)
        ' It adds nothing to the list entry and lays out the same way.
        MyBase.New(properties, number, rtf, text, elementWidth, numberingWidth, numberingFont, numberingColor)
    End Sub

End Class

''' <summary>
''' A lettered answer box: a short line of boxWidth with the answer centred on it, which only the
''' key shows (a matching row).
''' </summary>
Public Class AnswerSheetMatchElement
    Inherits AnswerSheetElement

    ''' <summary>
    ''' The line is drawn along the bottom of the box.
    ''' </summary>
    Private m_line As New MyLine
    Private m_answerLabel As MyLabel
    ''' <summary>
    ''' These fields are kept for subclasses, whose PlaceAnswer centres its mark in the box.
    ''' </summary>
    Protected ReadOnly NumberingWidth As Decimal
    Protected ReadOnly BoxWidth As Decimal
    Protected ReadOnly Indent As Decimal

    Friend Sub New(properties As AnswerSheetProperties, number As String, answer As String, numberingWidth As Decimal, boxWidth As Decimal)
        Dim layout As AnswerSheetLayoutProperties = properties.AnswerSheetLayout
        Me.NumberingWidth = numberingWidth
        Me.BoxWidth = boxWidth
        Indent = ScalingUtilities.ScaleDrawingValue(layout.SubIndent)
        AnswerLinesVisible = layout.AnswerLinesVisible
        m_line.Color = layout.AnswerLineColor
        ElementNumberLabel = New MyLabel(number, layout.ElementNumberingFont, layout.ElementNumberingColor)
        ' The answer uses the element numbering font in KeyTextColor and is flagged as key-only.
        m_answerLabel = New MyLabel(answer, layout.ElementNumberingFont, layout.KeyTextColor) With {.IsAnswerKey = True}
        ' Two scaled units are added below the text to leave room for the line.
        Height = Math.Max(ElementNumberLabel.Height, m_answerLabel.Height) + ScalingUtilities.ScaleDrawingValue(2)
    End Sub

    ''' <summary>
    ''' Where a part starts that lies offset from the element's edge x: to the right of it, or in
    ''' right-to-left layout to the left of it.
    ''' </summary>
    Friend Shared Function PartLeft(x As Decimal, offset As Decimal, width As Decimal) As Decimal
        ' For example, with x 100, offset 25 and width 40, the part starts at 125 left to right.
        ' Right to left it starts at 35, so its right edge lies at 75, which is x less the offset.
        If MyGlobalVariables.IsRightToLeft Then Return x - offset - width
        Return x + offset
    End Function

    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewAnswerSheetColumn) As PageColumn
        Dim x As Decimal = column.CurrentXPosition
        Dim y As Decimal = column.CurrentYPosition
        ' The letter is centred in the numbering width, as in the list element.
        ElementNumberLabel.Left = PartLeft(x, (NumberingWidth - ElementNumberLabel.Width) / 2, ElementNumberLabel.Width)
        ElementNumberLabel.Top = y
        column.Particles.Add(ElementNumberLabel)
        ' The box starts past the numbering and the indent. PartLeft returns its left edge in both
        ' directions, so X2 always adds BoxWidth.
        m_line.X1 = PartLeft(x, NumberingWidth + Indent, BoxWidth)
        m_line.X2 = m_line.X1 + BoxWidth
        ' The line sits 1 scaled unit above the element's bottom, inside the 2-unit margin added
        ' under the text.
        m_line.Y1 = y + Height - ScalingUtilities.ScaleDrawingValue(1)
        m_line.Y2 = m_line.Y1
        ' A hidden line only skips drawing; the answer is still placed.
        If AnswerLinesVisible Then column.Particles.Add(m_line)
        ' X and Y are left as they were, for the item to step them, and the column is returned
        ' unchanged.
        PlaceAnswer(column, m_line.X1, y)
        Return column
    End Function

    ''' <summary>
    ''' Puts the answer in the box that starts at boxLeft.
    ''' </summary>
    Protected Overridable Sub PlaceAnswer(column As PageColumn, boxLeft As Decimal, top As Decimal)
        ' The answer is centred in the box: a box 40 wide and a label 10 wide put it 15 in.
        m_answerLabel.Left = boxLeft + (BoxWidth - m_answerLabel.Width) / 2
        m_answerLabel.Top = top
        column.Particles.Add(m_answerLabel)
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
            m_line.Dispose()
            m_answerLabel.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class

''' <summary>
''' The answer box of one entry of an order question, holding the entry's place in the order.
''' </summary>
Public Class AnswerSheetOrderElement
    Inherits AnswerSheetMatchElement

    Friend Sub New(properties As AnswerSheetProperties, number As String, orderIndex As String, numberingWidth As Decimal, boxWidth As Decimal)
        ' The entry's place in the order is passed as the answer text, so the base class draws it
        ' centred in the box.
        MyBase.New(properties, number, orderIndex, numberingWidth, boxWidth)
    End Sub

End Class

''' <summary>
''' The answer box of one checklist entry, ticked on the key when the entry is checked.
''' </summary>
Public Class AnswerSheetChecklistElement
    Inherits AnswerSheetMatchElement

    ''' <summary>
    ''' The tick is key-only, like the base class's answer label.
    ''' </summary>
    Private m_tick As New Picture With {.IsAnswerKey = True}

    Friend Sub New(properties As AnswerSheetProperties, number As String, numberingWidth As Decimal, isChecked As Boolean, boxWidth As Decimal, elementWidth As Decimal)
        ' The base class gets an empty answer, since this class's PlaceAnswer draws the tick
        ' instead of the label.
        MyBase.New(properties, number, String.Empty, numberingWidth, boxWidth)
        Width = elementWidth
        ' Only checked entries get an image, 16 scaled units square.
        If isChecked Then
            m_tick.Image = ScaledImages.GetScaledImage("TickRed", 16)
            m_tick.DisplayWidth = ScalingUtilities.ScaleDrawingValue(16)
            m_tick.DisplayHeight = m_tick.DisplayWidth
        End If
        ' Height grows to fit the tick plus 2 scaled units, if that is taller than the base
        ' height.
        Height = Math.Max(Height, m_tick.DisplayHeight + ScalingUtilities.ScaleDrawingValue(2))
    End Sub

    Protected Overrides Sub PlaceAnswer(column As PageColumn, boxLeft As Decimal, top As Decimal)
        ' Unchecked entries leave the box empty, though the base class still draws its line.
        If m_tick.Image Is Nothing Then Exit Sub
        ' The tick is centred in the box the same way as a text answer.
        m_tick.Left = boxLeft + (BoxWidth - m_tick.DisplayWidth) / 2
        m_tick.Top = top
        column.Particles.Add(m_tick)
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then m_tick.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class

''' <summary>
''' One statement of a statements question: its number and a true and a false bubble, lettered
''' with the statement headers inside or beside them; the key fills the right one.
''' </summary>
Public Class AnswerSheetStatementElement
    Inherits AnswerSheetElement

    Private m_numberingWidth As Decimal
    Private m_indent As Decimal
    Private m_bubbleSpacing As Decimal
    Private m_lettersInBubbles As Boolean
    Private m_ellipses(1) As MyEllipse
    Private m_letters(1) As MyLabel

    Friend Sub New(properties As AnswerSheetProperties, number As String, columnWidth As Decimal, isFalse As Boolean, numberingWidth As Decimal, bubbleWidth As Decimal)
        Dim layout As AnswerSheetLayoutProperties = properties.AnswerSheetLayout
        m_numberingWidth = numberingWidth
        m_indent = ScalingUtilities.ScaleDrawingValue(layout.SubIndent)
        m_bubbleSpacing = ScalingUtilities.ScaleDrawingValue(layout.BubbleSpacing)
        m_lettersInBubbles = layout.LabelsInBubbles
        ElementNumberLabel = New MyLabel(number, layout.ElementNumberingFont, layout.ElementNumberingColor)
        Dim headers() As String = {properties.QuestionItems.Statements.Header1, properties.QuestionItems.Statements.Header2}
        For i As Integer = 0 To 1
            ' A bubble is filled on the key when (i = 1) = isFalse. When isFalse is True, only the
            ' second bubble (i = 1) matches. When it is False, only the first (i = 0) does, since
            ' False = False.
            m_ellipses(i) = New MyEllipse(bubbleWidth, layout.BubbleColor, layout.KeyBubbleColor, layout.BubblesVisible, (i = 1) = isFalse)
            ' Inside a bubble, a letter is sized to the bubble and centred in it. Beside a bubble,
            ' it keeps its natural size.
            If m_lettersInBubbles Then
                m_letters(i) = New MyLabel(headers(i), bubbleWidth, bubbleWidth, layout.BubbleLabelFont, layout.BubbleLabelColor) With
                    {.DrawInRectangle = True, .Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
            Else
                m_letters(i) = New MyLabel(headers(i), layout.BubbleLabelFont, layout.BubbleLabelColor)
            End If
        Next
        ' Height is taken from the bubble, the number and the first letter. Both letters use the
        ' same font.
        Height = Math.Max(Math.Max(bubbleWidth, ElementNumberLabel.Height), m_letters(0).Height)
    End Sub

    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewAnswerSheetColumn) As PageColumn
        Dim x As Decimal = column.CurrentXPosition
        Dim y As Decimal = column.CurrentYPosition
        ElementNumberLabel.Left = AnswerSheetMatchElement.PartLeft(x, (m_numberingWidth - ElementNumberLabel.Width) / 2, ElementNumberLabel.Width)
        ElementNumberLabel.Top = y
        column.Particles.Add(ElementNumberLabel)
        ' The offset is measured from x and grows bubble by bubble, in either direction through
        ' PartLeft.
        Dim offset As Decimal = m_numberingWidth + m_indent
        For i As Integer = 0 To 1
            Dim diameter As Decimal = m_ellipses(i).Diameter
            m_ellipses(i).SetLocation(AnswerSheetMatchElement.PartLeft(x, offset, diameter), y)
            column.Particles.Add(m_ellipses(i))
            If m_lettersInBubbles Then
                ' With letters inside, a bubble takes only its diameter. Unscaled, with a
                ' numbering width of 20, an indent of 5, a diameter of 16 and a spacing of 6, the
                ' bubbles start at 25 and 47.
                m_letters(i).Left = m_ellipses(i).Left
                offset += diameter
            Else
                ' With letters beside, a letter starts 2 units past its bubble and is allowed the
                ' numbering width. With the same numbers, the first letter starts at 43 and the
                ' second bubble at 25+16+2+20+6 = 69.
                m_letters(i).Left = AnswerSheetMatchElement.PartLeft(x, offset + diameter + ScalingUtilities.ScaleDrawingValue(2), m_letters(i).Width)
                offset += diameter + ScalingUtilities.ScaleDrawingValue(2) + m_numberingWidth
            End If
            m_letters(i).Top = y
            column.Particles.Add(m_letters(i))
            offset += m_bubbleSpacing
        Next
        ' X and Y are unchanged, so the item steps past the statement.
        Return column
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
            ' Both bubbles and both letters are released when disposing is True.
            For i As Integer = 0 To 1
                m_ellipses(i).Dispose()
                m_letters(i).Dispose()
            Next
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class

''' <summary>
''' The answer to one part of a multi-part question: its letter, the answer on answer lines with
''' any extra lines, and the answer picture below; the answer and picture show only on the key.
''' The answer may run on into new columns, and Y is left below it.
''' </summary>
Public Class AnswerSheetMultiPartElement
    Inherits AnswerSheetElement

    Private m_numberingWidth As Decimal
    Private m_indent As Decimal
    Private m_answer As RichTextLabel
    Private m_picture As New Picture With {.IsAnswerKey = True}
    ''' <summary>
    ''' The padding is the gap between the answer and the picture below it.
    ''' </summary>
    Private m_padding As Decimal = ScalingUtilities.ScaleDrawingValue(5)

    Friend Sub New(properties As AnswerSheetProperties, number As String, rtf As String, text As String, extraLines As Integer, elementWidth As Decimal, numberingWidth As Decimal,
                   numberingFont As Font, numberingColor As Color, answerImage As Image)
        Dim layout As AnswerSheetLayoutProperties = properties.AnswerSheetLayout
        m_numberingWidth = numberingWidth
        m_indent = ScalingUtilities.ScaleDrawingValue(layout.SubIndent)
        Width = elementWidth
        ElementNumberLabel = New MyLabel(number, numberingFont, numberingColor)
        ' Unlike the list element, no 10-unit margin is taken off this text width.
        Dim textWidth As Decimal = elementWidth - numberingWidth - m_indent
        m_answer = New RichTextLabel(rtf, text, textWidth, True, False, layout.LineSpacing, 0, extraLines, layout.KeyTextColor, layout.AnswerLinesVisible, layout.AnswerLineColor,
                                     False, layout.HiddenTextColor, IsEvaluationItem, String.Empty, layout.AllowTrailingLineReturns)
        ' The height adds the padding and the picture below the answer, and never falls short of
        ' the letter's height.
        Height = m_answer.Height
        If answerImage IsNot Nothing Then
            m_picture.Image = ImageUtilities.GetClonedImage(answerImage)
            m_picture.SetImageDisplayDimensions()
            ' A picture is shrunk only when it is wider than the text area.
            If m_picture.DisplayWidth > textWidth Then m_picture.AdjustDisplayDimensionsForWidth(textWidth)
            Height += m_padding + m_picture.DisplayHeight
        End If
        Height = Math.Max(Height, ElementNumberLabel.Height)
    End Sub

    Friend Overrides Function GetFirstLineHeight() As Decimal
        Return Math.Max(ElementNumberLabel.Height, m_answer.AcquireFirstLineHeight)
    End Function

    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewAnswerSheetColumn) As PageColumn
        Dim x As Decimal = column.CurrentXPosition
        Dim top As Decimal = column.CurrentYPosition
        ' The starting column is remembered, so the end of the method can tell whether the answer
        ' ran on into a new column.
        Dim startColumn As PageColumn = column
        ElementNumberLabel.Left = AnswerSheetMatchElement.PartLeft(x, (m_numberingWidth - ElementNumberLabel.Width) / 2, ElementNumberLabel.Width)
        ElementNumberLabel.Top = top
        column.Particles.Add(ElementNumberLabel)
        column.CurrentXPosition = AnswerSheetMatchElement.PartLeft(x, m_numberingWidth + m_indent, m_answer.Width)
        ' With the delegate, the answer may continue into new columns, and the column where it
        ' ended comes back.
        column = m_answer.SetLocation(column, newColumnDelegate, False, m_answer.Width)
        If m_picture.Image IsNot Nothing Then
            column.CurrentYPosition += m_padding
            ' A picture is never split: when it does not fit the space left, it moves whole to a
            ' new column.
            If m_picture.DisplayHeight > column.SpaceRemaining Then column = AnswerSheetItem.GetNewColumn(column, newColumnDelegate)
            ' The picture is centred within the answer width, from the current column's X.
            m_picture.Left = column.CurrentXPosition + (m_answer.Width - m_picture.DisplayWidth) / 2
            m_picture.Top = column.CurrentYPosition
            column.Particles.Add(m_picture)
            column.CurrentYPosition += m_picture.DisplayHeight
        End If
        ' In the starting column, Y ends at least below the letter. In a later column, the
        ' Math.Max with 0 keeps Y as it is.
        column.CurrentYPosition = Math.Max(column.CurrentYPosition, If(column Is startColumn, top + ElementNumberLabel.Height, 0))
        ' X goes back to the element's edge only in the starting column. In a new column, it goes
        ' to the padded edge plus the indent, measured from the right in right-to-left layout.
        If column Is startColumn Then
            column.CurrentXPosition = x
        ElseIf MyGlobalVariables.IsRightToLeft Then
            column.CurrentXPosition = column.PaddedRight - column.Indent
        Else
            column.CurrentXPosition = column.PaddedLeft + column.Indent
        End If
        Return column
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        ' The answer label and the picture are released when disposing is True, before the base
        ' class.
        If disposing Then
            m_answer.Dispose()
            m_picture.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
