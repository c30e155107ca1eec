''' <summary>
''' A picture in the answer key, laid out as in the document with its caption below, hidden text
''' shown; then the notes.
''' </summary>
Public Class SolutionPicture
    Inherits SolutionItem

    Private m_picture As Picture
    ''' <summary>
    ''' The full column width is kept for placing the picture, since a picture item has no question
    ''' indent.
    ''' </summary>
    Private m_width As Decimal

    Friend Sub New(objDataItem As TestItem, properties As SolutionProperties, columnWidth As Decimal, columnHeight As Decimal)
        MyType = "Picture"
        ' This is copied from the data item before the caption is built, because the caption's
        ' handling of hidden text depends on it.
        IsEvaluationItem = objDataItem.IsEvaluationItem
        m_width = columnWidth
        Dim layout As DocumentLayoutProperties = properties.SolutionLayout
        Dim caption As New RichTextLabel(objDataItem.TextRtf1, objDataItem.TextString1, columnWidth, False, False, layout.LineSpacing, 0, 0, layout.KeyTextColor, False,
                                         layout.AnswerLineColor, True, properties.HiddenTextColor, IsEvaluationItem, properties.HiddenTextLeader, layout.AllowTrailingLineReturns)
        RichLabels.Add(caption, "caption")
        ' The picture's height is limited so that the picture, the padding and the caption can fit
        ' in one column together.
        m_picture = NewItemPicture(objDataItem.PictureImage, objDataItem.PictureAlignment, columnWidth, columnHeight - caption.Height - ImagePadding)
        Height = TextWithPictureHeight(caption, m_picture)
        ' ShowNotes is set first because SetupNotes builds nothing when it is False.
        ShowNotes = properties.ShowNotes
        SetupNotes(objDataItem.Notes, properties, columnWidth)
    End Sub

    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
        ' The indent is cleared so the picture starts at the column's padded left and not under a
        ' previous question's indent.
        column.Indent = 0
        column.CurrentXPosition = column.PaddedLeft
        ' Only a kept-together item moves whole to a new column. Otherwise the picture and caption
        ' are placed where space allows.
        If KeepTogether AndAlso Height > column.SpaceRemaining Then column = GetNewColumn(column, newColumnDelegate, False)
        If m_picture IsNot Nothing Then
            column = PlacePicture(column, newColumnDelegate, m_picture, m_width)
            ' The picture padding between picture and caption is the same amount that was reserved
            ' when the picture's height was limited.
            column.CurrentYPosition += ImagePadding
        End If
        ' The caption goes below the picture and receives KeepTogether, so it follows the same
        ' rule on splitting.
        column = RichLabels("caption").SetLocation(column, newColumnDelegate, KeepTogether)
        Return SetNotesLocation(column, newColumnDelegate)
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso m_picture IsNot Nothing Then m_picture.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
