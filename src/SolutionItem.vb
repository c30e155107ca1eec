''' <summary>
''' Base of one item of the answer key. It is laid out like a document item, with hidden text
''' shown, and may carry the item's notes below it when the key shows notes.
''' </summary>
Public MustInherit Class SolutionItem
    Inherits DocumentItem

    Private m_notesLabel As MyLabel
    Private m_notesSpacing As Decimal

    Public Property ShowNotes As Boolean
    Public Property MaxWidth As Decimal

    ''' <summary>
    ''' Sets up a question for the answer key: hidden text is shown in its key color with its
    ''' leader, and the notes are prepared at the question's text width.
    ''' </summary>
    Friend Overloads Sub SetupNewQuestion(item As TestItem, properties As SolutionProperties, columnWidth As Decimal, columnHeight As Decimal)
        SetupQuestion(item, properties.SolutionLayout, True, properties.HiddenTextColor, properties.HiddenTextLeader, columnWidth, columnHeight)
        ShowNotes = properties.ShowNotes
        SetupNotes(item.Notes, properties, InnerColumnWidth)
    End Sub

    ''' <summary>
    ''' Builds the notes label (leader, then the notes) when notes are shown and there are any.
    ''' The notes are not counted in Height.
    ''' </summary>
    Friend Sub SetupNotes(notes As String, properties As SolutionProperties, columnWidth As Decimal)
        If Not ShowNotes OrElse String.IsNullOrEmpty(notes) OrElse notes.Trim = String.Empty Then Exit Sub
        m_notesLabel = New MyLabel(properties.NotesLeader & " " & notes, properties.NotesFont, properties.NotesColor, CInt(columnWidth))
        m_notesLabel.Width = columnWidth
        m_notesLabel.DrawInRectangle = True
        m_notesSpacing = ScalingUtilities.ScaleDrawingValue(properties.SolutionLayout.VerticalElementSpacing)
    End Sub

    ''' <summary>
    ''' Places the notes below whatever the item placed last, at the current X; a new column is
    ''' taken when they do not fit.
    ''' </summary>
    Friend Function SetNotesLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn) As PageColumn
        If m_notesLabel Is Nothing Then Return column
        column.CurrentYPosition += m_notesSpacing
        If m_notesLabel.Height > column.SpaceRemaining Then column = GetNewColumn(column, newColumnDelegate, False)
        m_notesLabel.Left = column.CurrentXPosition
        m_notesLabel.Top = column.CurrentYPosition
        column.Particles.Add(m_notesLabel)
        column.CurrentYPosition += m_notesLabel.Height
        Return column
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso m_notesLabel IsNot Nothing Then m_notesLabel.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
