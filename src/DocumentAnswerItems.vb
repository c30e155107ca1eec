''' <summary>
''' A short-answer question: the question, then the answer written on answer lines (with any
''' extra lines) and an optional answer picture; the answer and its picture show only on the
''' answer key.
''' </summary>
Public Class DocumentShortAnswer
    Inherits DocumentItem

    Private m_answerPicture As Picture

    Friend Sub New(objDataItem As TestItem, properties As DocumentProperties, columnWidth As Decimal, columnHeight As Decimal, numberingSpacing As Decimal)
        ' objDataItem is cast to ItemShortAnswer three times, so any other item type throws
        ' InvalidCastException here.
        Me.New(objDataItem, properties, columnWidth, columnHeight, numberingSpacing, CType(objDataItem, ItemShortAnswer).ExtraLines, CType(objDataItem, ItemShortAnswer).AnswerPictureImage,
               CType(objDataItem, ItemShortAnswer).AnswerPictureAlignment, properties.MyQuestionItems.SAAnswerLineSpacing)
        MyType = "Short Answer"
    End Sub

    ''' <summary>
    ''' DocumentLongAnswer shares this constructor and differs only in the source item and the
    ''' answer line spacing it passes.
    ''' </summary>
    Protected Sub New(objDataItem As TestItem, properties As DocumentProperties, columnWidth As Decimal, columnHeight As Decimal, numberingSpacing As Decimal,
                      extraLines As Integer, answerImage As Image, answerAlignment As String, answerLineSpacing As Integer)
        IsQuestion = True
        Me.NumberingSpacing = numberingSpacing
        ' SetupNewQuestion must run first. It sets InnerColumnWidth and the question's Height,
        ' which the answer sizing below uses and adds to.
        SetupNewQuestion(objDataItem, properties, columnWidth, columnHeight)
        Dim layout As DocumentLayoutProperties = properties.DocumentLayout
        ' NewItemPicture can return Nothing, and every later use of the answer picture checks for
        ' that.
        m_answerPicture = NewItemPicture(answerImage, answerAlignment, InnerColumnWidth, columnHeight)
        Dim textWidth As Decimal = InnerColumnWidth
        If m_answerPicture IsNot Nothing Then
            m_answerPicture.IsAnswerKey = True
            ' Only a picture beside the text narrows it, by its width plus the image padding. The
            ' text keeps the full width otherwise.
            If IsBesideText(m_answerPicture) Then textWidth -= m_answerPicture.DisplayWidth + ImagePadding
        End If
        ' The answer comes from the item's second text and is passed as key text. The line spacing
        ' and extra lines decide how many answer lines it spans.
        Dim answer As New RichTextLabel(objDataItem.TextRtf2, objDataItem.TextString2, textWidth, True, False, LineSpacing, answerLineSpacing, extraLines, layout.KeyTextColor,
                                        layout.AnswerLinesVisible, layout.AnswerLineColor, False, layout.HiddenTextColor, IsEvaluationItem, String.Empty, layout.AllowTrailingLineReturns)
        RichLabels.Add(answer, "answer")
        Height += TextWithPictureHeight(answer, m_answerPicture)
        Dim padding As Decimal = GetAnswerLinePadding(layout.AnswerLinesVisible)
        ' A marks and numbering column taller than the question plus answer plus padding sets the
        ' height alone, with the padding dropped. For example, a Height of 100 and a padding of 10
        ' give 120 when MarksNumberingHeight is 120, but 110 when it is 105.
        If MarksNumberingHeight > Height + padding Then
            Height = MarksNumberingHeight
        Else
            Height += padding
        End If
    End Sub

    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
        column = MyBase.SetLocation(column, newColumnDelegate, previousColumnDelegate)
        ' The base call places the question first. The answer and its picture follow, and
        ' newColumnDelegate lets them move on to a new column.
        column = PlaceTextWithPicture(column, newColumnDelegate, RichLabels("answer"), m_answerPicture, InnerColumnWidth)
        column.CurrentYPosition += AnswerLinePadding
        Return column
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso m_answerPicture IsNot Nothing Then m_answerPicture.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class

''' <summary>
''' A long-answer question: laid out as a short answer, with the long-answer line spacing.
''' </summary>
Public Class DocumentLongAnswer
    Inherits DocumentShortAnswer

    Friend Sub New(objDataItem As TestItem, properties As DocumentProperties, columnWidth As Decimal, columnHeight As Decimal, numberingSpacing As Decimal)
        MyBase.New(objDataItem, properties, columnWidth, columnHeight, numberingSpacing, CType(objDataItem, ItemLongAnswer).ExtraLines, CType(objDataItem, ItemLongAnswer).AnswerPictureImage,
                   CType(objDataItem, ItemLongAnswer).AnswerPictureAlignment, properties.MyQuestionItems.LAAnswerLineSpacing)
        MyType = "Long Answer"
    End Sub

End Class

''' <summary>
''' A diagram question: the question, then the diagram aligned left, centre or right, optionally in
''' a border. Where the item has an answer-key diagram, that one replaces the diagram on the key.
''' </summary>
Public Class DocumentDiagram
    Inherits DocumentItem

    Private m_pictures As New List(Of Picture)
    Private m_border As MyBorder
    Private m_diagramHeight As Decimal

    Friend Sub New(objDataItem As TestItem, properties As DocumentProperties, columnWidth As Decimal, columnHeight As Decimal, numberingSpacing As Decimal)
        MyType = "Diagram"
        IsQuestion = True
        Me.NumberingSpacing = numberingSpacing
        Dim item As ItemDiagram = CType(objDataItem, ItemDiagram)
        SetupNewQuestion(item, properties, columnWidth, columnHeight)
        Dim borderWidth As Decimal = If(item.Border, ScalingUtilities.ScaleDrawingValue(1), 0)
        For Each image As Image In {item.ImageDiagram, item.ImageDiagramKey}
            ' Each diagram is fitted to the inner width and to the height left in the column under
            ' the question, less the border on both sides.
            Dim diagram As Picture = NewItemPicture(image, item.DiagramAlignment, InnerColumnWidth - 2 * borderWidth, columnHeight - Height - 2 * borderWidth)
            If diagram IsNot Nothing Then
                m_pictures.Add(diagram)
                ' m_diagramHeight keeps the taller of the two diagrams, since both are placed at
                ' the same spot.
                m_diagramHeight = Math.Max(m_diagramHeight, diagram.DisplayHeight)
            End If
        Next
        ' With both images, the first is hidden on the key and the second shows only on the key,
        ' so each copy shows one of them in the same place. A lone picture carries neither flag.
        If m_pictures.Count = 2 Then
            m_pictures(0).IsHideOnKey = True
            m_pictures(1).IsAnswerKey = True
        End If
        If item.Border AndAlso m_pictures.Count > 0 Then
            ' The border is sized from the first picture's width and the taller height, each plus
            ' a line width on both sides.
            m_border = New MyBorder With {.LineWidth = borderWidth, .MyColor = properties.DocumentLayout.AnswerLineColor,
                                          .Width = m_pictures(0).DisplayWidth + 2 * borderWidth, .Height = m_diagramHeight + 2 * borderWidth}
            ' From here on, m_diagramHeight includes the border, so the height and the y advance
            ' in SetLocation both count it.
            m_diagramHeight = m_border.Height
        End If
        Height += m_diagramHeight
        If MarksNumberingHeight > Height Then Height = MarksNumberingHeight
    End Sub

    Friend Overrides Function SetLocation(column As PageColumn, newColumnDelegate As DelegateNewDocumentColumn, previousColumnDelegate As DelegatePreviousDocumentColumn) As PageColumn
        column = MyBase.SetLocation(column, newColumnDelegate, previousColumnDelegate)
        If m_pictures.Count = 0 Then Return column
        ' Unless the item is kept together, a diagram taller than the space left in the column
        ' moves to a new column.
        If Not KeepTogether AndAlso m_diagramHeight > column.SpaceRemaining Then column = GetNewColumn(column, newColumnDelegate, False)
        Dim inset As Decimal = If(m_border Is Nothing, 0, m_border.LineWidth)
        For Each diagram As Picture In m_pictures
            ' Each picture is aligned within the width inside the border, then shifted right and
            ' down by the border line width.
            AlignPicture(column, diagram, InnerColumnWidth - 2 * inset)
            diagram.Left += inset
            diagram.Top = column.CurrentYPosition + inset
            column.Particles.Add(diagram)
        Next
        If m_border IsNot Nothing Then
            ' The border starts one line width left of the first picture, so it encloses the inset
            ' pictures.
            m_border.Left = m_pictures(0).Left - inset
            m_border.Top = column.CurrentYPosition
            column.Particles.Add(m_border)
        End If
        column.CurrentYPosition += m_diagramHeight
        Return column
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
            For Each diagram As Picture In m_pictures
                diagram.Dispose()
            Next
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
