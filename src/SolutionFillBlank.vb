''' <summary>
''' A fill-in-the-blanks question in the answer key: the question with each numbered blank holding
''' its word in the key color, hidden text shown; then the word bank when shown, and the notes.
''' </summary>
Public Class SolutionFillBlank
    Inherits SolutionItem

    Private m_wordBank As DocWordBank
    Private m_wordBankPadding As Decimal

    Friend Sub New(objDataItem As TestItem, properties As SolutionProperties, columnWidth As Decimal, columnHeight As Decimal, numberingSpacing As Decimal)
        MyType = "Fill-in-the-Blanks"
        IsQuestion = True
        Me.NumberingSpacing = numberingSpacing
        Dim item As ItemFillBlank = CType(objDataItem, ItemFillBlank)
        SetupNewQuestion(item, properties, columnWidth, columnHeight)
        Dim layout As DocumentLayoutProperties = properties.SolutionLayout
        'the filled text goes first under the question's key, so the base places it where the question goes
        Dim question As RichTextLabel = RichLabels("question")
        Dim answer As New RichTextLabel(FilledRtf(item, layout.KeyTextColor), item.TextString2, question.Width, False, False, LineSpacing, 0, 0, layout.KeyTextColor, False, layout.AnswerLineColor,
                                        True, properties.HiddenTextColor, IsEvaluationItem, properties.HiddenTextLeader, layout.AllowTrailingLineReturns) With {.Key = "question"}
        RichLabels.Insert(0, answer)
        Height += answer.Height - question.Height
        With properties.MyQuestionItems.FBWordBank
            If .WordBankVisible AndAlso item.Words.Count > 0 Then
                m_wordBank = New DocWordBank(item.Words, .WordBankFont, .WordBankColor, InnerColumnWidth, CInt(.Columns))
                m_wordBankPadding = ScalingUtilities.ScaleDrawingValue(.TopPadding)
                Height += m_wordBankPadding + m_wordBank.Height
            End If
        End With
        If MarksNumberingHeight > Height Then Height = MarksNumberingHeight
    End Sub

    ''' <summary>
    ''' The question's text with the underscores after each blank's number ("[1]___") replaced by
    ''' the blank's word in keyColor. It is built from the words rather than taken from the answer
    ''' text, which marks them with background colors that the RTF of Mono's RichTextBox drops.
    ''' </summary>
    Private Shared Function FilledRtf(item As ItemFillBlank, keyColor As Color) As String
        Using box As New RichTextBox
            box.Rtf = RichTextUtilities.ValidateRtf(item.TextRtf1, item.TextString1)
            For i As Integer = 0 To item.Words.Count - 1
                Dim number As String = "[" & (i + 1) & "]"
                Dim text As String = box.Text
                Dim start As Integer = text.IndexOf(number, StringComparison.Ordinal)
                If start = -1 Then Continue For
                start += number.Length
                Dim length As Integer = 0
                While start + length < text.Length AndAlso text(start + length) = "_"c
                    length += 1
                End While
                box.Select(start, length)
                box.SelectedText = item.Words(i).WordText
                box.Select(start, item.Words(i).WordText.Length)
                box.SelectionColor = keyColor
            Next
            Return box.Rtf
        End Using
    End Function

    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
        column = MyBase.SetLocation(column, newColumnDelegate, previousColumnDelegate)
        If m_wordBank IsNot Nothing Then
            column.CurrentYPosition += m_wordBankPadding
            column = m_wordBank.SetLocation(column, InnerColumnWidth, newColumnDelegate, previousColumnDelegate)
        End If
        Return SetNotesLocation(column, newColumnDelegate)
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso m_wordBank IsNot Nothing Then m_wordBank.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
