''' <summary>
''' Builds an instructions item for a solution layout. The constructor renders the instructions'
''' rich text into one label keyed "text1" and takes its height as the item height. SetLocation
''' later places that label and then the notes into page columns, returning the column where
''' placement ended.
''' </summary>
Public Class SolutionInstructions
    Inherits SolutionItem

    Friend Sub New(ByVal objDataItem As TestItem, ByVal properties As SolutionProperties, ByVal columnWidth As Decimal, ByVal columnHeight As Decimal)
        MyType = "Instructions"
        Dim objInstructions As ItemInstructions = objDataItem
        Me.IsEvaluationItem = objInstructions.IsEvaluationItem

        Dim rtlText1 = New RichTextLabel(objInstructions.TextRtf1, objInstructions.TextString1, columnWidth, False, False, Me.LineSpacing, 0, 0, properties.solutionlayout.KeyTextColor, False, properties.solutionlayout.AnswerLineColor, True, properties.HiddenTextColor, IsEvaluationItem, properties.HiddenTextLeader, properties.solutionlayout.AllowTrailingLineReturns)

        RichLabels.Add(rtlText1, "text1")
        Me.Height = Me.RichLabels("text1").Height

        ShowNotes = properties.ShowNotes
        SetupNotes(objInstructions.Notes, properties, columnWidth)

    End Sub

    Friend Overrides Function SetLocation(ByVal column As PageColumn, ByVal newColumnDelegate As DelegateNewDocumentColumn, ByVal previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn

        column.Indent = 0
        column.CurrentXPosition = column.PaddedLeft

        ' Starts a new column only when the text won't fit and must stay together.
        If Me.Height > column.SpaceRemaining And Me.KeepTogether Then column = SolutionItem.GetNewColumn(column, newColumnDelegate, False)
        column = Me.RichLabels("text1").SetLocation(column, newColumnDelegate, Me.KeepTogether)

        ' Notes go after the text, in whichever column the text ended.
        SetLocation = SetNotesLocation(column, newColumnDelegate)
    End Function

End Class
