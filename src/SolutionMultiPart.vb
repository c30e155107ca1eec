''' <summary>
''' A multi-part question in the answer key: the question, then each part as a
''' SolutionMultiPartElement (its letter, question, answer in the key color unless multi-part
''' answers are hidden, pictures and part marks); then the notes. Parts with no question, answer or
''' pictures are left out, and the letters stay consecutive.
''' </summary>
Public Class SolutionMultiPart
    Inherits SolutionItem

    Friend Sub New(objDataItem As TestItem, properties As SolutionProperties, columnWidth As Decimal, columnHeight As Decimal, numberingSpacing As Decimal)
        MyType = "Multi-Part"
        IsQuestion = True
        Me.NumberingSpacing = numberingSpacing
        Dim item As ItemMultiPart = CType(objDataItem, ItemMultiPart)
        SetupNewQuestion(item, properties, columnWidth, columnHeight)
        Dim layout As DocumentLayoutProperties = properties.SolutionLayout
        Dim numberingWidth As Decimal = GetElementNumberingWidth(26, layout.ElementNumberingStyle, layout.ElementNumberingFormat, layout.ElementNumberingFont)
        Dim number As Integer
        For Each partItem As MultiPartItem In item.MultiPartItems
            If partItem.TextQuestionString <> String.Empty OrElse partItem.TextAnswerString <> String.Empty OrElse partItem.QuestionImage IsNot Nothing OrElse partItem.AnswerImage IsNot Nothing Then
                number += 1
                Elements.Add(New SolutionMultiPartElement(properties, StringUtilities.GetElementLetteringFromNumber(number, layout.ElementNumberingStyle, layout.ElementNumberingFormat),
                                                          partItem.TextQuestionRtf, partItem.TextQuestionString, partItem.TextAnswerRtf, partItem.TextAnswerString, partItem.ExtraLines,
                                                          partItem.Marks, partItem.KeepTogether, InnerColumnWidth, columnHeight, numberingWidth, InnerColumnWidth - numberingWidth - SubIndent,
                                                          properties.HideMultiPartAnswer, IsEvaluationItem, partItem.QuestionImage, partItem.AnswerImage))
            End If
        Next
        Height += GetElementsHeightForLayoutByRow(VerticalElementSpacing, 1)
        Dim padding As Decimal = GetAnswerLinePadding(layout.AnswerLinesVisible)
        If MarksNumberingHeight > Height + padding Then
            Height = MarksNumberingHeight
        Else
            Height += padding
        End If
    End Sub

    ''' <summary>
    ''' The parts go one below the other; a part kept together moves whole to a new column when it
    ''' does not fit and a column can hold it.
    ''' </summary>
    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
        column = MyBase.SetLocation(column, newColumnDelegate, previousColumnDelegate)
        For i As Integer = 0 To Elements.Count - 1
            Dim part As SolutionMultiPartElement = CType(Elements(i), SolutionMultiPartElement)
            If i > 0 Then column.CurrentYPosition += VerticalElementSpacing
            If part.KeepPartTogether AndAlso part.Height > column.SpaceRemaining AndAlso part.Height <= column.InnerHeight Then column = GetNewColumn(column, newColumnDelegate, False)
            column = part.SetLocation(column, newColumnDelegate, previousColumnDelegate, KeepTogether)
            column.SubIndent = 0
        Next
        column.CurrentXPosition = column.PaddedLeft + column.Indent
        column = SetNotesLocation(column, newColumnDelegate)
        column.CurrentYPosition += AnswerLinePadding
        Return column
    End Function

End Class
