''' <summary>
''' One entry of a list question in the answer key: its number and the answer on its answer line,
''' hidden text shown.
''' </summary>
Public Class SolutionListElement
    Inherits SolutionElement

    Friend Sub New(properties As SolutionProperties, number As String, rtf As String, text As String, columnWidth As Decimal, numberingWidth As Decimal,
                   textWidth As Decimal, isEval As Boolean)
        MyBase.New(properties)
        IsEvaluationItem = isEval
        SetupListEntry(properties.SolutionLayout, number, rtf, text, numberingWidth, textWidth, True, properties.HiddenTextColor, properties.HiddenTextLeader)
    End Sub

    Friend Overrides Function SetLocation(column As PageColumn) As PageColumn
        Return PlaceListEntry(column)
    End Function

End Class

''' <summary>
''' One choice of a true/false question in the answer key: a choice bubble whose text is no wider
''' than the widest choice text (maxTextWidth).
''' </summary>
Public Class SolutionTrueFalseChoiceElement
    Inherits SolutionMultipleChoiceElement

    Friend Sub New(properties As SolutionProperties, number As String, rtfString As String, textString As String, columnWidth As Decimal,
                   answer As Boolean, maxTextWidth As Decimal, innerColumnWidth As Decimal, isEval As Boolean)
        MyBase.New(properties, number, rtfString, textString,
                   Math.Min(columnWidth, maxTextWidth + DocMultipleChoiceElement.TextIndent(properties.SolutionLayout, DocTrueFalseChoiceElement.Diameter(properties.SolutionLayout))),
                   answer, Nothing, DocTrueFalseChoiceElement.Diameter(properties.SolutionLayout), isEval)
    End Sub

End Class
