''' <summary>
''' A multi-part question: the question, then each part with its letter, its question text and
''' picture, and its answer on answer lines with its picture (the answer shows only on the key).
''' Parts with no question, answer or pictures are left out, and the letters stay consecutive.
''' </summary>
Public Class DocumentMultiPart
    Inherits DocumentItem

    ''' <summary>
    ''' The constructor sets up the question, adds one Part per non-empty multi-part entry, and then
    ''' computes the item's total height from the stacked parts and the answer line padding.
    ''' </summary>
    Friend Sub New(objDataItem As TestItem, properties As DocumentProperties, columnWidth As Decimal, columnHeight As Decimal, numberingSpacing As Decimal)
        MyType = "Multi-Part"
        IsQuestion = True
        Me.NumberingSpacing = numberingSpacing
        Dim item As ItemMultiPart = CType(objDataItem, ItemMultiPart)
        SetupNewQuestion(item, properties, columnWidth, columnHeight)
        Dim layout As DocumentLayoutProperties = properties.DocumentLayout
        ' One width is computed once, from 26 and the current style, format and font, and handed
        ' to every part. This keeps the letters in a shared column so all part texts start at the
        ' same offset.
        Dim numberingWidth As Decimal = GetElementNumberingWidth(26, layout.ElementNumberingStyle, layout.ElementNumberingFormat, layout.ElementNumberingFont)
        Dim number As Integer
        For Each partItem As MultiPartItem In item.MultiPartItems
            If partItem.TextQuestionString <> String.Empty OrElse partItem.TextAnswerString <> String.Empty OrElse partItem.QuestionImage IsNot Nothing OrElse partItem.AnswerImage IsNot Nothing Then
                ' The number increases only for kept parts. If the first entry is empty, the
                ' second entry is lettered as number 1.
                number += 1
                Elements.Add(New Part(properties, StringUtilities.GetElementLetteringFromNumber(number, layout.ElementNumberingStyle, layout.ElementNumberingFormat),
                                      partItem, InnerColumnWidth, columnHeight, numberingWidth, IsEvaluationItem))
            End If
        Next
        ' With a single element column the parts stack vertically, which matches the one-by-one
        ' placement in SetLocation.
        NumberOfElementsColumns = 1
        Height += GetElementsHeightForLayoutByRow(VerticalElementSpacing, 1)
        Dim padding As Decimal = GetAnswerLinePadding(layout.AnswerLinesVisible)
        ' The item is at least as tall as its marks and numbering. For example, with marks height
        ' 40, height 30 and padding 5, Height becomes 40 and the padding is not added; with height
        ' 50 it becomes 55.
        If MarksNumberingHeight > Height + padding Then
            Height = MarksNumberingHeight
        Else
            Height += padding
        End If
    End Sub

    ''' <summary>
    ''' The parts go one below the other; a part may run on into new columns unless it or the item
    ''' is kept together, in which case it moves whole to a new column when it does not fit.
    ''' </summary>
    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
        ' The base class places the question itself and returns the column where the first part
        ' begins.
        column = MyBase.SetLocation(column, newColumnDelegate, previousColumnDelegate)
        For i As Integer = 0 To Elements.Count - 1
            ' VerticalElementSpacing goes only between parts, matching the spacing counted by
            ' GetElementsHeightForLayoutByRow.
            If i > 0 Then column.CurrentYPosition += VerticalElementSpacing
            ' The item's KeepTogether is passed down, and each Part combines it with its own flag.
            column = Elements(i).SetLocation(column, newColumnDelegate, previousColumnDelegate, KeepTogether)
        Next
        ' This is the same padding that was added to Height in the constructor, so the placed item
        ' and its measured height agree.
        column.CurrentYPosition += AnswerLinePadding
        Return column
    End Function

    Private Class Part
        Inherits DocElement

        Private m_numberWidth As Decimal
        Private m_keepTogether As Boolean
        Private m_questionPicture As Picture
        Private m_answerPicture As Picture
        ''' <summary>
        ''' This gap of 10 (scaled) separates the question half of a part from its answer half, both
        ''' when measuring and when placing.
        ''' </summary>
        Private m_partSpacing As Decimal = ScalingUtilities.ScaleDrawingValue(10)

        Friend Sub New(properties As DocumentProperties, number As String, partItem As MultiPartItem, width As Decimal, columnHeight As Decimal, numberWidth As Decimal, isEval As Boolean)
            MyBase.New(properties)
            Dim layout As DocumentLayoutProperties = properties.DocumentLayout
            IsEvaluationItem = isEval
            m_keepTogether = partItem.KeepTogether
            m_numberWidth = numberWidth
            ElementNumberLabel = New MyLabel(number, layout.ElementNumberingFont, layout.ElementNumberingColor)
            ' Text starts after the shared letter width and the sub-indent, so the question, the
            ' answer and both pictures are limited to the width that remains.
            Dim textWidth As Decimal = width - numberWidth - SubIndent
            RichLabels.Add(NewTextLabel(layout, partItem.TextQuestionRtf, partItem.TextQuestionString, textWidth), "question")
            ' The answer label uses the question items' multi-part answer line spacing and the
            ' part's extra lines, and takes its colors and line settings from the layout.
            RichLabels.Add(New RichTextLabel(partItem.TextAnswerRtf, partItem.TextAnswerString, textWidth, True, False, LineSpacing, properties.MyQuestionItems.MPAnswerLineSpacing,
                                             partItem.ExtraLines, layout.KeyTextColor, layout.AnswerLinesVisible, layout.AnswerLineColor, False, layout.HiddenTextColor,
                                             IsEvaluationItem, String.Empty, layout.AllowTrailingLineReturns), "answer")
            m_questionPicture = NewPicture(partItem.QuestionImage, textWidth, columnHeight)
            m_answerPicture = NewPicture(partItem.AnswerImage, textWidth, columnHeight)
            ' Only the answer picture is flagged, matching the answer text that shows only on the
            ' key.
            If m_answerPicture IsNot Nothing Then m_answerPicture.IsAnswerKey = True
            ' For example, with a letter height of 15, a question of 40, the spacing of 10 and an
            ' answer of 30, Height is 80.
            Height = Math.Max(ElementNumberLabel.Height, PartHeight(RichLabels("question"), m_questionPicture) + m_partSpacing + PartHeight(RichLabels("answer"), m_answerPicture))
        End Sub

        Private Shared Function NewPicture(image As Image, width As Decimal, maxHeight As Decimal) As Picture
            If image Is Nothing Then Return Nothing
            ' The Picture receives a clone of the item's image, so Dispose here does not touch the
            ' item's own image.
            Dim result As New Picture With {.Image = ImageUtilities.GetClonedImage(image), .Alignment = "Bottom Center"}
            result.SetImageDisplayDimensions()
            ' Width is fitted first, then height, so a picture ends up within both the text width
            ' and the column height.
            If result.DisplayWidth > width Then result.AdjustDisplayDimensionsForWidth(width)
            If result.DisplayHeight > maxHeight Then result.AdjustDisplayDimensionsForHeight(maxHeight)
            Return result
        End Function

        Private Function PartHeight(label As RichTextLabel, picture As Picture) As Decimal
            If picture Is Nothing Then Return label.Height
            ' The ElementSpacing counted here matches the gap PlacePart adds before a picture.
            Return label.Height + ElementSpacing + picture.DisplayHeight
        End Function

        Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, previousColumnDelegate As DelegatePreviousDocumentColumn, keepTogether As Boolean) As PageColumn
            keepTogether = keepTogether OrElse m_keepTogether
            ' A kept-together part moves to a new column only when it would fit in an empty one. A
            ' part taller than a whole column is placed where it is and runs on.
            If keepTogether AndAlso Height > column.SpaceRemaining AndAlso Height <= column.InnerHeight Then column = GetNewColumn(column, newColumnDelegate, False)
            Dim x As Decimal = column.PaddedLeft + column.Indent
            ' The letter is centered within the shared number width.
            ElementNumberLabel.Left = x + (m_numberWidth - ElementNumberLabel.Width) / 2
            ElementNumberLabel.Top = column.CurrentYPosition
            column.Particles.Add(ElementNumberLabel)
            column.CurrentXPosition = x + m_numberWidth + SubIndent
            ' Both positions are reset at the end so that the next part, or the next item, starts
            ' back at the column's indent.
            column.SubIndent = m_numberWidth + SubIndent
            column = PlacePart(column, newColumnDelegate, RichLabels("question"), m_questionPicture, keepTogether)
            column.CurrentYPosition += m_partSpacing
            column = PlacePart(column, newColumnDelegate, RichLabels("answer"), m_answerPicture, keepTogether)
            column.SubIndent = 0
            column.CurrentXPosition = column.PaddedLeft + column.Indent
            Return column
        End Function

        Private Function PlacePart(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, label As RichTextLabel, picture As Picture, keepTogether As Boolean) As PageColumn
            column = label.SetLocation(column, newColumnDelegate, keepTogether, label.Width)
            If picture Is Nothing Then Return column
            column.CurrentYPosition += ElementSpacing
            ' When keepTogether is set, the whole part was already moved at the start, so the
            ' picture is not moved on its own.
            If Not keepTogether AndAlso picture.DisplayHeight > column.SpaceRemaining Then column = GetNewColumn(column, newColumnDelegate, False)
            ' The picture is centered under its label's width.
            picture.Left = column.CurrentXPosition + (label.Width - picture.DisplayWidth) / 2
            picture.Top = column.CurrentYPosition
            column.Particles.Add(picture)
            column.CurrentYPosition += picture.DisplayHeight
            Return column
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                If m_questionPicture IsNot Nothing Then m_questionPicture.Dispose()
                If m_answerPicture IsNot Nothing Then m_answerPicture.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Class
