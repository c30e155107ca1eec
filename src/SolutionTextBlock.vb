''' <summary>
''' Shows a rich-text block with optional notes. The constructor wraps the text to the full column
''' width and records its height. SetLocation places the text at the column's padded left edge,
''' first moving to a new column only when KeepTogether is set and the text would not fit.
''' </summary>
Public Class SolutionTextBlock
    Inherits SolutionItem


    Friend Sub New(ByVal objDataItem As TestItem, ByVal properties As SolutionProperties, ByVal columnWidth As Decimal, ByVal columnHeight As Decimal)

        MyBase.New()
        MyType = "Text Block"

        Dim datItem As ItemTextBlock
        datItem = DirectCast(objDataItem, ItemTextBlock)
        ' Set before the label is built, because the label constructor receives IsEvaluationItem.
        Me.IsEvaluationItem = datItem.IsEvaluationItem

        Dim objLabel As New RichTextLabel(datItem.TextRtf1,
                                          datItem.TextString1,
                                          columnWidth, False, False, LineSpacing,
                                          0,
                                          0,
                                          properties.SolutionLayout.KeyTextColor,
                                          False,
                                          properties.SolutionLayout.AnswerLineColor,
                                          True,
                                          properties.HiddenTextColor,
                                          IsEvaluationItem,
                                          properties.HiddenTextLeader, properties.SolutionLayout.AllowTrailingLineReturns)
        RichLabels.Add(objLabel, "text1")

        Me.ShowNotes = properties.ShowNotes
        SetupNotes(datItem.Notes, properties, columnWidth)

        ' The item height covers only the text label; the notes set up above are not added.
        MyBase.Height = RichLabels("text1").Height

    End Sub

    Friend Overrides Function SetLocation(ByVal column As PageColumn, ByVal newColumnDelegate As DelegateNewDocumentColumn, ByVal previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
        'If there is not enough room to show even one line
        'its best to start a new column to insert this item.

        column.Indent = 0
        ' Text blocks drop any indent left by earlier items and start at the padded left edge.
        column.CurrentXPosition = column.PaddedLeft

        If MyBase.Height > column.SpaceRemaining And Me.KeepTogether Then
            column = GetNewColumn(column, newColumnDelegate, False)
        End If

        ' KeepTogether is also passed to the label's own placement call.
        column = RichLabels("text1").SetLocation(column, newColumnDelegate, KeepTogether)

        column = SetNotesLocation(column, newColumnDelegate)

        Return column
    End Function


End Class
