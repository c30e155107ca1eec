''' <summary>
''' A diagram question in the answer key: the question, then the item's answer-key diagram (the
''' diagram itself where it has none), aligned and bordered as in the document; then the notes.
''' </summary>
Public Class SolutionDiagram
    Inherits SolutionItem

    ''' <summary>
    ''' The diagram picture, or Nothing when the item has no image; in that case no border is made
    ''' and nothing is placed.
    ''' </summary>
    Private m_diagram As Picture
    Private m_border As MyBorder
    ''' <summary>
    ''' The border's line width, set only when the item has a border and zero otherwise. The diagram
    ''' is shrunk by twice this on each axis and offset by it, so the border's line never overlaps
    ''' the image.
    ''' </summary>
    Private m_inset As Decimal

    Friend Sub New(objDataItem As TestItem, properties As SolutionProperties, columnWidth As Decimal, columnHeight As Decimal, numberingSpacing As Decimal)
        MyType = "Diagram"
        IsQuestion = True
        Me.NumberingSpacing = numberingSpacing
        Dim item As ItemDiagram = CType(objDataItem, ItemDiagram)
        SetupNewQuestion(item, properties, columnWidth, columnHeight)
        ' The inset is set before the picture is built so that its available width and height
        ' already leave a band for the border on every side.
        If item.Border Then m_inset = ScalingUtilities.ScaleDrawingValue(1)
        ' The answer-key diagram is used whenever it is not Nothing, and the item's own diagram
        ' otherwise. Its height is limited to what the column has left below the question
        ' (columnHeight - Height) less the two border bands.
        m_diagram = NewItemPicture(If(item.ImageDiagramKey, item.ImageDiagram), item.DiagramAlignment, InnerColumnWidth - 2 * m_inset, columnHeight - Height - 2 * m_inset)
        If m_diagram IsNot Nothing Then
            ' Height grows by the diagram plus one border band above and one below. This matches
            ' what SetLocation advances the column by.
            Height += m_diagram.DisplayHeight + 2 * m_inset
            If item.Border Then m_border = New MyBorder With {.LineWidth = m_inset, .MyColor = properties.SolutionLayout.AnswerLineColor,
                                                            .Width = m_diagram.DisplayWidth + 2 * m_inset, .Height = m_diagram.DisplayHeight + 2 * m_inset}
        End If
        If MarksNumberingHeight > Height Then Height = MarksNumberingHeight
    End Sub

    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
        column = MyBase.SetLocation(column, newColumnDelegate, previousColumnDelegate)
        If m_diagram IsNot Nothing Then
            ' A diagram that is not kept together moves alone to a new column when it and its
            ' border bands do not fit in the space left.
            If Not KeepTogether AndAlso m_diagram.DisplayHeight + 2 * m_inset > column.SpaceRemaining Then column = GetNewColumn(column, newColumnDelegate, False)
            ' The diagram is aligned within the width inside the border, then shifted right and
            ' down by the inset so that it sits inside the border's box.
            AlignPicture(column, m_diagram, InnerColumnWidth - 2 * m_inset)
            m_diagram.Left += m_inset
            m_diagram.Top = column.CurrentYPosition + m_inset
            column.Particles.Add(m_diagram)
            If m_border IsNot Nothing Then
                m_border.Left = m_diagram.Left - m_inset
                m_border.Top = column.CurrentYPosition
                column.Particles.Add(m_border)
            End If
            ' The column advances past the diagram and both border bands, so the notes start below
            ' the border.
            column.CurrentYPosition += m_diagram.DisplayHeight + 2 * m_inset
        End If
        Return SetNotesLocation(column, newColumnDelegate)
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso m_diagram IsNot Nothing Then m_diagram.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
