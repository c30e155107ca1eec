Option Explicit On
Option Strict On
Option Infer Off

Public Class DocumentTextBlock
    Inherits DocumentItem

#Region "CONSTRUCTOR"
    Friend Sub New(objDataItem As TestItem, properties As DocumentProperties, columnWidth As Decimal, columnHeight As Decimal)

        MyType = "Text Block"

        ' DirectCast throws InvalidCastException unless the item is an ItemTextBlock.
        Dim itemText As ItemTextBlock = DirectCast(objDataItem, ItemTextBlock)

        IsEvaluationItem = itemText.IsEvaluationItem

        Dim blockOfText As New RichTextLabel(itemText.TextRtf1, itemText.TextString1, columnWidth, False, False, CDec(LineSpacing), 0D, 0, properties.DocumentLayout.KeyTextColor, False, properties.DocumentLayout.AnswerLineColor, False, properties.DocumentLayout.HiddenTextColor, IsEvaluationItem, String.Empty, properties.DocumentLayout.AllowTrailingLineReturns)
        ' The "text1" key must match the lookups in the Height assignment and in SetLocation.
        RichLabels.Add(blockOfText, "text1")

        ' Height comes from the label laid out at columnWidth.
        Height = RichLabels("text1").Height

    End Sub
#End Region


#Region "AUTOMATIC POSITIONING"
    'We need a method to independently update the X,Y location for each document object as the document is built.

    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn

        'Text blocks always start at the far left.
        column.Indent = 0

        ' X is set after the indent is cleared, so the block starts at the padded left edge.
        column.CurrentXPosition = column.PaddedLeft

        'If the entire text block does not fit in the remaining column space and its KeepTogether property is true, move it to the next column or page.
        If Height > column.SpaceRemaining And KeepTogether = True Then
            ' The block moves only once, even if it is taller than the new column.
            column = GetNewColumn(column, newColumnDelegate, False)
        End If

        ' The label's returned column is where the next item starts.
        column = RichLabels("text1").SetLocation(column, newColumnDelegate, KeepTogether)

        Return column
    End Function

#End Region


End Class
