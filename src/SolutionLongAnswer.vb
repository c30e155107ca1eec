''' <summary>
''' A long-answer question in the answer key: the question, then its sample answer on answer lines
''' (with any extra lines) and its answer picture, unless long answers are hidden; then the notes.
''' </summary>
Public Class SolutionLongAnswer
    Inherits SolutionItem

    ''' <summary>
    ''' Nothing when long answers are hidden or the item has no answer picture.
    ''' </summary>
    Private m_answerPicture As Picture

    Friend Sub New(objDataItem As TestItem, properties As SolutionProperties, columnWidth As Decimal, columnHeight As Decimal, numberingSpacing As Decimal)
        MyType = "Long Answer"
        IsQuestion = True
        Me.NumberingSpacing = numberingSpacing
        Dim item As ItemLongAnswer = CType(objDataItem, ItemLongAnswer)
        SetupNewQuestion(item, properties, columnWidth, columnHeight)
        Dim layout As DocumentLayoutProperties = properties.SolutionLayout
        ' When long answers are hidden, neither the picture nor the answer label is made, and only
        ' the padding and marks affect Height.
        If Not properties.HideLongAnswer Then
            m_answerPicture = NewItemPicture(item.AnswerPictureImage, item.AnswerPictureAlignment, InnerColumnWidth, columnHeight)
            Dim textWidth As Decimal = InnerColumnWidth
            ' A picture beside the text narrows the text. For example, an inner width of 400, a
            ' picture 120 wide and padding 8 leave 272 for the answer.
            If IsBesideText(m_answerPicture) Then textWidth -= m_answerPicture.DisplayWidth + ImagePadding
            Dim answer As New RichTextLabel(item.TextRtf2, item.TextString2, textWidth, True, False, LineSpacing, properties.MyQuestionItems.LAAnswerLineSpacing, item.ExtraLines,
                                            layout.KeyTextColor, layout.AnswerLinesVisible, layout.AnswerLineColor, True, properties.HiddenTextColor, IsEvaluationItem,
                                            properties.HiddenTextLeader, layout.AllowTrailingLineReturns)
            RichLabels.Add(answer, "answer")
            Height += TextWithPictureHeight(answer, m_answerPicture)
        End If
        ' Worked example: Height 40 and padding 6. With a marks block of 50, Height becomes 50
        ' with no padding added; with a marks block of 30, it becomes 46.
        Dim padding As Decimal = GetAnswerLinePadding(layout.AnswerLinesVisible)
        If MarksNumberingHeight > Height + padding Then
            Height = MarksNumberingHeight
        Else
            Height += padding
        End If
    End Sub

    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
        column = MyBase.SetLocation(column, newColumnDelegate, previousColumnDelegate)
        ' The answer label exists only when long answers are shown, so it is checked before
        ' placing.
        If RichLabels("answer") IsNot Nothing Then column = PlaceTextWithPicture(column, newColumnDelegate, RichLabels("answer"), m_answerPicture, InnerColumnWidth)
        column = SetNotesLocation(column, newColumnDelegate)
        ' The answer-line padding goes after the notes, below everything the item placed.
        column.CurrentYPosition += AnswerLinePadding
        Return column
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso m_answerPicture IsNot Nothing Then m_answerPicture.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
