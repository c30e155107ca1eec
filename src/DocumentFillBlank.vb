''' <summary>
''' A fill-in-the-blanks question: the question text with its numbered blanks, and in the same
''' place the answer text, which replaces it on the answer key; then the word bank when shown.
''' </summary>
Public Class DocumentFillBlank
    Inherits DocumentItem

    Private m_wordBank As DocWordBank
    Private m_wordBankPadding As Decimal

    Friend Sub New(objDataItem As TestItem, properties As DocumentProperties, columnWidth As Decimal, columnHeight As Decimal, numberingSpacing As Decimal)
        MyType = "Fill-in-the-Blanks"
        IsQuestion = True
        Me.NumberingSpacing = numberingSpacing
        Dim item As ItemFillBlank = CType(objDataItem, ItemFillBlank)
        SetupNewQuestion(item, properties, columnWidth, columnHeight)
        Dim layout As DocumentLayoutProperties = properties.DocumentLayout
        Dim question As RichTextLabel = RichLabels("question")
        ' The question text is hidden on the answer key, where the answer text drawn in the same
        ' place replaces it.
        question.SetIsHideOnKey(True)
        ' The same width as the question makes both texts wrap within the same bounds.
        Dim answer As New RichTextLabel(item.TextRtf2, item.TextString2, question.Width, True, False, LineSpacing, 0, 0, layout.KeyTextColor, False, layout.AnswerLineColor,
                                        False, layout.HiddenTextColor, IsEvaluationItem, String.Empty, layout.AllowTrailingLineReturns)
        RichLabels.Add(answer, "answer")
        ' Height from SetupQuestion covers only the question, so it grows by any excess of the
        ' answer: question 60 and answer 80 add 20.
        If answer.Height > question.Height Then Height += answer.Height - question.Height
        With properties.MyQuestionItems.FBWordBank
            If .WordBankVisible AndAlso item.Words.Count > 0 Then
                m_wordBank = New DocWordBank(item.Words, .WordBankFont, .WordBankColor, InnerColumnWidth, CInt(.Columns))
                m_wordBankPadding = ScalingUtilities.ScaleDrawingValue(.TopPadding)
                Height += m_wordBankPadding + m_wordBank.Height
            End If
        End With
        ' The item is never shorter than its number and marks.
        If MarksNumberingHeight > Height Then Height = MarksNumberingHeight
    End Sub

    ''' <summary>
    ''' The answer text is laid over the question text through the columns the question already
    ''' took, so both split alike; the item goes on below the longer of the two.
    ''' </summary>
    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
        ' The start column and top are kept so the answer can be laid over the question after the
        ' base has placed it.
        Dim startColumn As PageColumn = column
        Dim top As Decimal = column.CurrentYPosition
        column = MyBase.SetLocation(column, newColumnDelegate, previousColumnDelegate)
        Dim questionEnd As Decimal = column.CurrentYPosition
        Dim x As Decimal = startColumn.PaddedLeft + startColumn.Indent
        startColumn.CurrentYPosition = top
        startColumn.CurrentXPosition = x
        ' Passing previousColumnDelegate makes an answer that runs on follow the columns the
        ' question already took.
        Dim answerColumn As PageColumn = RichLabels("answer").SetLocation(startColumn, previousColumnDelegate, KeepTogether)
        answerColumn.CurrentXPosition = answerColumn.PaddedLeft + column.Indent
        ' Ending in the same column, the item goes on below whichever text ended lower.
        If answerColumn Is column Then
            column.CurrentYPosition = Math.Max(questionEnd, column.CurrentYPosition)
        ElseIf answerColumn.PageIndex > column.PageIndex OrElse (answerColumn.PageIndex = column.PageIndex AndAlso answerColumn.Index > column.Index) Then
            column = answerColumn
        Else
            ' The answer ended in an earlier column, so the question's end position is kept.
            column.CurrentYPosition = questionEnd
        End If
        If m_wordBank IsNot Nothing Then
            column.CurrentYPosition += m_wordBankPadding
            column = m_wordBank.SetLocation(column, InnerColumnWidth, newColumnDelegate, previousColumnDelegate)
        End If
        Return column
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        ' The word bank is owned here; the base disposes the labels.
        If disposing AndAlso m_wordBank IsNot Nothing Then m_wordBank.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
